' Rebuilds the JISY07WK work table from JISY08F121 rows for the current year and prefecture. The
' table is emptied first. Qualifying rows are then read through an ODBC reader, and each one is
' copied into JISY07WK with its own insert, together with totals looked up through Refer2. Each
' row with a DIV from 1 to 30 is paired with the row whose DIV is 30 higher, and that companion's
' amounts are folded into the inserted totals. The method either returns True after the loop or
' throws, and the reader is disposed either way.
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsKousin

    Public Function J060114更11(ByVal gikbn1 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim retBool As Boolean = False
        Dim strSQL As String
        Dim strINS As String

        ' The table is cleared outside the Try, so an error here propagates without the
        ' method-name prefix that the Catch adds.
        db.ExecuteSql("Delete From JISY07WK")
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0002 as tb1_J0002"
        strSQL += ",tb1.J0003 as tb1_J0003"
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0010 as tb1_J0010"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += " from JISY08F121 as tb1"
        strSQL += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strSQL += " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' When gikbn1 is 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected; when it is 1, every
        ' insurer whose SEL in 保険者マスタ is 1 is selected. Any other value satisfies neither branch,
        ' so no rows are read and the work table stays empty.
        strSQL += " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString() & " = " & "0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = " & "1 " & " and   " & gikbn1.ToString() & "= 1)) "
        strSQL += " and " & " tb1.J0010<>'' "
        strSQL += " and " & " tb1.HCD between 300 and 887 "
        strSQL += " and " & " tb1.DIV between 01 and 30 "
        ' A row whose own J0011 is 0 still qualifies when its companion row at DIV+30 has a
        ' nonzero J0011; for example, DIV 5 with J0011 0 is kept if DIV 35 holds 250.
        strSQL += " and " & " (tb1.J0011<>0 " & " or " & " ( (select J0011 from JISY08F121 where " & " NENDO = tb1.NENDO " & " and " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD " & " and " & " DIV = tb1.DIV+30) <>0)) "

        Try
            rs = db.ExecuteSql2(strSQL)

            If rs.HasRows Then
                While rs.Read()
                    strINS = "insert into JISY07WK("
                    strINS += "  NENDO"
                    strINS += " ,TUKI"
                    strINS += " ,TCD"
                    strINS += " ,HCD"
                    strINS += " ,DIV"
                    strINS += " ,CHKKEY"
                    strINS += " ,J0001"
                    strINS += " ,J0002"
                    strINS += " ,J0003"
                    strINS += " ,J0004"
                    strINS += " ,J0040"
                    strINS += " ,J0041"
                    strINS += " ,J0042"
                    strINS += " ,J0044"
                    strINS += " ,J0045"
                    strINS += " ,J0341"
                    strINS += " ,J0345"
                    strINS += " ,J0641"
                    strINS += " ,J0645"
                    strINS += " ,J0041SORT"
                    strINS += ")"
                    strINS += " values("
                    strINS += " '" & rs("tb1_NENDO") & "'"
                    ' TUKI is the only value written as SQL null when the source is DBNull; every
                    ' other column is written unconditionally.
                    strINS += "," & IIf(IsDBNull(rs("tb1_TUKI")), "null", "'" & rs("tb1_TUKI") & "'")
                    strINS += "," & rs("tb1_TCD").ToString
                    strINS += "," & rs("tb1_HCD").ToString
                    strINS += "," & "'" & rs("tb1_DIV") & "'"
                    strINS += "," & "'" & rs("tb1_CHKKEY") & "'"
                    strINS += "," & "'" & rs("tb1_J0001") & "'"
                    strINS += "," & "'" & rs("tb1_J0002") & "'"
                    strINS += "," & "'" & rs("tb1_J0003") & "'"
                    strINS += "," & "'" & rs("tb1_J0004") & "'"
                    strINS += "," & "'" & rs("tb1_J0010") & "'"
                    ' J0041 combines the JISY08KF711 J0011-J0014 lookups for KBN '711A' at this
                    ' row's DIV and at DIV+30.
                    strINS += "," & Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & rs("tb1_DIV") & " And KBN = '711A'", "") + Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & rs("tb1_DIV") + 30 & " And KBN = '711A'", "") + 0
                    strINS += "," & "0"
                    ' J0017 is written into J0044 as a quoted value.
                    strINS += "," & "'" & rs("tb1_J0017") + 0 & "'"
                    strINS += "," & "0"
                    strINS += "," & "0"
                    strINS += "," & "0"
                    strINS += "," & "0"
                    strINS += "," & "0"
                    ' J0041SORT is this row's J0011 minus J0014, combined with the same difference
                    ' looked up for the DIV+30 row; for example, 500 - 200 with a companion value
                    ' of 100 gives 400.
                    strINS += "," & rs("tb1_J0011") - rs("tb1_J0014") + Refer2("JISY08F121", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & rs("tb1_DIV") + 30, "") + 0
                    strINS += ");"
                    db.ExecuteSql(strINS)
                End While
            End If
            retBool = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J060114更11 " & ex.Message, ex)
        Finally
            ' rs is still Nothing when ExecuteSql2 throws, so the check keeps Dispose from being
            ' called on Nothing.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        Return retBool
    End Function
End Class
