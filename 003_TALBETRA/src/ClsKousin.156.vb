' Recalculates the derived amount columns of each JISY092 row chosen for the current year and
' prefecture, then writes them back one row at a time. The single method reads the rows through an
' ODBC reader. For each row it pulls correction amounts and copied items from JISY08F12C and a
' rate from 基礎率 through Refer2. For each item group it either computes the past-year and
' current-year figures from stored components or, when that group's 入力フラグ is non-zero, keeps the
' figures already stored. The group figures roll up into subtotals, a grand total per year and
' their ratio, all written by one UPDATE per PKSEQ, and the filter depends on gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holding values before the call.
Imports System.Data.SqlClient
Imports System.Data.Entity
Imports System.Data.Entity.Migrations
Imports System.Data.Odbc
Imports _Peltano.Export
Imports System.Web.UI

Partial Public Class ClsKousin
    ''' <summary>
    ''' gikbn1 sets the scope. A value of 0 limits the run to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
    ''' takes every HCD whose 保険者マスタ row has SEL = 1. Any other value makes both branches of the
    ''' filter false, so no row is read and the method still returns True.
    ''' </summary>
    Function J07013更(gikbn1 As Integer) As Boolean
        Dim dtR As OdbcDataReader = Nothing
        ' The result stays False until the loop finishes. Because the Catch rethrows, a failure
        ' reaches the caller as an exception, not as a False return.
        J07013更 = False
        ' Every column gets a tb1_ alias, and the reader below looks values up only by these
        ' aliases. Renaming a column here means changing the matching dtR("tb1_...") key as well.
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
        ' Each 入力フラグ governs one item group. A value of 0 means the group's 8 and 9 columns are
        ' recomputed from components; any other value means the stored 8 and 9 values are read
        ' back and rewritten unchanged.
        sql &= ",tb1.入力フラグ01 as tb1_入力フラグ01"
        sql &= ",tb1.入力フラグ02 as tb1_入力フラグ02"
        sql &= ",tb1.入力フラグ03 as tb1_入力フラグ03"
        sql &= ",tb1.入力フラグ04 as tb1_入力フラグ04"
        sql &= ",tb1.入力フラグ05 as tb1_入力フラグ05"
        sql &= ",tb1.入力フラグ06 as tb1_入力フラグ06"
        sql &= ",tb1.入力フラグ07 as tb1_入力フラグ07"
        sql &= ",tb1.入力フラグ08 as tb1_入力フラグ08"
        sql &= ",tb1.入力フラグ09 as tb1_入力フラグ09"
        sql &= ",tb1.入力フラグ10 as tb1_入力フラグ10"

        sql &= " from JISY092 as tb1"
        ' Year and prefecture are always fixed, and only the insurer test depends on gikbn1. For
        ' example, with gikbn1 = 1, a row with HCD 5 passes only if 保険者マスタ has SEL = 1 for that
        ' TCD and HCD 5. NENDO is quoted while TCD and HCD are not, so those two values must be
        ' numeric, and the HCD range 001–299 applies in both modes.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
            "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)" &
            " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" &
            "  and  tb1.HCD between 001 and 299 "
        Try
            ' The reader stays open until the Finally block, and every UPDATE below is issued
            ' while it is still open.
            dtR = DB.ExecuteSql2(sql)

            ' When no row matches, nothing is written and the method returns True.
            If dtR.HasRows Then
                Do While dtR.Read()
                    ' Each read is a direct conversion, so a NULL in any of these columns aborts
                    ' the run through the Catch. Rows already updated earlier in the loop are not
                    ' rolled back by this method.
                    Dim tb1_NENDO As Date = dtR("tb1_NENDO")
                    Dim tb1_J0011 As Decimal = dtR("tb1_J0011")
                    Dim tb1_J0012 As Decimal = dtR("tb1_J0012")
                    Dim tb1_J0015 As Decimal = dtR("tb1_J0015")
                    Dim tb1_J0016 As Decimal = dtR("tb1_J0016")
                    Dim tb1_J0017 As Decimal = dtR("tb1_J0017")
                    ' Correction amounts for the four groups (J1508/J1509, J2508/J2509,
                    ' J3508/J3509, J4508/J4509) come from the JISY08F12C row with the same NENDO,
                    ' TCD and HCD. Each is added into a subtotal and also written back unchanged
                    ' to J0028/J0029, J0048/J0049, J0088/J0089 and J0108/J0109.
                    Dim 補正額過年度 As Decimal = Refer2("JISY08F12C", "J1508", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    Dim 補正額当年度 As Decimal = Refer2("JISY08F12C", "J1509", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    Dim tb1_J0031 As Decimal = dtR("tb1_J0031")
                    Dim tb1_J0032 As Decimal = dtR("tb1_J0032")
                    Dim tb1_J0035 As Decimal = dtR("tb1_J0035")
                    Dim tb1_J0036 As Decimal = dtR("tb1_J0036")
                    Dim tb1_J0037 As Decimal = dtR("tb1_J0037")
                    Dim 補正額過年度j25 As Decimal = Refer2("JISY08F12C", "J2508", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    Dim 補正額当年度j25 As Decimal = Refer2("JISY08F12C", "J2509", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    Dim tb1_J0051 As Decimal = dtR("tb1_J0051")
                    Dim tb1_J0052 As Decimal = dtR("tb1_J0052")
                    Dim tb1_J0055 As Decimal = dtR("tb1_J0055")
                    Dim tb1_J0056 As Decimal = dtR("tb1_J0056")
                    Dim tb1_J0057 As Decimal = dtR("tb1_J0057")
                    Dim tb1_J0071 As Decimal = dtR("tb1_J0071")
                    Dim tb1_J0072 As Decimal = dtR("tb1_J0072")
                    Dim tb1_J0075 As Decimal = dtR("tb1_J0075")
                    Dim tb1_J0076 As Decimal = dtR("tb1_J0076")
                    Dim 補正額過年度j35 As Decimal = Refer2("JISY08F12C", "J3508", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    Dim 補正額当年度j35 As Decimal = Refer2("JISY08F12C", "J3509", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    Dim tb1_J0091 As Decimal = dtR("tb1_J0091")
                    Dim tb1_J0092 As Decimal = dtR("tb1_J0092")
                    Dim tb1_J0095 As Decimal = dtR("tb1_J0095")
                    Dim tb1_J0096 As Decimal = dtR("tb1_J0096")
                    Dim 補正額過年度j45 As Decimal = Refer2("JISY08F12C", "J4508", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    Dim 補正額当年度j45 As Decimal = Refer2("JISY08F12C", "J4509", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    Dim tb1_J0111 As Decimal = dtR("tb1_J0111")
                    Dim tb1_J0112 As Decimal = dtR("tb1_J0112")
                    Dim tb1_J0115 As Decimal = dtR("tb1_J0115")
                    Dim tb1_J0116 As Decimal = dtR("tb1_J0116")
                    Dim tb1_J0131 As Decimal = dtR("tb1_J0131")
                    Dim tb1_J0132 As Decimal = dtR("tb1_J0132")
                    Dim tb1_J0135 As Decimal = dtR("tb1_J0135")
                    Dim tb1_J0136 As Decimal = dtR("tb1_J0136")
                    Dim tb1_J0141 As Decimal = dtR("tb1_J0141")
                    Dim tb1_J0142 As Decimal = dtR("tb1_J0142")
                    Dim tb1_J0145 As Decimal = dtR("tb1_J0145")
                    Dim tb1_J0146 As Decimal = dtR("tb1_J0146")
                    Dim tb1_J0147 As Decimal = dtR("tb1_J0147")
                    Dim tb1_J0161 As Decimal = dtR("tb1_J0161")
                    Dim tb1_J0162 As Decimal = dtR("tb1_J0162")
                    Dim tb1_J0165 As Decimal = dtR("tb1_J0165")
                    Dim tb1_J0166 As Decimal = dtR("tb1_J0166")
                    Dim tb1_J0171 As Decimal = dtR("tb1_J0171")
                    Dim tb1_J0172 As Decimal = dtR("tb1_J0172")
                    Dim tb1_J0175 As Decimal = dtR("tb1_J0175")
                    Dim tb1_J0176 As Decimal = dtR("tb1_J0176")
                    Dim tb1_J0177 As Decimal = dtR("tb1_J0177")
                    ' The 率 lookup uses only the year and 区分コード 09, so every row of one run gets
                    ' the same rate. It is stored in J0001 and feeds 減額 and J99.
                    Dim 率 As Decimal = Refer2("基礎率", "率", "年度 = '" & tb1_NENDO & "' And 区分コード = 09", "")
                    ' For group 1 with flag 0, past = J0011 − J0015 and current = J0012 + J0017.
                    ' For example, 500 − 100 = 400 and 300 + 20 = 320. With any other flag value,
                    ' J0018 and J0019 are kept as entered.
                    Dim 合計額過年度 As Decimal
                    合計額過年度 = If(dtR("tb1_入力フラグ01") = 0, tb1_J0011 - tb1_J0015, dtR("tb1_J0018"))
                    Dim 合計額当年度 As Decimal
                    合計額当年度 = If(dtR("tb1_入力フラグ01") = 0, tb1_J0012 + tb1_J0017, dtR("tb1_J0019"))
                    Dim j28 As Decimal
                    j28 = If(dtR("tb1_入力フラグ02") = 0, tb1_J0031 - tb1_J0035, dtR("tb1_J0038"))
                    Dim J29 As Decimal
                    ' Groups 2 and 3 take 70% of their past-year amount, rounded by cm.Round(…, 0,
                    ' 1) as J79 is, and then add an extra column. For example, j28 = 1,000 − 200 =
                    ' 800, and 800 × 7 / 10 = 560; plus J0037 = 50, J29 = 610.
                    J29 = If(dtR("tb1_入力フラグ02") = 0, cm.Round(j28 * 7 / 10, 0, 1) + tb1_J0037, dtR("tb1_J0039"))
                    Dim j38 As Decimal
                    j38 = If(dtR("tb1_入力フラグ03") = 0, tb1_J0051 - tb1_J0055, dtR("tb1_J0058"))
                    Dim j39 As Decimal
                    j39 = If(dtR("tb1_入力フラグ03") = 0, cm.Round(j38 * 7 / 10, 0, 1) + tb1_J0057, dtR("tb1_J0059"))


                    Dim j18 As Decimal
                    Dim j19 As Decimal

                    ' j18 and j19 subtotal groups 1–3 together with their corrections. The same
                    ' sums are built again literally for J0061 and J0062, so a change to the
                    ' formula must be made in both places.
                    j18 = 合計額過年度 + 補正額過年度 + j28 + 補正額過年度j25 + j38
                    j19 = 合計額当年度 + 補正額当年度 + J29 + 補正額当年度j25 + j39

                    Dim J48 As Decimal
                    Dim j49 As Decimal
                    J48 = If(dtR("tb1_入力フラグ04") = 0, tb1_J0071 - tb1_J0075, dtR("tb1_J0078"))
                    ' Groups 4–6 take the current-year amount straight from J0072, J0092 and
                    ' J0112, with no 70% factor and no added column.
                    j49 = If(dtR("tb1_入力フラグ04") = 0, tb1_J0072, dtR("tb1_J0079"))
                    Dim J58 As Decimal
                    Dim J59 As Decimal
                    J58 = If(dtR("tb1_入力フラグ05") = 0, tb1_J0091 - tb1_J0095, dtR("tb1_J0098"))
                    J59 = If(dtR("tb1_入力フラグ05") = 0, tb1_J0092, dtR("tb1_J0099"))
                    Dim J68 As Decimal
                    Dim J69 As Decimal
                    J68 = If(dtR("tb1_入力フラグ06") = 0, tb1_J0111 - tb1_J0115, dtR("tb1_J0118"))
                    J69 = If(dtR("tb1_入力フラグ06") = 0, tb1_J0112, dtR("tb1_J0119"))
                    Dim j121 As Decimal
                    Dim j122 As Decimal
                    ' j121 and j122 subtotal groups 4–6 together with the J35xx and J45xx
                    ' corrections. They are mirrored in J0121 and J0122.
                    j121 = J48 + 補正額過年度j35 + J58 + 補正額過年度j45 + J68
                    j122 = j49 + 補正額当年度j35 + J59 + 補正額当年度j45 + J69

                    Dim J78 As Decimal
                    J78 = If(dtR("tb1_入力フラグ07") = 0, tb1_J0131 - tb1_J0135, dtR("tb1_J0138"))
                    Dim J79 As Decimal
                    ' J79 is 70% of the group-7 past-year amount.
                    J79 = cm.Round(J78 * 7 / 10, 0, 1)  '小数点第１位を四捨五入
                    ' 減額 is J78 × 率, rounded on its own. Group 7's current figure is the sum of
                    ' two separately rounded parts, so it can differ by one from a single rounding
                    ' of J78 × (0.7 + 率), which is how J99 is computed. For example, with J78 =
                    ' 1,000 and 率 = 0.05, 700 + 50 = 750.
                    Dim 減額 As Decimal 'ADD 2017/10/11
                    減額 = cm.Round(J78 * 率, 0, 1)  '小数点第１位を四捨五入
                    Dim j88 As Decimal
                    j88 = If(dtR("tb1_入力フラグ07") = 0, J79 + 減額, dtR("tb1_J0139"))
                    Dim J89 As Decimal
                    ' Group 8 uses the same shape as group 1: past = J0141 − J0145 and current =
                    ' J0142 + J0147.
                    J89 = If(dtR("tb1_入力フラグ08") = 0, tb1_J0141 - tb1_J0145, dtR("tb1_J0148"))
                    Dim j90 As Decimal
                    j90 = If(dtR("tb1_入力フラグ08") = 0, tb1_J0142 + tb1_J0147, dtR("tb1_J0149"))
                    Dim J91 As Decimal
                    Dim J92 As Decimal
                    ' J91 and J92 combine groups 7 and 8, and J118 and J119 combine groups 9 and
                    ' 10. They are written again as J0151/J0152 and J0181/J0182.
                    J91 = J78 + J89
                    J92 = j88 + j90
                    Dim J98 As Decimal
                    Dim J99 As Decimal
                    J98 = If(dtR("tb1_入力フラグ09") = 0, tb1_J0161 - tb1_J0165, dtR("tb1_J0168"))
                    ' Group 9 applies 70% plus 率 in one rounding. For example, with J98 = 2,000
                    ' and 率 = 0.05, 2,000 × 0.75 = 1,500.
                    J99 = If(dtR("tb1_入力フラグ09") = 0, cm.Round(J98 * (0.7 + 率), 0, 1), dtR("tb1_J0169"))
                    Dim J108 As Decimal
                    Dim J109 As Decimal
                    J108 = If(dtR("tb1_入力フラグ10") = 0, tb1_J0171 - tb1_J0175, dtR("tb1_J0178"))
                    J109 = If(dtR("tb1_入力フラグ10") = 0, tb1_J0172 + tb1_J0177, dtR("tb1_J0179"))
                    Dim J118 As Decimal
                    Dim J119 As Decimal
                    J118 = J98 + J108
                    J119 = J99 + J109


                    ' The yearly grand totals add the four subtotals. They are written to J0191
                    ' and J0192 and are also the operands of the J0193 ratio.
                    Dim 特定給付額過年度 As Decimal
                    Dim 特定給付額当年度 As Decimal

                    特定給付額過年度 = j18 + j121 + J91 + J118
                    特定給付額当年度 = j19 + j122 + J92 + J119


                    ' The sql variable is reused for the row's UPDATE. The SELECT text is no
                    ' longer needed because the reader already holds its result.
                    sql = "UPDATE JISY092 SET "
                    sql &= " J0001 =  " & 率
                    ' Each group's 3 column is recomputed as 1 − 2 − 5 − 6 whatever its input flag
                    ' says. For example, 500 − 300 − 100 − 20 = 80.
                    sql &= ",J0013 =  " & (tb1_J0011 - tb1_J0012 - tb1_J0015 - tb1_J0016)
                    sql &= ",J0018 =  " & 合計額過年度
                    sql &= ",J0019 =  " & 合計額当年度
                    ' J0021–J0027 copy items J1501–J1506 of the matching JISY08F12C row; J0024 is
                    ' neither selected nor set. Each Refer2 call is a separate lookup, which makes
                    ' 31 lookups per row in this loop.
                    sql &= ",J0021 =  " & Refer2("JISY08F12C", "J1501", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0022 =  " & Refer2("JISY08F12C", "J1502", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0023 =  " & Refer2("JISY08F12C", "J1503", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0025 =  " & Refer2("JISY08F12C", "J1504", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0026 =  " & Refer2("JISY08F12C", "J1505", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0027 =  " & Refer2("JISY08F12C", "J1506", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0028 =  " & 補正額過年度
                    sql &= ",J0029 =  " & 補正額当年度
                    sql &= ",J0033 =  " & (tb1_J0031 - tb1_J0032 - tb1_J0035 - tb1_J0036)
                    sql &= ",J0038 =  " & j28
                    sql &= ",J0039 =  " & J29
                    ' Group 2's copied items come from J2501–J2506, in the same way as group 1's.
                    sql &= ",J0041 =  " & Refer2("JISY08F12C", "J2501", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0042 =  " & Refer2("JISY08F12C", "J2502", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0043 =  " & Refer2("JISY08F12C", "J2503", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0045 =  " & Refer2("JISY08F12C", "J2504", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0046 =  " & Refer2("JISY08F12C", "J2505", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0047 =  " & Refer2("JISY08F12C", "J2506", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0048 =  " & 補正額過年度j25
                    sql &= ",J0049 =  " & 補正額当年度j25
                    sql &= ",J0053 =  " & (tb1_J0051 - tb1_J0052 - tb1_J0055 - tb1_J0056)
                    sql &= ",J0058 =  " & j38
                    sql &= ",J0059 =  " & j39
                    ' This value is identical to j18, and the next line is identical to j19.
                    sql &= ",J0061 =  " & (合計額過年度 + 補正額過年度 + j28 + 補正額過年度j25 + j38)
                    sql &= ",J0062 =  " & (合計額当年度 + 補正額当年度 + J29 + 補正額当年度j25 + j39)
                    sql &= ",J0073 =  " & (tb1_J0071 - tb1_J0072 - tb1_J0075 - tb1_J0076)
                    sql &= ",J0078 =  " & J48
                    sql &= ",J0079 =  " & j49
                    ' Group 4 copies only five items (J3501–J3505), and group 5 below does the
                    ' same with J45xx.
                    sql &= ",J0081 =  " & Refer2("JISY08F12C", "J3501", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0082 =  " & Refer2("JISY08F12C", "J3502", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0083 =  " & Refer2("JISY08F12C", "J3503", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0085 =  " & Refer2("JISY08F12C", "J3504", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0086 =  " & Refer2("JISY08F12C", "J3505", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0088 =  " & 補正額過年度j35
                    sql &= ",J0089 =  " & 補正額当年度j35
                    sql &= ",J0093 =  " & (tb1_J0091 - tb1_J0092 - tb1_J0095 - tb1_J0096)
                    sql &= ",J0098 =  " & J58
                    sql &= ",J0099 =  " & J59
                    sql &= ",J0101 =  " & Refer2("JISY08F12C", "J4501", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0102 =  " & Refer2("JISY08F12C", "J4502", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0103 =  " & Refer2("JISY08F12C", "J4503", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0105 =  " & Refer2("JISY08F12C", "J4504", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0106 =  " & Refer2("JISY08F12C", "J4505", "NENDO = '" & dtR("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtR("tb1_TCD") & " And " & "HCD" & " = " & dtR("tb1_HCD"), "")
                    sql &= ",J0108 =  " & 補正額過年度j45
                    sql &= ",J0109 =  " & 補正額当年度j45
                    sql &= ",J0113 =  " & (tb1_J0111 - tb1_J0112 - tb1_J0115 - tb1_J0116)
                    sql &= ",J0118 =  " & J68
                    sql &= ",J0119 =  " & J69
                    ' This value is identical to j121, and the next line is identical to j122.
                    sql &= ",J0121 =  " & (J48 + 補正額過年度j35 + J58 + 補正額過年度j45 + J68)
                    sql &= ",J0122 =  " & (j49 + 補正額当年度j35 + J59 + 補正額当年度j45 + J69)
                    sql &= ",J0133 =  " & (tb1_J0131 - tb1_J0132 - tb1_J0135 - tb1_J0136)
                    sql &= ",J0138 =  " & J78
                    sql &= ",J0139 =  " & j88
                    sql &= ",J0143 =  " & (tb1_J0141 - tb1_J0142 - tb1_J0145 - tb1_J0146)
                    sql &= ",J0148 =  " & J89
                    sql &= ",J0149 =  " & j90
                    ' These match J91 and J92, and J0181/J0182 further down match J118 and J119.
                    sql &= ",J0151 =  " & (J78 + J89)
                    sql &= ",J0152 =  " & (j88 + j90)
                    sql &= ",J0163 =  " & (tb1_J0161 - tb1_J0162 - tb1_J0165 - tb1_J0166)
                    sql &= ",J0168 =  " & J98
                    sql &= ",J0169 =  " & J99
                    sql &= ",J0173 =  " & (tb1_J0171 - tb1_J0172 - tb1_J0175 - tb1_J0176)
                    sql &= ",J0178 =  " & J108
                    sql &= ",J0179 =  " & J109
                    sql &= ",J0181 =  " & (J98 + J108)
                    sql &= ",J0182 =  " & (J99 + J109)
                    ' These are 特定給付額過年度 and 特定給付額当年度 rebuilt from the same subtotals.
                    sql &= ",J0191 =  " & (j18 + j121 + J91 + J118)
                    sql &= ",J0192 =  " & (j19 + j122 + J92 + J119)
                    ' The current-to-past ratio is rounded to 8 places. A past total of 0 stores 0
                    ' instead of dividing. For example, 1,200 / 1,000 stores 1.2.
                    sql &= ",J0193 =  " & If(特定給付額過年度 = 0, 0D, cm.Round(特定給付額当年度 / 特定給付額過年度, 8, 0))
                    ' The UPDATE targets the row just read by its PKSEQ, so each row is rewritten
                    ' exactly once per run.
                    sql += " where PKSEQ = " & dtR("tb1_PKSEQ") & ";"

                    ' Each UPDATE runs immediately. A failure stops the loop, and the rows updated
                    ' before it keep their new values.
                    DB.ExecuteSql(sql)

                Loop
            End If
            ' This line is reached only after every selected row has been updated.
            J07013更 = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J07013更 " + ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure, which releases it before the
            ' exception propagates.
            If dtR IsNot Nothing Then
                dtR.Dispose()
            End If
        End Try

    End Function

End Class
