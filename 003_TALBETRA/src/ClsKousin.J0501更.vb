' Recomputes the derived amounts of JISY061 rows with DIV 00 and HCD 300 to 887 for the current
' year and prefecture. It covers either the single current insurer or every insurer marked SEL = 1
' in 保険者マスタ. For each selected row it reads the entered amounts from the row itself and fetches
' figures through Refer2 from JISNC11, JISNB and JISNC2, plus the shares posted to JISKT22 and
' JISKT02. It then writes everything back with one UPDATE keyed by PKSEQ while the selection
' reader is still open. The function either returns True after all rows are written or throws.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '--------------------------------------------------------------------------------------------------
    ' 様式５－１（組合）の再計算（JISY061 DIV = 00、HCD 300～887）
    '   様式５（J05更）と同じ項目構成。事業年報（JISNC11・JISNB）の額から様式５－２（J0502更）に
    '   計上する額（JISKT22・JISKT02）を差し引いた額を転記する（J0501CHK の突合と同じ関係）。
    '   Ⅺ～ⅩⅥ（J0111～J0203）は J05更 と同じく年報Ｃ別紙（JISNC2）から転記する。
    '   gikbn1 : 0=指定保険者のみ、1=保険者マスタ.SEL = 1 の保険者
    '--------------------------------------------------------------------------------------------------
    Public Function J0501更(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose the reader even when the query
        ' or a later update fails.
        Dim cmd As OdbcDataReader = Nothing
        ' False is only the starting value: the function either reaches the True assignment after
        ' the loop or throws, so callers never see False.
        J0501更 = False

        Dim strSQL As String = "select tb1.PKSEQ as tb1_PKSEQ,tb1.NENDO as tb1_NENDO,tb1.TCD as tb1_TCD,tb1.HCD as tb1_HCD"
        ' Only the keys and the entered columns that the formulas below read are selected; any new
        ' formula that reads another tb1 column needs that column added here, or the reader lookup
        ' by name fails.
        For Each wKoumoku As String In New String() {"J0071", "J0076", "J0081", "J0086", "J0091", "J0096", "J0101", "J0106",
                                                     "J0171", "J0174", "J0175", "J0181", "J0184", "J0185", "J0191", "J0194", "J0195", "J0201", "J0204", "J0205"}
            strSQL += ",tb1." & wKoumoku & " as tb1_" & wKoumoku
        Next
        strSQL += " from JISY061 as tb1"
        strSQL += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" _
                & "  and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "  and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " " & "= 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString & "= 1))" _
                & "  and  tb1.HCD between 300 and 887 " _
                & " and  tb1.DIV = 00 "

        Try

            cmd = db.ExecuteSql2(strSQL)

            If cmd.HasRows Then
                Do While cmd.Read

                    ' The lookup condition matches year, prefecture and insurer but not DIV, so
                    ' every Refer2 call below reads the same insurer's rows in the other tables;
                    ' NENDO is quoted as text while TCD and HCD are compared as numbers.
                    Dim wCond As String = "NENDO = '" & cmd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & cmd("tb1_TCD") & " And " & "HCD" & " = " & cmd("tb1_HCD")

                    '事業年報の額 － 様式５－２計上分
                    Dim IJ0011 As Decimal = Refer2("JISNC11", "J1011", wCond, "") - Refer2("JISKT22", "J0012", wCond, "")
                    ' Each Refer2 expression is a column sum passed as text, so the stored amount
                    ' is the annual-report total minus the part counted on form 5-2.
                    Dim IJ0012 As Decimal = Refer2("JISNB", "J0011", wCond, "") - Refer2("JISKT02", "J0061", wCond, "")
                    Dim IJ0013 As Decimal = Refer2("JISNC11", "J1013+J1033", wCond, "") - Refer2("JISKT22", "J0014+J0024", wCond, "")
                    Dim IJ0016 As Decimal = Refer2("JISNC11", "J1016+J1036", wCond, "") - Refer2("JISKT22", "J0017+J0027", wCond, "")
                    Dim IJ0021 As Decimal = Refer2("JISNC11", "J1061+J1081", wCond, "") - Refer2("JISKT22", "J0052+J0072", wCond, "")
                    Dim IJ0022 As Decimal = Refer2("JISNB", "J0021+J0041", wCond, "") - Refer2("JISKT02", "J0071+J0091", wCond, "")
                    Dim IJ0023 As Decimal = Refer2("JISNC11", "J1063+J1083", wCond, "") - Refer2("JISKT22", "J0054+J0074", wCond, "")
                    Dim IJ0026 As Decimal = Refer2("JISNC11", "J1066+J1086", wCond, "") - Refer2("JISKT22", "J0057+J0077", wCond, "")
                    Dim IJ0032 As Decimal = Refer2("JISNB", "J0012", wCond, "") - Refer2("JISKT02", "J0062", wCond, "")
                    Dim IJ0042 As Decimal = Refer2("JISNB", "J0022+J0042", wCond, "") - Refer2("JISKT02", "J0072+J0092", wCond, "")
                    Dim IJ0072 As Decimal = Refer2("JISNB", "J0013+J0014", wCond, "") - Refer2("JISKT02", "J0063+J0064", wCond, "")
                    Dim IJ0082 As Decimal = Refer2("JISNB", "J0023+J0024+J0043+J0044", wCond, "") - Refer2("JISKT02", "J0073+J0074+J0093+J0094", wCond, "")
                    Dim IJ0092 As Decimal = Refer2("JISNB", "J0015", wCond, "") - Refer2("JISKT02", "J0065", wCond, "")
                    Dim IJ0102 As Decimal = Refer2("JISNB", "J0025+J0045", wCond, "") - Refer2("JISKT02", "J0075+J0095", wCond, "")

                    '入力値
                    Dim IJ0071 As Decimal = CType(cmd("tb1_J0071"), Decimal)
                    ' CType on a database NULL raises an InvalidCastException, which the Catch
                    ' wraps, so the entered columns must hold numbers.
                    Dim IJ0076 As Decimal = CType(cmd("tb1_J0076"), Decimal)
                    Dim IJ0081 As Decimal = CType(cmd("tb1_J0081"), Decimal)
                    Dim IJ0086 As Decimal = CType(cmd("tb1_J0086"), Decimal)
                    Dim IJ0091 As Decimal = CType(cmd("tb1_J0091"), Decimal)
                    Dim IJ0096 As Decimal = CType(cmd("tb1_J0096"), Decimal)
                    Dim IJ0101 As Decimal = CType(cmd("tb1_J0101"), Decimal)
                    Dim IJ0106 As Decimal = CType(cmd("tb1_J0106"), Decimal)

                    '年報Ｃ別紙（JISNC2）
                    Dim IJ0111 As Decimal = Refer2("JISNC2", "J0031", wCond, "")
                    Dim IJ0112 As Decimal = Refer2("JISNC2", "J0011", wCond, "")
                    Dim IJ0113 As Decimal = Refer2("JISNC2", "J0033", wCond, "")
                    Dim IJ0114 As Decimal = Refer2("JISNC2", "J0034", wCond, "")
                    Dim IJ0115 As Decimal = Refer2("JISNC2", "J0035", wCond, "")
                    Dim IJ0121 As Decimal = Refer2("JISNC2", "J0041", wCond, "")
                    Dim IJ0122 As Decimal = Refer2("JISNC2", "J0021", wCond, "")
                    Dim IJ0123 As Decimal = Refer2("JISNC2", "J0043", wCond, "")
                    Dim IJ0124 As Decimal = Refer2("JISNC2", "J0044", wCond, "")
                    Dim IJ0125 As Decimal = Refer2("JISNC2", "J0045", wCond, "")
                    Dim IJ0172 As Decimal = Refer2("JISNC2", "J0013+J0014", wCond, "")
                    Dim IJ0182 As Decimal = Refer2("JISNC2", "J0023+J0024", wCond, "")
                    Dim IJ0192 As Decimal = Refer2("JISNC2", "J0015", wCond, "")
                    Dim IJ0202 As Decimal = Refer2("JISNC2", "J0025", wCond, "")

                    ' Worked example: entered J0091 = 900 and J0096 = 100 with a net J0092 of 500
                    ' gives J0093 = 300.
                    Dim IJ0093 As Decimal = IJ0091 - IJ0092 - IJ0096
                    Dim IJ0103 As Decimal = IJ0101 - IJ0102 - IJ0106
                    ' Because Option Strict is off, the reader values are Objects and the
                    ' subtraction is late-bound before the result is stored as Decimal.
                    Dim IJ0193 As Decimal = cmd("tb1_J0191") - IJ0192 - cmd("tb1_J0194") - cmd("tb1_J0195")
                    Dim IJ0203 As Decimal = cmd("tb1_J0201") - IJ0202 - cmd("tb1_J0204") - cmd("tb1_J0205")

                    Dim strSQLu As String = "UPDATE JISY061 SET "
                    strSQLu += " J0011 =  " & IJ0011
                    strSQLu += ",J0012 =  " & IJ0012
                    strSQLu += ",J0013 =  " & IJ0013
                    strSQLu += ",J0016 =  " & IJ0016
                    strSQLu += ",J0021 =  " & IJ0021
                    strSQLu += ",J0022 =  " & IJ0022
                    strSQLu += ",J0023 =  " & IJ0023
                    strSQLu += ",J0026 =  " & IJ0026
                    strSQLu += ",J0032 =  " & IJ0032
                    strSQLu += ",J0042 =  " & IJ0042
                    ' Arithmetic binds tighter than &, so the difference is computed first and
                    ' then appended; IJ0011 = 5000 and IJ0091 = 1200 append 3800.
                    strSQLu += ",J0051 =  " & IJ0011 - IJ0091
                    strSQLu += ",J0052 =  " & IJ0012 - IJ0092
                    strSQLu += ",J0053 =  " & IJ0013 - IJ0093
                    strSQLu += ",J0056 =  " & IJ0016 - IJ0096
                    strSQLu += ",J0061 =  " & IJ0021 - IJ0101
                    strSQLu += ",J0062 =  " & IJ0022 - IJ0102
                    strSQLu += ",J0063 =  " & IJ0023 - IJ0103
                    strSQLu += ",J0066 =  " & IJ0026 - IJ0106
                    strSQLu += ",J0072 =  " & IJ0072
                    ' J0073 is the remainder of the entered J0071 after the net J0072 and the
                    ' entered J0076, e.g. 1000 - 300 - 200 = 500.
                    strSQLu += ",J0073 =  " & IJ0071 - IJ0072 - IJ0076
                    strSQLu += ",J0082 =  " & IJ0082
                    strSQLu += ",J0083 =  " & IJ0081 - IJ0082 - IJ0086
                    strSQLu += ",J0092 =  " & IJ0092
                    strSQLu += ",J0093 =  " & IJ0093
                    strSQLu += ",J0102 =  " & IJ0102
                    strSQLu += ",J0103 =  " & IJ0103
                    strSQLu += ",J0111 =  " & IJ0111
                    strSQLu += ",J0112 =  " & IJ0112
                    strSQLu += ",J0113 =  " & IJ0113
                    strSQLu += ",J0114 =  " & IJ0114
                    strSQLu += ",J0115 =  " & IJ0115
                    strSQLu += ",J0121 =  " & IJ0121
                    strSQLu += ",J0122 =  " & IJ0122
                    strSQLu += ",J0123 =  " & IJ0123
                    strSQLu += ",J0124 =  " & IJ0124
                    strSQLu += ",J0125 =  " & IJ0125
                    ' J0132 and J0142 are copied straight from JISNC2 without a local variable
                    ' because no other column is derived from them.
                    strSQLu += ",J0132 =  " & Refer2("JISNC2", "J0012", wCond, "")
                    strSQLu += ",J0142 =  " & Refer2("JISNC2", "J0022", wCond, "")
                    ' Columns J0151 to J0165 subtract the 19x and 20x amounts from the JISNC2
                    ' figures; J0153 and J0163 use the computed IJ0193 and IJ0203 rather than a
                    ' stored value.
                    strSQLu += ",J0151 =  " & IJ0111 - cmd("tb1_J0191")
                    strSQLu += ",J0152 =  " & IJ0112 - IJ0192
                    strSQLu += ",J0153 =  " & IJ0113 - IJ0193
                    strSQLu += ",J0154 =  " & IJ0114 - cmd("tb1_J0194")
                    strSQLu += ",J0155 =  " & IJ0115 - cmd("tb1_J0195")
                    strSQLu += ",J0161 =  " & IJ0121 - cmd("tb1_J0201")
                    strSQLu += ",J0162 =  " & IJ0122 - IJ0202
                    strSQLu += ",J0163 =  " & IJ0123 - IJ0203
                    strSQLu += ",J0164 =  " & IJ0124 - cmd("tb1_J0204")
                    strSQLu += ",J0165 =  " & IJ0125 - cmd("tb1_J0205")
                    strSQLu += ",J0172 =  " & IJ0172
                    ' Worked example: J0171 = 800, IJ0172 = 500, J0174 = 100 and J0175 = 50 give
                    ' J0173 = 150.
                    strSQLu += ",J0173 =  " & cmd("tb1_J0171") - IJ0172 - cmd("tb1_J0174") - cmd("tb1_J0175")
                    strSQLu += ",J0182 =  " & IJ0182
                    strSQLu += ",J0183 =  " & cmd("tb1_J0181") - IJ0182 - cmd("tb1_J0184") - cmd("tb1_J0185")
                    strSQLu += ",J0192 =  " & IJ0192
                    strSQLu += ",J0193 =  " & IJ0193
                    strSQLu += ",J0202 =  " & IJ0202
                    strSQLu += ",J0203 =  " & IJ0203
                    ' PKSEQ ties the update to exactly the row just read, so rows of other DIV
                    ' values for the same insurer are untouched.
                    strSQLu += " where PKSEQ = " & cmd("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strSQLu)

                Loop
            End If
            J0501更 = True

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the function name is
            ' prefixed to its message.
            Throw New Exception("J0501更 " & ex.Message, ex)
        Finally
            ' The reader is closed here whether the loop finished or failed part-way, which may
            ' leave earlier rows already updated.
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try

    End Function

End Class
