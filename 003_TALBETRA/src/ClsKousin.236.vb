' Recalculates the derived columns of each JISY0914 row that matches the current year, prefecture
' and insurer selection, and writes the results back to that same row. The rows are selected once
' through db.ExecuteSql2. For each row read, further figures come from JISY09F42 and one rate
' comes from 基礎率 through Refer2. The method then computes per-section differences, rounded shares
' and subtotals, and issues one UPDATE keyed on PKSEQ through db.ExecuteSql. The shared values
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the call, because together with gikbn1
' they decide which rows are touched.
Option Explicit On

Imports TALBETRA.cm
Imports System.Math
Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 picks the insurer filter. With 0, only the insurer number in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is updated.
    ''' With 1, any insurer whose 保険者マスタ row has SEL = 1 is updated. Any other value matches neither
    ''' branch, so no row is updated. Returns True once all matching rows are processed.
    ''' </summary>
    Public Function J0804更(ByVal gikbn1 As Integer) As Boolean

        ' Forward-only reader over the selected rows. It stays open for the whole loop, while the
        ' UPDATEs run, and is disposed in Finally even when an UPDATE throws.
        Dim ds付加 As Odbc.OdbcDataReader = Nothing
        ' Default result. Because the Catch block always rethrows, callers only ever see True or
        ' an exception.
        J0804更 = False

        'でーたべーすしょり
        Dim sql As String = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J0001 as tb1_J0001"
        sql &= ",tb1.J0011 as tb1_J0011"
        sql &= ",tb1.J0012 as tb1_J0012"
        sql &= ",tb1.J0013 as tb1_J0013"
        sql &= ",tb1.J0015 as tb1_J0015"
        sql &= ",tb1.J0016 as tb1_J0016"
        sql &= ",tb1.J0017 as tb1_J0017"
        sql &= ",tb1.J0018 as tb1_J0018"
        sql &= ",tb1.J0019 as tb1_J0019"
        sql &= ",tb1.J0021 as tb1_J0021"
        sql &= ",tb1.J0022 as tb1_J0022"
        sql &= ",tb1.J0023 as tb1_J0023"
        sql &= ",tb1.J0025 as tb1_J0025"
        sql &= ",tb1.J0026 as tb1_J0026"
        sql &= ",tb1.J0027 as tb1_J0027"
        sql &= ",tb1.J0028 as tb1_J0028"
        sql &= ",tb1.J0029 as tb1_J0029"
        sql &= ",tb1.J0031 as tb1_J0031"
        sql &= ",tb1.J0032 as tb1_J0032"
        sql &= ",tb1.J0033 as tb1_J0033"
        sql &= ",tb1.J0035 as tb1_J0035"
        sql &= ",tb1.J0036 as tb1_J0036"
        sql &= ",tb1.J0037 as tb1_J0037"
        sql &= ",tb1.J0038 as tb1_J0038"
        sql &= ",tb1.J0039 as tb1_J0039"
        sql &= ",tb1.J0041 as tb1_J0041"
        sql &= ",tb1.J0042 as tb1_J0042"
        sql &= ",tb1.J0043 as tb1_J0043"
        sql &= ",tb1.J0045 as tb1_J0045"
        sql &= ",tb1.J0046 as tb1_J0046"
        sql &= ",tb1.J0047 as tb1_J0047"
        sql &= ",tb1.J0048 as tb1_J0048"
        sql &= ",tb1.J0049 as tb1_J0049"
        sql &= ",tb1.J0051 as tb1_J0051"
        sql &= ",tb1.J0052 as tb1_J0052"
        sql &= ",tb1.J0053 as tb1_J0053"
        sql &= ",tb1.J0055 as tb1_J0055"
        sql &= ",tb1.J0056 as tb1_J0056"
        sql &= ",tb1.J0057 as tb1_J0057"
        sql &= ",tb1.J0058 as tb1_J0058"
        sql &= ",tb1.J0059 as tb1_J0059"
        sql &= ",tb1.J0061 as tb1_J0061"
        sql &= ",tb1.J0062 as tb1_J0062"
        sql &= ",tb1.J0071 as tb1_J0071"
        sql &= ",tb1.J0072 as tb1_J0072"
        sql &= ",tb1.J0073 as tb1_J0073"
        sql &= ",tb1.J0075 as tb1_J0075"
        sql &= ",tb1.J0076 as tb1_J0076"
        sql &= ",tb1.J0078 as tb1_J0078"
        sql &= ",tb1.J0079 as tb1_J0079"
        sql &= ",tb1.J0081 as tb1_J0081"
        sql &= ",tb1.J0082 as tb1_J0082"
        sql &= ",tb1.J0083 as tb1_J0083"
        sql &= ",tb1.J0085 as tb1_J0085"
        sql &= ",tb1.J0086 as tb1_J0086"
        sql &= ",tb1.J0088 as tb1_J0088"
        sql &= ",tb1.J0089 as tb1_J0089"
        sql &= ",tb1.J0091 as tb1_J0091"
        sql &= ",tb1.J0092 as tb1_J0092"
        sql &= ",tb1.J0093 as tb1_J0093"
        sql &= ",tb1.J0095 as tb1_J0095"
        sql &= ",tb1.J0096 as tb1_J0096"
        sql &= ",tb1.J0098 as tb1_J0098"
        sql &= ",tb1.J0099 as tb1_J0099"
        sql &= ",tb1.J0101 as tb1_J0101"
        sql &= ",tb1.J0102 as tb1_J0102"
        sql &= ",tb1.J0103 as tb1_J0103"
        sql &= ",tb1.J0105 as tb1_J0105"
        sql &= ",tb1.J0106 as tb1_J0106"
        sql &= ",tb1.J0108 as tb1_J0108"
        sql &= ",tb1.J0109 as tb1_J0109"
        sql &= ",tb1.J0111 as tb1_J0111"
        sql &= ",tb1.J0112 as tb1_J0112"
        sql &= ",tb1.J0113 as tb1_J0113"
        sql &= ",tb1.J0115 as tb1_J0115"
        sql &= ",tb1.J0116 as tb1_J0116"
        sql &= ",tb1.J0118 as tb1_J0118"
        sql &= ",tb1.J0119 as tb1_J0119"
        sql &= ",tb1.J0121 as tb1_J0121"
        sql &= ",tb1.J0122 as tb1_J0122"
        sql &= ",tb1.J0131 as tb1_J0131"
        sql &= ",tb1.J0132 as tb1_J0132"
        sql &= ",tb1.J0133 as tb1_J0133"
        sql &= ",tb1.J0135 as tb1_J0135"
        sql &= ",tb1.J0136 as tb1_J0136"
        sql &= ",tb1.J0137 as tb1_J0137"
        sql &= ",tb1.J0138 as tb1_J0138"
        sql &= ",tb1.J0139 as tb1_J0139"
        sql &= ",tb1.J0141 as tb1_J0141"
        sql &= ",tb1.J0142 as tb1_J0142"
        sql &= ",tb1.J0143 as tb1_J0143"
        sql &= ",tb1.J0145 as tb1_J0145"
        sql &= ",tb1.J0146 as tb1_J0146"
        sql &= ",tb1.J0147 as tb1_J0147"
        sql &= ",tb1.J0148 as tb1_J0148"
        sql &= ",tb1.J0149 as tb1_J0149"
        sql &= ",tb1.J0151 as tb1_J0151"
        sql &= ",tb1.J0152 as tb1_J0152"
        sql &= ",tb1.J0161 as tb1_J0161"
        sql &= ",tb1.J0162 as tb1_J0162"
        sql &= ",tb1.J0163 as tb1_J0163"
        sql &= ",tb1.J0165 as tb1_J0165"
        sql &= ",tb1.J0166 as tb1_J0166"
        sql &= ",tb1.J0167 as tb1_J0167"
        sql &= ",tb1.J0168 as tb1_J0168"
        sql &= ",tb1.J0169 as tb1_J0169"
        sql &= ",tb1.J0171 as tb1_J0171"
        sql &= ",tb1.J0172 as tb1_J0172"
        sql &= ",tb1.J0173 as tb1_J0173"
        sql &= ",tb1.J0175 as tb1_J0175"
        sql &= ",tb1.J0176 as tb1_J0176"
        sql &= ",tb1.J0177 as tb1_J0177"
        sql &= ",tb1.J0178 as tb1_J0178"
        sql &= ",tb1.J0179 as tb1_J0179"
        sql &= ",tb1.J0181 as tb1_J0181"
        sql &= ",tb1.J0182 as tb1_J0182"
        sql &= ",tb1.J0191 as tb1_J0191"
        sql &= ",tb1.J0192 as tb1_J0192"
        sql &= ",tb1.J0193 as tb1_J0193"
        ' The same table is read here and updated row by row inside the loop.
        sql &= " from JISY0914 as tb1"
        ' NENDO is compared as a quoted string built from gﾈﾝﾄﾞ, while TCD and HCD below are
        ' compared as unquoted numbers.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " ' 年度
        sql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " ' 都道府県コード
        ' The two branches are OR-ed. With gikbn1 = 0 the left branch reduces to HCD =
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the right branch is false. With gikbn1 = 1 the left branch is false,
        ' and the correlated subquery must return SEL = 1 for the row's own TCD and HCD. For
        ' example, with gikbn1 = 1 an insurer whose master row has SEL = 0 is skipped even if its
        ' HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        sql &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & "and   " & gikbn1.ToString() & " = 0) " & "or" & " ( " & "(select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString() & "= 1))" & " "
        ' BETWEEN is inclusive, so HCD 300 and 887 both qualify. The range applies on top of
        ' either gikbn1 branch, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 300–887 updates nothing.
        sql &= " and  tb1.HCD between 300 and 887 "

        Try
            ds付加 = db.ExecuteSql2(sql)
            With ds付加
                ' With no matching rows nothing is updated, and the function still returns True.
                If Not .HasRows Then
                Else
                    ' Each row is read, recalculated and written back before the next Read. No
                    ' transaction is opened in this method, so each UPDATE is issued on its own.
                    While .Read
                        ' 単年度計算
                        Dim J保険時処理年度 As Date = CDate(ds付加("tb1_NENDO"))
                        ' CDec throws on a DBNull column, and that ends the run through the Catch
                        ' block.
                        Dim J0011 As Decimal = CDec(ds付加("tb1_J0011"))
                        Dim J0012 As Decimal = CDec(ds付加("tb1_J0012"))
                        Dim J0015 As Decimal = CDec(ds付加("tb1_J0015"))
                        Dim J0016 As Decimal = CDec(ds付加("tb1_J0016"))
                        Dim J0017 As Decimal = CDec(ds付加("tb1_J0017"))
                        ' The eight x508/x509 figures come from JISY09F42 for the same NENDO, TCD
                        ' and HCD as this row. Each is written to J0028/J0029, J0048/J0049,
                        ' J0088/J0089 or J0108/J0109, and is also added into J0061, J0062, J0121
                        ' or J0122. Counting the UPDATE below, each row makes 31 Refer2 calls.
                        Dim J1508 As Decimal = Refer2("JISY09F42", "J1508", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "")
                        Dim J1509 As Decimal = Refer2("JISY09F42", "J1509", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "")
                        Dim J0031 As Decimal = CDec(ds付加("tb1_J0031"))
                        Dim J0032 As Decimal = CDec(ds付加("tb1_J0032"))
                        Dim J0035 As Decimal = CDec(ds付加("tb1_J0035"))
                        Dim J0036 As Decimal = CDec(ds付加("tb1_J0036"))
                        Dim J0037 As Decimal = CDec(ds付加("tb1_J0037"))
                        Dim J2508 As Decimal = Refer2("JISY09F42", "J2508", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "")
                        Dim J2509 As Decimal = Refer2("JISY09F42", "J2509", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "")
                        Dim J0051 As Decimal = CDec(ds付加("tb1_J0051"))
                        Dim J0052 As Decimal = CDec(ds付加("tb1_J0052"))
                        Dim J0055 As Decimal = CDec(ds付加("tb1_J0055"))
                        Dim J0056 As Decimal = CDec(ds付加("tb1_J0056"))
                        Dim J0057 As Decimal = CDec(ds付加("tb1_J0057"))
                        Dim J0071 As Decimal = CDec(ds付加("tb1_J0071"))
                        Dim J0072 As Decimal = CDec(ds付加("tb1_J0072"))
                        Dim J0075 As Decimal = CDec(ds付加("tb1_J0075"))
                        Dim J0076 As Decimal = CDec(ds付加("tb1_J0076"))
                        Dim J3508 As Decimal = Refer2("JISY09F42", "J3508", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "")
                        Dim J3509 As Decimal = Refer2("JISY09F42", "J3509", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "")
                        Dim J0091 As Decimal = CDec(ds付加("tb1_J0091"))
                        Dim J0092 As Decimal = CDec(ds付加("tb1_J0092"))
                        Dim J0095 As Decimal = CDec(ds付加("tb1_J0095"))
                        Dim J0096 As Decimal = CDec(ds付加("tb1_J0096"))
                        Dim J4508 As Decimal = Refer2("JISY09F42", "J4508", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "")
                        Dim J4509 As Decimal = Refer2("JISY09F42", "J4509", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "")
                        Dim J0111 As Decimal = CDec(ds付加("tb1_J0111"))
                        Dim J0112 As Decimal = CDec(ds付加("tb1_J0112"))
                        Dim J0115 As Decimal = CDec(ds付加("tb1_J0115"))
                        Dim J0116 As Decimal = CDec(ds付加("tb1_J0116"))
                        Dim J0131 As Decimal = CDec(ds付加("tb1_J0131"))
                        Dim J0132 As Decimal = CDec(ds付加("tb1_J0132"))
                        Dim J0135 As Decimal = CDec(ds付加("tb1_J0135"))
                        Dim J0136 As Decimal = CDec(ds付加("tb1_J0136"))
                        Dim J0141 As Decimal = CDec(ds付加("tb1_J0141"))
                        Dim J0142 As Decimal = CDec(ds付加("tb1_J0142"))
                        Dim J0145 As Decimal = CDec(ds付加("tb1_J0145"))
                        Dim J0146 As Decimal = CDec(ds付加("tb1_J0146"))
                        Dim J0147 As Decimal = CDec(ds付加("tb1_J0147"))
                        Dim J0161 As Decimal = CDec(ds付加("tb1_J0161"))
                        Dim J0162 As Decimal = CDec(ds付加("tb1_J0162"))
                        Dim J0165 As Decimal = CDec(ds付加("tb1_J0165"))
                        Dim J0166 As Decimal = CDec(ds付加("tb1_J0166"))
                        Dim J0171 As Decimal = CDec(ds付加("tb1_J0171"))
                        Dim J0172 As Decimal = CDec(ds付加("tb1_J0172"))
                        Dim J0175 As Decimal = CDec(ds付加("tb1_J0175"))
                        Dim J0176 As Decimal = CDec(ds付加("tb1_J0176"))
                        Dim J0177 As Decimal = CDec(ds付加("tb1_J0177"))
                        ' Rate for 区分コード 13 of this row's year, rounded to 8 decimals with
                        ' banker's rounding: 0.123456785 becomes 0.12345678 and 0.123456795
                        ' becomes 0.1234568. The same rounded value is stored in J0001 and used in
                        ' J0139 and J0169.
                        Dim J0001 As Decimal = Round(Refer2("基礎率", "率", "年度 = '" & J保険時処理年度 & "' And 区分コード = 13", ""), 8, MidpointRounding.ToEven)
                        ' Each section follows one pattern: x8 = x1 - x5. The x3 column written in
                        ' the UPDATE is x1 - x2 - x5 - x6, computed inline. In this section x9 =
                        ' x2 + x7.
                        Dim J0018 As Decimal = J0011 - J0015
                        Dim J0019 As Decimal = J0012 + J0017
                        Dim J0038 As Decimal = J0031 - J0035
                        ' 8 / 10 stays in Decimal, and the share is rounded half away from zero
                        ' before J0037 is added. Example: J0031 = 1000 and J0035 = 13 give J0038 =
                        ' 987; 987 × 0.8 = 789.6 rounds to 790, and with J0037 = 5 the result is
                        ' 795. A share of exactly 12.5 becomes 13, and −12.5 becomes −13.
                        Dim J0039 As Decimal = Round(J0038 * 8 / 10, 0, MidpointRounding.AwayFromZero) + J0037
                        Dim J0058 As Decimal = J0051 - J0055
                        ' Same 0.8-share rule as J0039, applied to the third section of the first
                        ' group.
                        Dim J0059 As Decimal = Round(J0058 * 8 / 10, 0, MidpointRounding.AwayFromZero) + J0057
                        ' First-group subtotals combine the three local sections with two
                        ' JISY09F42 figures each. Any change in those lookup figures moves these
                        ' sums as well as J0028/J0029 and J0048/J0049.
                        Dim J0061 As Decimal = J0018 + J1508 + J0038 + J2508 + J0058
                        Dim J0062 As Decimal = J0019 + J1509 + J0039 + J2509 + J0059
                        Dim J0078 As Decimal = J0071 - J0075
                        ' In this group x9 is a straight copy of x2, with no x7 term and no 0.8
                        ' share.
                        Dim J0079 As Decimal = J0072
                        Dim J0098 As Decimal = J0091 - J0095
                        Dim J0099 As Decimal = J0092
                        Dim J0118 As Decimal = J0111 - J0115
                        Dim J0119 As Decimal = J0112
                        ' Second-group subtotals, built the same way as J0061 and J0062 but from
                        ' J3508/J3509 and J4508/J4509.
                        Dim J0121 As Decimal = J0078 + J3508 + J0098 + J4508 + J0118
                        Dim J0122 As Decimal = J0079 + J3509 + J0099 + J4509 + J0119
                        Dim J0138 As Decimal = J0131 - J0135
                        ' The two parts are rounded separately, so this can differ by one from
                        ' J0169's single rounding. With J0138 = 987 and J0001 = 0.12345678: 789.6
                        ' rounds to 790 and 121.851… rounds to 122, giving 912, while 987 ×
                        ' 0.92345678 = 911.45… rounds to 911.
                        Dim J0139 As Decimal = Round(J0138 * 8 / 10, 0, MidpointRounding.AwayFromZero) + Round(J0138 * J0001, 0, MidpointRounding.AwayFromZero)
                        ' The second part of this group keeps x9 = x2 + x7, with no rate applied.
                        Dim J0148 As Decimal = J0141 - J0145
                        Dim J0149 As Decimal = J0142 + J0147
                        Dim J0151 As Decimal = J0138 + J0148
                        Dim J0152 As Decimal = J0139 + J0149
                        Dim J0168 As Decimal = J0161 - J0165
                        ' 0.8 is a Double literal, so 0.8 + J0001 and the product are evaluated as
                        ' Double before rounding and conversion back to Decimal.
                        Dim J0169 As Decimal = Round(J0168 * (0.8 + J0001), 0, MidpointRounding.AwayFromZero)
                        Dim J0178 As Decimal = J0171 - J0175
                        Dim J0179 As Decimal = J0172 + J0177
                        Dim J0181 As Decimal = J0168 + J0178
                        Dim J0182 As Decimal = J0169 + J0179
                        ' Grand totals add the four group subtotals. J0191 is also the divisor for
                        ' J0193.
                        Dim J0191 As Decimal = J0061 + J0121 + J0151 + J0181
                        Dim J0192 As Decimal = J0062 + J0122 + J0152 + J0182

                        ' The UPDATE is rebuilt for each row by concatenating Decimal values and
                        ' lookup results as literals into the same sql variable that held the
                        ' SELECT. PKSEQ of the current row identifies the target.
                        sql = "UPDATE JISY0914 SET "
                        sql &= " J0001 =  " & J0001 & ""
                        ' x3 columns are not kept as locals; each is recomputed here as x1 - x2 -
                        ' x5 - x6, for example 1000 - 600 - 13 - 7 = 380.
                        sql &= ",J0013 =  " & (J0011 - J0012 - J0015 - J0016) & ""
                        sql &= ",J0018 =  " & J0018 & ""
                        sql &= ",J0019 =  " & J0019 & ""
                        ' J0021–J0027 take J1501–J1506 in order but skip J0024, so J0025 receives
                        ' J1504. The 2xxx, 3xxx and 4xxx blocks below follow the same shifted
                        ' mapping; the latter two use only x501–x505.
                        sql &= ",J0021 =  " & Refer2("JISY09F42", "J1501", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0022 =  " & Refer2("JISY09F42", "J1502", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0023 =  " & Refer2("JISY09F42", "J1503", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0025 =  " & Refer2("JISY09F42", "J1504", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0026 =  " & Refer2("JISY09F42", "J1505", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0027 =  " & Refer2("JISY09F42", "J1506", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        ' Written from the same locals already added into J0061/J0062, so the
                        ' stored values and the subtotals agree within one row.
                        sql &= ",J0028 =  " & J1508 & ""
                        sql &= ",J0029 =  " & J1509 & ""
                        sql &= ",J0033 =  " & (J0031 - J0032 - J0035 - J0036) & ""
                        sql &= ",J0038 =  " & J0038 & ""
                        sql &= ",J0039 =  " & J0039 & ""
                        sql &= ",J0041 =  " & Refer2("JISY09F42", "J2501", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0042 =  " & Refer2("JISY09F42", "J2502", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0043 =  " & Refer2("JISY09F42", "J2503", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0045 =  " & Refer2("JISY09F42", "J2504", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0046 =  " & Refer2("JISY09F42", "J2505", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0047 =  " & Refer2("JISY09F42", "J2506", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0048 =  " & J2508 & ""
                        sql &= ",J0049 =  " & J2509 & ""
                        sql &= ",J0053 =  " & (J0051 - J0052 - J0055 - J0056) & ""
                        sql &= ",J0058 =  " & J0058 & ""
                        sql &= ",J0059 =  " & J0059 & ""
                        sql &= ",J0061 =  " & J0061 & ""
                        sql &= ",J0062 =  " & J0062 & ""
                        sql &= ",J0073 =  " & (J0071 - J0072 - J0075 - J0076) & ""
                        sql &= ",J0078 =  " & J0078 & ""
                        sql &= ",J0079 =  " & J0079 & ""
                        sql &= ",J0081 =  " & Refer2("JISY09F42", "J3501", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0082 =  " & Refer2("JISY09F42", "J3502", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0083 =  " & Refer2("JISY09F42", "J3503", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0085 =  " & Refer2("JISY09F42", "J3504", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0086 =  " & Refer2("JISY09F42", "J3505", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0088 =  " & J3508 & ""
                        sql &= ",J0089 =  " & J3509 & ""
                        sql &= ",J0093 =  " & (J0091 - J0092 - J0095 - J0096) & ""
                        sql &= ",J0098 =  " & J0098 & ""
                        sql &= ",J0099 =  " & J0099 & ""
                        sql &= ",J0101 =  " & Refer2("JISY09F42", "J4501", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0102 =  " & Refer2("JISY09F42", "J4502", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0103 =  " & Refer2("JISY09F42", "J4503", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0105 =  " & Refer2("JISY09F42", "J4504", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0106 =  " & Refer2("JISY09F42", "J4505", "NENDO = '" & ds付加("tb1_NENDO") & "' And " & "TCD" & " = " & ds付加("tb1_TCD") & " And " & "HCD" & " = " & ds付加("tb1_HCD"), "") & ""
                        sql &= ",J0108 =  " & J4508 & ""
                        sql &= ",J0109 =  " & J4509 & ""
                        sql &= ",J0113 =  " & (J0111 - J0112 - J0115 - J0116) & ""
                        sql &= ",J0118 =  " & J0118 & ""
                        sql &= ",J0119 =  " & J0119 & ""
                        sql &= ",J0121 =  " & J0121 & ""
                        sql &= ",J0122 =  " & J0122 & ""
                        sql &= ",J0133 =  " & (J0131 - J0132 - J0135 - J0136) & ""
                        sql &= ",J0138 =  " & J0138 & ""
                        sql &= ",J0139 =  " & J0139 & ""
                        sql &= ",J0143 =  " & (J0141 - J0142 - J0145 - J0146) & ""
                        sql &= ",J0148 =  " & J0148 & ""
                        sql &= ",J0149 =  " & J0149 & ""
                        sql &= ",J0151 =  " & J0151 & ""
                        sql &= ",J0152 =  " & J0152 & ""
                        sql &= ",J0163 =  " & (J0161 - J0162 - J0165 - J0166) & ""
                        sql &= ",J0168 =  " & J0168 & ""
                        sql &= ",J0169 =  " & J0169 & ""
                        sql &= ",J0173 =  " & (J0171 - J0172 - J0175 - J0176) & ""
                        sql &= ",J0178 =  " & J0178 & ""
                        sql &= ",J0179 =  " & J0179 & ""
                        sql &= ",J0181 =  " & J0181 & ""
                        sql &= ",J0182 =  " & J0182 & ""
                        sql &= ",J0191 =  " & J0191 & ""
                        sql &= ",J0192 =  " & J0192 & ""
                        ' When J0191 is 0 the column is set to 0 instead of dividing. Otherwise
                        ' J0192 / J0191 is rounded to 8 decimals half-to-even, for example 912 /
                        ' 987 = 0.9240121580… becomes 0.92401216.
                        sql &= ",J0193 =  " & If(J0191 = 0, 0D, Round(J0192 / J0191, 8, MidpointRounding.ToEven)) & ""
                        ' Closes the statement for this row; each row gets its own ExecuteSql
                        ' call.
                        sql += " where PKSEQ = " & ds付加("tb1_PKSEQ") & ";"
                        db.ExecuteSql(sql)
                    End While
                End If
            End With
            ' Reached only after the reader is exhausted and every UPDATE returned without
            ' throwing.
            J0804更 = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so callers can see which routine failed.
            Throw New Exception("J0804更 " + ex.Message, ex)
        Finally
            ' The null check covers ExecuteSql2 throwing before ds付加 is assigned.
            If ds付加 IsNot Nothing Then
                ds付加.Dispose()
            End If
        End Try
    End Function

End Class
