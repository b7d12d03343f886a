' Recalculates derived columns of JISY08K7 for one year, prefecture and KBN value, covering either
' one insurer or every insurer flagged in 保険者マスタ. One SELECT reads the matching rows. For each row
' it then does three things. It pulls figures from JISY08KF732 on the same NENDO, TCD, HCD and
' KBN, plus a rate from 基礎率. It combines these with the row's own J-columns into differences,
' group subtotals and grand totals. It writes the results back with one UPDATE keyed on PKSEQ. The
' year, prefecture and insurer come from the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' so these must be set before the call.
Option Strict Off

Imports System.Data.Odbc
Imports System.Data.SqlClient


Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 sets the insurer scope: 0 selects only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 selects every HCD whose
    ''' 保険者マスタ SEL is 1. Any other value matches neither OR branch of the filter and selects
    ''' nothing. g区分 is matched against KBN. The function returns True whenever it returns, even
    ''' when no row matches, because failures are rethrown rather than reported as False.
    ''' </summary>
    Public Function J070311更(ByVal gikbn1 As Integer, ByVal g区分 As String) As Boolean

        ' Declared outside Try so that Finally can dispose it. It stays Nothing if the query
        ' throws before a reader comes back.
        Dim myReader As OdbcDataReader = Nothing

        ' Assigning Nothing to a Boolean gives False; the value becomes True only after the whole
        ' loop has finished.
        Dim res As Boolean = Nothing
        ' MAIN処理

        Dim query As String = ""

        ' Each column gets a tb1_ alias, and the loop reads values by these alias names. Renaming
        ' an alias here means changing the matching myReader(...) lookup below.
        query = "select "
        query &= " tb1.PKSEQ as tb1_PKSEQ"             '連番
        query &= ",tb1.NENDO as tb1_NENDO"             '年度
        query &= ",tb1.TUKI as tb1_TUKI"               '月
        query &= ",tb1.TCD as tb1_TCD"                 '都道府県コード
        query &= ",tb1.HCD as tb1_HCD"                 '保険者コード
        query &= ",tb1.DIV as tb1_DIV"                 '区分
        query &= ",tb1.KBN as tb1_KBN"                 '合計(月)データ区分
        query &= ",tb1.CHKKEY as tb1_CHKKEY"           'ﾁｪｯｸﾃﾞｰﾀ
        query &= ",tb1.J0001 as tb1_J0001"
        query &= ",tb1.J0011 as tb1_J0011"
        query &= ",tb1.J0012 as tb1_J0012"
        query &= ",tb1.J0013 as tb1_J0013"
        query &= ",tb1.J0015 as tb1_J0015"
        query &= ",tb1.J0016 as tb1_J0016"
        query &= ",tb1.J0017 as tb1_J0017"
        query &= ",tb1.J0018 as tb1_J0018"
        query &= ",tb1.J0019 as tb1_J0019"
        query &= ",tb1.J0021 as tb1_J0021"
        query &= ",tb1.J0022 as tb1_J0022"
        query &= ",tb1.J0023 as tb1_J0023"
        query &= ",tb1.J0025 as tb1_J0025"
        query &= ",tb1.J0026 as tb1_J0026"
        query &= ",tb1.J0027 as tb1_J0027"
        query &= ",tb1.J0028 as tb1_J0028"
        query &= ",tb1.J0029 as tb1_J0029"
        query &= ",tb1.J0031 as tb1_J0031"
        query &= ",tb1.J0032 as tb1_J0032"
        query &= ",tb1.J0033 as tb1_J0033"
        query &= ",tb1.J0035 as tb1_J0035"
        query &= ",tb1.J0036 as tb1_J0036"
        query &= ",tb1.J0037 as tb1_J0037"
        query &= ",tb1.J0038 as tb1_J0038"
        query &= ",tb1.J0039 as tb1_J0039"
        query &= ",tb1.J0041 as tb1_J0041"
        query &= ",tb1.J0042 as tb1_J0042"
        query &= ",tb1.J0043 as tb1_J0043"
        query &= ",tb1.J0045 as tb1_J0045"
        query &= ",tb1.J0046 as tb1_J0046"
        query &= ",tb1.J0047 as tb1_J0047"
        query &= ",tb1.J0048 as tb1_J0048"
        query &= ",tb1.J0049 as tb1_J0049"
        query &= ",tb1.J0051 as tb1_J0051"
        query &= ",tb1.J0052 as tb1_J0052"
        query &= ",tb1.J0053 as tb1_J0053"
        query &= ",tb1.J0055 as tb1_J0055"
        query &= ",tb1.J0056 as tb1_J0056"
        query &= ",tb1.J0057 as tb1_J0057"
        query &= ",tb1.J0058 as tb1_J0058"
        query &= ",tb1.J0059 as tb1_J0059"
        query &= ",tb1.J0061 as tb1_J0061"
        query &= ",tb1.J0062 as tb1_J0062"
        query &= ",tb1.J0063 as tb1_J0063"
        query &= ",tb1.J0071 as tb1_J0071"
        query &= ",tb1.J0072 as tb1_J0072"
        query &= ",tb1.J0073 as tb1_J0073"
        query &= ",tb1.J0075 as tb1_J0075"
        query &= ",tb1.J0076 as tb1_J0076"
        query &= ",tb1.J0078 as tb1_J0078"
        query &= ",tb1.J0079 as tb1_J0079"
        query &= ",tb1.J0081 as tb1_J0081"
        query &= ",tb1.J0082 as tb1_J0082"
        query &= ",tb1.J0083 as tb1_J0083"
        query &= ",tb1.J0085 as tb1_J0085"
        query &= ",tb1.J0086 as tb1_J0086"
        query &= ",tb1.J0088 as tb1_J0088"
        query &= ",tb1.J0089 as tb1_J0089"
        query &= ",tb1.J0091 as tb1_J0091"
        query &= ",tb1.J0092 as tb1_J0092"
        query &= ",tb1.J0093 as tb1_J0093"
        query &= ",tb1.J0095 as tb1_J0095"
        query &= ",tb1.J0096 as tb1_J0096"
        query &= ",tb1.J0098 as tb1_J0098"
        query &= ",tb1.J0099 as tb1_J0099"
        query &= ",tb1.J0101 as tb1_J0101"
        query &= ",tb1.J0102 as tb1_J0102"
        query &= ",tb1.J0103 as tb1_J0103"
        query &= ",tb1.J0105 as tb1_J0105"
        query &= ",tb1.J0106 as tb1_J0106"
        query &= ",tb1.J0108 as tb1_J0108"
        query &= ",tb1.J0109 as tb1_J0109"
        query &= ",tb1.J0111 as tb1_J0111"
        query &= ",tb1.J0112 as tb1_J0112"
        query &= ",tb1.J0113 as tb1_J0113"
        query &= ",tb1.J0115 as tb1_J0115"
        query &= ",tb1.J0116 as tb1_J0116"
        query &= ",tb1.J0118 as tb1_J0118"
        query &= ",tb1.J0119 as tb1_J0119"
        query &= ",tb1.J0121 as tb1_J0121"
        query &= ",tb1.J0122 as tb1_J0122"
        query &= ",tb1.J0123 as tb1_J0123"
        query &= ",tb1.J0131 as tb1_J0131"
        query &= ",tb1.J0132 as tb1_J0132"
        query &= ",tb1.J0133 as tb1_J0133"
        query &= ",tb1.J0135 as tb1_J0135"
        query &= ",tb1.J0136 as tb1_J0136"
        query &= ",tb1.J0137 as tb1_J0137"
        query &= ",tb1.J0138 as tb1_J0138"
        query &= ",tb1.J0139 as tb1_J0139"
        query &= ",tb1.J0141 as tb1_J0141"
        query &= ",tb1.J0142 as tb1_J0142"
        query &= ",tb1.J0143 as tb1_J0143"
        query &= ",tb1.J0145 as tb1_J0145"
        query &= ",tb1.J0146 as tb1_J0146"
        query &= ",tb1.J0147 as tb1_J0147"
        query &= ",tb1.J0148 as tb1_J0148"
        query &= ",tb1.J0149 as tb1_J0149"
        query &= ",tb1.J0151 as tb1_J0151"
        query &= ",tb1.J0152 as tb1_J0152"
        query &= ",tb1.J0161 as tb1_J0161"
        query &= ",tb1.J0162 as tb1_J0162"
        query &= ",tb1.J0163 as tb1_J0163"
        query &= ",tb1.J0165 as tb1_J0165"
        query &= ",tb1.J0166 as tb1_J0166"
        query &= ",tb1.J0167 as tb1_J0167"
        query &= ",tb1.J0168 as tb1_J0168"
        query &= ",tb1.J0169 as tb1_J0169"
        query &= ",tb1.J0171 as tb1_J0171"
        query &= ",tb1.J0172 as tb1_J0172"
        query &= ",tb1.J0173 as tb1_J0173"
        query &= ",tb1.J0175 as tb1_J0175"
        query &= ",tb1.J0176 as tb1_J0176"
        query &= ",tb1.J0177 as tb1_J0177"
        query &= ",tb1.J0178 as tb1_J0178"
        query &= ",tb1.J0179 as tb1_J0179"
        query &= ",tb1.J0181 as tb1_J0181"
        query &= ",tb1.J0182 as tb1_J0182"
        query &= ",tb1.J0191 as tb1_J0191"
        query &= ",tb1.J0192 as tb1_J0192"
        query &= ",tb1.J0193 as tb1_J0193"
        query &= " from JISY08K7 as tb1"
        ' The insurer filter is an OR whose branches are gated by gikbn1 inside the SQL. With
        ' gikbn1 = 0 the text becomes (tb1.HCD = <gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ> and 0 = 0) or (... and 0 = 1),
        ' which reduces to that single HCD. With gikbn1 = 1 the subquery's SEL for the row's TCD
        ' and HCD must equal 1, so 保険者マスタ needs at most one row per TCD and HCD. The HCD range
        ' 300–887 applies in both modes. g区分 has its single quotes doubled so it stays one SQL
        ' literal.
        query += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
            & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " _
            & gikbn1.ToString() & " = 0) or ( " _
            & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " _
            & " = 1 " _
            & " and   " & gikbn1.ToString() & "= 1)) " _
            & " and  tb1.HCD between 300 and 887 " _
            & " and  tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' Everything from the query to the last UPDATE sits in one Try, so an error on any row
        ' stops the loop. This method opens no transaction of its own around the updates.
        Try
            ' クエリー実行
            myReader = db.ExecuteSql2(query)

            ' With no matching rows nothing is updated and the method still returns True.
            If myReader.HasRows Then
                While myReader.Read()

                    ' NENDO is converted to Date here under Option Strict Off. It is used only in
                    ' the 基礎率 filter, where the Date is turned back into text. The JISY08KF732
                    ' filters use the raw NENDO value from the reader instead.
                    Dim W年度 As Date = myReader("tb1_NENDO")
                    ' W月 holds the row's KBN value. Every JISY08KF732 lookup uses it as the KBN
                    ' condition, so each lookup targets the JISY08KF732 row with the same NENDO,
                    ' TCD, HCD and KBN as the current row.
                    Dim W月 As String = myReader("tb1_KBN")

                    '■J1508, J2508, J3508, J4508入力
                    Dim S加算率 As Decimal = myReader("tb1_J0011")
                    ' The J001x rates feed three outputs: J0013 = J0011 − J0012 − J0015 − J0016,
                    ' J0018 = J0011 − J0015, and J0019 = J0012 + J0017. For example, with J0011 =
                    ' 0.10, J0012 = 0.02, J0015 = 0.03, J0016 = 0.01 and J0017 = 0.04, J0013 =
                    ' 0.04, J0018 = 0.07 and J0019 = 0.06.
                    Dim S減算率 As Decimal = myReader("tb1_J0012")
                    Dim S従加算率 As Decimal = myReader("tb1_J0015")
                    Dim S介護従加算率 As Decimal = myReader("tb1_J0016")
                    Dim S前期高齢加算率 As Decimal = myReader("tb1_J0017")
                    ' The 08 and 09 values (J1508/J1509 here, the J2508…J4509 pairs below) are
                    ' fetched once and used in the group sums. They are also written back
                    ' unchanged to J0028/J0029, J0048/J0049, J0088/J0089 and J0108/J0109. Each
                    ' Refer2 call repeats the same four-key filter built from the current row;
                    ' only the column name changes.
                    Dim J1508 As Decimal = Refer2("JISY08KF732", "J1508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "")
                    Dim J1509 As Decimal = Refer2("JISY08KF732", "J1509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "")

                    ' In each fee block the 3-suffix column is the 1 column minus the 2, 5 and 6
                    ' columns, so J0033 = J0031 − J0032 − J0035 − J0036. The 8-suffix column is
                    ' the 1 column minus the 5 column, so J0038 = J0031 − J0035.
                    Dim Fee0131 As Decimal = myReader("tb1_J0031")
                    Dim Fee0132 As Decimal = myReader("tb1_J0032")
                    Dim Fee0135 As Decimal = myReader("tb1_J0035")
                    Dim Fee0136 As Decimal = myReader("tb1_J0036")
                    Dim Fee0137 As Decimal = myReader("tb1_J0037")
                    Dim J2508 As Decimal = Refer2("JISY08KF732", "J2508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "")
                    Dim J2509 As Decimal = Refer2("JISY08KF732", "J2509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "")

                    ' The J005x block mirrors the J003x block: the same subtraction gives J0053,
                    ' and the same derivation gives J0058 and J0059.
                    Dim Fee0151 As Decimal = myReader("tb1_J0051")
                    Dim Fee0152 As Decimal = myReader("tb1_J0052")
                    Dim Fee0155 As Decimal = myReader("tb1_J0055")
                    Dim Fee0156 As Decimal = myReader("tb1_J0056")
                    Dim Fee0157 As Decimal = myReader("tb1_J0057")

                    ' The J007x, J009x and J011x blocks take their second figure (J0079, J0099,
                    ' J0119) straight from J0072, J0092 and J0112. They have no 7/10 step, unlike
                    ' the first group.
                    Dim Fee0171 As Decimal = myReader("tb1_J0071")
                    Dim Fee0172 As Decimal = myReader("tb1_J0072")
                    Dim Fee0175 As Decimal = myReader("tb1_J0075")
                    Dim Fee0176 As Decimal = myReader("tb1_J0076")
                    Dim J3508 As Decimal = Refer2("JISY08KF732", "J3508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "")
                    Dim J3509 As Decimal = Refer2("JISY08KF732", "J3509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "")

                    Dim Fee0191 As Decimal = myReader("tb1_J0091")
                    Dim Fee0192 As Decimal = myReader("tb1_J0092")
                    Dim Fee0195 As Decimal = myReader("tb1_J0095")
                    Dim Fee0196 As Decimal = myReader("tb1_J0096")
                    Dim J4508 As Decimal = Refer2("JISY08KF732", "J4508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "")
                    Dim J4509 As Decimal = Refer2("JISY08KF732", "J4509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "")

                    ' The J013x/J014x blocks form the third group and the J016x/J017x blocks the
                    ' fourth. J0147 and J0177 are added only into the second figures J0149 and
                    ' J0179.
                    Dim Fee0211 As Decimal = myReader("tb1_J0111")
                    Dim Fee0212 As Decimal = myReader("tb1_J0112")
                    Dim Fee0215 As Decimal = myReader("tb1_J0115")
                    Dim Fee0216 As Decimal = myReader("tb1_J0116")
                    Dim Fee0231 As Decimal = myReader("tb1_J0131")
                    Dim Fee0232 As Decimal = myReader("tb1_J0132")
                    Dim Fee0235 As Decimal = myReader("tb1_J0135")
                    Dim Fee0236 As Decimal = myReader("tb1_J0136")
                    Dim Fee0241 As Decimal = myReader("tb1_J0141")
                    Dim Fee0242 As Decimal = myReader("tb1_J0142")
                    Dim Fee0245 As Decimal = myReader("tb1_J0145")
                    Dim Fee0246 As Decimal = myReader("tb1_J0146")
                    Dim Fee0247 As Decimal = myReader("tb1_J0147")

                    Dim Fee0261 As Decimal = myReader("tb1_J0161")
                    Dim Fee0262 As Decimal = myReader("tb1_J0162")
                    Dim Fee0265 As Decimal = myReader("tb1_J0165")
                    Dim Fee0266 As Decimal = myReader("tb1_J0166")
                    Dim Fee0271 As Decimal = myReader("tb1_J0171")
                    Dim Fee0272 As Decimal = myReader("tb1_J0172")
                    Dim Fee0275 As Decimal = myReader("tb1_J0175")
                    Dim Fee0276 As Decimal = myReader("tb1_J0176")
                    Dim Fee0277 As Decimal = myReader("tb1_J0177")

                    '単位数(1単位)
                    Dim S単位数1単位 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & W年度 & "' And 区分コード = 13", ""), 8, 0)

                    ' Four groups are built, each with a first figure and a second figure, and
                    ' both are summed later into J0191/J0192. Group one (Fee0361/Fee0362) uses the
                    ' rates, the 1508/1509 and 2508/2509 values, and the J003x and J005x blocks.
                    ' Group two (Fee0421/Fee0422) uses the J007x, J009x and J011x blocks with the
                    ' 3508/3509 and 4508/4509 values. Group three (Fee0451/Fee0452) uses J013x and
                    ' J014x. Group four (Fee0481/Fee0482) uses J016x and J017x.
                    Dim Fee0313 As Decimal = S加算率 - S従加算率
                    Dim Fee0314 As Decimal = S減算率 + S前期高齢加算率
                    Dim Fee0318 As Decimal = Fee0131 - Fee0135
                    ' The second figure is 7/10 of the difference, passed through cm.Round with
                    ' arguments 0 and 1, plus J0037. The arithmetic stays in Decimal. For example,
                    ' J0031 = 1234 and J0035 = 0 give Fee0318 = 1234, and the value handed to
                    ' cm.Round is 863.8.
                    Dim Fee0319 As Decimal = cm.Round(Fee0318 * 7 / 10, 0, 1) + Fee0137
                    Dim Fee0338 As Decimal = Fee0151 - Fee0155
                    Dim Fee0339 As Decimal = cm.Round(Fee0338 * 7 / 10, 0, 1) + Fee0157
                    ' First figures (Fee0313, Fee0318, Fee0338) are summed with J1508 and J2508.
                    ' Second figures (Fee0314, Fee0319, Fee0339) are summed with J1509 and J2509.
                    Dim Fee0361 As Decimal = Fee0313 + J1508 + Fee0318 + J2508 + Fee0338
                    Dim Fee0362 As Decimal = Fee0314 + J1509 + Fee0319 + J2509 + Fee0339

                    Dim Fee0378 As Decimal = Fee0171 - Fee0175
                    Dim Fee0379 As Decimal = Fee0172
                    Dim Fee0398 As Decimal = Fee0191 - Fee0195
                    Dim Fee0399 As Decimal = Fee0192
                    Dim Fee0418 As Decimal = Fee0211 - Fee0215
                    Dim Fee0419 As Decimal = Fee0212
                    Dim Fee0421 As Decimal = Fee0378 + J3508 + Fee0398 + J4508 + Fee0418
                    Dim Fee0422 As Decimal = Fee0379 + J3509 + Fee0399 + J4509 + Fee0419

                    Dim Fee0438 As Decimal = Fee0231 - Fee0235
                    ' The 1-unit rate, read from 基礎率 for 区分コード 13, is applied here as an extra
                    ' term. The 7/10 part and the rate part each go through cm.Round separately
                    ' and are then added together.
                    Dim Fee0439 As Decimal = cm.Round(Fee0438 * 7 / 10, 0, 1) + cm.Round(Fee0438 * S単位数1単位, 0, 1)
                    Dim Fee0448 As Decimal = Fee0241 - Fee0245
                    Dim Fee0449 As Decimal = Fee0242 + Fee0247
                    Dim Fee0451 As Decimal = Fee0438 + Fee0448
                    Dim Fee0452 As Decimal = Fee0439 + Fee0449

                    Dim Fee0468 As Decimal = Fee0261 - Fee0265
                    ' Here, unlike Fee0439, 0.7 and the rate are added first, and cm.Round is
                    ' applied once to the product. For example, with Fee0468 = 5 and a rate of
                    ' 0.15, a single 4.25 is rounded here, whereas the Fee0439 form rounds 3.5 and
                    ' 0.75 separately. Because 0.7 is a Double literal, this product is computed
                    ' as a Double rather than a Decimal.
                    Dim Fee0469 As Decimal = cm.Round(Fee0468 * (0.7 + S単位数1単位), 0, 1)
                    Dim Fee0478 As Decimal = Fee0271 - Fee0275
                    Dim Fee0479 As Decimal = Fee0272 + Fee0277
                    Dim Fee0481 As Decimal = Fee0468 + Fee0478
                    Dim Fee0482 As Decimal = Fee0469 + Fee0479

                    ' The grand totals J0191/J0192 sum the first and second figures of all four
                    ' groups.
                    Dim Fee0491 As Decimal = Fee0361 + Fee0421 + Fee0451 + Fee0481
                    Dim Fee0492 As Decimal = Fee0362 + Fee0422 + Fee0452 + Fee0482

                    '■UPDATE区 SET 
                    Dim qUpdate As String = "UPDATE JISY08K7 SET "
                    ' The UPDATE is assembled by concatenation, so each value's text form becomes
                    ' the SQL literal. Computed Decimals go through ToString, and Refer2 results
                    ' go through their implicit string conversion. J0001 stores the 1-unit rate,
                    ' which is looked up by year alone.
                    qUpdate &= " J0001 =  " & S単位数1単位.ToString() & ""
                    qUpdate &= ",J0013 =  " & (S加算率 - S減算率 - S従加算率 - S介護従加算率).ToString() & ""
                    qUpdate &= ",J0018 =  " & Fee0313.ToString() & ""
                    qUpdate &= ",J0019 =  " & Fee0314.ToString() & ""
                    ' J0021 through J0027 copy J1501 through J1506 from the matching JISY08KF732
                    ' row, with no J0024 in the list. Each copy is a separate Refer2 call with the
                    ' same filter.
                    qUpdate &= ",J0021 =  " & Refer2("JISY08KF732", "J1501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0022 =  " & Refer2("JISY08KF732", "J1502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0023 =  " & Refer2("JISY08KF732", "J1503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0025 =  " & Refer2("JISY08KF732", "J1504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0026 =  " & Refer2("JISY08KF732", "J1505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0027 =  " & Refer2("JISY08KF732", "J1506", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""

                    '計算区 SET
                    qUpdate &= ",J0028 =  " & J1508.ToString() & ""
                    ' The 08/09 columns reuse the values fetched earlier instead of calling Refer2
                    ' again. This keeps the stored figures identical to those used in
                    ' Fee0361/Fee0362.
                    qUpdate &= ",J0029 =  " & J1509.ToString() & ""
                    qUpdate &= ",J0033 =  " & (Fee0131 - Fee0132 - Fee0135 - Fee0136).ToString() & ""
                    qUpdate &= ",J0038 =  " & Fee0318.ToString() & ""
                    qUpdate &= ",J0039 =  " & Fee0319.ToString() & ""
                    qUpdate &= ",J0041 =  " & Refer2("JISY08KF732", "J2501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0042 =  " & Refer2("JISY08KF732", "J2502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0043 =  " & Refer2("JISY08KF732", "J2503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0045 =  " & Refer2("JISY08KF732", "J2504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0046 =  " & Refer2("JISY08KF732", "J2505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0047 =  " & Refer2("JISY08KF732", "J2506", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0048 =  " & J2508.ToString() & ""
                    qUpdate &= ",J0049 =  " & J2509.ToString() & ""
                    qUpdate &= ",J0053 =  " & (Fee0151 - Fee0152 - Fee0155 - Fee0156).ToString() & ""
                    qUpdate &= ",J0058 =  " & Fee0338.ToString() & ""
                    qUpdate &= ",J0059 =  " & Fee0339.ToString() & ""
                    qUpdate &= ",J0061 =  " & Fee0361.ToString() & ""
                    qUpdate &= ",J0062 =  " & Fee0362.ToString() & ""
                    ' J0063, and J0123 below, are written as 0 for every processed row.
                    qUpdate &= ",J0063 =  " & 0 & ""
                    qUpdate &= ",J0073 =  " & (Fee0171 - Fee0172 - Fee0175 - Fee0176).ToString() & ""
                    qUpdate &= ",J0078 =  " & Fee0378.ToString() & ""
                    qUpdate &= ",J0079 =  " & Fee0379.ToString() & ""
                    ' The J008x and J010x columns receive five copied values each (J3501..J3505,
                    ' J4501..J4505), while J002x and J004x receive six.
                    qUpdate &= ",J0081 =  " & Refer2("JISY08KF732", "J3501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0082 =  " & Refer2("JISY08KF732", "J3502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0083 =  " & Refer2("JISY08KF732", "J3503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0085 =  " & Refer2("JISY08KF732", "J3504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0086 =  " & Refer2("JISY08KF732", "J3505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0088 =  " & J3508.ToString() & ""
                    qUpdate &= ",J0089 =  " & J3509.ToString() & ""
                    qUpdate &= ",J0093 =  " & (Fee0191 - Fee0192 - Fee0195 - Fee0196).ToString() & ""
                    qUpdate &= ",J0098 =  " & Fee0398.ToString() & ""
                    qUpdate &= ",J0099 =  " & Fee0399.ToString() & ""
                    qUpdate &= ",J0101 =  " & Refer2("JISY08KF732", "J4501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0102 =  " & Refer2("JISY08KF732", "J4502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0103 =  " & Refer2("JISY08KF732", "J4503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0105 =  " & Refer2("JISY08KF732", "J4504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0106 =  " & Refer2("JISY08KF732", "J4505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "KBN" & " = '" & W月 & "'", "") & ""
                    qUpdate &= ",J0108 =  " & J4508.ToString() & ""
                    qUpdate &= ",J0109 =  " & J4509.ToString() & ""
                    qUpdate &= ",J0113 =  " & (Fee0211 - Fee0212 - Fee0215 - Fee0216).ToString() & ""
                    qUpdate &= ",J0118 =  " & Fee0418.ToString() & ""
                    qUpdate &= ",J0119 =  " & Fee0419.ToString() & ""
                    qUpdate &= ",J0121 =  " & Fee0421.ToString() & ""
                    qUpdate &= ",J0122 =  " & Fee0422.ToString() & ""
                    qUpdate &= ",J0123 =  " & 0 & ""
                    qUpdate &= ",J0133 =  " & (Fee0231 - Fee0232 - Fee0235 - Fee0236).ToString() & ""
                    qUpdate &= ",J0138 =  " & Fee0438.ToString() & ""
                    qUpdate &= ",J0139 =  " & Fee0439.ToString() & ""
                    qUpdate &= ",J0143 =  " & (Fee0241 - Fee0242 - Fee0245 - Fee0246).ToString() & ""
                    qUpdate &= ",J0148 =  " & Fee0448.ToString() & ""
                    qUpdate &= ",J0149 =  " & Fee0449.ToString() & ""
                    qUpdate &= ",J0151 =  " & Fee0451.ToString() & ""
                    qUpdate &= ",J0152 =  " & Fee0452.ToString() & ""
                    qUpdate &= ",J0163 =  " & (Fee0261 - Fee0262 - Fee0265 - Fee0266).ToString() & ""
                    qUpdate &= ",J0168 =  " & Fee0468.ToString() & ""
                    qUpdate &= ",J0169 =  " & Fee0469.ToString() & ""
                    qUpdate &= ",J0173 =  " & (Fee0271 - Fee0272 - Fee0275 - Fee0276).ToString() & ""
                    qUpdate &= ",J0178 =  " & Fee0478.ToString() & ""
                    qUpdate &= ",J0179 =  " & Fee0479.ToString() & ""
                    qUpdate &= ",J0181 =  " & Fee0481.ToString() & ""
                    qUpdate &= ",J0182 =  " & Fee0482.ToString() & ""
                    qUpdate &= ",J0191 =  " & Fee0491.ToString() & ""
                    qUpdate &= ",J0192 =  " & Fee0492.ToString() & ""
                    ' J0193 is J0192 / J0191 passed through cm.Round with 8 and 0. If evaluates
                    ' only the chosen branch, so a J0191 of 0 writes 0 instead of dividing by
                    ' zero, which would throw for Decimal. For example, J0192 = 750 and J0191 =
                    ' 1000 give 0.75 before rounding.
                    qUpdate &= ",J0193 =  " & If(Fee0491 = 0, 0, cm.Round(Fee0492 / Fee0491, 8, 0)) & ""

                    ' PKSEQ from the reader aims the UPDATE at the row just read. The UPDATE is
                    ' executed before the next Read, while the SELECT reader is still open.
                    qUpdate += " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(qUpdate)

                End While
            End If

            ' Reached only after every row has been read and updated, or when there were no rows.
            res = True

        Catch ex As Exception
            ' The rethrown exception puts the method name and g区分 in its message and keeps the
            ' original as InnerException, so the failing KBN run can be identified.
            Throw New Exception("J070311更(" & g区分 & ") " & ex.Message, ex)
        Finally
            ' Runs on success and on failure. The reader is still Nothing when the query itself
            ' threw, which is why this check is needed.
            If myReader Is Nothing = False Then
                myReader.Dispose()
            End If
        End Try

        ' res is True here, because any exception leaves through the Catch above, so False is
        ' never returned.
        Return res

    End Function


End Class
