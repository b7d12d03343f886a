' Recomputes the derived amount columns of JISY11 rows for the year in gﾈﾝﾄﾞ and the TCD in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J10更 selects the matching rows. For each row it uses Refer2 to read base amounts
' from JISY10, JISY10A, JISY10B and JISY07001C, keyed by that row's NENDO, TCD and HCD. It applies
' fixed percentage rates, rounds the results with cm.Round, and writes the bases, the rated
' amounts and their totals back to the same row by PKSEQ.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses the row set: 0 limits it to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every
    ''' HCD whose 保険者マスタ entry has SEL = 1. Any other value matches no rows. The function returns
    ''' True once the loop ends; errors are rethrown, so False is never actually returned.
    ''' </summary>
    Public Function J10更(ByVal gikbn1 As Integer) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim RetBln As Boolean = False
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
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0161 as tb1_J0161"
        strSQL += ",tb1.J0162 as tb1_J0162"
        strSQL += ",tb1.J0191 as tb1_J0191"
        strSQL += ",tb1.J0192 as tb1_J0192"
        strSQL += ",tb1.J0171 as tb1_J0171"
        strSQL += ",tb1.J0172 as tb1_J0172"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0201 as tb1_J0201"
        strSQL += ",tb1.J0202 as tb1_J0202"
        strSQL += ",tb1.J0301 as tb1_J0301"
        strSQL += ",tb1.J0302 as tb1_J0302"
        strSQL += " from JISY11 as tb1"
        ' gikbn1 is inlined as a literal, so with 1 the clause reads "(HCD = n and 1 = 0) or (SEL
        ' = 1 and 1= 1)" and only the SEL branch can hold. The HCD range 1 to 299 applies in both
        ' modes.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  " & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299 "
        Try
            dbReader = db.ExecuteSql2(strSQL)
            ' With no matching rows, nothing is updated and the function still returns True.
            If dbReader.HasRows Then
                Do While dbReader.Read
                    ' Net base: DIV 00 + DIV 01 − DIV 02 − DIV 03 − JISY10A − JISY10B − J0082 of
                    ' DIV 00 + (−J5303+J5313) from JISY07001C. For example, 500+100−50−0−20−10−0+0
                    ' = 520. The subtracted DIV 02/03 and A/B amounts are rated separately below
                    ' (K13, K4, K5), so they are not counted twice in the total.
                    Dim J0533 As Decimal = Refer2("JISY10", "J0533", "NENDO = '" & dbReader("tb1_NENDO") & "' And TCD = " & dbReader("tb1_TCD") & " And HCD = " & dbReader("tb1_HCD") & " And DIV = 00", "") +
                        Refer2("JISY10", "J0533", "NENDO = '" & dbReader("tb1_NENDO") & "' And TCD = " & dbReader("tb1_TCD") & " And HCD = " & dbReader("tb1_HCD") & " And DIV = 01", "") -
                        Refer2("JISY10", "J0533", "NENDO = '" & dbReader("tb1_NENDO") & "' And TCD = " & dbReader("tb1_TCD") & " And HCD = " & dbReader("tb1_HCD") & " And DIV = 02", "") -
                        Refer2("JISY10", "J0533", "NENDO = '" & dbReader("tb1_NENDO") & "' And TCD = " & dbReader("tb1_TCD") & " And HCD = " & dbReader("tb1_HCD") & " And DIV = 03", "") -
                        Refer2("JISY10A", "J0533", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "") -
                        Refer2("JISY10B", "J0533", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "") -
                        Refer2("JISY10", "J0082", "NENDO = '" & dbReader("tb1_NENDO") & "' And TCD = " & dbReader("tb1_TCD") & " And HCD = " & dbReader("tb1_HCD") & " And DIV = 00", "") +
                        Refer2("JISY07001C", "(-J5303+J5313)", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    Dim J0071 As Decimal = Refer2("JISY10", "J0071", "NENDO = '" & dbReader("tb1_NENDO") & "' And TCD = " & dbReader("tb1_TCD") & " And HCD = " & dbReader("tb1_HCD") & " And DIV = 00", "") +
                        Refer2("JISY10", "J0071", "NENDO = '" & dbReader("tb1_NENDO") & "' And TCD = " & dbReader("tb1_TCD") & " And HCD = " & dbReader("tb1_HCD") & " And DIV = 01", "")
                    Dim J5211 As Decimal = Refer2("JISY07001C", "J5211", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    Dim J5251A As Decimal = Refer2("JISY10A", "J0533", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    Dim J5251B As Decimal = Refer2("JISY10B", "J0533", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    Dim J5225 As Decimal = Refer2("JISY07001C", "J5225", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    Dim J5241 As Decimal = Refer2("JISY07001C", "J5241", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    Dim J5252 As Decimal = Refer2("JISY07001C", "J5252", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    Dim J5212 As Decimal = Refer2("JISY07001C", "J5212", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")

                    ' Adds back the DIV 02 and 03 amounts that J0533 subtracted, so they can be
                    ' rated at 34% instead of 32%.
                    Dim J0533_0203 As Decimal = Refer2("JISY10", "J0533", "NENDO = '" & dbReader("tb1_NENDO") & "' And TCD = " & dbReader("tb1_TCD") & " And HCD = " & dbReader("tb1_HCD") & " And DIV = 02", "") +
                        Refer2("JISY10", "J0533", "NENDO = '" & dbReader("tb1_NENDO") & "' And TCD = " & dbReader("tb1_TCD") & " And HCD = " & dbReader("tb1_HCD") & " And DIV = 03", "")
                    Dim J0561 As Decimal = Refer2("JISY10", "J0561", "NENDO = '" & dbReader("tb1_NENDO") & "' And TCD = " & dbReader("tb1_TCD") & " And HCD = " & dbReader("tb1_HCD") & " And DIV = 00", "") +
                        Refer2("JISY10", "J0561", "NENDO = '" & dbReader("tb1_NENDO") & "' And TCD = " & dbReader("tb1_TCD") & " And HCD = " & dbReader("tb1_HCD") & " And DIV = 01", "")

                    Dim K1, K2, K3, K4, K5, K6, K7, K8, K9, K10, K11, K12, K13, K14, K15 As Decimal
                    ' Each rated amount is base × rate / 100, passed to cm.Round with 0 and 1.
                    ' Most use 32%, while J0071 and JISY10B use 40% and JISY10A uses 36%. For
                    ' example, J0533 = 520 gives 166.4 before rounding. K7 copies K6, so J5225's
                    ' rated amount enters the total once.
                    K1 = cm.Round(((J0533 * 32) / 100), 0, 1) : K2 = cm.Round(((J0071 * 40) / 100), 0, 1) : K3 = cm.Round(((J5211 * 32) / 100), 0, 1) : K4 = cm.Round(((J5251A * 36) / 100), 0, 1) : K5 = cm.Round(((J5251B * 40) / 100), 0, 1) : K6 = cm.Round(((J5225 * 32) / 100), 0, 1) : K7 = K6
                    ' K10 and K12 each sum two 32% amounts, (J5241, J5252) and (J5211, J5212), so
                    ' each pair enters K14 as one term.
                    K8 = cm.Round(((J5241 * 32) / 100), 0, 1) : K9 = cm.Round(((J5252 * 32) / 100), 0, 1) : K10 = K8 + K9 : K11 = cm.Round(((J5212 * 32) / 100), 0, 1) : K12 = K3 + K11 : K13 = cm.Round(((J0533_0203 * 34) / 100), 0, 1)
                    ' K14 totals every rated amount except K2. K15 holds K2 alone, so J0031 = K14
                    ' + K15 is the grand total.
                    K14 = K1 + K13 + K4 + K5 + K7 + K10 + K12
                    K15 = K2

                    strSQL = "UPDATE JISY11 SET "
                    ' Repeats the K14 expression, so J0011 always equals K14.
                    strSQL &= " J0011 =  " & K1 + K13 + K4 + K5 + K7 + K10 + K12
                    strSQL &= ",J0021 =  " & K2
                    strSQL &= ",J0031 =  " & K14 + K15
                    strSQL &= ",J0041 =  " & J0533
                    strSQL &= ",J0042 =  " & K1
                    strSQL &= ",J0051 =  " & J0071
                    strSQL &= ",J0052 =  " & K2
                    ' J0061 adds the DIV 02/03 and A/B bases back onto J0533. Its rated
                    ' counterpart J0062 sums K1, K13, K4, K5 and K2, and leaves out K7, K10 and
                    ' K12.
                    strSQL &= ",J0061 =  " & J0533 + J0533_0203 + J5251A + J5251B + J0071
                    strSQL &= ",J0062 =  " & K1 + K13 + K4 + K5 + K2
                    strSQL &= ",J0091 =  " & J5211
                    strSQL &= ",J0092 =  " & K3
                    strSQL &= ",J0141 =  " & J5251A
                    strSQL &= ",J0142 =  " & K4
                    strSQL &= ",J0151 =  " & J5251B
                    strSQL &= ",J0152 =  " & K5
                    ' J0101 and J0111 both receive J5225 and K6, so the two column pairs always
                    ' match.
                    strSQL &= ",J0101 =  " & J5225
                    strSQL &= ",J0102 =  " & K6
                    strSQL &= ",J0111 =  " & J5225
                    strSQL &= ",J0112 =  " & K6
                    strSQL &= ",J0161 =  " & J5241
                    strSQL &= ",J0162 =  " & K8
                    strSQL &= ",J0191 =  " & J5252
                    strSQL &= ",J0192 =  " & K9
                    strSQL &= ",J0171 =  " & J5241 + J5252
                    strSQL &= ",J0172 =  " & K8 + K9
                    strSQL &= ",J0121 =  " & J5212
                    strSQL &= ",J0122 =  " & K11
                    strSQL &= ",J0131 =  " & J5211 + J5212
                    strSQL &= ",J0132 =  " & K3 + K11
                    strSQL &= ",J0201 =  " & J0533_0203
                    strSQL &= ",J0202 =  " & K13
                    strSQL &= ",J0301 =  " & J0561
                    ' J0302 is rated here at 32% and is not part of K14 or J0031.
                    strSQL &= ",J0302 =  " & cm.Round(((J0561 * 32) / 100), 0, 1)

                    ' The update targets exactly the row just read. It runs while the reader is
                    ' still open, one statement per row.
                    strSQL += " where PKSEQ = " & dbReader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strSQL)
                Loop
            End If
            RetBln = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original is kept as the inner
            ' exception. Rows updated before the failing one are not reverted here.
            Throw New Exception("J10更 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finishes or throws.
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        Return RetBln
    End Function
End Class
