' Rebuilds the JISY07WK work table from JISY08F31 by emptying it, then selecting the rows that
' match the global year, TCD and HCD settings and gikbn1, and inserting one work row for each. Key
' columns are copied as they are. J0041, J0341 and J0641 each add two Refer2 lookups on
' JISY08KF731, one for the row's DIV and one for DIV+18, under KBN 7317, 7318 and 7319. The
' function returns True once every insert has run, and rethrows any failure inside the Try with
' its own name as a prefix.
Option Explicit On

Imports System.Data.Odbc
Imports System.Web
Imports System.Web.Configuration

Partial Public Class ClsKousin

    Public Function J060113更31(ByVal gikbn1 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim fキー As String
        J060113更31 = False

        ' The delete runs before the Try, so a failure here propagates without the function-name
        ' prefix added in the Catch.
        db.ExecuteSql("Delete From JISY07WK")

        fキー = "select "
        fキー = fキー & " tb1.NENDO as tb1_NENDO"
        fキー = fキー & ",tb1.TUKI as tb1_TUKI"
        fキー = fキー & ",tb1.TCD as tb1_TCD"
        fキー = fキー & ",tb1.HCD as tb1_HCD"
        fキー = fキー & ",tb1.DIV as tb1_DIV"
        fキー = fキー & ",tb1.CHKKEY as tb1_CHKKEY"

        fキー = fキー & ",tb1.J0001 as tb1_J0001"
        fキー = fキー & ",tb1.J0002 as tb1_J0002"
        fキー = fキー & ",tb1.J0003 as tb1_J0003"
        fキー = fキー & ",tb1.J0004 as tb1_J0004"
        fキー = fキー & ",tb1.J0010 as tb1_J0010"
        fキー = fキー & ",tb1.J0017 as tb1_J0017"
        fキー = fキー & ",tb1.J0011 as tb1_J0011"
        fキー = fキー & ",tb1.J0014 as tb1_J0014"

        fキー = fキー & " from JISY08F31 as tb1"

        ' gikbn1 switches the insurer filter: 0 matches only the HCD held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1
        ' matches every HCD whose 保険者マスタ row has SEL = 1, and any other value matches no row. A
        ' row with a zero J0011 still qualifies when its companion row at DIV+18 has a nonzero
        ' J0011; for example, DIV 5 pairs with DIV 23.
        fキー = fキー & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
            " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
            " and   " & gikbn1.ToString & " = 0) or ( " & _
                "(select SEL from 保険者マスタ where " & _
                " TCD = tb1.TCD " & _
                " and  HCD = tb1.HCD)  = 1 " & _
            " and   " & gikbn1.ToString & "= 1)) " & _
                        " and  tb1.J0010<>'' " & _
                                   " and  tb1.HCD between 300 and 887" & _
                                          " and  tb1.DIV between 01 and 18" & _
            " and  (tb1.J0011<>0 " & _
                        " or  ( (select J0011 from JISY08F31 where  " & _
                        " NENDO = tb1.NENDO " & _
                        " and  TCD = tb1.TCD " & _
                        " and  HCD = tb1.HCD " & _
                        " and  DIV = tb1.DIV+18) <>0)) "


        Dim upd As String

        Try

            rs = db.ExecuteSql2(fキー)

            If rs.HasRows Then

                While rs.Read()

                    upd = "insert into " & "JISY07WK("

                    upd = upd & "  NENDO"          'ﾈﾝﾄﾞ"
                    upd = upd & " ,TUKI"
                    upd = upd & " ,TCD"           'ﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"
                    upd = upd & " ,HCD"
                    upd = upd & " ,DIV"
                    upd = upd & " ,CHKKEY"
                    upd = upd & " ,J0001"
                    upd = upd & " ,J0002"
                    upd = upd & " ,J0003"
                    upd = upd & " ,J0004"

                    upd = upd & " ,J0040"
                    upd = upd & " ,J0041"
                    upd = upd & " ,J0042"
                    upd = upd & " ,J0044"
                    upd = upd & " ,J0045"
                    upd = upd & " ,J0341"
                    upd = upd & " ,J0345"
                    upd = upd & " ,J0641"
                    upd = upd & " ,J0645"

                    upd = upd & " ,J0041SORT"

                    upd = upd & ")"
                    upd = upd & " values("

                    upd = upd & " '" & rs("tb1_NENDO") & "'"
                    ' A null TUKI is written as the SQL literal null rather than as a quoted
                    ' value.
                    upd = upd & "," & IIf(IsDBNull(rs("tb1_TUKI")), "null", "'" & rs("tb1_TUKI") & "'")
                    upd = upd & "," & rs("tb1_TCD").ToString
                    upd = upd & "," & rs("tb1_HCD").ToString
                    upd = upd & ",'" & rs("tb1_DIV") & "'"
                    upd = upd & ",'" & rs("tb1_CHKKEY") & "'"
                    upd = upd & ",'" & rs("tb1_J0001") & "'"
                    upd = upd & ",'" & rs("tb1_J0002") & "'"
                    upd = upd & ",'" & rs("tb1_J0003") & "'"
                    upd = upd & ",'" & rs("tb1_J0004") & "'"

                    upd = upd & ",'" & rs("tb1_J0010") & "'"
                    ' Because + binds tighter than &, DIV + 18 and the sum of the two Refer2
                    ' results are computed before concatenation. This J0041 value adds the KBN
                    ' 7317 lookup for the row's DIV to the one for DIV+18, and J0341 and J0641
                    ' below repeat this pattern with 7318 and 7319.
                    upd = upd & "," & Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & rs("tb1_DIV") & " And KBN = '7317'", "") + Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & rs("tb1_DIV") + 18 & " And KBN = '7317'", "") + 0
                    upd = upd & ",0"
                    ' J0017 + 0 is evaluated first and then quoted into the J0044 value.
                    upd = upd & ",'" & rs("tb1_J0017") + 0 & "'"
                    upd = upd & ",0"
                    upd = upd & "," & Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & rs("tb1_DIV") & " And KBN = '7318'", "") + Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & rs("tb1_DIV") + 18 & " And KBN = '7318'", "") + 0
                    upd = upd & ",0"
                    upd = upd & "," & Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & rs("tb1_DIV") & " And KBN = '7319'", "") + Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & rs("tb1_DIV") + 18 & " And KBN = '7319'", "") + 0
                    upd = upd & ",0"
                    ' J0041SORT is this row's J0011 minus J0014, plus Refer2 of the same
                    ' expression on the DIV+18 row of JISY08F31.
                    upd = upd & "," & rs("tb1_J0011") - rs("tb1_J0014") + Refer2("JISY08F31", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & rs("tb1_DIV") + 18, "") + 0

                    upd = upd & ");"
                    db.ExecuteSql(upd)

                End While
            End If

            ' An empty selection also reaches here, returning True with an empty work table.
            J060113更31 = True

        Catch ex As Exception
            ' The function name marks which step failed, and the caught exception is kept as
            ' InnerException.
            Throw New Exception("J060113更31 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop completes or throws.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
    End Function


End Class
