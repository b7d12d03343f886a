' Recalculates the derived figures of JISY08K7 rows for one year, TCD and KBN, and writes them
' back into the same rows. J070221更 selects the rows with a single query and reads the input J
' columns of each one. It looks up more figures in JISY08KF722 by the row's NENDO, TCD, HCD and
' KBN, and takes a rate from 基礎率. From these it builds per-section totals, four group totals, a
' grand total and a ratio, and then sends one UPDATE per row keyed on PKSEQ. The values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ come from outside the function and must be set before the call.
Partial Public Class ClsKousin

    '事業主平均賃金改定
    Function J070221更(ByVal gikbn1 As Integer, ByVal g区分 As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained
        ' before disposing it.
        Dim Myreaderm As System.Data.Odbc.OdbcDataReader = Nothing

        ' The Catch block always rethrows, so this False is never returned. A caller either gets
        ' True after the loop, or an exception.
        J070221更 = False


        '確報対象データ読込
        Dim sql As String
        ' Every selected column is aliased with a tb1_ prefix. The reads inside the loop look
        ' columns up by these aliases, so renaming an alias here means changing the matching read
        ' too.
        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.KBN as tb1_KBN"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J0001 as tb1_J0001"
        sql = sql & ",tb1.J0011 as tb1_J0011"
        sql = sql & ",tb1.J0012 as tb1_J0012"
        sql = sql & ",tb1.J0013 as tb1_J0013"
        sql = sql & ",tb1.J0015 as tb1_J0015"
        sql = sql & ",tb1.J0016 as tb1_J0016"
        sql = sql & ",tb1.J0017 as tb1_J0017"
        sql = sql & ",tb1.J0018 as tb1_J0018"
        sql = sql & ",tb1.J0019 as tb1_J0019"
        sql = sql & ",tb1.J0021 as tb1_J0021"
        sql = sql & ",tb1.J0022 as tb1_J0022"
        sql = sql & ",tb1.J0023 as tb1_J0023"
        sql = sql & ",tb1.J0025 as tb1_J0025"
        sql = sql & ",tb1.J0026 as tb1_J0026"
        sql = sql & ",tb1.J0027 as tb1_J0027"
        sql = sql & ",tb1.J0028 as tb1_J0028"
        sql = sql & ",tb1.J0029 as tb1_J0029"
        sql = sql & ",tb1.J0031 as tb1_J0031"
        sql = sql & ",tb1.J0032 as tb1_J0032"
        sql = sql & ",tb1.J0033 as tb1_J0033"
        sql = sql & ",tb1.J0035 as tb1_J0035"
        sql = sql & ",tb1.J0036 as tb1_J0036"
        sql = sql & ",tb1.J0037 as tb1_J0037"
        sql = sql & ",tb1.J0038 as tb1_J0038"
        sql = sql & ",tb1.J0039 as tb1_J0039"
        sql = sql & ",tb1.J0041 as tb1_J0041"
        sql = sql & ",tb1.J0042 as tb1_J0042"
        sql = sql & ",tb1.J0043 as tb1_J0043"
        sql = sql & ",tb1.J0045 as tb1_J0045"
        sql = sql & ",tb1.J0046 as tb1_J0046"
        sql = sql & ",tb1.J0047 as tb1_J0047"
        sql = sql & ",tb1.J0048 as tb1_J0048"
        sql = sql & ",tb1.J0049 as tb1_J0049"
        sql = sql & ",tb1.J0051 as tb1_J0051"
        sql = sql & ",tb1.J0052 as tb1_J0052"
        sql = sql & ",tb1.J0053 as tb1_J0053"
        sql = sql & ",tb1.J0055 as tb1_J0055"
        sql = sql & ",tb1.J0056 as tb1_J0056"
        sql = sql & ",tb1.J0057 as tb1_J0057"
        sql = sql & ",tb1.J0058 as tb1_J0058"
        sql = sql & ",tb1.J0059 as tb1_J0059"
        sql = sql & ",tb1.J0061 as tb1_J0061"
        sql = sql & ",tb1.J0062 as tb1_J0062"
        sql = sql & ",tb1.J0063 as tb1_J0063"
        sql = sql & ",tb1.J0071 as tb1_J0071"
        sql = sql & ",tb1.J0072 as tb1_J0072"
        sql = sql & ",tb1.J0073 as tb1_J0073"
        sql = sql & ",tb1.J0075 as tb1_J0075"
        sql = sql & ",tb1.J0076 as tb1_J0076"
        sql = sql & ",tb1.J0078 as tb1_J0078"
        sql = sql & ",tb1.J0079 as tb1_J0079"
        sql = sql & ",tb1.J0081 as tb1_J0081"
        sql = sql & ",tb1.J0082 as tb1_J0082"
        sql = sql & ",tb1.J0083 as tb1_J0083"
        sql = sql & ",tb1.J0085 as tb1_J0085"
        sql = sql & ",tb1.J0086 as tb1_J0086"
        sql = sql & ",tb1.J0088 as tb1_J0088"
        sql = sql & ",tb1.J0089 as tb1_J0089"
        sql = sql & ",tb1.J0091 as tb1_J0091"
        sql = sql & ",tb1.J0092 as tb1_J0092"
        sql = sql & ",tb1.J0093 as tb1_J0093"
        sql = sql & ",tb1.J0095 as tb1_J0095"
        sql = sql & ",tb1.J0096 as tb1_J0096"
        sql = sql & ",tb1.J0098 as tb1_J0098"
        sql = sql & ",tb1.J0099 as tb1_J0099"
        sql = sql & ",tb1.J0101 as tb1_J0101"
        sql = sql & ",tb1.J0102 as tb1_J0102"
        sql = sql & ",tb1.J0103 as tb1_J0103"
        sql = sql & ",tb1.J0105 as tb1_J0105"
        sql = sql & ",tb1.J0106 as tb1_J0106"
        sql = sql & ",tb1.J0108 as tb1_J0108"
        sql = sql & ",tb1.J0109 as tb1_J0109"
        sql = sql & ",tb1.J0111 as tb1_J0111"
        sql = sql & ",tb1.J0112 as tb1_J0112"
        sql = sql & ",tb1.J0113 as tb1_J0113"
        sql = sql & ",tb1.J0115 as tb1_J0115"
        sql = sql & ",tb1.J0116 as tb1_J0116"
        sql = sql & ",tb1.J0118 as tb1_J0118"
        sql = sql & ",tb1.J0119 as tb1_J0119"
        sql = sql & ",tb1.J0121 as tb1_J0121"
        sql = sql & ",tb1.J0122 as tb1_J0122"
        sql = sql & ",tb1.J0123 as tb1_J0123"
        sql = sql & ",tb1.J0131 as tb1_J0131"
        sql = sql & ",tb1.J0132 as tb1_J0132"
        sql = sql & ",tb1.J0133 as tb1_J0133"
        sql = sql & ",tb1.J0135 as tb1_J0135"
        sql = sql & ",tb1.J0136 as tb1_J0136"
        sql = sql & ",tb1.J0137 as tb1_J0137"
        sql = sql & ",tb1.J0138 as tb1_J0138"
        sql = sql & ",tb1.J0139 as tb1_J0139"
        sql = sql & ",tb1.J0141 as tb1_J0141"
        sql = sql & ",tb1.J0142 as tb1_J0142"
        sql = sql & ",tb1.J0143 as tb1_J0143"
        sql = sql & ",tb1.J0145 as tb1_J0145"
        sql = sql & ",tb1.J0146 as tb1_J0146"
        sql = sql & ",tb1.J0147 as tb1_J0147"
        sql = sql & ",tb1.J0148 as tb1_J0148"
        sql = sql & ",tb1.J0149 as tb1_J0149"
        sql = sql & ",tb1.J0151 as tb1_J0151"
        sql = sql & ",tb1.J0152 as tb1_J0152"
        sql = sql & ",tb1.J0161 as tb1_J0161"
        sql = sql & ",tb1.J0162 as tb1_J0162"
        sql = sql & ",tb1.J0163 as tb1_J0163"
        sql = sql & ",tb1.J0165 as tb1_J0165"
        sql = sql & ",tb1.J0166 as tb1_J0166"
        sql = sql & ",tb1.J0167 as tb1_J0167"
        sql = sql & ",tb1.J0168 as tb1_J0168"
        sql = sql & ",tb1.J0169 as tb1_J0169"
        sql = sql & ",tb1.J0171 as tb1_J0171"
        sql = sql & ",tb1.J0172 as tb1_J0172"
        sql = sql & ",tb1.J0173 as tb1_J0173"
        sql = sql & ",tb1.J0175 as tb1_J0175"
        sql = sql & ",tb1.J0176 as tb1_J0176"
        sql = sql & ",tb1.J0177 as tb1_J0177"
        sql = sql & ",tb1.J0178 as tb1_J0178"
        sql = sql & ",tb1.J0179 as tb1_J0179"
        sql = sql & ",tb1.J0181 as tb1_J0181"
        sql = sql & ",tb1.J0182 as tb1_J0182"
        sql = sql & ",tb1.J0191 as tb1_J0191"
        sql = sql & ",tb1.J0192 as tb1_J0192"
        sql = sql & ",tb1.J0193 as tb1_J0193"
        ' The selected rows are also the rows updated later, since each UPDATE targets the same
        ' table by the PKSEQ read from this query.
        sql = sql & " from JISY08K7 as tb1"
        ' NENDO is compared as a quoted literal, while TCD and HCD are compared as unquoted
        ' numbers built with ToString.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql = sql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is written into the SQL as a literal, so only one side of the OR can hold. With
        ' gikbn1 = 0 the text reads "HCD = n and 0 = 0", which keeps only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        ' With 1, the text reads "... = 1 and 1= 1", which keeps every HCD whose 保険者マスタ row has
        ' SEL = 1. Any other value selects nothing, and the function then returns True without
        ' updating.
        sql = sql & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        sql = sql & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1"
        sql = sql & " and   " & gikbn1.ToString & "= 1)) "
        ' The 300 to 887 HCD range applies in both gikbn1 modes, so even a configured gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' outside it matches no rows.
        sql = sql & " and  tb1.HCD between 300 and 887 "
        ' Single quotes in g区分 are doubled so the value stays inside the quoted SQL literal.
        sql = sql & " and  tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        Try
            ' The reader stays open for the whole loop, and each UPDATE below is sent through
            ' db.ExecuteSql while it is still open.
            Myreaderm = db.ExecuteSql2(sql)
            ' With an empty result the loop is skipped and nothing is written, but the function
            ' still reaches the True assignment.
            If Myreaderm.HasRows Then
                While Myreaderm.Read
                    ' NENDO is converted to Date here because it is used later as the year for the
                    ' 基礎率 lookup. The JISY08KF722 lookups instead embed the raw tb1_NENDO field. A
                    ' value that cannot convert throws and ends up in the Catch block.
                    Dim p年度 As Date = Myreaderm("tb1_NENDO")
                    Dim p区分 As String = Myreaderm("tb1_KBN")

                    ' Each of these reads is an implicit conversion from the field to Decimal, so
                    ' a NULL in any listed column throws and ends the whole run in the Catch
                    ' block.
                    Dim pJ0011 As Decimal = Myreaderm("tb1_J0011")
                    Dim pJ0012 As Decimal = Myreaderm("tb1_J0012")
                    Dim pJ0015 As Decimal = Myreaderm("tb1_J0015")
                    Dim pJ0016 As Decimal = Myreaderm("tb1_J0016")
                    Dim pJ0017 As Decimal = Myreaderm("tb1_J0017")
                    'J1508
                    Dim convゼロ特措２月総数 As Decimal = Refer2("JISY08KF722", "J1508", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    'J1509
                    Dim convゼロ特措３月総数 As Decimal = Refer2("JISY08KF722", "J1509", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")

                    ' These columns are the 3月 inputs of the first group. Their partner values
                    ' J2508 and J2509 come from JISY08KF722 just below.
                    Dim pJ0031 As Decimal = Myreaderm("tb1_J0031")
                    Dim pJ0032 As Decimal = Myreaderm("tb1_J0032")
                    Dim pJ0035 As Decimal = Myreaderm("tb1_J0035")
                    Dim pJ0036 As Decimal = Myreaderm("tb1_J0036")
                    Dim pJ0037 As Decimal = Myreaderm("tb1_J0037")
                    'J2508
                    Dim convゼロ船員その1２月総数 As Decimal = Refer2("JISY08KF722", "J2508", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    'J2509
                    Dim convゼロ船員その13月総数 As Decimal = Refer2("JISY08KF722", "J2509", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")

                    ' Inputs for the w船員 part of the first group, which has no JISY08KF722 values
                    ' of its own.
                    Dim pJ0051 As Decimal = Myreaderm("tb1_J0051")
                    Dim pJ0052 As Decimal = Myreaderm("tb1_J0052")
                    Dim pJ0055 As Decimal = Myreaderm("tb1_J0055")
                    Dim pJ0056 As Decimal = Myreaderm("tb1_J0056")
                    Dim pJ0057 As Decimal = Myreaderm("tb1_J0057")

                    ' Inputs for the second group, with J3508 and J3509 looked up right after.
                    Dim pJ0071 As Decimal = Myreaderm("tb1_J0071")
                    Dim pJ0072 As Decimal = Myreaderm("tb1_J0072")
                    Dim pJ0075 As Decimal = Myreaderm("tb1_J0075")
                    Dim pJ0076 As Decimal = Myreaderm("tb1_J0076")
                    'J3508
                    Dim convゼロ船員その2沖縄２月総数 As Decimal = Refer2("JISY08KF722", "J3508", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    'J3509
                    Dim convゼロ船員その2沖縄3月総数 As Decimal = Refer2("JISY08KF722", "J3509", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")

                    ' Inputs for the w坑内 part of the second group. J4508 and J4509 are looked up
                    ' right after.
                    Dim pJ0091 As Decimal = Myreaderm("tb1_J0091")
                    Dim pJ0092 As Decimal = Myreaderm("tb1_J0092")
                    Dim pJ0095 As Decimal = Myreaderm("tb1_J0095")
                    Dim pJ0096 As Decimal = Myreaderm("tb1_J0096")
                    'J4508
                    Dim convゼロ坑内２月総数 As Decimal = Refer2("JISY08KF722", "J4508", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    'J4509
                    Dim convゼロ坑内３月総数 As Decimal = Refer2("JISY08KF722", "J4509", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")

                    ' Inputs for the last part of the second group, w坑内船員.
                    Dim pJ0111 As Decimal = Myreaderm("tb1_J0111")
                    Dim pJ0112 As Decimal = Myreaderm("tb1_J0112")
                    Dim pJ0115 As Decimal = Myreaderm("tb1_J0115")
                    Dim pJ0116 As Decimal = Myreaderm("tb1_J0116")

                    ' The J013x and J014x inputs feed the third group, w基幹船員.
                    Dim pJ0131 As Decimal = Myreaderm("tb1_J0131")
                    Dim pJ0132 As Decimal = Myreaderm("tb1_J0132")
                    Dim pJ0135 As Decimal = Myreaderm("tb1_J0135")
                    Dim pJ0136 As Decimal = Myreaderm("tb1_J0136")
                    Dim pJ0141 As Decimal = Myreaderm("tb1_J0141")
                    Dim pJ0142 As Decimal = Myreaderm("tb1_J0142")
                    Dim pJ0145 As Decimal = Myreaderm("tb1_J0145")
                    Dim pJ0146 As Decimal = Myreaderm("tb1_J0146")
                    Dim pJ0147 As Decimal = Myreaderm("tb1_J0147")

                    ' The J016x and J017x inputs feed the fourth group, w基幹船員3月.
                    Dim pJ0161 As Decimal = Myreaderm("tb1_J0161")
                    Dim pJ0162 As Decimal = Myreaderm("tb1_J0162")
                    Dim pJ0165 As Decimal = Myreaderm("tb1_J0165")
                    Dim pJ0166 As Decimal = Myreaderm("tb1_J0166")
                    Dim pJ0171 As Decimal = Myreaderm("tb1_J0171")
                    Dim pJ0172 As Decimal = Myreaderm("tb1_J0172")
                    Dim pJ0175 As Decimal = Myreaderm("tb1_J0175")
                    Dim pJ0176 As Decimal = Myreaderm("tb1_J0176")
                    Dim pJ0177 As Decimal = Myreaderm("tb1_J0177")

                    '基礎率取得
                    Dim r率 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & p年度 & "' And 区分コード = 13", ""), 8, 0)

                    ' Each section total takes the first input minus the fifth one. For example,
                    ' J0011 = 120 and J0015 = 20 give 100.
                    Dim w一般２月総数 As Decimal = pJ0011 - pJ0015
                    ' In this section the 女 figure is J0012 plus J0017. The next two sections
                    ' instead derive it from 9/10 of their own total.
                    Dim w一般２月女総数 As Decimal = pJ0012 + pJ0017
                    Dim w一般３月総数 As Decimal = pJ0031 - pJ0035
                    ' The 9/10 product goes through cm.Round(…, 0, 1) before J0037 is added. For
                    ' example, a total of 105 gives 94.5 before rounding.
                    Dim w一般３月女総数 As Decimal = cm.Round(w一般３月総数 * 9 / 10, 0, 1) + pJ0037
                    Dim w船員総数 As Decimal = pJ0051 - pJ0055
                    Dim w船員女総数 As Decimal = cm.Round(w船員総数 * 9 / 10, 0, 1) + pJ0057
                    ' The first group's total adds the 2月 JISY08KF722 values J1508 and J2508 to
                    ' the three section totals.
                    Dim w一般総数 As Decimal = w一般２月総数 + convゼロ特措２月総数 + w一般３月総数 + convゼロ船員その1２月総数 + w船員総数
                    ' The matching 女 sum adds J1509 and J2509 where the total side used J1508 and
                    ' J2508. The two sums therefore pair different lookup columns.
                    Dim w一般女総数 As Decimal = w一般２月女総数 + convゼロ特措３月総数 + w一般３月女総数 + convゼロ船員その13月総数 + w船員女総数

                    ' The second group works like the first: section totals are input 1 minus
                    ' input 5. Here, though, the 女 figures are taken directly from the second
                    ' input.
                    Dim w船員3月総数 As Decimal = pJ0071 - pJ0075
                    Dim w船員3月女総数 As Decimal = pJ0072
                    Dim w坑内総数 As Decimal = pJ0091 - pJ0095
                    Dim w坑内女総数 As Decimal = pJ0092
                    Dim w坑内船員総数 As Decimal = pJ0111 - pJ0115
                    Dim w坑内船員女総数 As Decimal = pJ0112
                    ' Like the first group, this adds the 08-suffixed lookups to the total and the
                    ' 09-suffixed ones to the 女 sum.
                    Dim w基幹総数 As Decimal = w船員3月総数 + convゼロ船員その2沖縄２月総数 + w坑内総数 + convゼロ坑内２月総数 + w坑内船員総数
                    Dim w基幹女総数 As Decimal = w船員3月女総数 + convゼロ船員その2沖縄3月総数 + w坑内女総数 + convゼロ坑内３月総数 + w坑内船員女総数

                    ' In the third group, w一般３月女総数2 adds two separately rounded parts: 9/10 of the
                    ' total and the total times r率.
                    Dim w一般３月総数2 As Decimal = pJ0131 - pJ0135
                    ' Each part is rounded on its own. For example, with a total of 15 and r率
                    ' 0.05, cm.Round is applied to 13.5 and to 0.75 separately.
                    Dim w一般３月女総数2 As Decimal = cm.Round(w一般３月総数2 * 9 / 10, 0, 1) + cm.Round(w一般３月総数2 * r率, 0, 1)
                    Dim w坑内総数2 As Decimal = pJ0141 - pJ0145
                    Dim w坑内女総数2 As Decimal = pJ0142 + pJ0147
                    Dim w基幹船員総数 As Decimal = w一般３月総数2 + w坑内総数2
                    Dim w基幹船員女総数 As Decimal = w一般３月女総数2 + w坑内女総数2

                    ' The fourth group again uses input 1 minus input 5 for each section total.
                    Dim w坑内3月総数2 As Decimal = pJ0161 - pJ0165
                    ' Here the 9/10 and the rate are added before one cm.Round call. With a total
                    ' of 15 and r率 0.05 this rounds 14.25 once, so the result can differ from the
                    ' two-part form above.
                    Dim w坑内3月女総数2 As Decimal = cm.Round(w坑内3月総数2 * (0.9 + r率), 0, 1)
                    Dim w坑内船員総数2 As Decimal = pJ0171 - pJ0175
                    Dim w坑内船員女総数2 As Decimal = pJ0172 + pJ0177
                    Dim w基幹船員3月総数 As Decimal = w坑内3月総数2 + w坑内船員総数2
                    Dim w基幹船員3月女総数 As Decimal = w坑内3月女総数2 + w坑内船員女総数2

                    ' The grand totals sum the four group totals. The UPDATE stores them in J0191
                    ' and J0192 and uses them for the ratio in J0193.
                    Dim w合計総数 As Decimal = w一般総数 + w基幹総数 + w基幹船員総数 + w基幹船員3月総数
                    Dim w合計女総数 As Decimal = w一般女総数 + w基幹女総数 + w基幹船員女総数 + w基幹船員3月女総数


                    'upDate data
                    Dim sqlU1 As String = "UPDATE JISY08K7 SET "
                    ' The rounded rate is stored in the row as J0001. This lets the used rate be
                    ' seen next to the figures derived from it.
                    sqlU1 = sqlU1 & " J0001 =  " & r率
                    ' In VB, & binds more loosely than -, so the subtraction happens before
                    ' concatenation. For example, 100 - 30 - 5 - 2 is written as "J0013 =  63".
                    sqlU1 = sqlU1 & ",J0013 =  " & pJ0011 - pJ0012 - pJ0015 - pJ0016
                    sqlU1 = sqlU1 & ",J0018 =  " & w一般２月総数
                    sqlU1 = sqlU1 & ",J0019 =  " & w一般２月女総数
                    ' J0021 to J0027 are copied directly from J1501 to J1506 of JISY08KF722. Each
                    ' Refer2 call is a separate lookup with the same key. Together with the eight
                    ' earlier lookups, one row costs 30 JISY08KF722 lookups and one 基礎率 lookup.
                    sqlU1 = sqlU1 & ",J0021 =  " & Refer2("JISY08KF722", "J1501", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0022 =  " & Refer2("JISY08KF722", "J1502", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0023 =  " & Refer2("JISY08KF722", "J1503", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0025 =  " & Refer2("JISY08KF722", "J1504", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0026 =  " & Refer2("JISY08KF722", "J1505", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0027 =  " & Refer2("JISY08KF722", "J1506", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    ' The two lookup values already used in the group totals are stored as well,
                    ' so J0028 and J0029 match what went into J0061 and J0062.
                    sqlU1 = sqlU1 & ",J0028 =  " & convゼロ特措２月総数
                    sqlU1 = sqlU1 & ",J0029 =  " & convゼロ特措３月総数
                    sqlU1 = sqlU1 & ",J0033 =  " & pJ0031 - pJ0032 - pJ0035 - pJ0036
                    sqlU1 = sqlU1 & ",J0038 =  " & w一般３月総数
                    sqlU1 = sqlU1 & ",J0039 =  " & w一般３月女総数
                    sqlU1 = sqlU1 & ",J0041 =  " & Refer2("JISY08KF722", "J2501", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0042 =  " & Refer2("JISY08KF722", "J2502", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0043 =  " & Refer2("JISY08KF722", "J2503", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0045 =  " & Refer2("JISY08KF722", "J2504", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0046 =  " & Refer2("JISY08KF722", "J2505", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0047 =  " & Refer2("JISY08KF722", "J2506", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0048 =  " & convゼロ船員その1２月総数
                    sqlU1 = sqlU1 & ",J0049 =  " & convゼロ船員その13月総数
                    sqlU1 = sqlU1 & ",J0053 =  " & pJ0051 - pJ0052 - pJ0055 - pJ0056
                    sqlU1 = sqlU1 & ",J0058 =  " & w船員総数
                    sqlU1 = sqlU1 & ",J0059 =  " & w船員女総数
                    ' The first group's totals go to J0061 and J0062, and J0063 is reset to 0 on
                    ' every run.
                    sqlU1 = sqlU1 & ",J0061 =  " & w一般総数
                    sqlU1 = sqlU1 & ",J0062 =  " & w一般女総数
                    sqlU1 = sqlU1 & ",J0063 =  " & 0
                    ' The second group uses the same pattern: a remainder column, the section
                    ' total and the 女 figure, followed by its lookup copies.
                    sqlU1 = sqlU1 & ",J0073 =  " & pJ0071 - pJ0072 - pJ0075 - pJ0076
                    sqlU1 = sqlU1 & ",J0078 =  " & w船員3月総数
                    sqlU1 = sqlU1 & ",J0079 =  " & w船員3月女総数
                    ' The second group copies only five columns per section from JISY08KF722
                    ' (J3501 to J3505 and J4501 to J4505), while the first group copies six.
                    sqlU1 = sqlU1 & ",J0081 =  " & Refer2("JISY08KF722", "J3501", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0082 =  " & Refer2("JISY08KF722", "J3502", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0083 =  " & Refer2("JISY08KF722", "J3503", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0085 =  " & Refer2("JISY08KF722", "J3504", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0086 =  " & Refer2("JISY08KF722", "J3505", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0088 =  " & convゼロ船員その2沖縄２月総数
                    sqlU1 = sqlU1 & ",J0089 =  " & convゼロ船員その2沖縄3月総数
                    sqlU1 = sqlU1 & ",J0093 =  " & pJ0091 - pJ0092 - pJ0095 - pJ0096
                    sqlU1 = sqlU1 & ",J0098 =  " & w坑内総数
                    sqlU1 = sqlU1 & ",J0099 =  " & w坑内女総数
                    sqlU1 = sqlU1 & ",J0101 =  " & Refer2("JISY08KF722", "J4501", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0102 =  " & Refer2("JISY08KF722", "J4502", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0103 =  " & Refer2("JISY08KF722", "J4503", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0105 =  " & Refer2("JISY08KF722", "J4504", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0106 =  " & Refer2("JISY08KF722", "J4505", "NENDO = '" & Myreaderm("tb1_NENDO") & "' And " & "TCD" & " = " & Myreaderm("tb1_TCD") & " And " & "HCD" & " = " & Myreaderm("tb1_HCD") & " And " & "KBN" & " = '" & p区分 & "'", "")
                    sqlU1 = sqlU1 & ",J0108 =  " & convゼロ坑内２月総数
                    sqlU1 = sqlU1 & ",J0109 =  " & convゼロ坑内３月総数
                    sqlU1 = sqlU1 & ",J0113 =  " & pJ0111 - pJ0112 - pJ0115 - pJ0116
                    sqlU1 = sqlU1 & ",J0118 =  " & w坑内船員総数
                    sqlU1 = sqlU1 & ",J0119 =  " & w坑内船員女総数
                    ' The second group's totals go to J0121 and J0122, and J0123 is reset to 0.
                    sqlU1 = sqlU1 & ",J0121 =  " & w基幹総数
                    sqlU1 = sqlU1 & ",J0122 =  " & w基幹女総数
                    sqlU1 = sqlU1 & ",J0123 =  " & 0
                    ' The third group has no lookup columns, so only the remainders, section
                    ' figures and group totals are written.
                    sqlU1 = sqlU1 & ",J0133 =  " & pJ0131 - pJ0132 - pJ0135 - pJ0136
                    sqlU1 = sqlU1 & ",J0138 =  " & w一般３月総数2
                    sqlU1 = sqlU1 & ",J0139 =  " & w一般３月女総数2
                    sqlU1 = sqlU1 & ",J0143 =  " & pJ0141 - pJ0142 - pJ0145 - pJ0146
                    sqlU1 = sqlU1 & ",J0148 =  " & w坑内総数2
                    sqlU1 = sqlU1 & ",J0149 =  " & w坑内女総数2
                    sqlU1 = sqlU1 & ",J0151 =  " & w基幹船員総数
                    sqlU1 = sqlU1 & ",J0152 =  " & w基幹船員女総数
                    ' The fourth group follows the same layout as the third.
                    sqlU1 = sqlU1 & ",J0163 =  " & pJ0161 - pJ0162 - pJ0165 - pJ0166
                    sqlU1 = sqlU1 & ",J0168 =  " & w坑内3月総数2
                    sqlU1 = sqlU1 & ",J0169 =  " & w坑内3月女総数2
                    sqlU1 = sqlU1 & ",J0173 =  " & pJ0171 - pJ0172 - pJ0175 - pJ0176
                    sqlU1 = sqlU1 & ",J0178 =  " & w坑内船員総数2
                    sqlU1 = sqlU1 & ",J0179 =  " & w坑内船員女総数2
                    sqlU1 = sqlU1 & ",J0181 =  " & w基幹船員3月総数
                    sqlU1 = sqlU1 & ",J0182 =  " & w基幹船員3月女総数
                    sqlU1 = sqlU1 & ",J0191 =  " & w合計総数
                    sqlU1 = sqlU1 & ",J0192 =  " & w合計女総数
                    ' The 女 share of the grand total is rounded with cm.Round(…, 8, 0), and 0 is
                    ' stored when the grand total is 0 to avoid dividing by zero. For example, 40
                    ' out of 100 gives 0.4.
                    sqlU1 = sqlU1 & ",J0193 =  " & If(w合計総数 = 0, 0, cm.Round(w合計女総数 / w合計総数, 8, 0))
                    ' Each UPDATE targets exactly the row just read, through its PKSEQ.
                    sqlU1 += " where PKSEQ = " & Myreaderm("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sqlU1)
                End While
            End If


            ' Reached only after every selected row has been updated, or when no rows matched.
            J070221更 = True

        Catch ex As Exception
            ' The exception is wrapped with the function name and g区分, so the caller can see which
            ' KBN run failed. The original exception is kept as the inner exception.
            Throw New Exception("J070221更(" & g区分 & ") " & ex.Message, ex)
        Finally
            'メモリ解放
            If Myreaderm IsNot Nothing Then
                ' Runs on both success and failure, so the reader from db.ExecuteSql2 is released
                ' even when an UPDATE or a conversion throws partway through the loop.
                Myreaderm.Dispose()
            End If

        End Try
    End Function

End Class
