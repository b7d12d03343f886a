' Rebuilds the work table JISY07WK from JISY08F31 for the year in gﾈﾝﾄﾞ and the code in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The work table is emptied first. Each qualifying source row is then read through
' an ODBC reader and written back as one insert, with several columns filled from Refer2 lookups
' against JISY08KF731 and JISY08F31. Each source row with DIV 1 to 18 is paired with the row whose
' DIV is 18 higher, and the amounts from both are added together. Every statement goes through the
' shared db object, and the reader stays open while the inserts run.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 sets the insurer scope. 0 keeps only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps rows
    ''' of every HCD whose 保険者マスタ entry has SEL = 1, and any other value matches no row, which
    ''' leaves JISY07WK empty. The function returns True when it completes; any failure throws
    ''' instead, so False is never returned.
    ''' </summary>
    Public Function J060112更31(ByVal gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing

        Dim ret As Boolean = False
        Dim sql As String

        'JISY07WK　のレコードを全削除
        db.ExecuteSql("Delete From JISY07WK")
        ' The delete above runs outside the Try, so an error there reaches the caller without the
        ' function-name prefix added in the Catch.
        sql = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J0001 as tb1_J0001"
        sql = sql & ",tb1.J0002 as tb1_J0002"
        sql = sql & ",tb1.J0003 as tb1_J0003"
        sql = sql & ",tb1.J0004 as tb1_J0004"
        sql = sql & ",tb1.J0010 as tb1_J0010"
        sql = sql & ",tb1.J0017 as tb1_J0017"
        sql = sql & ",tb1.J0011 as tb1_J0011"
        sql = sql & ",tb1.J0014 as tb1_J0014"

        sql = sql & " from JISY08F31 as tb1"
        ' The gikbn1 value is spliced in as a literal, so the server sees a constant test such as
        ' "1 = 0" or "1= 1" that switches between the two branches. A row also passes when its own
        ' J0011 is zero but its partner row at DIV+18 has a nonzero J0011; for DIV 05 the partner
        ' is DIV 23.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                    "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" & _
                    " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & _
                    "  and  tb1.J0010<>''" & _
                    "  and  tb1.HCD between 300 and 887" & _
                    "  and  tb1.DIV between 01 and 18" & _
                    "  and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F31 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) "


        Try

            dr = db.ExecuteSql2(sql)

            ' With no matching rows the loop is skipped, and the function still returns True with
            ' JISY07WK left empty.
            If dr.HasRows = True Then
                Dim isrt As String

                While dr.Read()

                    isrt = "insert into JISY07WK("
                    isrt = isrt & "  NENDO"
                    isrt = isrt & " ,TUKI"
                    isrt = isrt & " ,TCD"
                    isrt = isrt & " ,HCD"
                    isrt = isrt & " ,DIV"
                    isrt = isrt & " ,CHKKEY"
                    isrt = isrt & " ,J0001"
                    isrt = isrt & " ,J0002"
                    isrt = isrt & " ,J0003"
                    isrt = isrt & " ,J0004"
                    isrt = isrt & " ,J0040"
                    isrt = isrt & " ,J0041"
                    isrt = isrt & " ,J0042"
                    isrt = isrt & " ,J0044"
                    isrt = isrt & " ,J0045"
                    isrt = isrt & " ,J0341"
                    isrt = isrt & " ,J0345"
                    isrt = isrt & " ,J0641"
                    isrt = isrt & " ,J0645"
                    isrt = isrt & " ,J0041SORT"
                    isrt = isrt & ")"
                    isrt = isrt & " values("
                    isrt = isrt & " '" & SqlText(dr("tb1_NENDO")) & "'"
                    ' TUKI is the only column that may be written as SQL null; the others are
                    ' either quoted or written raw from the reader.
                    isrt = isrt & "," & IIf(IsDBNull(dr("tb1_TUKI")) = True, "null", "'" & SqlText(dr("tb1_TUKI")) & "'")
                    isrt = isrt & "," & dr("tb1_TCD").ToString
                    isrt = isrt & "," & dr("tb1_HCD").ToString
                    isrt = isrt & ",'" & SqlText(dr("tb1_DIV")) & "'"
                    isrt = isrt & ",'" & SqlText(dr("tb1_CHKKEY")) & "'"
                    isrt = isrt & ",'" & SqlText(dr("tb1_J0001")) & "'"
                    isrt = isrt & ",'" & SqlText(dr("tb1_J0002")) & "'"
                    isrt = isrt & ",'" & SqlText(dr("tb1_J0003")) & "'"
                    isrt = isrt & ",'" & SqlText(dr("tb1_J0004")) & "'"
                    isrt = isrt & ",'" & SqlText(dr("tb1_J0010")) & "'"
                    ' J0041 is the sum of the Refer2 results for J0011-J0014 on JISY08KF731 under
                    ' KBN '7314', once for this DIV and once for DIV+18. Because + binds tighter
                    ' than &, dr("tb1_DIV") + 18 is added as a number before it is joined to the
                    ' text, so DIV 03 looks up DIV 21.
                    isrt = isrt & "," & CDec(Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "'" & " And " & _
                                                         "TCD = " & dr("tb1_TCD") & " And " & _
                                                         "HCD = " & dr("tb1_HCD") & " And " & _
                                                         "DIV = " & dr("tb1_DIV") & " And " & _
                                                         "KBN = '7314'", "")) + CDec(Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "'" & " And " & _
                                                         "TCD = " & dr("tb1_TCD") & " And " & _
                                                         "HCD = " & dr("tb1_HCD") & " And " & _
                                                         "DIV = " & dr("tb1_DIV") + 18 & " And " & _
                                                         "KBN = '7314'", "")) + 0
                    ' J0042, J0045, J0345 and J0645 are all fixed at 0.
                    isrt = isrt & "," & "0"
                    ' J0044 takes J0017 plus 0, which is evaluated before concatenation, and is
                    ' written as a quoted text value.
                    isrt = isrt & ",'" & dr("tb1_J0017") + 0 & "'"
                    isrt = isrt & "," & "0"
                    ' J0341 repeats the J0041 pairing of DIV and DIV+18 with KBN '7315'.
                    isrt = isrt & "," & CDec(Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "'" & " And " & _
                                                         "TCD = " & dr("tb1_TCD") & " And " & _
                                                         "HCD = " & dr("tb1_HCD") & " And " & _
                                                         "DIV = " & dr("tb1_DIV") & " And " & _
                                                         "KBN = '7315'", "")) + CDec(Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "'" & " And " & _
                                                         "TCD = " & dr("tb1_TCD") & " And " & _
                                                         "HCD = " & dr("tb1_HCD") & " And " & _
                                                         "DIV = " & dr("tb1_DIV") + 18 & " And " & _
                                                         "KBN = '7315'", "")) + 0
                    isrt = isrt & "," & "0"
                    ' J0641 repeats the same pairing with KBN '7316'.
                    isrt = isrt & "," & CDec(Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "'" & " And " & _
                                                         "TCD = " & dr("tb1_TCD") & " And " & _
                                                         "HCD = " & dr("tb1_HCD") & " And " & _
                                                         "DIV = " & dr("tb1_DIV") & " And " & _
                                                         "KBN = '7316'", "")) + CDec(Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "'" & " And " & _
                                                         "TCD = " & dr("tb1_TCD") & " And " & _
                                                         "HCD = " & dr("tb1_HCD") & " And " & _
                                                         "DIV = " & dr("tb1_DIV") + 18 & " And " & _
                                                         "KBN = '7316'", "")) + 0
                    isrt = isrt & "," & "0"
                    ' J0041SORT is this row's J0011 minus J0014, plus Refer2's J0011-J0014 for the
                    ' DIV+18 row of JISY08F31 itself rather than JISY08KF731. For example, J0011
                    ' 500, J0014 200 and a partner difference of 100 give 400. The arithmetic
                    ' finishes before & joins the result to the statement.
                    isrt = isrt & "," & dr("tb1_J0011") - dr("tb1_J0014") + Refer2("JISY08F31", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "'" & " And " & _
                                                         "TCD = " & dr("tb1_TCD") & " And " & _
                                                         "HCD = " & dr("tb1_HCD") & " And " & _
                                                         "DIV = " & dr("tb1_DIV") + 18, "") + 0
                    isrt = isrt & ");"

                    ' Each row is sent as a separate statement while the reader is still open on
                    ' the select.
                    db.ExecuteSql(isrt)
                End While
            End If

            ret = True

        Catch ex As Exception
            ' Prefixes the message with the function name and keeps the original error as the
            ' inner exception.
            Throw New Exception("J060112更31 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or an exception was thrown.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        J060112更31 = ret

    End Function
End Class
