' Recalculates derived totals on the JISY07022 rows picked by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and either
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or the 保険者マスタ SEL flag, then writes each row back by PKSEQ. For each selected row,
' two figures come from JISY08B through Refer2, and two seven-column sums come from the row
' itself. Two grand totals also add a JISY07021 amount fetched through Refer2. The reader stays
' open while each UPDATE goes through db.ExecuteSql, so rows are handled one at a time in read
' order.
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports System.Math
Imports Microsoft.VisualBasic

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses the selection. With 0, only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken; with 1, every HCD
    ''' whose 保険者マスタ row has SEL = 1 is taken. Any other value fails both branches, so nothing is
    ''' updated. The result is True once all selected rows are written, and errors are rethrown
    ''' rather than returned as False.
    ''' </summary>
    Public Function J06022更52(ByVal gikbn1 As Int32) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim F As Boolean = False
        Dim SQL As String = ""

        Dim wNENDO As Date

        Dim J3021 As Decimal : Dim J3201 As Decimal : Dim J5201 As Decimal
        Dim J3031 As Decimal
        Dim J2191 As Decimal : Dim J3191 As Decimal

        ' Hold the seven J3041xx columns of the current row; their sum becomes JK04101.
        Dim J304101 As Decimal : Dim J304102 As Decimal : Dim J304103 As Decimal : Dim J304104 As Decimal
        Dim J304105 As Decimal : Dim J304106 As Decimal : Dim J304107 As Decimal

        ' Hold the seven J3045xx columns; their sum becomes JK04501.
        Dim J304501 As Decimal : Dim J304502 As Decimal : Dim J304503 As Decimal : Dim J304504 As Decimal
        Dim J304505 As Decimal : Dim J304506 As Decimal : Dim J304507 As Decimal
        Dim JK04101 As Decimal
        Dim JK04501 As Decimal

        Try
            '２次健診情報の読込
            SQL = "select "
            SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
            SQL = SQL & ",tb1.NENDO as tb1_NENDO"
            SQL = SQL & ",tb1.TUKI as tb1_TUKI"
            SQL = SQL & ",tb1.TCD as tb1_TCD"
            SQL = SQL & ",tb1.HCD as tb1_HCD"
            SQL = SQL & ",tb1.DIV as tb1_DIV"
            SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
            SQL = SQL & ",tb1.J3021 as tb1_J3021"
            SQL = SQL & ",tb1.J3031 as tb1_J3031"
            SQL = SQL & ",tb1.J300101 as tb1_J300101"
            SQL = SQL & ",tb1.J300102 as tb1_J300102"
            SQL = SQL & ",tb1.J300103 as tb1_J300103"
            SQL = SQL & ",tb1.J300104 as tb1_J300104"
            SQL = SQL & ",tb1.J300105 as tb1_J300105"
            SQL = SQL & ",tb1.J300106 as tb1_J300106"
            SQL = SQL & ",tb1.J300107 as tb1_J300107"
            SQL = SQL & ",tb1.J300201 as tb1_J300201"
            SQL = SQL & ",tb1.J300202 as tb1_J300202"
            SQL = SQL & ",tb1.J300203 as tb1_J300203"
            SQL = SQL & ",tb1.J300204 as tb1_J300204"
            SQL = SQL & ",tb1.J300205 as tb1_J300205"
            SQL = SQL & ",tb1.J300206 as tb1_J300206"
            SQL = SQL & ",tb1.J300207 as tb1_J300207"
            SQL = SQL & ",tb1.J300301 as tb1_J300301"
            SQL = SQL & ",tb1.J300302 as tb1_J300302"
            SQL = SQL & ",tb1.J300303 as tb1_J300303"
            SQL = SQL & ",tb1.J300304 as tb1_J300304"
            SQL = SQL & ",tb1.J300305 as tb1_J300305"
            SQL = SQL & ",tb1.J300306 as tb1_J300306"
            SQL = SQL & ",tb1.J300307 as tb1_J300307"
            SQL = SQL & ",tb1.J300401 as tb1_J300401"
            SQL = SQL & ",tb1.J300402 as tb1_J300402"
            SQL = SQL & ",tb1.J300403 as tb1_J300403"
            SQL = SQL & ",tb1.J300404 as tb1_J300404"
            SQL = SQL & ",tb1.J300405 as tb1_J300405"
            SQL = SQL & ",tb1.J300406 as tb1_J300406"
            SQL = SQL & ",tb1.J300407 as tb1_J300407"
            SQL = SQL & ",tb1.J304001 as tb1_J304001"
            SQL = SQL & ",tb1.J304002 as tb1_J304002"
            SQL = SQL & ",tb1.J304003 as tb1_J304003"
            SQL = SQL & ",tb1.J304004 as tb1_J304004"
            SQL = SQL & ",tb1.J304005 as tb1_J304005"
            SQL = SQL & ",tb1.J304006 as tb1_J304006"
            SQL = SQL & ",tb1.J304007 as tb1_J304007"
            SQL = SQL & ",tb1.J304101 as tb1_J304101"
            SQL = SQL & ",tb1.J304102 as tb1_J304102"
            SQL = SQL & ",tb1.J304103 as tb1_J304103"
            SQL = SQL & ",tb1.J304104 as tb1_J304104"
            SQL = SQL & ",tb1.J304105 as tb1_J304105"
            SQL = SQL & ",tb1.J304106 as tb1_J304106"
            SQL = SQL & ",tb1.J304107 as tb1_J304107"
            SQL = SQL & ",tb1.J304401 as tb1_J304401"
            SQL = SQL & ",tb1.J304402 as tb1_J304402"
            SQL = SQL & ",tb1.J304403 as tb1_J304403"
            SQL = SQL & ",tb1.J304404 as tb1_J304404"
            SQL = SQL & ",tb1.J304405 as tb1_J304405"
            SQL = SQL & ",tb1.J304406 as tb1_J304406"
            SQL = SQL & ",tb1.J304407 as tb1_J304407"
            SQL = SQL & ",tb1.J304501 as tb1_J304501"
            SQL = SQL & ",tb1.J304502 as tb1_J304502"
            SQL = SQL & ",tb1.J304503 as tb1_J304503"
            SQL = SQL & ",tb1.J304504 as tb1_J304504"
            SQL = SQL & ",tb1.J304505 as tb1_J304505"
            SQL = SQL & ",tb1.J304506 as tb1_J304506"
            SQL = SQL & ",tb1.J304507 as tb1_J304507"
            SQL = SQL & ",tb1.J3201 as tb1_J3201"
            SQL = SQL & ",tb1.J3205 as tb1_J3205"
            SQL = SQL & ",tb1.J3211 as tb1_J3211"
            SQL = SQL & ",tb1.J3215 as tb1_J3215"
            SQL = SQL & ",tb1.J5211 as tb1_J5211"
            SQL = SQL & ",tb1.J5215 as tb1_J5215"
            SQL = SQL & ",tb1.J2191 as tb1_J2191"
            SQL = SQL & ",tb1.J3191 as tb1_J3191"
            SQL = SQL & ",tb1.J5191 as tb1_J5191"
            SQL = SQL & " from JISY07022 as tb1"
            ' gikbn1 is pasted into the SQL as a literal and compared with 0 or 1 there, so the
            ' database picks the branch. The 保険者マスタ subquery is scalar, so it must yield at most
            ' one SEL per TCD/HCD. HCD is kept within 300 to 887 inclusive.
            SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and " _
                    & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                    & " and " _
                    & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
                    & " and " _
                    & "  " & gikbn1.ToString & " = 0) or ( " _
                    & "(select SEL from" _
                    & " 保険者マスタ" _
                    & " where " _
                    & " TCD = tb1.TCD " _
                    & " and " _
                    & " HCD = tb1.HCD)" _
                    & "  = 1 " _
                    & " and " _
                    & "  " & gikbn1.ToString & "= 1))" _
                    & " and " _
                    & " tb1.HCD between 300 and 887 " _
                    & " and " _
                    & " tb1.DIV = 01 "
            dr = db.ExecuteSql2(SQL)
            ' With no matching rows, nothing is updated and the function still returns True.
            If dr.HasRows = True Then

                Do While dr.Read

                    wNENDO = dr("tb1_NENDO")

                    ' Refer2 is given a table, an expression, a condition and an empty last
                    ' argument. Here the expression alternates signs over the JISY08B row with the
                    ' same NENDO, TCD and HCD. For example, J0011=10, J0015=2, J0071=5, J0075=1
                    ' and the J017x pair both 0 give 10-2+5-1 = 12.
                    J3021 = Refer2("JISY08B", _
                           "J0011" & "-" & "J0015" _
                           & "+" & "J0071" & "-" & "J0075" _
                           & "+" & "J0171" & "-" & "J0175", _
                           "NENDO" & " = '" & dr("tb1_NENDO") & "'" _
                           & " And " & "TCD" & " = " & dr("tb1_TCD") _
                           & " And " & "HCD" & " = " & dr("tb1_HCD"), _
                           "")
                    ' Same pattern over five column pairs, from J0031-J0035 through J0161-J0165.
                    J3031 = Refer2("JISY08B", _
                           "J0031" & "-" & "J0035" _
                           & "+" & "J0051" & "-" & "J0055" _
                           & "+" & "J0091" & "-" & "J0095" _
                           & "+" & "J0111" & "-" & "J0115" _
                           & "+" & "J0161" & "-" & "J0165", _
                           "NENDO" & " = '" & dr("tb1_NENDO") & "'" _
                           & " And " & "TCD" & " = " & dr("tb1_TCD") _
                           & " And " & "HCD" & " = " & dr("tb1_HCD"), _
                           "")


                    ' Each column is assigned straight to a Decimal, so a NULL here raises a cast
                    ' error that ends up in the Catch block.
                    J304101 = dr("tb1_J304101")
                    J304102 = dr("tb1_J304102")
                    J304103 = dr("tb1_J304103")
                    J304104 = dr("tb1_J304104")
                    J304105 = dr("tb1_J304105")
                    J304106 = dr("tb1_J304106")
                    J304107 = dr("tb1_J304107")
                    J304501 = dr("tb1_J304501")
                    J304502 = dr("tb1_J304502")
                    J304503 = dr("tb1_J304503")
                    J304504 = dr("tb1_J304504")
                    J304505 = dr("tb1_J304505")
                    J304506 = dr("tb1_J304506")
                    J304507 = dr("tb1_J304507")

                    ' Example: J304101 to J304107 all equal to 1 give JK04101 = 7.
                    JK04101 = J304101 + J304102 + J304103 + J304104 + J304105 + J304106 + J304107
                    JK04501 = J304501 + J304502 + J304503 + J304504 + J304505 + J304506 + J304507

                    ' Both totals share J3021 + J3031 and differ only in which seven-column sum
                    ' they add. For example, 12 + 8 + 7 gives J3201 = 27.
                    J3201 = J3021 + J3031 + JK04101
                    J5201 = J3021 + J3031 + JK04501
                    J2191 = dr("tb1_J2191")
                    J3191 = dr("tb1_J3191")

                    ' The UPDATE also sets NENDO, TCD, HCD and DIV to the values just read, so
                    ' those columns end up unchanged.
                    SQL = "UPDATE JISY07022 SET "
                    SQL = SQL & " NENDO =  '" & dr("tb1_NENDO") & "'"
                    SQL = SQL & ",TCD =  " & dr("tb1_TCD")
                    SQL = SQL & ",HCD =  " & dr("tb1_HCD")
                    SQL = SQL & ",DIV =  " & dr("tb1_DIV")
                    ' Only CHKKEY is written as text, so its single quotes are doubled to keep the
                    ' literal intact.
                    SQL = SQL & ",CHKKEY =  '" & Replace(dr("tb1_CHKKEY").ToString(), "'", "''") & "'"

                    SQL = SQL & ",J3021 =  " & J3021
                    SQL = SQL & ",J3031 =  " & J3031
                    ' The column names here do not match the locals. Column J3201 gets JK04101 and
                    ' J3205 gets JK04501, while the locals J3201 and J5201 go to J3211 and J3215.
                    SQL = SQL & ",J3201 =  " & JK04101
                    SQL = SQL & ",J3205 =  " & JK04501
                    SQL = SQL & ",J3211 =  " & J3201
                    ' The locals J3201 and J5201 are reused just below for J5211 and J5215. Each
                    ' is added to a JISY07021 figure (J2211 or J2215) that Refer2 reads for the
                    ' same NENDO, TCD and HCD with DIV = 01.
                    SQL = SQL & ",J3215 =  " & J5201

                    '自動計算項目　HIHOKEN.J3022　非計上　（J5211：総額項目）
                    SQL = SQL & ",J5211 =  " & Refer2("JISY07021", _
                           "J2211", _
                           "NENDO = '" & dr("tb1_NENDO") & "'" _
                           & " And TCD = " & dr("tb1_TCD") _
                           & " And HCD = " & dr("tb1_HCD") _
                           & " And DIV = 01", _
                           "") + J3201
                    '自動計算項目　HIHOKEN.J3022　非計上　（J5215：総額項目）
                    SQL = SQL & ",J5215 =  " & Refer2("JISY07021", _
                           "J2215", _
                           "NENDO = '" & dr("tb1_NENDO") & "'" _
                           & " And TCD = " & dr("tb1_TCD") _
                           & " And HCD = " & dr("tb1_HCD") _
                           & " And DIV = 01", _
                           "") + J5201

                    ' J2191 and J3191 are written back exactly as they were read.
                    SQL = SQL & ",J2191 =  " & J2191
                    SQL = SQL & ",J3191 =  " & J3191
                    ' In VB, + binds tighter than &, so the sum is formed before being appended.
                    ' With 10 and 5 the text gets 15, not 105. The same applies to J5211 and J5215
                    ' above.
                    SQL = SQL & ",J5191 =  " & J2191 + J3191

                    ' The update targets only the row just read, matched by its PKSEQ.
                    SQL = SQL & " where " _
                            & "PKSEQ" _
                            & " = " _
                            & dr("tb1_PKSEQ") _
                            & ";"
                    ' Runs once per row while dr is still open on the SELECT.
                    db.ExecuteSql(SQL)

                Loop
            End If

            ' Reached only after every selected row has been updated.
            F = True

        Catch ex As Exception

            ' The wrapped message starts with the method name, and the original exception is kept
            ' as the inner exception.
            Throw New Exception("J06022更52 " & ex.Message, ex)

        Finally

            ' The reader is disposed on both the success and the error path.
            If dr IsNot Nothing Then dr.Dispose()

        End Try

        Return F

    End Function

End Class
