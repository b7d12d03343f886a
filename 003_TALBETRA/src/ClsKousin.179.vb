' Recomputes derived amounts on JISY0932 rows and writes them back, one UPDATE per row. J07033更
' selects the rows for the year and TCD held in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with HCD chosen by
' gikbn1. For each row it combines the row's own J-columns with values looked up through Refer2 in
' JISY08F32C (keyed by the same NENDO, TCD and HCD) and a 基礎率 rate. The results are four group
' subtotals of gross profit and of personnel cost, a grand total of each, and their ratio. The
' reader stays open while the per-row UPDATEs run, and any failure is rethrown with the method
' name prefixed.
Imports Microsoft.VisualBasic
Imports System.Math
Partial Public Class ClsKousin
    ''' <summary>
    ''' 老健公表用粗利額の内訳更新（Excelで行っていた計算をVBに移植）
    ''' </summary>
    ''' <param name="gikbn1">0 or 1</param>
    Public Function J07033更(gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can dispose it even when the query itself
        ' throws.
        Dim reader As Odbc.OdbcDataReader = Nothing
        ' Stays False unless every selected row has been processed without an exception.
        Dim rtn As Boolean = False

        Dim strSQL As String
        ' The SELECT lists only the columns the loop reads, aliased with a tb1_ prefix; several of
        ' them (for example J0013, J0018, J0193) are output columns that the UPDATE overwrites.
        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0018 as tb1_J0018"
        strSQL += ",tb1.J0019 as tb1_J0019"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0025 as tb1_J0025"
        strSQL += ",tb1.J0026 as tb1_J0026"
        strSQL += ",tb1.J0027 as tb1_J0027"
        strSQL += ",tb1.J0028 as tb1_J0028"
        strSQL += ",tb1.J0029 as tb1_J0029"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0033 as tb1_J0033"
        strSQL += ",tb1.J0035 as tb1_J0035"
        strSQL += ",tb1.J0036 as tb1_J0036"
        strSQL += ",tb1.J0037 as tb1_J0037"
        strSQL += ",tb1.J0038 as tb1_J0038"
        strSQL += ",tb1.J0039 as tb1_J0039"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0043 as tb1_J0043"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += ",tb1.J0046 as tb1_J0046"
        strSQL += ",tb1.J0047 as tb1_J0047"
        strSQL += ",tb1.J0048 as tb1_J0048"
        strSQL += ",tb1.J0049 as tb1_J0049"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0053 as tb1_J0053"
        strSQL += ",tb1.J0055 as tb1_J0055"
        strSQL += ",tb1.J0056 as tb1_J0056"
        strSQL += ",tb1.J0057 as tb1_J0057"
        strSQL += ",tb1.J0058 as tb1_J0058"
        strSQL += ",tb1.J0059 as tb1_J0059"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0073 as tb1_J0073"
        strSQL += ",tb1.J0075 as tb1_J0075"
        strSQL += ",tb1.J0076 as tb1_J0076"
        strSQL += ",tb1.J0078 as tb1_J0078"
        strSQL += ",tb1.J0079 as tb1_J0079"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0083 as tb1_J0083"
        strSQL += ",tb1.J0085 as tb1_J0085"
        strSQL += ",tb1.J0086 as tb1_J0086"
        strSQL += ",tb1.J0088 as tb1_J0088"
        strSQL += ",tb1.J0089 as tb1_J0089"
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0095 as tb1_J0095"
        strSQL += ",tb1.J0096 as tb1_J0096"
        strSQL += ",tb1.J0098 as tb1_J0098"
        strSQL += ",tb1.J0099 as tb1_J0099"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0103 as tb1_J0103"
        strSQL += ",tb1.J0105 as tb1_J0105"
        strSQL += ",tb1.J0106 as tb1_J0106"
        strSQL += ",tb1.J0108 as tb1_J0108"
        strSQL += ",tb1.J0109 as tb1_J0109"
        strSQL += ",tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0113 as tb1_J0113"
        strSQL += ",tb1.J0115 as tb1_J0115"
        strSQL += ",tb1.J0116 as tb1_J0116"
        strSQL += ",tb1.J0118 as tb1_J0118"
        strSQL += ",tb1.J0119 as tb1_J0119"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0133 as tb1_J0133"
        strSQL += ",tb1.J0135 as tb1_J0135"
        strSQL += ",tb1.J0136 as tb1_J0136"
        strSQL += ",tb1.J0137 as tb1_J0137"
        strSQL += ",tb1.J0138 as tb1_J0138"
        strSQL += ",tb1.J0139 as tb1_J0139"
        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0143 as tb1_J0143"
        strSQL += ",tb1.J0145 as tb1_J0145"
        strSQL += ",tb1.J0146 as tb1_J0146"
        strSQL += ",tb1.J0147 as tb1_J0147"
        strSQL += ",tb1.J0148 as tb1_J0148"
        strSQL += ",tb1.J0149 as tb1_J0149"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += ",tb1.J0161 as tb1_J0161"
        strSQL += ",tb1.J0162 as tb1_J0162"
        strSQL += ",tb1.J0163 as tb1_J0163"
        strSQL += ",tb1.J0165 as tb1_J0165"
        strSQL += ",tb1.J0166 as tb1_J0166"
        strSQL += ",tb1.J0167 as tb1_J0167"
        strSQL += ",tb1.J0168 as tb1_J0168"
        strSQL += ",tb1.J0169 as tb1_J0169"
        strSQL += ",tb1.J0171 as tb1_J0171"
        strSQL += ",tb1.J0172 as tb1_J0172"
        strSQL += ",tb1.J0173 as tb1_J0173"
        strSQL += ",tb1.J0175 as tb1_J0175"
        strSQL += ",tb1.J0176 as tb1_J0176"
        strSQL += ",tb1.J0177 as tb1_J0177"
        strSQL += ",tb1.J0178 as tb1_J0178"
        strSQL += ",tb1.J0179 as tb1_J0179"
        strSQL += ",tb1.J0181 as tb1_J0181"
        strSQL += ",tb1.J0182 as tb1_J0182"
        strSQL += ",tb1.J0191 as tb1_J0191"
        strSQL += ",tb1.J0192 as tb1_J0192"
        strSQL += ",tb1.J0193 as tb1_J0193"
        strSQL += " from JISY0932 as tb1"
        ' gikbn1 = 0 keeps only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; gikbn1 = 1 keeps every HCD whose
        ' 保険者マスタ row for the same TCD has SEL = 1. Because gikbn1 is compared to a constant inside
        ' each branch, any other value matches no rows. Both cases are further limited to HCD 1
        ' through 299.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and   " & gikbn1.ToString & " = 0" & ") or ( " _
                & "(select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD" _
                & ")  = 1 " _
                & " and   " & gikbn1.ToString & "= 1" _
                & "))" _
                & " and  tb1.HCD between 001 and 299 "

        Try
            ' The query result is consumed forward-only in the loop below, so rows cannot be
            ' revisited after an update.
            reader = db.ExecuteSql2(strSQL)

            Dim strUPDATE As String

            ' With no matching rows nothing is updated, and the method still returns True.
            If reader.HasRows Then
                While reader.Read

                    ' Each reader value is converted implicitly to Date or Decimal, so a NULL in
                    ' any of these columns raises a conversion error that the Catch below
                    ' rethrows.
                    Dim 年度 As Date = reader("tb1_NENDO")
                    ' The first group reads the J0011–J0017 block of the current row.
                    Dim 全体粗利額_当 As Decimal = reader("tb1_J0011")
                    Dim 数量掛 As Decimal = reader("tb1_J0012")
                    Dim 作業療法士の給与 As Decimal = reader("tb1_J0015")
                    Dim 合計1 As Decimal = reader("tb1_J0016")
                    Dim 数量掛1 As Decimal = reader("tb1_J0017")
                    ' Values for the first group that are not stored on this row come from
                    ' JISY08F32C through Refer2, filtered on this row's NENDO, TCD and HCD; the
                    ' same filter is rebuilt for every lookup.
                    Dim 数量掛2 As Decimal = Refer2("JISY08F32C", "J1508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim 小計1 As Decimal = Refer2("JISY08F32C", "J1509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    ' The second and third groups read the J0031–J0037 and J0051–J0057 blocks in
                    ' the same layout as the first.
                    Dim 全体粗利額_前 As Decimal = reader("tb1_J0031")
                    Dim 数量掛_2 As Decimal = reader("tb1_J0032")
                    Dim 作業療法士の給与_2 As Decimal = reader("tb1_J0035")
                    Dim 合計2 As Decimal = reader("tb1_J0036")
                    Dim 数量掛3 As Decimal = reader("tb1_J0037")
                    Dim 数量掛4 As Decimal = Refer2("JISY08F32C", "J2508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim 小計2 As Decimal = Refer2("JISY08F32C", "J2509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim 全体粗利額_増減 As Decimal = reader("tb1_J0051")
                    Dim 数量掛_3 As Decimal = reader("tb1_J0052")
                    Dim 作業療法士の給与_3 As Decimal = reader("tb1_J0055")
                    Dim 合計3 As Decimal = reader("tb1_J0056")
                    Dim 数量掛5 As Decimal = reader("tb1_J0057")
                    ' The J0071, J0091 and J0111 blocks make up the second group; their JISY08F32C
                    ' counterparts use the J3xxx and J4xxx column families.
                    Dim 全体粗利額_当_増 As Decimal = reader("tb1_J0071")
                    Dim 直接雇用の人件費 As Decimal = reader("tb1_J0072")
                    Dim 作業療法士の給与_4 As Decimal = reader("tb1_J0075")
                    Dim 合計4 As Decimal = reader("tb1_J0076")
                    Dim 数量掛6 As Decimal = Refer2("JISY08F32C", "J3508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim 小計3 As Decimal = Refer2("JISY08F32C", "J3509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim 数量掛7 As Decimal = reader("tb1_J0091")
                    Dim 人件費 As Decimal = reader("tb1_J0092")
                    Dim 作業療法士の給与_5 As Decimal = reader("tb1_J0095")
                    Dim 合計5 As Decimal = reader("tb1_J0096")
                    Dim 数量掛8 As Decimal = Refer2("JISY08F32C", "J4508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim 小計4 As Decimal = Refer2("JISY08F32C", "J4509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    ' J0111–J0116 has no JISY08F32C lookup of its own, unlike the J0071 and J0091
                    ' blocks.
                    Dim 数量掛10 As Decimal = reader("tb1_J0111")
                    Dim 人件費_2 As Decimal = reader("tb1_J0112")
                    Dim 作業療法士の給与_6 As Decimal = reader("tb1_J0115")
                    Dim 合計6 As Decimal = reader("tb1_J0116")
                    ' The J0131 and J0141 blocks form the third group, and the J0161 and J0171
                    ' blocks form the fourth.
                    Dim 数量掛14 As Decimal = reader("tb1_J0131")
                    Dim 人件費_3 As Decimal = reader("tb1_J0132")
                    Dim 作業療法士の給与_7 As Decimal = reader("tb1_J0135")
                    Dim 合計7 As Decimal = reader("tb1_J0136")
                    Dim 数量掛18 As Decimal = reader("tb1_J0141")
                    Dim 人件費_4 As Decimal = reader("tb1_J0142")
                    Dim 作業療法士の給与_8 As Decimal = reader("tb1_J0145")
                    Dim 合計8 As Decimal = reader("tb1_J0146")
                    Dim 数量掛19 As Decimal = reader("tb1_J0147")
                    Dim 全体粗利額_当_減 As Decimal = reader("tb1_J0161")
                    Dim 直接雇用の人件費_2 As Decimal = reader("tb1_J0162")
                    Dim 作業療法士の給与_9 As Decimal = reader("tb1_J0165")
                    Dim 合計9 As Decimal = reader("tb1_J0166")
                    Dim 数量掛22 As Decimal = reader("tb1_J0171")
                    Dim 人件費_5 As Decimal = reader("tb1_J0172")
                    Dim 作業療法士の給与_10 As Decimal = reader("tb1_J0175")
                    Dim 合計10 As Decimal = reader("tb1_J0176")
                    Dim 数量掛23 As Decimal = reader("tb1_J0177")

                    ' 基礎率 is looked up in the 基礎率 table by year with 区分コード 09. It is used in
                    ' groups three and four and is also written back to J0001.
                    Dim 基礎率 As Decimal = Refer2("基礎率", "率", "年度 = '" & 年度 & "' And " & "区分コード" & " = 09", "")
                    ' Each 差引 is a block's first amount minus its 作業療法士の給与 column, and it is also
                    ' written to the block's J..8 column.
                    Dim 差引1 As Decimal = 全体粗利額_当 - 作業療法士の給与
                    Dim 人件費計1 As Decimal = 数量掛 + 数量掛1
                    Dim 差引2 As Decimal = 全体粗利額_前 - 作業療法士の給与_2
                    ' 按分2 takes 70% of 差引2, formats it as a whole number with grouping commas and
                    ' parses it back, then adds 数量掛3. For example, 差引2 = 3000 gives 2100,
                    ' formatted as "2,100", parsed back to 2100, and then 数量掛3 is added.
                    Dim 按分2 As Decimal = CDbl(String.Format("{0:###,###,###,##0}", cm.Round(差引2 * 7 / 10, 0, 1))) + 数量掛3
                    Dim 差引3 As Decimal = 全体粗利額_増減 - 作業療法士の給与_3
                    ' Same 70% share for the third block, plus 数量掛5.
                    Dim 按分3 As Decimal = CDbl(String.Format("{0:###,###,###,##0}", cm.Round(差引3 * 7 / 10, 0, 1))) + 数量掛5
                    ' Group one's gross profit adds 差引1, 差引2 and 差引3 to the looked-up 数量掛2 and
                    ' 数量掛4. Personnel cost adds the first block's two 数量掛 values, the looked-up 小計
                    ' values and the two 按分 values.
                    Dim 合計粗利1 As Decimal = 差引1 + 数量掛2 + 差引2 + 数量掛4 + 差引3
                    Dim 合計人件費1 As Decimal = 人件費計1 + 小計1 + 按分2 + 小計2 + 按分3

                    ' Group two has no 70% share; each block's personnel cost is taken unchanged
                    ' from its J..2 column.
                    Dim 差引4 As Decimal = 全体粗利額_当_増 - 作業療法士の給与_4
                    Dim 人件費計4 As Decimal = 直接雇用の人件費
                    Dim 差引5 As Decimal = 数量掛7 - 作業療法士の給与_5
                    Dim 人件費計5 As Decimal = 人件費
                    Dim 差引6 As Decimal = 数量掛10 - 作業療法士の給与_6
                    Dim 人件費計6 As Decimal = 人件費_2
                    ' 数量掛6 and 数量掛8 are the JISY08F32C amounts for the J0071 and J0091 blocks,
                    ' added between the 差引 values in the same pattern as group one.
                    Dim 合計粗利2 As Decimal = 差引4 + 数量掛6 + 差引5 + 数量掛8 + 差引6
                    Dim 合計人件費2 As Decimal = 人件費計4 + 小計3 + 人件費計5 + 小計4 + 人件費計6

                    Dim 差引7 As Decimal = 数量掛14 - 作業療法士の給与_7
                    ' 按分7 and 基礎率分7 are each rounded to a whole number on their own before being
                    ' added. For example, 差引7 = 1000 with 基礎率 = 0.05 gives 700 + 50 = 750.
                    Dim 按分7 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(差引7 * 7 / 10, 0, 1)))
                    Dim 基礎率分7 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(差引7 * 基礎率, 0, 1)))
                    Dim 按分計7 As Decimal = 按分7 + 基礎率分7
                    Dim 差引8 As Decimal = 数量掛18 - 作業療法士の給与_8
                    ' The J0141 block's personnel cost is its J0142 plus J0147.
                    Dim 人件費計8 As Decimal = 人件費_4 + 数量掛19
                    Dim 合計粗利3 As Decimal = 差引7 + 差引8
                    Dim 合計人件費3 As Decimal = 按分計7 + 人件費計8

                    ' Group four applies the same two rates as group three, but to the J0161
                    ' block.
                    Dim 差引9 As Decimal = 全体粗利額_当_減 - 作業療法士の給与_9
                    ' Unlike 按分計7, the 70% share and the 基礎率 share are combined first and rounded
                    ' once. Because 0.7 is a Double literal, this product is evaluated in Double
                    ' before conversion back to Decimal.
                    Dim 按分9 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(差引9 * (0.7 + 基礎率), 0, 1)))
                    Dim 差引10 As Decimal = 数量掛22 - 作業療法士の給与_10
                    Dim 人件費計10 As Decimal = 人件費_5 + 数量掛23
                    ' Group four's totals pair 差引9/差引10 with 按分9 and the J0172 + J0177 sum,
                    ' mirroring group three.
                    Dim 合計粗利4 As Decimal = 差引9 + 差引10
                    Dim 合計人件費4 As Decimal = 按分9 + 人件費計10

                    ' The grand totals sum the four group subtotals and feed J0191, J0192 and the
                    ' ratio in J0193.
                    Dim 総合計粗利 As Decimal = 合計粗利1 + 合計粗利2 + 合計粗利3 + 合計粗利4
                    Dim 総合計人件費 As Decimal = 合計人件費1 + 合計人件費2 + 合計人件費3 + 合計人件費4

                    ' The statement is built from the computed values in place, so Decimal values
                    ' are inserted using their default string form.
                    strUPDATE = "UPDATE JISY0932 SET "
                    strUPDATE += " J0001 =  " & 基礎率
                    ' Each J..3 column is the block's residual: first amount minus personnel cost,
                    ' minus 作業療法士の給与, minus the block's 合計.
                    strUPDATE += ",J0013 =  " & 全体粗利額_当 - 数量掛 - 作業療法士の給与 - 合計1
                    strUPDATE += ",J0018 =  " & 全体粗利額_当 - 作業療法士の給与
                    strUPDATE += ",J0019 =  " & 数量掛 + 数量掛1
                    ' J0021–J0027 are copied straight from the J1501–J1506 columns of JISY08F32C,
                    ' filtered the same way as the lookups above. The J0041, J0081 and J0101
                    ' families repeat this with J25xx, J35xx and J45xx.
                    strUPDATE += ",J0021 =  " & Refer2("JISY08F32C", "J1501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0022 =  " & Refer2("JISY08F32C", "J1502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0023 =  " & Refer2("JISY08F32C", "J1503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0025 =  " & Refer2("JISY08F32C", "J1504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0026 =  " & Refer2("JISY08F32C", "J1505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0027 =  " & Refer2("JISY08F32C", "J1506", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    ' The JISY08F32C values already read into 数量掛2 and 小計1 are stored on the row,
                    ' so the saved breakdown matches the group total that used them.
                    strUPDATE += ",J0028 =  " & 数量掛2
                    strUPDATE += ",J0029 =  " & 小計1
                    strUPDATE += ",J0033 =  " & 全体粗利額_前 - 数量掛_2 - 作業療法士の給与_2 - 合計2
                    strUPDATE += ",J0038 =  " & 全体粗利額_前 - 作業療法士の給与_2
                    ' J0039 and J0059 store the 70% shares that also feed group one's personnel
                    ' cost in J0062.
                    strUPDATE += ",J0039 =  " & 按分2
                    strUPDATE += ",J0041 =  " & Refer2("JISY08F32C", "J2501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0042 =  " & Refer2("JISY08F32C", "J2502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0043 =  " & Refer2("JISY08F32C", "J2503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0045 =  " & Refer2("JISY08F32C", "J2504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0046 =  " & Refer2("JISY08F32C", "J2505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0047 =  " & Refer2("JISY08F32C", "J2506", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0048 =  " & 数量掛4
                    strUPDATE += ",J0049 =  " & 小計2
                    strUPDATE += ",J0053 =  " & 全体粗利額_増減 - 数量掛_3 - 作業療法士の給与_3 - 合計3
                    strUPDATE += ",J0058 =  " & 全体粗利額_増減 - 作業療法士の給与_3
                    strUPDATE += ",J0059 =  " & 按分3
                    ' These expressions are the same sums as 合計粗利1 and 合計人件費1, restated inline. A
                    ' change to either side must be mirrored in the other, or J0061/J0062 will
                    ' disagree with J0191/J0192.
                    strUPDATE += ",J0061 =  " & 差引1 + 数量掛2 + 差引2 + 数量掛4 + 差引3
                    strUPDATE += ",J0062 =  " & 人件費計1 + 小計1 + 按分2 + 小計2 + 按分3
                    ' The group-two blocks store their plain personnel cost in J0079, J0099 and
                    ' J0119 instead of a 70% share.
                    strUPDATE += ",J0073 =  " & 全体粗利額_当_増 - 直接雇用の人件費 - 作業療法士の給与_4 - 合計4
                    strUPDATE += ",J0078 =  " & 全体粗利額_当_増 - 作業療法士の給与_4
                    strUPDATE += ",J0079 =  " & 直接雇用の人件費
                    strUPDATE += ",J0081 =  " & Refer2("JISY08F32C", "J3501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0082 =  " & Refer2("JISY08F32C", "J3502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0083 =  " & Refer2("JISY08F32C", "J3503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0085 =  " & Refer2("JISY08F32C", "J3504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0086 =  " & Refer2("JISY08F32C", "J3505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0088 =  " & 数量掛6
                    strUPDATE += ",J0089 =  " & 小計3
                    ' The J0093 residual subtracts 人件費 (J0092) where group one subtracts its 数量掛
                    ' column.
                    strUPDATE += ",J0093 =  " & 数量掛7 - 人件費 - 作業療法士の給与_5 - 合計5
                    strUPDATE += ",J0098 =  " & 数量掛7 - 作業療法士の給与_5
                    strUPDATE += ",J0099 =  " & 人件費
                    strUPDATE += ",J0101 =  " & Refer2("JISY08F32C", "J4501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0102 =  " & Refer2("JISY08F32C", "J4502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0103 =  " & Refer2("JISY08F32C", "J4503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0105 =  " & Refer2("JISY08F32C", "J4504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0106 =  " & Refer2("JISY08F32C", "J4505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    strUPDATE += ",J0108 =  " & 数量掛8
                    strUPDATE += ",J0109 =  " & 小計4
                    strUPDATE += ",J0113 =  " & 数量掛10 - 人件費_2 - 作業療法士の給与_6 - 合計6
                    strUPDATE += ",J0118 =  " & 数量掛10 - 作業療法士の給与_6
                    strUPDATE += ",J0119 =  " & 人件費_2
                    ' J0121 and J0122 repeat 合計粗利2 and 合計人件費2 inline.
                    strUPDATE += ",J0121 =  " & 差引4 + 数量掛6 + 差引5 + 数量掛8 + 差引6
                    strUPDATE += ",J0122 =  " & 人件費計4 + 小計3 + 人件費計5 + 小計4 + 人件費計6
                    ' Group three stores its residuals, its 差引 values, 按分計7 and the J0149
                    ' personnel cost, then the group subtotals in J0151/J0152.
                    strUPDATE += ",J0133 =  " & 数量掛14 - 人件費_3 - 作業療法士の給与_7 - 合計7
                    strUPDATE += ",J0138 =  " & 数量掛14 - 作業療法士の給与_7
                    strUPDATE += ",J0139 =  " & 按分計7
                    strUPDATE += ",J0143 =  " & 数量掛18 - 人件費_4 - 作業療法士の給与_8 - 合計8
                    strUPDATE += ",J0148 =  " & 数量掛18 - 作業療法士の給与_8
                    strUPDATE += ",J0149 =  " & 人件費_4 + 数量掛19
                    strUPDATE += ",J0151 =  " & 差引7 + 差引8
                    strUPDATE += ",J0152 =  " & 按分計7 + 人件費計8
                    ' Group four writes the same kinds of columns, J0163 through J0182, with 按分9
                    ' in J0169.
                    strUPDATE += ",J0163 =  " & 全体粗利額_当_減 - 直接雇用の人件費_2 - 作業療法士の給与_9 - 合計9
                    strUPDATE += ",J0168 =  " & 全体粗利額_当_減 - 作業療法士の給与_9
                    strUPDATE += ",J0169 =  " & 按分9
                    strUPDATE += ",J0173 =  " & 数量掛22 - 人件費_5 - 作業療法士の給与_10 - 合計10
                    strUPDATE += ",J0178 =  " & 数量掛22 - 作業療法士の給与_10
                    strUPDATE += ",J0179 =  " & 人件費_5 + 数量掛23
                    strUPDATE += ",J0181 =  " & 差引9 + 差引10
                    strUPDATE += ",J0182 =  " & 按分9 + 人件費計10
                    ' J0191 and J0192 equal 総合計粗利 and 総合計人件費, recomputed from the group subtotals.
                    strUPDATE += ",J0191 =  " & 合計粗利1 + 合計粗利2 + 合計粗利3 + 合計粗利4
                    strUPDATE += ",J0192 =  " & 合計人件費1 + 合計人件費2 + 合計人件費3 + 合計人件費4
                    ' The ratio of total personnel cost to total gross profit is written with
                    ' eight decimal places. When gross profit is zero, 0 is written because
                    ' Decimal division by zero would throw. For example, 600 / 1000 is written as
                    ' 0.60000000.
                    strUPDATE += ",J0193 =  " & If(総合計粗利 = 0, 0, String.Format("{0:###########0.00000000}", cm.Round(総合計人件費 / 総合計粗利, 8, 0)))
                    ' PKSEQ identifies the single row being updated, so each loop pass writes
                    ' exactly the row it read.
                    strUPDATE += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"
                    ' Each update runs while the reader is still open on the same table. Nothing
                    ' in this method rolls back rows already updated if a later row fails.
                    db.ExecuteSql(strUPDATE)
                End While
            End If

            ' Reached only after the loop has finished, so True means every selected row was
            ' written.
            rtn = True
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception; callers never see False from a failure, only an exception.
            Throw New Exception("J07033更 " & ex.Message, ex)

        Finally
            ' The reader is released on success and on failure alike.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
        ' Only a completed run returns here, because the Catch always throws, so the caller always
        ' receives True.
        Return rtn
    End Function


End Class
