' Recomputes the derived and total columns of selected JISY0922 rows for one year and prefecture
' code, and writes each row back with its own UPDATE. The single method opens a reader over the
' matching rows and reads their raw amounts. For each row it pulls further amounts from JISY08F22D
' and one rate from 基礎率 through Refer2, then builds an UPDATE keyed on PKSEQ and runs it through
' db.ExecuteSql. It depends on shared state set elsewhere: the connection wrapper db and the
' globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which must hold the target values before the
' call. Option Strict Off lets reader fields, Refer2 results and Double arithmetic be assigned to
' Decimal locals without explicit casts.
Option Strict Off

Imports System.Data.Odbc

Partial Public Class ClsKousin
    ''' <summary>
    ''' Returns True once every selected row has been updated, and also when no rows match; any
    ''' failure surfaces as a wrapped exception rather than as False. gikbn1 picks the row set: 0
    ''' means only the insurer code in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 means every insurer whose 保険者マスタ.SEL is 1,
    ''' and any other value selects nothing.
    ''' </summary>
    Function J07023更(gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can dispose it even when the query itself
        ' throws.
        Dim Reader As OdbcDataReader = Nothing
        J07023更 = False
        ' Each column gets a tb1_ alias, and the loop below reads fields only by these alias
        ' names, so renaming an alias means changing the matching Reader(...) calls too.
        Dim sql As String = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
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
        sql = sql & " from JISY0922 as tb1"
        ' The year is compared as a quoted string while TCD and HCD are written as bare numbers,
        ' so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must render as numeric text.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql = sql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sql = sql & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is pasted into the SQL as a literal, so the database sees a constant test such as
        ' "0 = 0"; with gikbn1 = 0 this branch keeps only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        sql = sql & " and   " & gikbn1.ToString & " = 0)"
        ' With gikbn1 = 1 the correlated subquery looks up each row's own TCD and HCD in 保険者マスタ
        ' and keeps the row when SEL is 1; if no master row exists the subquery yields null and
        ' the row is dropped.
        sql = sql & " or ( (select SEL from 保険者マスタ where "
        sql = sql & " TCD = tb1.TCD"
        sql = sql & " and  HCD = tb1.HCD)"
        sql = sql & "  = 1 "
        sql = sql & " and   " & gikbn1.ToString & "= 1))"
        ' Applies to both branches, limiting HCD to 1 through 299 whatever gikbn1 is.
        sql = sql & " and  tb1.HCD between 001 and 299 "
        Try
            ' The reader stays open across the whole loop while each row's UPDATE runs through
            ' db.ExecuteSql against the same table.
            Reader = db.ExecuteSql2(sql)
            ' An empty result skips the loop and still falls through to return True.
            If Reader.HasRows = True Then
                While Reader.Read
                    ' NENDO is read as a Date; it is concatenated back into the 基礎率 filter below,
                    ' while the JISY08F22D filters use the raw field instead.
                    Dim work_NENDO As Date = Reader("tb1_NENDO")
                    ' Each implicit conversion to Decimal throws if the field is DBNull, which
                    ' aborts the whole run through the Catch below.
                    Dim work_J0011 As Decimal = Reader("tb1_J0011")
                    Dim work_J0012 As Decimal = Reader("tb1_J0012")
                    Dim work_J0015 As Decimal = Reader("tb1_J0015")
                    Dim work_J0016 As Decimal = Reader("tb1_J0016")
                    Dim work_J0017 As Decimal = Reader("tb1_J0017")
                    ' Refer2 reads column J1508 of the JISY08F22D row matching this row's NENDO,
                    ' TCD and HCD; the value is both written to J0028 and added into J0061.
                    Dim work_若人率 As Decimal = Refer2("JISY08F22D", "J1508", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    Dim work_元職率 As Decimal = Refer2("JISY08F22D", "J1509", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    Dim work_J0031 As Decimal = Reader("tb1_J0031")
                    Dim work_J0032 As Decimal = Reader("tb1_J0032")
                    Dim work_J0035 As Decimal = Reader("tb1_J0035")
                    Dim work_J0036 As Decimal = Reader("tb1_J0036")
                    Dim work_J0037 As Decimal = Reader("tb1_J0037")
                    ' Same lookup pattern for the J25 series: J2508 and J2509 go to J0048 and
                    ' J0049 and into the J0061 and J0062 totals.
                    Dim work_J0048 As Decimal = Refer2("JISY08F22D", "J2508", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    Dim work_J0049 As Decimal = Refer2("JISY08F22D", "J2509", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    Dim work_J0051 As Decimal = Reader("tb1_J0051")
                    Dim work_J0052 As Decimal = Reader("tb1_J0052")
                    Dim work_J0055 As Decimal = Reader("tb1_J0055")
                    Dim work_J0056 As Decimal = Reader("tb1_J0056")
                    Dim work_J0057 As Decimal = Reader("tb1_J0057")
                    Dim work_J0071 As Decimal = Reader("tb1_J0071")
                    Dim work_J0072 As Decimal = Reader("tb1_J0072")
                    Dim work_J0075 As Decimal = Reader("tb1_J0075")
                    Dim work_J0076 As Decimal = Reader("tb1_J0076")
                    ' J3508 and J3509 feed J0088 and J0089 and the J0121 and J0122 totals; the
                    ' lines below do the same with J4508 and J4509 for J0108 and J0109.
                    Dim work_法人普通有高満了率 As Decimal = Refer2("JISY08F22D", "J3508", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    Dim work_法人普通有高満了分離率 As Decimal = Refer2("JISY08F22D", "J3509", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    Dim work_J0091 As Decimal = Reader("tb1_J0091")
                    Dim work_J0092 As Decimal = Reader("tb1_J0092")
                    Dim work_J0095 As Decimal = Reader("tb1_J0095")
                    Dim work_J0096 As Decimal = Reader("tb1_J0096")
                    Dim work_法人退給所得有高満了率 As Decimal = Refer2("JISY08F22D", "J4508", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    Dim work_法人退給所得有高満了分離率 As Decimal = Refer2("JISY08F22D", "J4509", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    Dim work_J0111 As Decimal = Reader("tb1_J0111")
                    Dim work_J0112 As Decimal = Reader("tb1_J0112")
                    Dim work_J0115 As Decimal = Reader("tb1_J0115")
                    Dim work_J0116 As Decimal = Reader("tb1_J0116")
                    Dim work_J0131 As Decimal = Reader("tb1_J0131")
                    Dim work_J0132 As Decimal = Reader("tb1_J0132")
                    Dim work_J0135 As Decimal = Reader("tb1_J0135")
                    Dim work_J0136 As Decimal = Reader("tb1_J0136")
                    Dim work_J0141 As Decimal = Reader("tb1_J0141")
                    Dim work_J0142 As Decimal = Reader("tb1_J0142")
                    Dim work_J0145 As Decimal = Reader("tb1_J0145")
                    Dim work_J0146 As Decimal = Reader("tb1_J0146")
                    Dim work_J0147 As Decimal = Reader("tb1_J0147")
                    Dim work_J0161 As Decimal = Reader("tb1_J0161")
                    Dim work_J0162 As Decimal = Reader("tb1_J0162")
                    Dim work_J0165 As Decimal = Reader("tb1_J0165")
                    Dim work_J0166 As Decimal = Reader("tb1_J0166")
                    Dim work_J0171 As Decimal = Reader("tb1_J0171")
                    Dim work_J0172 As Decimal = Reader("tb1_J0172")
                    Dim work_J0175 As Decimal = Reader("tb1_J0175")
                    Dim work_J0176 As Decimal = Reader("tb1_J0176")
                    Dim work_J0177 As Decimal = Reader("tb1_J0177")
                    ' One rate per row from 基礎率, filtered by this row's year and 区分コード 09; it is
                    ' written to J0001 and used as the extra multiplier in J0139 and J0169.
                    Dim work_入力率 As Decimal = Refer2("基礎率", "率", "年度 = '" & work_NENDO & "' And 区分コード = 09", "")
                    ' Despite its name this holds J0011 − J0015, the value written to J0018 and
                    ' the first term of J0061.
                    Dim work_J0012_J0015 As Decimal = work_J0011 - work_J0015
                    ' Holds J0012 + J0017, the value written to J0019 and the first term of J0062.
                    Dim work_J0013_J0016 As Decimal = work_J0012 + work_J0017
                    Dim work_J0031_J0035 As Decimal = work_J0031 - work_J0035
                    ' Rounds 80% of J0031 − J0035 to a whole number, half away from zero, then
                    ' adds J0037. For a difference of 1001, 800.8 becomes 801; for −3.125, −2.5
                    ' becomes −3. The format and CDbl step re-parses the rounded value before the
                    ' addition, and J0059 follows the same rule from J0051, J0055 and J0057.
                    Dim work_J0039 As Decimal = CDbl(String.Format("{0:###,###,###,##0}", Math.Round(work_J0031_J0035 * 8 / 10, 0, MidpointRounding.AwayFromZero))) + work_J0037
                    Dim work_J0051_J0055 As Decimal = work_J0051 - work_J0055
                    Dim work_J0059 As Decimal = CDbl(String.Format("{0:###,###,###,##0}", Math.Round(work_J0051_J0055 * 8 / 10, 0, MidpointRounding.AwayFromZero))) + work_J0057
                    ' Equals J0018 + J0028 + J0038 + J0048 + J0058 as they are written below, so
                    ' the J0061 column is the sum of those five new values.
                    Dim work_J0061 As Decimal = work_J0012_J0015 + work_若人率 + work_J0031_J0035 + work_J0048 + work_J0051_J0055
                    ' Equals J0019 + J0029 + J0039 + J0049 + J0059 as written below.
                    Dim work_J0062 As Decimal = work_J0013_J0016 + work_元職率 + work_J0039 + work_J0049 + work_J0059
                    Dim work_J0073_J0076 As Decimal = work_J0071 - work_J0075
                    ' J0079 is a straight copy of J0072; J0099 and J0119 likewise copy J0092 and
                    ' J0112.
                    Dim work_J0079 As Decimal = work_J0072
                    Dim work_J0093_J0096 As Decimal = work_J0091 - work_J0095
                    Dim work_J0099 As Decimal = work_J0092
                    Dim work_J0113_J0116 As Decimal = work_J0111 - work_J0115
                    Dim work_J0119 As Decimal = work_J0112
                    ' Equals J0078 + J0088 + J0098 + J0108 + J0118 as written; the next line
                    ' likewise sums J0079, J0089, J0099, J0109 and J0119 for J0122.
                    Dim work_J0121 As Decimal = work_J0073_J0076 + work_法人普通有高満了率 + work_J0093_J0096 + work_法人退給所得有高満了率 + work_J0113_J0116
                    Dim work_J0122 As Decimal = work_J0079 + work_法人普通有高満了分離率 + work_J0099 + work_法人退給所得有高満了分離率 + work_J0119
                    Dim work_J0133_J0136 As Decimal = work_J0131 - work_J0135
                    ' J0139 rounds two parts separately: 80% of J0131 − J0135, and that difference
                    ' times the 基礎率 rate, each to a whole number half away from zero, and then
                    ' adds them. With a difference of 3 and a rate of 0.1 this gives 2 + 0 = 2.
                    Dim work_J0137_1 As Decimal = CDec(String.Format("{0:###,###,###,##0}", Math.Round(work_J0133_J0136 * 8 / 10, 0, MidpointRounding.AwayFromZero)))
                    Dim work_J0137_2 As Decimal = CDec(String.Format("{0:###,###,###,##0}", Math.Round(work_J0133_J0136 * work_入力率, 0, MidpointRounding.AwayFromZero)))
                    Dim work_J0137 As Decimal = work_J0137_1 + work_J0137_2
                    Dim work_J0143_J0146 As Decimal = work_J0141 - work_J0145
                    Dim work_J0142_J0147 As Decimal = work_J0142 + work_J0147
                    ' Holds the value written to column J0151 (J0138 + J0148), not to column
                    ' J0149.
                    Dim work_J0149 As Decimal = work_J0133_J0136 + work_J0143_J0146
                    ' Holds the value written to column J0152 (J0139 + J0149).
                    Dim work_J0159 As Decimal = work_J0137 + work_J0142_J0147
                    Dim work_J0163_J0166 As Decimal = work_J0161 - work_J0165
                    ' J0169 instead rounds once over the combined factor of 0.8 plus the rate.
                    ' With a difference of 3 and a rate of 0.1, 2.7 rounds to 3, so the result can
                    ' differ from the split rounding used for J0139. The 0.8 literal is a Double,
                    ' so the product is computed in Double before CDec converts it back.
                    Dim work_J0167_1 As Decimal = CDec(String.Format("{0:###,###,###,##0}", Math.Round(CDec(work_J0163_J0166 * (0.8 + work_入力率)), 0, MidpointRounding.AwayFromZero)))
                    Dim work_J0173_J0176 As Decimal = work_J0171 - work_J0175
                    Dim work_J0172_J0177 As Decimal = work_J0172 + work_J0177
                    ' Holds the value written to J0181 (J0168 + J0178); the next line holds J0182
                    ' (J0169 + J0179).
                    Dim work_J0179 As Decimal = work_J0163_J0166 + work_J0173_J0176
                    Dim work_J0181 As Decimal = work_J0167_1 + work_J0172_J0177
                    ' Grand totals: J0191 adds J0061, J0121, J0151 and J0181, and J0192 adds
                    ' J0062, J0122, J0152 and J0182, all as written in this update.
                    Dim work_J0191 As Decimal = work_J0061 + work_J0121 + work_J0149 + work_J0179
                    Dim work_J0192 As Decimal = work_J0062 + work_J0122 + work_J0159 + work_J0181
                    ' Reuses sql for the per-row UPDATE, since the select text is no longer needed
                    ' once the reader is open.
                    sql = "UPDATE JISY0922 SET "
                    sql = sql & " J0001 =  " & work_入力率
                    ' Arithmetic binds tighter than & in Visual Basic, so the whole difference
                    ' J0011 − J0012 − J0015 − J0016 is computed as a Decimal before being appended
                    ' as text.
                    sql = sql & ",J0013 =  " & work_J0011 - work_J0012 - work_J0015 - work_J0016
                    sql = sql & ",J0018 =  " & work_J0011 - work_J0015
                    sql = sql & ",J0019 =  " & work_J0012 + work_J0017
                    ' J0021 through J0027 copy J1501 through J1506 of the matching JISY08F22D row,
                    ' and J0024 is not set; a fresh Refer2 query runs for each column of each row.
                    sql = sql & ",J0021 =  " & Refer2("JISY08F22D", "J1501", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0022 =  " & Refer2("JISY08F22D", "J1502", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0023 =  " & Refer2("JISY08F22D", "J1503", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0025 =  " & Refer2("JISY08F22D", "J1504", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0026 =  " & Refer2("JISY08F22D", "J1505", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0027 =  " & Refer2("JISY08F22D", "J1506", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    ' Writes the two lookups already held in locals, so the stored values match
                    ' what went into the J0061 and J0062 totals.
                    sql = sql & ",J0028 =  " & work_若人率
                    sql = sql & ",J0029 =  " & work_元職率
                    ' Same pattern as J0013 for the J003x block; J0038 and J0039 repeat the two
                    ' parts summed into J0061 and J0062.
                    sql = sql & ",J0033 =  " & work_J0031 - work_J0032 - work_J0035 - work_J0036
                    sql = sql & ",J0038 =  " & work_J0031 - work_J0035
                    sql = sql & ",J0039 =  " & work_J0039
                    sql = sql & ",J0041 =  " & Refer2("JISY08F22D", "J2501", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0042 =  " & Refer2("JISY08F22D", "J2502", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0043 =  " & Refer2("JISY08F22D", "J2503", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0045 =  " & Refer2("JISY08F22D", "J2504", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0046 =  " & Refer2("JISY08F22D", "J2505", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0047 =  " & Refer2("JISY08F22D", "J2506", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0048 =  " & work_J0048
                    sql = sql & ",J0049 =  " & work_J0049
                    sql = sql & ",J0053 =  " & work_J0051 - work_J0052 - work_J0055 - work_J0056
                    sql = sql & ",J0058 =  " & work_J0051 - work_J0055
                    sql = sql & ",J0059 =  " & work_J0059
                    ' Recomputed inline from the same locals as work_J0061 above, so both hold the
                    ' same value; a change to one formula must be mirrored in the other.
                    sql = sql & ",J0061 =  " & work_J0012_J0015 + work_若人率 + work_J0031_J0035 + work_J0048 + work_J0051_J0055
                    sql = sql & ",J0062 =  " & work_J0013_J0016 + work_元職率 + work_J0039 + work_J0049 + work_J0059
                    ' In the J007x block J0078 is J0071 − J0075 and J0079 is J0072 unchanged,
                    ' without the 80% rounding used in the J003x and J005x blocks.
                    sql = sql & ",J0073 =  " & work_J0071 - work_J0072 - work_J0075 - work_J0076
                    sql = sql & ",J0078 =  " & work_J0071 - work_J0075
                    sql = sql & ",J0079 =  " & work_J0072
                    ' J0081 through J0086 copy J3501 through J3505, and J0084 is not set; the
                    ' J010x block below does the same with J4501 through J4505.
                    sql = sql & ",J0081 =  " & Refer2("JISY08F22D", "J3501", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0082 =  " & Refer2("JISY08F22D", "J3502", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0083 =  " & Refer2("JISY08F22D", "J3503", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0085 =  " & Refer2("JISY08F22D", "J3504", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0086 =  " & Refer2("JISY08F22D", "J3505", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0088 =  " & work_法人普通有高満了率
                    sql = sql & ",J0089 =  " & work_法人普通有高満了分離率
                    sql = sql & ",J0093 =  " & work_J0091 - work_J0092 - work_J0095 - work_J0096
                    sql = sql & ",J0098 =  " & work_J0091 - work_J0095
                    sql = sql & ",J0099 =  " & work_J0092
                    sql = sql & ",J0101 =  " & Refer2("JISY08F22D", "J4501", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0102 =  " & Refer2("JISY08F22D", "J4502", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0103 =  " & Refer2("JISY08F22D", "J4503", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0105 =  " & Refer2("JISY08F22D", "J4504", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0106 =  " & Refer2("JISY08F22D", "J4505", "NENDO = '" & Reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & Reader("tb1_TCD") & " And " & "HCD" & " = " & Reader("tb1_HCD"), "")
                    sql = sql & ",J0108 =  " & work_法人退給所得有高満了率
                    sql = sql & ",J0109 =  " & work_法人退給所得有高満了分離率
                    sql = sql & ",J0113 =  " & work_J0111 - work_J0112 - work_J0115 - work_J0116
                    sql = sql & ",J0118 =  " & work_J0111 - work_J0115
                    sql = sql & ",J0119 =  " & work_J0112
                    ' Same sums as work_J0121 and work_J0122, recomputed inline.
                    sql = sql & ",J0121 =  " & work_J0073_J0076 + work_法人普通有高満了率 + work_J0093_J0096 + work_法人退給所得有高満了率 + work_J0113_J0116
                    sql = sql & ",J0122 =  " & work_J0079 + work_法人普通有高満了分離率 + work_J0099 + work_法人退給所得有高満了分離率 + work_J0119
                    sql = sql & ",J0133 =  " & work_J0131 - work_J0132 - work_J0135 - work_J0136
                    sql = sql & ",J0138 =  " & work_J0131 - work_J0135
                    ' J0139 takes the split-rounded total; J0149 below is J0142 + J0147, while
                    ' J0151 and J0152 carry the block totals.
                    sql = sql & ",J0139 =  " & work_J0137
                    sql = sql & ",J0143 =  " & work_J0141 - work_J0142 - work_J0145 - work_J0146
                    sql = sql & ",J0148 =  " & work_J0141 - work_J0145
                    sql = sql & ",J0149 =  " & work_J0142 + work_J0147
                    sql = sql & ",J0151 =  " & work_J0133_J0136 + work_J0143_J0146
                    sql = sql & ",J0152 =  " & work_J0137 + work_J0142_J0147
                    sql = sql & ",J0163 =  " & work_J0161 - work_J0162 - work_J0165 - work_J0166
                    sql = sql & ",J0168 =  " & work_J0161 - work_J0165
                    ' J0169 takes the single-rounding result from work_J0167_1, and J0182 adds it
                    ' to J0172 + J0177.
                    sql = sql & ",J0169 =  " & work_J0167_1
                    sql = sql & ",J0173 =  " & work_J0171 - work_J0172 - work_J0175 - work_J0176
                    sql = sql & ",J0178 =  " & work_J0171 - work_J0175
                    sql = sql & ",J0179 =  " & work_J0172 + work_J0177
                    sql = sql & ",J0181 =  " & work_J0163_J0166 + work_J0173_J0176
                    sql = sql & ",J0182 =  " & work_J0167_1 + work_J0172_J0177
                    ' Sums locals whose names lag the columns they stand for; see the notes on
                    ' work_J0149, work_J0159, work_J0179 and work_J0181 above.
                    sql = sql & ",J0191 =  " & work_J0061 + work_J0121 + work_J0149 + work_J0179
                    sql = sql & ",J0192 =  " & work_J0062 + work_J0122 + work_J0159 + work_J0181
                    ' Guards the division: when J0191 is 0 the ratio is written as 0. Otherwise
                    ' J0192 / J0191 is rounded to 8 places with banker's rounding and formatted
                    ' with exactly 8 decimals, so 1 / 3 becomes 0.33333333.
                    sql = sql & ",J0193 =  " & If(work_J0191 = 0, 0, String.Format("{0:###########0.00000000}", Math.Round(work_J0192 / work_J0191, 8, MidpointRounding.ToEven)))
                    ' PKSEQ identifies the row just read, so each UPDATE touches only that row.
                    sql = sql & " where PKSEQ = " & Reader("tb1_PKSEQ") & ";"
                    ' Each row's UPDATE is sent before the next read, so a failure part-way comes
                    ' after the statements for earlier rows have already been issued.
                    db.ExecuteSql(sql)
                End While
            End If
            ' Reached only after every selected row's update has run without an exception.
            J07023更 = True
            ' The Finally block still runs on this exit and disposes the reader.
            Exit Function
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException.
            Throw New Exception("J07023更 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike; Reader is Nothing here only if ExecuteSql2 threw
            ' before returning.
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try
    End Function
End Class
