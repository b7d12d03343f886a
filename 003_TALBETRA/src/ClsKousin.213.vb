' Recalculates the derived amount, L and total columns of JISY08K7 for every row matching the
' current year, prefecture number, insurer selection and the given 区分, and writes each row back by
' its PKSEQ. For each row, it reads the raw columns and fetches more figures from JISY08KF712
' keyed on that row's NENDO, TCD, HCD and KBN. It also reads a rate from 基礎率. It then works
' through ten blocks, each gated by one 入力フラグ column: a zero flag recomputes the block, and any
' other value keeps the stored figures. The blocks roll up into section subtotals, grand totals
' J0191/J0192 and the ratio J0193. Each row gets its own UPDATE, issued while the reader is still
' open on the selected set.
Option Explicit On
Imports System.Data.Odbc
Partial Public Class ClsKousin


    ''' <summary>
    ''' gikbn1 chooses the insurer filter: 0 limits rows to HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes
    ''' every HCD whose 保険者マスタ SEL is 1. Any other value makes both branches false, so no row is
    ''' selected. g区分 filters KBN and is also put into the error message. A normal return always
    ''' yields True, even when no row matched, because every failure leaves through the rethrow in
    ''' the Catch.
    ''' </summary>
    Public Function J070112更(ByVal gikbn1 As Integer, ByVal g区分 As String) As Boolean
        '----------------------------
        ' 備考：事業状況の計
        '----------------------------
        Dim objCS As OdbcDataReader = Nothing   ' 読込み用RS
        ' Ret becomes True only after the loop has finished, and the Catch block rethrows, so
        ' False is never handed back to a caller.
        Dim Ret As Boolean = False
        Dim sSQL As String
        Dim strSQL As String

        ' The select list brings back the raw inputs, the columns that will be overwritten and the
        ' ten 入力フラグ columns. The stored values of the overwritten columns are needed so that a
        ' block with a nonzero flag can keep what is already there.
        sSQL = "select "
        sSQL = sSQL & " tb1.PKSEQ as tb1_PKSEQ"
        sSQL = sSQL & ",tb1.NENDO as tb1_NENDO"
        sSQL = sSQL & ",tb1.TUKI as tb1_TUKI"
        sSQL = sSQL & ",tb1.TCD as tb1_TCD"
        sSQL = sSQL & ",tb1.HCD as tb1_HCD"
        sSQL = sSQL & ",tb1.DIV as tb1_DIV"
        sSQL = sSQL & ",tb1.KBN as tb1_KBN"
        sSQL = sSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        sSQL = sSQL & ",tb1.J0001 as tb1_J0001"
        sSQL = sSQL & ",tb1.J0011 as tb1_J0011"
        sSQL = sSQL & ",tb1.J0012 as tb1_J0012"
        sSQL = sSQL & ",tb1.J0013 as tb1_J0013"
        sSQL = sSQL & ",tb1.J0015 as tb1_J0015"
        sSQL = sSQL & ",tb1.J0016 as tb1_J0016"
        sSQL = sSQL & ",tb1.J0017 as tb1_J0017"
        sSQL = sSQL & ",tb1.J0018 as tb1_J0018"
        sSQL = sSQL & ",tb1.J0019 as tb1_J0019"
        sSQL = sSQL & ",tb1.J0021 as tb1_J0021"
        sSQL = sSQL & ",tb1.J0022 as tb1_J0022"
        sSQL = sSQL & ",tb1.J0023 as tb1_J0023"
        sSQL = sSQL & ",tb1.J0025 as tb1_J0025"
        sSQL = sSQL & ",tb1.J0026 as tb1_J0026"
        sSQL = sSQL & ",tb1.J0027 as tb1_J0027"
        sSQL = sSQL & ",tb1.J0028 as tb1_J0028"
        sSQL = sSQL & ",tb1.J0029 as tb1_J0029"
        sSQL = sSQL & ",tb1.J0031 as tb1_J0031"
        sSQL = sSQL & ",tb1.J0032 as tb1_J0032"
        sSQL = sSQL & ",tb1.J0033 as tb1_J0033"
        sSQL = sSQL & ",tb1.J0035 as tb1_J0035"
        sSQL = sSQL & ",tb1.J0036 as tb1_J0036"
        sSQL = sSQL & ",tb1.J0037 as tb1_J0037"
        sSQL = sSQL & ",tb1.J0038 as tb1_J0038"
        sSQL = sSQL & ",tb1.J0039 as tb1_J0039"
        sSQL = sSQL & ",tb1.J0041 as tb1_J0041"
        sSQL = sSQL & ",tb1.J0042 as tb1_J0042"
        sSQL = sSQL & ",tb1.J0043 as tb1_J0043"
        sSQL = sSQL & ",tb1.J0045 as tb1_J0045"
        sSQL = sSQL & ",tb1.J0046 as tb1_J0046"
        sSQL = sSQL & ",tb1.J0047 as tb1_J0047"
        sSQL = sSQL & ",tb1.J0048 as tb1_J0048"
        sSQL = sSQL & ",tb1.J0049 as tb1_J0049"
        sSQL = sSQL & ",tb1.J0051 as tb1_J0051"
        sSQL = sSQL & ",tb1.J0052 as tb1_J0052"
        sSQL = sSQL & ",tb1.J0053 as tb1_J0053"
        sSQL = sSQL & ",tb1.J0055 as tb1_J0055"
        sSQL = sSQL & ",tb1.J0056 as tb1_J0056"
        sSQL = sSQL & ",tb1.J0057 as tb1_J0057"
        sSQL = sSQL & ",tb1.J0058 as tb1_J0058"
        sSQL = sSQL & ",tb1.J0059 as tb1_J0059"
        sSQL = sSQL & ",tb1.J0061 as tb1_J0061"
        sSQL = sSQL & ",tb1.J0062 as tb1_J0062"
        sSQL = sSQL & ",tb1.J0063 as tb1_J0063"
        sSQL = sSQL & ",tb1.J0071 as tb1_J0071"
        sSQL = sSQL & ",tb1.J0072 as tb1_J0072"
        sSQL = sSQL & ",tb1.J0073 as tb1_J0073"
        sSQL = sSQL & ",tb1.J0075 as tb1_J0075"
        sSQL = sSQL & ",tb1.J0076 as tb1_J0076"
        sSQL = sSQL & ",tb1.J0078 as tb1_J0078"
        sSQL = sSQL & ",tb1.J0079 as tb1_J0079"
        sSQL = sSQL & ",tb1.J0081 as tb1_J0081"
        sSQL = sSQL & ",tb1.J0082 as tb1_J0082"
        sSQL = sSQL & ",tb1.J0083 as tb1_J0083"
        sSQL = sSQL & ",tb1.J0085 as tb1_J0085"
        sSQL = sSQL & ",tb1.J0086 as tb1_J0086"
        sSQL = sSQL & ",tb1.J0088 as tb1_J0088"
        sSQL = sSQL & ",tb1.J0089 as tb1_J0089"
        sSQL = sSQL & ",tb1.J0091 as tb1_J0091"
        sSQL = sSQL & ",tb1.J0092 as tb1_J0092"
        sSQL = sSQL & ",tb1.J0093 as tb1_J0093"
        sSQL = sSQL & ",tb1.J0095 as tb1_J0095"
        sSQL = sSQL & ",tb1.J0096 as tb1_J0096"
        sSQL = sSQL & ",tb1.J0098 as tb1_J0098"
        sSQL = sSQL & ",tb1.J0099 as tb1_J0099"
        sSQL = sSQL & ",tb1.J0101 as tb1_J0101"
        sSQL = sSQL & ",tb1.J0102 as tb1_J0102"
        sSQL = sSQL & ",tb1.J0103 as tb1_J0103"
        sSQL = sSQL & ",tb1.J0105 as tb1_J0105"
        sSQL = sSQL & ",tb1.J0106 as tb1_J0106"
        sSQL = sSQL & ",tb1.J0108 as tb1_J0108"
        sSQL = sSQL & ",tb1.J0109 as tb1_J0109"
        sSQL = sSQL & ",tb1.J0111 as tb1_J0111"
        sSQL = sSQL & ",tb1.J0112 as tb1_J0112"
        sSQL = sSQL & ",tb1.J0113 as tb1_J0113"
        sSQL = sSQL & ",tb1.J0115 as tb1_J0115"
        sSQL = sSQL & ",tb1.J0116 as tb1_J0116"
        sSQL = sSQL & ",tb1.J0118 as tb1_J0118"
        sSQL = sSQL & ",tb1.J0119 as tb1_J0119"
        sSQL = sSQL & ",tb1.J0121 as tb1_J0121"
        sSQL = sSQL & ",tb1.J0122 as tb1_J0122"
        sSQL = sSQL & ",tb1.J0123 as tb1_J0123"
        sSQL = sSQL & ",tb1.J0131 as tb1_J0131"
        sSQL = sSQL & ",tb1.J0132 as tb1_J0132"
        sSQL = sSQL & ",tb1.J0133 as tb1_J0133"
        sSQL = sSQL & ",tb1.J0135 as tb1_J0135"
        sSQL = sSQL & ",tb1.J0136 as tb1_J0136"
        sSQL = sSQL & ",tb1.J0137 as tb1_J0137"
        sSQL = sSQL & ",tb1.J0138 as tb1_J0138"
        sSQL = sSQL & ",tb1.J0139 as tb1_J0139"
        sSQL = sSQL & ",tb1.J0141 as tb1_J0141"
        sSQL = sSQL & ",tb1.J0142 as tb1_J0142"
        sSQL = sSQL & ",tb1.J0143 as tb1_J0143"
        sSQL = sSQL & ",tb1.J0145 as tb1_J0145"
        sSQL = sSQL & ",tb1.J0146 as tb1_J0146"
        sSQL = sSQL & ",tb1.J0147 as tb1_J0147"
        sSQL = sSQL & ",tb1.J0148 as tb1_J0148"
        sSQL = sSQL & ",tb1.J0149 as tb1_J0149"
        sSQL = sSQL & ",tb1.J0151 as tb1_J0151"
        sSQL = sSQL & ",tb1.J0152 as tb1_J0152"
        sSQL = sSQL & ",tb1.J0161 as tb1_J0161"
        sSQL = sSQL & ",tb1.J0162 as tb1_J0162"
        sSQL = sSQL & ",tb1.J0163 as tb1_J0163"
        sSQL = sSQL & ",tb1.J0165 as tb1_J0165"
        sSQL = sSQL & ",tb1.J0166 as tb1_J0166"
        sSQL = sSQL & ",tb1.J0167 as tb1_J0167"
        sSQL = sSQL & ",tb1.J0168 as tb1_J0168"
        sSQL = sSQL & ",tb1.J0169 as tb1_J0169"
        sSQL = sSQL & ",tb1.J0171 as tb1_J0171"
        sSQL = sSQL & ",tb1.J0172 as tb1_J0172"
        sSQL = sSQL & ",tb1.J0173 as tb1_J0173"
        sSQL = sSQL & ",tb1.J0175 as tb1_J0175"
        sSQL = sSQL & ",tb1.J0176 as tb1_J0176"
        sSQL = sSQL & ",tb1.J0177 as tb1_J0177"
        sSQL = sSQL & ",tb1.J0178 as tb1_J0178"
        sSQL = sSQL & ",tb1.J0179 as tb1_J0179"
        sSQL = sSQL & ",tb1.J0181 as tb1_J0181"
        sSQL = sSQL & ",tb1.J0182 as tb1_J0182"
        sSQL = sSQL & ",tb1.J0191 as tb1_J0191"
        sSQL = sSQL & ",tb1.J0192 as tb1_J0192"
        sSQL = sSQL & ",tb1.J0193 as tb1_J0193"
        ' 入力フラグ01 to 入力フラグ10 each guard one amount/L pair. In order they cover 0018/0019,
        ' 0038/0039, 0058/0059, 0078/0079, 0098/0099, 0118/0119, 0138/0139, 0148/0149, 0168/0169
        ' and 0178/0179.
        sSQL = sSQL & ",tb1.入力フラグ01 as tb1_入力フラグ01"
        sSQL = sSQL & ",tb1.入力フラグ02 as tb1_入力フラグ02"
        sSQL = sSQL & ",tb1.入力フラグ03 as tb1_入力フラグ03"
        sSQL = sSQL & ",tb1.入力フラグ04 as tb1_入力フラグ04"
        sSQL = sSQL & ",tb1.入力フラグ05 as tb1_入力フラグ05"
        sSQL = sSQL & ",tb1.入力フラグ06 as tb1_入力フラグ06"
        sSQL = sSQL & ",tb1.入力フラグ07 as tb1_入力フラグ07"
        sSQL = sSQL & ",tb1.入力フラグ08 as tb1_入力フラグ08"
        sSQL = sSQL & ",tb1.入力フラグ09 as tb1_入力フラグ09"
        sSQL = sSQL & ",tb1.入力フラグ10 as tb1_入力フラグ10"

        ' The year is compared as a quoted string, while TCD and HCD are inserted as bare numbers
        ' taken from the ToString of the global values.
        sSQL = sSQL & " from JISY08K7 as tb1"
        sSQL = sSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSQL = sSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is written into the SQL as a literal, so the database evaluates the choice
        ' itself. With gikbn1 = 0 the text reads "0 = 0" in the first branch, which is true, and
        ' "0= 1" in the second, which is false, so only the fixed-HCD branch can match.
        sSQL = sSQL & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0)"
        sSQL = sSQL & " or (" & " ("
        ' The correlated subquery reads SEL from the 保険者マスタ row with the same TCD and HCD as the
        ' current JISY08K7 row. The comparison with 1 needs that subquery to yield a single value.
        sSQL = sSQL & "select SEL from 保険者マスタ where " & " "
        sSQL = sSQL & "TCD = tb1.TCD "
        sSQL = sSQL & " and  HCD = tb1.HCD"
        sSQL = sSQL & ")" & "  = 1 "
        sSQL = sSQL & " and   " & gikbn1.ToString & "= 1))"
        ' The parenthesised OR closes before this AND, so the HCD range 300 to 887 inclusive and
        ' the KBN filter apply to both insurer branches.
        sSQL = sSQL & "  and " & " tb1.HCD between 300 and 887 "
        sSQL = sSQL & " and  tb1.KBN = '" & g区分 & "'"

        Try
            'SQL実行
            objCS = db.ExecuteSql2(sSQL)

            ' With no matching rows the loop is skipped and the method still reports True.
            If objCS.HasRows Then
                Do While objCS.Read()
                    'キー項目（PK相当）項目を退避

                    Dim Ｗnendo As Date = objCS("tb1_NENDO")
                    ' Ｗkbn is reused as the KBN part of every JISY08KF712 condition below,
                    ' together with the row's own NENDO, TCD and HCD.
                    Dim Ｗkbn As String = objCS("tb1_KBN")
                    ' These reader values are converted to Decimal implicitly. A NULL in any of
                    ' them raises a conversion exception, which the Catch wraps with the method
                    ' name.
                    Dim J0011 As Decimal = objCS("tb1_J0011")
                    Dim J0012 As Decimal = objCS("tb1_J0012")
                    Dim J0015 As Decimal = objCS("tb1_J0015")
                    Dim J0016 As Decimal = objCS("tb1_J0016")
                    Dim J0017 As Decimal = objCS("tb1_J0017")
                    ' J1508 and J1509 are taken from JISY08KF712 for this row's key. They are used
                    ' twice: as terms of the first section's totals and as the values written to
                    ' J0028/J0029. The J25xx, J35xx and J45xx pairs below follow the same pattern.
                    Dim J1508 As Decimal = Refer2("JISY08KF712", "J1508", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    Dim J1509 As Decimal = Refer2("JISY08KF712", "J1509", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")

                    Dim J0031 As Decimal = objCS("tb1_J0031")
                    Dim J0032 As Decimal = objCS("tb1_J0032")
                    Dim J0035 As Decimal = objCS("tb1_J0035")
                    Dim J0036 As Decimal = objCS("tb1_J0036")
                    Dim J0037 As Decimal = objCS("tb1_J0037")
                    ' J2508/J2509 feed the first section's totals and are written to J0048/J0049.
                    Dim J2508 As Decimal = Refer2("JISY08KF712", "J2508", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    Dim J2509 As Decimal = Refer2("JISY08KF712", "J2509", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")

                    Dim J0051 As Decimal = objCS("tb1_J0051")
                    Dim J0052 As Decimal = objCS("tb1_J0052")
                    Dim J0055 As Decimal = objCS("tb1_J0055")
                    Dim J0056 As Decimal = objCS("tb1_J0056")
                    Dim J0057 As Decimal = objCS("tb1_J0057")
                    Dim J0071 As Decimal = objCS("tb1_J0071")
                    Dim J0072 As Decimal = objCS("tb1_J0072")
                    Dim J0075 As Decimal = objCS("tb1_J0075")
                    Dim J0076 As Decimal = objCS("tb1_J0076")
                    ' J3508/J3509 feed the second section's totals (J0121/J0122) and are written
                    ' to J0088/J0089.
                    Dim J3508 As Decimal = Refer2("JISY08KF712", "J3508", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    Dim J3509 As Decimal = Refer2("JISY08KF712", "J3509", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")

                    Dim J0091 As Decimal = objCS("tb1_J0091")
                    Dim J0092 As Decimal = objCS("tb1_J0092")
                    Dim J0095 As Decimal = objCS("tb1_J0095")
                    Dim J0096 As Decimal = objCS("tb1_J0096")
                    ' J4508/J4509 also feed J0121/J0122 and are written to J0108/J0109.
                    Dim J4508 As Decimal = Refer2("JISY08KF712", "J4508", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    Dim J4509 As Decimal = Refer2("JISY08KF712", "J4509", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")

                    Dim J0111 As Decimal = objCS("tb1_J0111")
                    Dim J0112 As Decimal = objCS("tb1_J0112")
                    Dim J0115 As Decimal = objCS("tb1_J0115")
                    Dim J0116 As Decimal = objCS("tb1_J0116")
                    Dim J0131 As Decimal = objCS("tb1_J0131")
                    Dim J0132 As Decimal = objCS("tb1_J0132")
                    Dim J0135 As Decimal = objCS("tb1_J0135")
                    Dim J0136 As Decimal = objCS("tb1_J0136")
                    Dim J0141 As Decimal = objCS("tb1_J0141")
                    Dim J0142 As Decimal = objCS("tb1_J0142")
                    Dim J0145 As Decimal = objCS("tb1_J0145")
                    Dim J0146 As Decimal = objCS("tb1_J0146")
                    Dim J0147 As Decimal = objCS("tb1_J0147")
                    Dim J0161 As Decimal = objCS("tb1_J0161")
                    Dim J0162 As Decimal = objCS("tb1_J0162")
                    Dim J0165 As Decimal = objCS("tb1_J0165")
                    Dim J0166 As Decimal = objCS("tb1_J0166")
                    Dim J0171 As Decimal = objCS("tb1_J0171")
                    Dim J0172 As Decimal = objCS("tb1_J0172")
                    Dim J0175 As Decimal = objCS("tb1_J0175")
                    Dim J0176 As Decimal = objCS("tb1_J0176")
                    Dim J0177 As Decimal = objCS("tb1_J0177")

                    ' F率１ is looked up again for each row: column 率 of 基礎率 where 年度 equals the
                    ' string form of the Date Ｗnendo and 区分コード is 13. The result goes through
                    ' cm.Round(…, 8, 0) and is then written to J0001 and used in J0139 and J0169.
                    Dim F率１ As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & Ｗnendo & "' And 区分コード = 13", ""), 8, 0)

                    Dim J0018金額 As Decimal
                    Dim J0019金額L As Decimal
                    Dim J0038金額 As Decimal
                    Dim J0039金額L As Decimal
                    Dim J0058金額 As Decimal
                    Dim J0059金額L As Decimal

                    Dim J0061合計金額 As Decimal
                    Dim J0062合計L As Decimal
                    Dim J0191合計 As Decimal
                    Dim J0192合計L As Decimal

                    ' The rule for every block is the same: a zero flag computes the value from
                    ' the raw columns, and any other flag keeps the stored column. For example,
                    ' with flag 0, J0011 = 1000 and J0015 = 200, J0018 becomes 800.
                    J0018金額 = If(objCS("tb1_入力フラグ01") = 0, J0011 - J0015, objCS("tb1_J0018"))
                    ' With flag 0, J0019 is J0012 + J0017. Otherwise the stored J0019 is kept.
                    J0019金額L = If(objCS("tb1_入力フラグ01") = 0, J0012 + J0017, objCS("tb1_J0019"))

                    J0038金額 = If(objCS("tb1_入力フラグ02") = 0, J0031 - J0035, objCS("tb1_J0038"))
                    ' The L value is built from J0038金額 as just decided, so a kept J0038 also
                    ' drives a recomputed J0039 only when the flag is 0. For example, J0038金額 =
                    ' 1005 gives 703.5 before cm.Round(…, 0, 1), and J0037 is added after
                    ' rounding.
                    J0039金額L = If(objCS("tb1_入力フラグ02") = 0, cm.Round(J0038金額 * 7 / 10, 0, 1) + J0037, objCS("tb1_J0039"))

                    J0058金額 = If(objCS("tb1_入力フラグ03") = 0, J0051 - J0055, objCS("tb1_J0058"))
                    ' This is the same 7/10 rule as the J0039 block, applied to J0058金額 plus
                    ' J0057.
                    J0059金額L = If(objCS("tb1_入力フラグ03") = 0, cm.Round(J0058金額 * 7 / 10, 0, 1) + J0057, objCS("tb1_J0059"))

                    ' The first section total adds the three block amounts and the two lookups.
                    ' For example, 800 + 50 + 300 + 20 + 100 = 1270 goes to J0061, and the
                    ' matching L sum goes to J0062.
                    J0061合計金額 = J0018金額 + J1508 + J0038金額 + J2508 + J0058金額
                    J0062合計L = J0019金額L + J1509 + J0039金額L + J2509 + J0059金額L


                    Dim J0078金額 As Decimal
                    Dim J0079金額L As Decimal
                    Dim J0098金額 As Decimal
                    Dim J0099金額L As Decimal
                    Dim J0118金額 As Decimal
                    Dim J0119金額L As Decimal


                    ' In the second section the L side with flag 0 is just the raw J0072, J0092 or
                    ' J0112, with no rate applied.
                    J0078金額 = If(objCS("tb1_入力フラグ04") = 0, J0071 - J0075, objCS("tb1_J0078"))
                    J0079金額L = If(objCS("tb1_入力フラグ04") = 0, J0072, objCS("tb1_J0079"))

                    J0098金額 = If(objCS("tb1_入力フラグ05") = 0, J0091 - J0095, objCS("tb1_J0098"))
                    J0099金額L = If(objCS("tb1_入力フラグ05") = 0, J0092, objCS("tb1_J0099"))

                    J0118金額 = If(objCS("tb1_入力フラグ06") = 0, J0111 - J0115, objCS("tb1_J0118"))
                    J0119金額L = If(objCS("tb1_入力フラグ06") = 0, J0112, objCS("tb1_J0119"))

                    Dim J0121合計金額 As Decimal
                    Dim J0122合計L As Decimal

                    ' The second section total combines blocks 04–06 with J3508/J4508 and is
                    ' written to J0121/J0122.
                    J0121合計金額 = J0078金額 + J3508 + J0098金額 + J4508 + J0118金額
                    J0122合計L = J0079金額L + J3509 + J0099金額L + J4509 + J0119金額L

                    Dim J0138金額 As Decimal
                    Dim J0139金額L As Decimal
                    Dim J0148金額 As Decimal
                    Dim J0149金額L As Decimal
                    Dim J0168金額 As Decimal
                    Dim J0169金額L As Decimal

                    J0138金額 = If(objCS("tb1_入力フラグ07") = 0, J0131 - J0135, objCS("tb1_J0138"))
                    ' J0139 adds two separately rounded parts. For example, J0138金額 = 1000 and F率１
                    ' = 0.1 give 700 + 100 = 800, and rounding each part can differ from rounding
                    ' their sum.
                    J0139金額L = If(objCS("tb1_入力フラグ07") = 0, cm.Round(J0138金額 * 7 / 10, 0, 1) + cm.Round(J0138金額 * F率１, 0, 1), objCS("tb1_J0139"))

                    J0148金額 = If(objCS("tb1_入力フラグ08") = 0, J0141 - J0145, objCS("tb1_J0148"))
                    J0149金額L = If(objCS("tb1_入力フラグ08") = 0, J0142 + J0147, objCS("tb1_J0149"))

                    J0168金額 = If(objCS("tb1_入力フラグ09") = 0, J0161 - J0165, objCS("tb1_J0168"))
                    ' Here a single rounding is applied to J0168金額 × (0.7 + F率１). Because 0.7 is a
                    ' Double literal, this product is computed as a Double, whereas J0139 above
                    ' stays in Decimal.
                    J0169金額L = If(objCS("tb1_入力フラグ09") = 0, cm.Round(J0168金額 * (0.7 + F率１), 0, 1), objCS("tb1_J0169"))


                    Dim J0181合計金額 As Decimal
                    Dim J0182合計L As Decimal

                    ' Despite its name, this pair (blocks 07 and 08) is written to J0151/J0152,
                    ' while J0181/J0182 receive the 09/10 pair computed below.
                    J0181合計金額 = J0138金額 + J0148金額
                    J0182合計L = J0139金額L + J0149金額L

                    Dim J0178金額 As Decimal
                    Dim J0179金額L As Decimal

                    ' Block 10 follows the same pattern as block 08: with flag 0, the L value is
                    ' J0172 + J0177.
                    J0178金額 = If(objCS("tb1_入力フラグ10") = 0, J0171 - J0175, objCS("tb1_J0178"))
                    J0179金額L = If(objCS("tb1_入力フラグ10") = 0, J0172 + J0177, objCS("tb1_J0179"))

                    Dim J0181合計金額L As Decimal
                    Dim J0182合計LL As Decimal

                    ' The blocks 09 and 10 subtotal is the one stored in J0181/J0182.
                    J0181合計金額L = J0168金額 + J0178金額
                    J0182合計LL = J0169金額L + J0179金額L

                    ' The grand totals add the four subtotals: section one, section two, the 07/08
                    ' pair and the 09/10 pair.
                    J0191合計 = J0061合計金額 + J0121合計金額 + J0181合計金額 + J0181合計金額L
                    J0192合計L = J0062合計L + J0122合計L + J0182合計L + J0182合計LL

                    ' The SET list is built by string concatenation, so each Decimal is inserted
                    ' in its default string form. The Refer2 results are inserted exactly as they
                    ' are returned.
                    strSQL = "UPDATE " & "JISY08K7" & " SET "
                    ' J0001 records the rate used for this row.
                    strSQL = strSQL & " " & "J0001" & " =  " & F率１
                    ' J0013 and its counterparts (J0033, J0053, J0073 and so on) are always
                    ' recomputed from the raw columns as first − second − fifth − sixth, whatever
                    ' the 入力フラグ says.
                    strSQL = strSQL & "," & "J0013" & " =  " & （J0011 - J0012 - J0015 - J0016）
                    strSQL = strSQL & "," & "J0018" & " =  " & J0018金額
                    strSQL = strSQL & "," & "J0019" & " =  " & J0019金額L
                    ' J0021–J0027 are filled with J1501–J1506 from JISY08KF712 for the same key.
                    ' These are six more lookups per row, and the J25xx, J35xx and J45xx sections
                    ' repeat them.
                    strSQL = strSQL & "," & "J0021" & " =  " & Refer2("JISY08KF712", "J1501", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0022" & " =  " & Refer2("JISY08KF712", "J1502", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0023" & " =  " & Refer2("JISY08KF712", "J1503", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0025" & " =  " & Refer2("JISY08KF712", "J1504", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0026" & " =  " & Refer2("JISY08KF712", "J1505", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0027" & " =  " & Refer2("JISY08KF712", "J1506", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0028" & " =  " & J1508
                    strSQL = strSQL & "," & "J0029" & " =  " & J1509
                    strSQL = strSQL & "," & "J0033" & " =  " & （J0031 - J0032 - J0035 - J0036）
                    strSQL = strSQL & "," & "J0038" & " =  " & J0038金額
                    strSQL = strSQL & "," & "J0039" & " =  " & J0039金額L
                    strSQL = strSQL & "," & "J0041" & " =  " & Refer2("JISY08KF712", "J2501", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0042" & " =  " & Refer2("JISY08KF712", "J2502", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0043" & " =  " & Refer2("JISY08KF712", "J2503", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0045" & " =  " & Refer2("JISY08KF712", "J2504", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0046" & " =  " & Refer2("JISY08KF712", "J2505", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0047" & " =  " & Refer2("JISY08KF712", "J2506", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0048" & " =  " & J2508
                    strSQL = strSQL & "," & "J0049" & " =  " & J2509
                    strSQL = strSQL & "," & "J0053" & " =  " & （J0051 - J0052 - J0055 - J0056）
                    strSQL = strSQL & "," & "J0058" & " =  " & J0058金額
                    strSQL = strSQL & "," & "J0059" & " =  " & J0059金額L
                    strSQL = strSQL & "," & "J0061" & " =  " & J0061合計金額
                    strSQL = strSQL & "," & "J0062" & " =  " & J0062合計L
                    ' J0063 is reset to 0 on every run, and so is J0123 below.
                    strSQL = strSQL & "," & "J0063" & " =  " & 0

                    ' The second section repeats the same pattern: the difference column, the
                    ' gated amount/L pair, then the J35xx lookups.
                    strSQL = strSQL & "," & "J0073" & " =  " & （J0071 - J0072 - J0075 - J0076）
                    strSQL = strSQL & "," & "J0078" & " =  " & J0078金額
                    strSQL = strSQL & "," & "J0079" & " =  " & J0079金額L
                    strSQL = strSQL & "," & "J0081" & " =  " & Refer2("JISY08KF712", "J3501", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0082" & " =  " & Refer2("JISY08KF712", "J3502", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0083" & " =  " & Refer2("JISY08KF712", "J3503", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0085" & " =  " & Refer2("JISY08KF712", "J3504", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0086" & " =  " & Refer2("JISY08KF712", "J3505", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0088" & " =  " & J3508
                    strSQL = strSQL & "," & "J0089" & " =  " & J3509
                    strSQL = strSQL & "," & "J0093" & " =  " & （J0091 - J0092 - J0095 - J0096）
                    strSQL = strSQL & "," & "J0098" & " =  " & J0098金額
                    strSQL = strSQL & "," & "J0099" & " =  " & J0099金額L
                    ' J0101–J0106 are filled with J4501–J4505 from JISY08KF712 for this row's key.
                    strSQL = strSQL & "," & "J0101" & " =  " & Refer2("JISY08KF712", "J4501", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0102" & " =  " & Refer2("JISY08KF712", "J4502", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0103" & " =  " & Refer2("JISY08KF712", "J4503", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0105" & " =  " & Refer2("JISY08KF712", "J4504", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0106" & " =  " & Refer2("JISY08KF712", "J4505", "NENDO = '" & objCS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objCS("tb1_TCD") & " And " & "HCD" & " = " & objCS("tb1_HCD") & " And " & "KBN" & " = '" & Ｗkbn & "'", "")
                    strSQL = strSQL & "," & "J0108" & " =  " & J4508
                    strSQL = strSQL & "," & "J0109" & " =  " & J4509
                    strSQL = strSQL & "," & "J0113" & " =  " & （J0111 - J0112 - J0115 - J0116）
                    strSQL = strSQL & "," & "J0118" & " =  " & J0118金額
                    strSQL = strSQL & "," & "J0119" & " =  " & J0119金額L
                    ' J0121/J0122 receive the second section totals computed from blocks 04–06 and
                    ' the J3508/J4508 lookups.
                    strSQL = strSQL & "," & "J0121" & " =  " & J0121合計金額
                    strSQL = strSQL & "," & "J0122" & " =  " & J0122合計L
                    strSQL = strSQL & "," & "J0123" & " =  " & 0
                    ' The third group writes the difference and the gated pair for blocks 07 and
                    ' 08, followed by their combined subtotal in J0151/J0152.
                    strSQL = strSQL & "," & "J0133" & " =  " & （J0131 - J0132 - J0135 - J0136）
                    strSQL = strSQL & "," & "J0138" & " =  " & J0138金額
                    strSQL = strSQL & "," & "J0139" & " =  " & J0139金額L
                    strSQL = strSQL & "," & "J0143" & " =  " & （J0141 - J0142 - J0145 - J0146）
                    strSQL = strSQL & "," & "J0148" & " =  " & J0148金額
                    strSQL = strSQL & "," & "J0149" & " =  " & J0149金額L
                    strSQL = strSQL & "," & "J0151" & " =  " & J0181合計金額
                    strSQL = strSQL & "," & "J0152" & " =  " & J0182合計L
                    ' Blocks 09 and 10 then write their difference columns, gated pairs and the
                    ' combined subtotal in J0181/J0182.
                    strSQL = strSQL & "," & "J0163" & " =  " & （J0161 - J0162 - J0165 - J0166）
                    strSQL = strSQL & "," & "J0168" & " =  " & J0168金額
                    strSQL = strSQL & "," & "J0169" & " =  " & J0169金額L
                    strSQL = strSQL & "," & "J0173" & " =  " & （J0171 - J0172 - J0175 - J0176）
                    strSQL = strSQL & "," & "J0178" & " =  " & J0178金額
                    strSQL = strSQL & "," & "J0179" & " =  " & J0179金額L
                    strSQL = strSQL & "," & "J0181" & " =  " & J0181合計金額L
                    strSQL = strSQL & "," & "J0182" & " =  " & J0182合計LL
                    ' J0191/J0192 hold the grand totals across all four subtotals.
                    strSQL = strSQL & "," & "J0191" & " =  " & J0191合計
                    strSQL = strSQL & "," & "J0192" & " =  " & J0192合計L
                    ' J0193 is J0192 divided by J0191, passed through cm.Round(…, 8, 0). For
                    ' example, 800 / 1000 = 0.8. A zero J0191 writes 0 and skips the division,
                    ' because Decimal division by zero throws.
                    strSQL = strSQL & "," & "J0193" & " =  " & If(J0191合計 = 0, 0, cm.Round(J0192合計L / J0191合計, 8, 0))


                    ' Each UPDATE targets exactly one row through its PKSEQ from the select.
                    strSQL = strSQL & " where PKSEQ = " & objCS("tb1_PKSEQ") & ";"
                    ' The update runs while objCS is still open and being read, so the db object
                    ' must allow a second statement during an open reader.
                    db.ExecuteSql(strSQL)

                Loop
            End If

            ' Ret is set only after every selected row has been updated.
            Ret = True

        Catch ex As Exception
            ' The wrapper adds the method name and g区分 and keeps the original as InnerException.
            ' This method opens no transaction, so rows updated before the failure are not rolled
            ' back here.
            Throw New Exception("J070112更(" & g区分 & ") " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success and the failure path. It stays Nothing
            ' only if ExecuteSql2 itself threw.
            If Not objCS Is Nothing Then
                objCS.Dispose()
            End If
        End Try

        ' Control reaches here only on success, so the value returned is True.
        Return Ret
    End Function

End Class
