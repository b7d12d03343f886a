' Recomputes the summed and difference columns of JISY06 rows for the current year and prefecture,
' one row at a time. A single query picks the target rows, either for one insurer or for every
' insurer flagged in 保険者マスタ, depending on the flag argument. For each row it sums matching figures
' from JISNC11 and JISNC11A, reads the remaining inputs from the row itself, and builds the
' differences. Each row is then rewritten by an UPDATE keyed on PKSEQ while the reader is still
' open, and the reader is disposed in Finally. The values of gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' and db at call time decide which rows are read and where they are written.
Option Explicit On

Imports opencl = System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once all matching rows are processed, including when none match; every
    ''' exception is rethrown, so False never reaches a caller. gikbn1 = 0 limits the work to the
    ''' insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 selects every insurer whose master row has SEL = 1. Any other
    ''' value makes both branches of the filter false, so nothing is updated.
    ''' </summary>
    Public Function J05H更(gikbn1 As Integer) As Boolean
        ' Declared outside Try so that Finally can see it, even when the query throws before it is
        ' assigned and it is still Nothing.
        Dim tb As opencl.OdbcDataReader = Nothing
        J05H更 = False
        Try
            Dim strSQL As String
            ' Every column is aliased with the tb1_ prefix, and the loop reads values only through
            ' these aliases, so a renamed alias must change in both places.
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
            strSQL += ",tb1.J0013 as tb1_J0013"
            strSQL += ",tb1.J0016 as tb1_J0016"
            strSQL += ",tb1.J0021 as tb1_J0021"
            strSQL += ",tb1.J0022 as tb1_J0022"
            strSQL += ",tb1.J0023 as tb1_J0023"
            strSQL += ",tb1.J0026 as tb1_J0026"
            strSQL += ",tb1.J0032 as tb1_J0032"
            strSQL += ",tb1.J0042 as tb1_J0042"
            strSQL += ",tb1.J0051 as tb1_J0051"
            strSQL += ",tb1.J0052 as tb1_J0052"
            strSQL += ",tb1.J0053 as tb1_J0053"
            strSQL += ",tb1.J0056 as tb1_J0056"
            strSQL += ",tb1.J0061 as tb1_J0061"
            strSQL += ",tb1.J0062 as tb1_J0062"
            strSQL += ",tb1.J0063 as tb1_J0063"
            strSQL += ",tb1.J0066 as tb1_J0066"
            strSQL += ",tb1.J0071 as tb1_J0071"
            strSQL += ",tb1.J0072 as tb1_J0072"
            strSQL += ",tb1.J0073 as tb1_J0073"
            strSQL += ",tb1.J0076 as tb1_J0076"
            strSQL += ",tb1.J0081 as tb1_J0081"
            strSQL += ",tb1.J0082 as tb1_J0082"
            strSQL += ",tb1.J0083 as tb1_J0083"
            strSQL += ",tb1.J0086 as tb1_J0086"
            strSQL += ",tb1.J0091 as tb1_J0091"
            strSQL += ",tb1.J0092 as tb1_J0092"
            strSQL += ",tb1.J0093 as tb1_J0093"
            strSQL += ",tb1.J0096 as tb1_J0096"
            strSQL += ",tb1.J0101 as tb1_J0101"
            strSQL += ",tb1.J0102 as tb1_J0102"
            strSQL += ",tb1.J0103 as tb1_J0103"
            strSQL += ",tb1.J0106 as tb1_J0106"
            strSQL += ",tb1.J0111 as tb1_J0111"
            strSQL += ",tb1.J0112 as tb1_J0112"
            strSQL += ",tb1.J0113 as tb1_J0113"
            strSQL += ",tb1.J0114 as tb1_J0114"
            strSQL += ",tb1.J0115 as tb1_J0115"
            strSQL += ",tb1.J0121 as tb1_J0121"
            strSQL += ",tb1.J0122 as tb1_J0122"
            strSQL += ",tb1.J0123 as tb1_J0123"
            strSQL += ",tb1.J0124 as tb1_J0124"
            strSQL += ",tb1.J0125 as tb1_J0125"
            strSQL += ",tb1.J0132 as tb1_J0132"
            strSQL += ",tb1.J0142 as tb1_J0142"
            strSQL += ",tb1.J0151 as tb1_J0151"
            strSQL += ",tb1.J0152 as tb1_J0152"
            strSQL += ",tb1.J0153 as tb1_J0153"
            strSQL += ",tb1.J0154 as tb1_J0154"
            strSQL += ",tb1.J0155 as tb1_J0155"
            strSQL += ",tb1.J0161 as tb1_J0161"
            strSQL += ",tb1.J0162 as tb1_J0162"
            strSQL += ",tb1.J0163 as tb1_J0163"
            strSQL += ",tb1.J0164 as tb1_J0164"
            strSQL += ",tb1.J0165 as tb1_J0165"
            strSQL += ",tb1.J0171 as tb1_J0171"
            strSQL += ",tb1.J0172 as tb1_J0172"
            strSQL += ",tb1.J0173 as tb1_J0173"
            strSQL += ",tb1.J0174 as tb1_J0174"
            strSQL += ",tb1.J0175 as tb1_J0175"
            strSQL += ",tb1.J0181 as tb1_J0181"
            strSQL += ",tb1.J0182 as tb1_J0182"
            strSQL += ",tb1.J0183 as tb1_J0183"
            strSQL += ",tb1.J0184 as tb1_J0184"
            strSQL += ",tb1.J0185 as tb1_J0185"
            strSQL += ",tb1.J0191 as tb1_J0191"
            strSQL += ",tb1.J0192 as tb1_J0192"
            strSQL += ",tb1.J0193 as tb1_J0193"
            strSQL += ",tb1.J0194 as tb1_J0194"
            strSQL += ",tb1.J0195 as tb1_J0195"
            strSQL += ",tb1.J0201 as tb1_J0201"
            strSQL += ",tb1.J0202 as tb1_J0202"
            strSQL += ",tb1.J0203 as tb1_J0203"
            strSQL += ",tb1.J0204 as tb1_J0204"
            strSQL += ",tb1.J0205 as tb1_J0205"
            strSQL += " from JISY06 as tb1"
            ' NENDO is compared as quoted text while TCD and HCD are compared as bare numbers;
            ' every Refer2 filter below repeats the same quoting.
            strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
            strSQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            strSQL += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            ' gikbn1 is written into the SQL as a literal, so the database chooses the branch:
            ' with gikbn1 = 0 this text becomes "0 = 0" and the first branch applies, while the
            ' second branch's "0= 1" is false.
            strSQL += "  and   " & gikbn1.ToString & " = 0"
            ' With gikbn1 = 1 the first branch's "1 = 0" fails, and only insurers whose master SEL
            ' equals 1 pass. A pair with no master row gives NULL, which never compares equal to
            ' 1, so that insurer is left out.
            strSQL += ") or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  HCD = tb1.HCD)  = 1 "
            strSQL += " and   " & gikbn1.ToString & "= 1))"
            ' The literals 001 and 299 are the numbers 1 and 299, so insurer numbers of 300 and
            ' above are excluded under either value of gikbn1.
            strSQL += "  and  tb1.HCD between 001 and 299 "   '高額該当者除外 230705
            ' DIV is compared with the number 01, that is 1, not with the text '01'.
            strSQL += " and  tb1.DIV = 01 "
            ' The reader is consumed forward only, one row per pass of the loop below.
            tb = db.ExecuteSql2(strSQL)
            If tb.HasRows Then
                While tb.Read
                    ' Adds two Refer2 lookups, one on JISNC11 and one on JISNC11A, each filtered
                    ' by the current row's NENDO, TCD and HCD. For example, 1200 from the first
                    ' and 300 from the second give 1500 as the new J0011.
                    Dim tb_J0011 As Decimal = Refer2("JISNC11", "J5011", "NENDO = '" & tb("tb1_NENDO") & "'" & " And " & "TCD" & " = " & tb("tb1_TCD") & " And " & "HCD" & " = " & tb("tb1_HCD"), "") + '必要介護給付費請求額績集計
                            Refer2("JISNC11A", "J7011", "NENDO = '" & tb("tb1_NENDO") & "'" & " And " & "TCD" & " = " & tb("tb1_TCD") & " And " & "HCD" & " = " & tb("tb1_HCD"), "")   '償還給付費請求額績集計
                    ' J0012 and J0022 keep their stored values; they serve only as inputs to J0052
                    ' and J0062.
                    Dim tb_J0012 As Decimal = tb("tb1_J0012")                                                                     '一般件数績
                    ' The second Refer2 argument is a column expression, so "J5013+J5033" adds two
                    ' columns inside each lookup before the two tables' results are added here.
                    Dim tb_J0013 As Decimal = Refer2("JISNC11", "J5013+J5033", "NENDO = '" & tb("tb1_NENDO") & "'" & " And " & "TCD" & " = " & tb("tb1_TCD") & " And " & "HCD" & " = " & tb("tb1_HCD"), "") +     '必要介護給付費費用額績集計
                            Refer2("JISNC11A", "J7013+J7033", "NENDO = '" & tb("tb1_NENDO") & "'" & " And " & "TCD" & " = " & tb("tb1_TCD") & " And " & "HCD" & " = " & tb("tb1_HCD"), "")   '償還給付費費用額績集計
                    Dim tb_J0016 As Decimal = Refer2("JISNC11", "J5016+J5036", "NENDO = '" & tb("tb1_NENDO") & "'" & " And " & "TCD" & " = " & tb("tb1_TCD") & " And " & "HCD" & " = " & tb("tb1_HCD"), "") +        '必要介護給付費給付額績集計
                            Refer2("JISNC11A", "J7016+J7036", "NENDO = '" & tb("tb1_NENDO") & "'" & " And " & "TCD" & " = " & tb("tb1_TCD") & " And " & "HCD" & " = " & tb("tb1_HCD"), "")   '償還給付費給付額績集計
                    ' The J002x sums use the J5061/J5081 and J7061/J7081 column pairs, following
                    ' the same two-table pattern as J0011.
                    Dim tb_J0021 As Decimal = Refer2("JISNC11", "J5061+J5081", "NENDO = '" & tb("tb1_NENDO") & "'" & " And " & "TCD" & " = " & tb("tb1_TCD") & " And " & "HCD" & " = " & tb("tb1_HCD"), "") +        '必要介護（予防）療養給付費請求額績集計
                            Refer2("JISNC11A", "J7061+J7081", "NENDO = '" & tb("tb1_NENDO") & "'" & " And " & "TCD" & " = " & tb("tb1_TCD") & " And " & "HCD" & " = " & tb("tb1_HCD"), "")   '償還（予防）療養給付費請求額績集計
                    Dim tb_J0022 As Decimal = tb("tb1_J0022")                                                                     '一般件数績
                    Dim tb_J0023 As Decimal = Refer2("JISNC11", "J5063+J5083", "NENDO = '" & tb("tb1_NENDO") & "'" & " And " & "TCD" & " = " & tb("tb1_TCD") & " And " & "HCD" & " = " & tb("tb1_HCD"), "") +    '必要介護（予防）療養給付費費用額績集計
                            Refer2("JISNC11A", "J7063+J7083", "NENDO = '" & tb("tb1_NENDO") & "'" & " And " & "TCD" & " = " & tb("tb1_TCD") & " And " & "HCD" & " = " & tb("tb1_HCD"), "")   '償還（予防）療養給付費費用額績集計
                    Dim tb_J0026 As Decimal = Refer2("JISNC11", "J5066+J5086", "NENDO = '" & tb("tb1_NENDO") & "'" & " And " & "TCD" & " = " & tb("tb1_TCD") & " And " & "HCD" & " = " & tb("tb1_HCD"), "") +    '必要介護（予防）療養給付費給付額績集計
                            Refer2("JISNC11A", "J7066+J7086", "NENDO = '" & tb("tb1_NENDO") & "'" & " And " & "TCD" & " = " & tb("tb1_TCD") & " And " & "HCD" & " = " & tb("tb1_HCD"), "")   '償還（予防）療養給付費給付額績集計
                    ' None of the columns read from here on is set by the UPDATE below. Running
                    ' the method twice with unchanged source tables therefore writes the same
                    ' values.
                    Dim tb_J0071 As Decimal = tb("tb1_J0071")                                                                     '一般件数決
                    Dim tb_J0072 As Decimal = tb("tb1_J0072")                                                                     '一般給付決
                    Dim tb_J0076 As Decimal = tb("tb1_J0076")                                                                     '一般一部負担決
                    Dim tb_J0081 As Decimal = tb("tb1_J0081")                                                                     '単独件数決
                    Dim tb_J0082 As Decimal = tb("tb1_J0082")                                                                     '単独給付決
                    Dim tb_J0086 As Decimal = tb("tb1_J0086")                                                                     '単独一部負担決
                    Dim tb_J0091 As Decimal = tb("tb1_J0091")                                                                     '連結件数審
                    Dim tb_J0092 As Decimal = tb("tb1_J0092")                                                                     '連結給付審
                    Dim tb_J0096 As Decimal = tb("tb1_J0096")                                                                     '連結一部負担審
                    Dim tb_J0101 As Decimal = tb("tb1_J0101")                                                                     '新規件数決
                    Dim tb_J0102 As Decimal = tb("tb1_J0102")                                                                     '新規給付決
                    Dim tb_J0106 As Decimal = tb("tb1_J0106")                                                                     '新規一部負担決
                    Dim tb_J0111 As Decimal = tb("tb1_J0111")                                                                     '一般件数請求
                    Dim tb_J0112 As Decimal = tb("tb1_J0112")                                                                     '一般給付請求
                    Dim tb_J0113 As Decimal = tb("tb1_J0113")                                                                     '一般費用額請求
                    Dim tb_J0114 As Decimal = tb("tb1_J0114")                                                                     '一般審査減−調整
                    Dim tb_J0115 As Decimal = tb("tb1_J0115")                                                                     '一般被保険者負担
                    Dim tb_J0121 As Decimal = tb("tb1_J0121")                                                                     '単独件数請求
                    Dim tb_J0122 As Decimal = tb("tb1_J0122")                                                                     '単独給付請求
                    Dim tb_J0123 As Decimal = tb("tb1_J0123")                                                                     '単独費用額請求
                    Dim tb_J0124 As Decimal = tb("tb1_J0124")                                                                     '単独審査減−調整
                    Dim tb_J0125 As Decimal = tb("tb1_J0125")                                                                     '単独被保険者負担
                    Dim tb_J0171 As Decimal = tb("tb1_J0171")                                                                     '一般件数決
                    Dim tb_J0172 As Decimal = tb("tb1_J0172")                                                                     '一般給付決
                    Dim tb_J0174 As Decimal = tb("tb1_J0174")                                                                     '単独件数決
                    Dim tb_J0175 As Decimal = tb("tb1_J0175")                                                                     '単独給付決
                    Dim tb_J0181 As Decimal = tb("tb1_J0181")                                                                     '一般件数審査
                    Dim tb_J0182 As Decimal = tb("tb1_J0182")                                                                     '一般給付審査
                    Dim tb_J0184 As Decimal = tb("tb1_J0184")                                                                     '単独件数審査
                    Dim tb_J0185 As Decimal = tb("tb1_J0185")                                                                     '単独給付審査
                    ' These four J019x values feed J0193 and the J015x differences; the J020x
                    ' values below feed J0203 and the J016x differences.
                    Dim tb_J0191 As Decimal = tb("tb1_J0191")                                                                     '一般件数　　　　　　
                    Dim tb_J0192 As Decimal = tb("tb1_J0192")                                                                     '一般給付　　　　　　
                    Dim tb_J0194 As Decimal = tb("tb1_J0194")                                                                     '単独件数　　　　　　
                    Dim tb_J0195 As Decimal = tb("tb1_J0195")                                                                     '単独給付　　　　　　
                    Dim tb_J0201 As Decimal = tb("tb1_J0201")                                                                     '一般件数合計
                    Dim tb_J0202 As Decimal = tb("tb1_J0202")                                                                     '一般給付合計
                    Dim tb_J0204 As Decimal = tb("tb1_J0204")                                                                     '単独件数合計
                    Dim tb_J0205 As Decimal = tb("tb1_J0205")                                                                     '単独給付合計

                    ' These subtotals are recomputed from the row instead of being read from the
                    ' stored J0093, J0103, J0193 and J0203. The differences below therefore use
                    ' current inputs; for example, J0091 = 10, J0092 = 4 and J0096 = 1 give 5.
                    Dim tb_J0093 As Decimal = tb_J0091 - tb_J0092 - tb_J0096
                    Dim tb_J0103 As Decimal = tb_J0101 - tb_J0102 - tb_J0106
                    Dim tb_J0193 As Decimal = tb_J0191 - tb_J0192 - tb_J0194 - tb_J0195
                    Dim tb_J0203 As Decimal = tb_J0201 - tb_J0202 - tb_J0204 - tb_J0205

                    Dim strSQL2 As String
                    ' Only the summed, difference and subtotal columns are set; each statement
                    ' changes a single row.
                    strSQL2 = "UPDATE JISY06 SET "
                    ' In Visual Basic, arithmetic binds tighter than &, so each subtraction in
                    ' these lines is done as a Decimal first and then appended as text.
                    strSQL2 += " J0011 =  " & tb_J0011
                    strSQL2 += ",J0013 =  " & tb_J0013
                    strSQL2 += ",J0016 =  " & tb_J0016
                    strSQL2 += ",J0021 =  " & tb_J0021
                    strSQL2 += ",J0023 =  " & tb_J0023
                    strSQL2 += ",J0026 =  " & tb_J0026
                    ' Each J005x and J006x value is a summed figure less the matching subtotal
                    ' column. For example, J0011 = 1500 and J0091 = 400 give J0051 = 1100.
                    strSQL2 += ",J0051 =  " & tb_J0011 - tb_J0091
                    strSQL2 += ",J0052 =  " & tb_J0012 - tb_J0092
                    strSQL2 += ",J0053 =  " & tb_J0013 - tb_J0093
                    strSQL2 += ",J0056 =  " & tb_J0016 - tb_J0096
                    strSQL2 += ",J0061 =  " & tb_J0021 - tb_J0101
                    strSQL2 += ",J0062 =  " & tb_J0022 - tb_J0102
                    strSQL2 += ",J0063 =  " & tb_J0023 - tb_J0103
                    strSQL2 += ",J0066 =  " & tb_J0026 - tb_J0106
                    ' J0073 and J0083 are three-term differences. For example, J0071 = 12, J0072 =
                    ' 7 and J0076 = 2 give 3.
                    strSQL2 += ",J0073 =  " & tb_J0071 - tb_J0072 - tb_J0076
                    strSQL2 += ",J0083 =  " & tb_J0081 - tb_J0082 - tb_J0086
                    ' J0093 and J0103 are written with the same values that J0053 and J0063 were
                    ' computed from, so the stored subtotals match what was used.
                    strSQL2 += ",J0093 =  " & tb_J0091 - tb_J0092 - tb_J0096
                    strSQL2 += ",J0103 =  " & tb_J0101 - tb_J0102 - tb_J0106
                    ' J015x subtracts the J019x figures from the J011x figures, and J016x
                    ' subtracts the J020x figures from the J012x figures, pairing them by
                    ' position. For example, J0113 = 900 and a computed J0193 of 200 give J0153 =
                    ' 700.
                    strSQL2 += ",J0151 =  " & tb_J0111 - tb_J0191
                    strSQL2 += ",J0152 =  " & tb_J0112 - tb_J0192
                    strSQL2 += ",J0153 =  " & tb_J0113 - tb_J0193
                    strSQL2 += ",J0154 =  " & tb_J0114 - tb_J0194
                    strSQL2 += ",J0155 =  " & tb_J0115 - tb_J0195
                    strSQL2 += ",J0161 =  " & tb_J0121 - tb_J0201
                    strSQL2 += ",J0162 =  " & tb_J0122 - tb_J0202
                    strSQL2 += ",J0163 =  " & tb_J0123 - tb_J0203
                    strSQL2 += ",J0164 =  " & tb_J0124 - tb_J0204
                    strSQL2 += ",J0165 =  " & tb_J0125 - tb_J0205
                    ' These are four-term differences. For example, J0171 = 20, J0172 = 8, J0174 =
                    ' 5 and J0175 = 2 give 5.
                    strSQL2 += ",J0173 =  " & tb_J0171 - tb_J0172 - tb_J0174 - tb_J0175
                    strSQL2 += ",J0183 =  " & tb_J0181 - tb_J0182 - tb_J0184 - tb_J0185
                    strSQL2 += ",J0193 =  " & tb_J0191 - tb_J0192 - tb_J0194 - tb_J0195
                    strSQL2 += ",J0203 =  " & tb_J0201 - tb_J0202 - tb_J0204 - tb_J0205
                    ' PKSEQ picks out exactly the row just read, so each selected row gets one
                    ' UPDATE. The statement runs while the reader still holds the result set open.
                    strSQL2 += " where PKSEQ = " & tb("tb1_PKSEQ") & ";"
                    '更新実行
                    db.ExecuteSql(strSQL2)
                End While
            End If
            ' Reached after the last row, or straight away when HasRows is false.
            J05H更 = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J05H更 " + ex.Message, ex)
        Finally
            ' Runs whether the loop finished or threw; updates already executed before a failure
            ' are not undone here.
            If tb IsNot Nothing Then
                tb.Dispose()
            End If
        End Try
    End Function
End Class
