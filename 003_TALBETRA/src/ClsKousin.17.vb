' Rebuilds the work table JISY07WK from JISY08F121. It empties the table, selects the rows for
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ that gikbn1 picks, and inserts one row for each selected row. Each row
' with DIV n is paired with the row whose DIV is n+30, and the figures for both, looked up through
' Refer2, are added together. Option Strict Off lets the arithmetic on rd.Item values compile as
' late-bound Object arithmetic.
Option Strict Off
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal
Imports TALBETRA.mList

Partial Public Class ClsKousin

    'SQL SERVER準拠（JISY07WKへの更新）

    Public Function J060112更11(gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether the query ever returned a
        ' reader.
        Dim rd As OdbcDataReader = Nothing
        ' Becomes True only after the loop ends, and every exception is rethrown, so callers get
        ' True or an exception.
        J060112更11 = False
        Dim sSQL As String
        Dim sSQL2 As String

        ' Runs before the Try, so JISY07WK is emptied even when the select later fails. A failure
        ' here is not prefixed with the function name.
        db.ExecuteSql("Delete From JISY07WK")

        sSQL = "select "
        sSQL = sSQL & " tb1.NENDO as tb1_NENDO"
        sSQL = sSQL & ",tb1.TUKI as tb1_TUKI"
        sSQL = sSQL & ",tb1.TCD as tb1_TCD"
        sSQL = sSQL & ",tb1.HCD as tb1_HCD"
        sSQL = sSQL & ",tb1.DIV as tb1_DIV"
        sSQL = sSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        sSQL = sSQL & ",tb1.J0001 as tb1_J0001"
        sSQL = sSQL & ",tb1.J0002 as tb1_J0002"
        sSQL = sSQL & ",tb1.J0003 as tb1_J0003"
        sSQL = sSQL & ",tb1.J0004 as tb1_J0004"
        sSQL = sSQL & ",tb1.J0010 as tb1_J0010"
        sSQL = sSQL & ",tb1.J0017 as tb1_J0017"
        sSQL = sSQL & ",tb1.J0011 as tb1_J0011"
        sSQL = sSQL & ",tb1.J0014 as tb1_J0014"
        sSQL = sSQL & " from JISY08F121 as tb1"
        sSQL = sSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' TCD and HCD are compared as numbers, while NENDO is compared as a quoted string.
        sSQL = sSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sSQL = sSQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is written in as a literal, so it picks a branch. 0 keeps only HCD =
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps each HCD whose SEL in 保険者マスタ is 1, and any other value matches no
        ' row.
        sSQL = sSQL & " and   " & gikbn1.ToString & " = 0)"
        sSQL = sSQL & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD "
        sSQL = sSQL & " and  HCD = tb1.HCD)  = 1 "
        sSQL = sSQL & " and   " & gikbn1.ToString & "= 1))"
        sSQL = sSQL & " and  tb1.J0010<>''"
        sSQL = sSQL & " and  tb1.HCD between 300 and 887 "
        ' Only DIV 1 to 30 are read directly. DIV 31 to 60 are reached only as the partner DIV+30
        ' rows.
        sSQL = sSQL & " and  tb1.DIV between 01 and 30 "
        sSQL = sSQL & " and  (tb1.J0011<>0 "
        sSQL = sSQL & " or "
        ' A row passes when its own J0011 or its partner's J0011 is nonzero. For example, DIV 5
        ' with J0011 0 is kept if DIV 35 has J0011 7. With no partner row the subquery yields
        ' NULL, and this branch is false.
        sSQL = sSQL & " ( (select J0011 from JISY08F121 where  NENDO = tb1.NENDO "
        sSQL = sSQL & " and  TCD = tb1.TCD "
        sSQL = sSQL & " and  HCD = tb1.HCD "
        sSQL = sSQL & " and  DIV = tb1.DIV+30) "
        sSQL = sSQL & "<>0)) "
        Try
            rd = db.ExecuteSql2(sSQL)

            If rd.HasRows Then
                While rd.Read
                    ' Values are matched to the columns by position. So J0010 lands in J0040,
                    ' J0017 in J0044, and the KBN 7114, 7115 and 7116 sums in J0041, J0341 and
                    ' J0641. The zeros fill J0042, J0045, J0345 and J0645.
                    sSQL2 = "insert into JISY07WK("
                    '                         5    10        20        30        40        50        60        70        80
                    '               12345678901234567890123456789012345678901234567890123456789012345678901234567890
                    sSQL2 = sSQL2 & "  NENDO"
                    sSQL2 = sSQL2 & " ,TUKI"
                    sSQL2 = sSQL2 & " ,TCD"
                    sSQL2 = sSQL2 & " ,HCD"
                    sSQL2 = sSQL2 & " ,DIV"
                    sSQL2 = sSQL2 & " ,CHKKEY"
                    sSQL2 = sSQL2 & " ,J0001"
                    sSQL2 = sSQL2 & " ,J0002"
                    sSQL2 = sSQL2 & " ,J0003"
                    sSQL2 = sSQL2 & " ,J0004"
                    sSQL2 = sSQL2 & " ,J0040"
                    sSQL2 = sSQL2 & " ,J0041"
                    sSQL2 = sSQL2 & " ,J0042"
                    sSQL2 = sSQL2 & " ,J0044"
                    sSQL2 = sSQL2 & " ,J0045"
                    sSQL2 = sSQL2 & " ,J0341"
                    sSQL2 = sSQL2 & " ,J0345"
                    sSQL2 = sSQL2 & " ,J0641"
                    sSQL2 = sSQL2 & " ,J0645"
                    sSQL2 = sSQL2 & " ,J0041SORT"
                    sSQL2 = sSQL2 & ")"
                    sSQL2 = sSQL2 & " values("
                    sSQL2 += " '" & rd.Item("tb1_NENDO") & "'"
                    ' A missing TUKI becomes SQL null instead of a quoted string.
                    sSQL2 += "," & IIf(IsDBNull(rd.Item("tb1_TUKI")), "null", "'" & rd.Item("tb1_TUKI") & "'")
                    sSQL2 += "," & rd.Item("tb1_TCD").ToString
                    sSQL2 += "," & rd.Item("tb1_HCD").ToString
                    sSQL2 += ",'" & rd.Item("tb1_DIV") & "'"
                    ' Doubling single quotes stops a quote inside the value from ending the SQL
                    ' literal early.
                    sSQL2 += ",'" & (rd.Item("tb1_CHKKEY") & "").Replace("'", "''") & "'"
                    sSQL2 += ",'" & (rd.Item("tb1_J0001") & "").Replace("'", "''") & "'"
                    sSQL2 += ",'" & (rd.Item("tb1_J0002") & "").Replace("'", "''") & "'"
                    sSQL2 += ",'" & (rd.Item("tb1_J0003") & "").Replace("'", "''") & "'"
                    sSQL2 += ",'" & (rd.Item("tb1_J0004") & "").Replace("'", "''") & "'"
                    sSQL2 += ",'" & (rd.Item("tb1_J0010") & "").Replace("'", "''") & "'"
                    ' Because + binds tighter than &, rd.Item("tb1_DIV") + 30 is worked out before
                    ' joining, so DIV 5 gives the condition DIV = 35. The two Refer2 results for
                    ' DIV and DIV+30 are added before the sum is appended.
                    sSQL2 += "," & Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & rd.Item("tb1_NENDO") & "' And TCD = " & rd.Item("tb1_TCD") & " And HCD = " & rd.Item("tb1_HCD") & " And DIV = " & rd.Item("tb1_DIV") & " And KBN = '7114'", "") + Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & rd.Item("tb1_NENDO") & "' And TCD = " & rd.Item("tb1_TCD") & " And HCD = " & rd.Item("tb1_HCD") & " And DIV = " & rd.Item("tb1_DIV") + 30 & " And KBN = '7114'", "") + 0
                    sSQL2 += ",0"
                    ' J0017 + 0 is evaluated before it is joined, and the result is inserted as a
                    ' quoted value.
                    sSQL2 += ",'" & rd.Item("tb1_J0017") + 0 & "'"
                    sSQL2 += ",0"
                    sSQL2 += "," & Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & rd.Item("tb1_NENDO") & "' And TCD = " & rd.Item("tb1_TCD") & " And HCD = " & rd.Item("tb1_HCD") & " And DIV = " & rd.Item("tb1_DIV") & " And KBN = '7115'", "") + Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & rd.Item("tb1_NENDO") & "' And TCD = " & rd.Item("tb1_TCD") & " And HCD = " & rd.Item("tb1_HCD") & " And DIV = " & rd.Item("tb1_DIV") + 30 & " And KBN = '7115'", "") + 0
                    sSQL2 += ",0"
                    sSQL2 += "," & Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & rd.Item("tb1_NENDO") & "' And TCD = " & rd.Item("tb1_TCD") & " And HCD = " & rd.Item("tb1_HCD") & " And DIV = " & rd.Item("tb1_DIV") & " And KBN = '7116'", "") + Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & rd.Item("tb1_NENDO") & "' And TCD = " & rd.Item("tb1_TCD") & " And HCD = " & rd.Item("tb1_HCD") & " And DIV = " & rd.Item("tb1_DIV") + 30 & " And KBN = '7116'", "") + 0
                    sSQL2 += ",0"
                    ' The sort value is this row's J0011 minus J0014, plus Refer2's J0011-J0014
                    ' for the DIV+30 row of JISY08F121. For example, 100 - 20 plus 30 gives 110.
                    sSQL2 += "," & rd.Item("tb1_J0011") - rd.Item("tb1_J0014") + Refer2("JISY08F121", "J0011-J0014", "NENDO = '" & rd.Item("tb1_NENDO") & "' And TCD = " & rd.Item("tb1_TCD") & " And HCD = " & rd.Item("tb1_HCD") & " And DIV = " & rd.Item("tb1_DIV") + 30, "") + 0
                    sSQL2 += ");"
                    ' One insert runs for each reader row while the reader is still open.
                    db.ExecuteSql(sSQL2)
                End While
            End If
            J060112更11 = True

        Catch ex As Exception
            ' The caught exception is kept as the inner exception, and the new message is prefixed
            ' with the function name.
            Throw New Exception("J060112更11 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is disposed either way.
            If rd IsNot Nothing Then
                rd.Dispose()
            End If
        End Try

    End Function

End Class
