' Recomputes subtotal columns in JISY041 for the current year and prefecture code held in shared
' members, over either one insurer number or every insurer flagged in 保険者マスタ. A reader walks the
' matching rows; for each row the male columns are summed into J0051/J0052, the female columns
' into J0141/J0142, and both into J0151/J0152. Each row is written back by an UPDATE keyed on
' PKSEQ, issued through db while the reader is still open. The function returns True once every
' row is written, and any failure is rethrown with the function name prepended.
Imports iTextSharp.text.pdf

Partial Public Class ClsKousin

    '------------------------------------------------------------------------------------------
    'J03更
    '------------------------------------------------------------------------------------------
    Public Function J03更(gikbn1 As Integer) As Boolean
        ' Stays Nothing if ExecuteSql2 throws, which is why the Finally block checks it before
        ' disposing.
        Dim myAdapter As System.Data.Odbc.OdbcDataReader = Nothing
        J03更 = False
        Dim strSQL As String
        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += " from JISY041 as tb1"

        ' The filter depends on gikbn1. With 0, only the single HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches.
        ' With 1, every HCD whose 保険者マスタ row has SEL = 1 matches. Any other value matches nothing,
        ' so no row is updated and the function still returns True. Both branches are further
        ' limited to HCD 300 through 887. NENDO is quoted as text, while TCD and HCD are inserted
        ' unquoted as numbers.
        strSQL += "  where " & _
                  "tb1.NENDO =  " + "'" + gﾈﾝﾄﾞ + "'" & _
                  " " & _
                  " and " & _
                  " " & _
                  "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                  " " & _
                  " and " & _
                  " " & _
                  "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                  " " & _
                  " and " & _
                  "  " & gikbn1.ToString & " = 0" & _
                  ")" & _
                  " or ( " + _
                  "(select SEL from 保険者マスタ where " & _
                  " TCD = tb1.TCD " & _
                  " and " & _
                  " HCD = tb1.HCD) " & _
                  " = 1 " & _
                  " and " & _
                  "  " & gikbn1.ToString & "= 1" & _
                  "))" & _
                  "  and " & _
                  " tb1.HCD between 300 and 887 "

        Try

            myAdapter = db.ExecuteSql2(strSQL)

            ' When no row matches, the loop is skipped and the result is still True.
            If myAdapter.HasRows Then

                Dim strSQL1 As String
                Dim k0011 As Decimal
                Dim k0012 As Decimal
                Dim k0021 As Decimal
                Dim k0022 As Decimal
                Dim k0031 As Decimal
                Dim k0032 As Decimal
                Dim k0041 As Decimal
                Dim k0042 As Decimal
                Dim k0061 As Decimal
                Dim k0062 As Decimal
                Dim k0071 As Decimal
                Dim k0072 As Decimal
                Dim k0081 As Decimal
                Dim k0082 As Decimal
                Dim k0091 As Decimal
                Dim k0092 As Decimal
                Dim k0101 As Decimal
                Dim k0102 As Decimal
                Dim k0111 As Decimal
                Dim k0112 As Decimal
                Dim k0121 As Decimal
                Dim k0122 As Decimal
                Dim k0131 As Decimal
                Dim k0132 As Decimal
                Dim kJ5111 As Decimal
                Dim kJ5112 As Decimal
                Dim kJ5211 As Decimal
                Dim kJ5212 As Decimal
                ' J0051/J0052 and J0141/J0142 are selected but not read, because they are the
                ' outputs recomputed below. J0151/J0152 are selected but not read either, and are
                ' also overwritten.
                While myAdapter.Read
                    ' Each value is converted implicitly to Decimal. A NULL column raises an
                    ' exception here, which the Catch wraps; rows updated before that point stay
                    ' updated.
                    k0011 = myAdapter("tb1_J0011")
                    k0012 = myAdapter("tb1_J0012")
                    k0021 = myAdapter("tb1_J0021")
                    k0022 = myAdapter("tb1_J0022")
                    k0031 = myAdapter("tb1_J0031")
                    k0032 = myAdapter("tb1_J0032")
                    k0041 = myAdapter("tb1_J0041")
                    k0042 = myAdapter("tb1_J0042")
                    k0061 = myAdapter("tb1_J0061")
                    k0062 = myAdapter("tb1_J0062")
                    k0071 = myAdapter("tb1_J0071")
                    k0072 = myAdapter("tb1_J0072")
                    k0081 = myAdapter("tb1_J0081")
                    k0082 = myAdapter("tb1_J0082")
                    k0091 = myAdapter("tb1_J0091")
                    k0092 = myAdapter("tb1_J0092")
                    k0101 = myAdapter("tb1_J0101")
                    k0102 = myAdapter("tb1_J0102")
                    k0111 = myAdapter("tb1_J0111")
                    k0112 = myAdapter("tb1_J0112")
                    k0121 = myAdapter("tb1_J0121")
                    k0122 = myAdapter("tb1_J0122")
                    k0131 = myAdapter("tb1_J0131")
                    k0132 = myAdapter("tb1_J0132")

                    ' The male subtotal takes the four count columns 001 through 004. For example,
                    ' counts 1, 2, 3 and 4 give J0051 = 10.
                    kJ5111 = k0011 + k0021 + k0031 + k0041  '51   Ⅲ-男計　件数　分
                    kJ5112 = k0012 + k0022 + k0032 + k0042  '51   Ⅲ-男計　件数　点数
                    ' The female subtotal spans eight column groups, 006 through 013, unlike the
                    ' four on the male side.
                    kJ5211 = k0061 + k0071 + k0081 + k0091 + k0101 + k0111 + k0121 + k0131 '51   Ⅲ-女計　件数　分
                    kJ5212 = k0062 + k0072 + k0082 + k0092 + k0102 + k0112 + k0122 + k0132 '51   Ⅲ-女計　件数　点数

                    strSQL1 = "UPDATE JISY041 SET "
                    strSQL1 += " J0051 =  " & kJ5111
                    strSQL1 += ",J0052 =  " & kJ5112

                    strSQL1 += ",J0141 =  " & kJ5211
                    strSQL1 += ",J0142 =  " & kJ5212
                    ' + binds tighter than &, so the sum is computed before it is appended. For
                    ' example, male 10 and female 5 write J0151 = 15.
                    strSQL1 += ",J0151 =  " & kJ5111 + kJ5211
                    strSQL1 += ",J0152 =  " & kJ5112 + kJ5212

                    ' Each UPDATE touches only the row just read, identified by its PKSEQ. Rows
                    ' are therefore committed one at a time rather than as a batch.
                    strSQL1 += " where PKSEQ = " & myAdapter("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strSQL1)

                End While

            End If

            ' Reached only after every matching row has been updated without error.
            J03更 = True

        Catch ex As Exception
            ' Keeps the original exception as InnerException and prefixes the message with the
            ' function name, so callers can tell which step failed.
            Throw New Exception("J03更 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure alike, so the reader is always released, including
            ' when an UPDATE throws mid-loop.
            If myAdapter IsNot Nothing Then
                myAdapter.Dispose()
            End If

        End Try

    End Function

End Class
