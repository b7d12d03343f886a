' Recomputes the settlement figures stored in JISY08K7 for one year and one TCD, covering either a
' single insurer or every insurer flagged in 保険者マスタ, limited to HCD 300–887 and the given KBN.
' J070111更 reads each matching row and, through Refer2, pulls companion values for the same
' NENDO/TCD/HCD/KBN key from JISY08KF712 and a rate from 基礎率. It derives each group's pair of
' figures unless that group's input flag keeps the stored pair, then sums the groups into
' subtotals, grand totals and a ratio. It writes all of this back with one UPDATE per row keyed on
' PKSEQ. The shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and the db object, must be set
' before the call.
Partial Public Class ClsKousin

    '************************************************************************************************
    '*処理概要/Function     : 確定処理（請求計算処理・その他計算処理）
    '************************************************************************************************
    Public Function J070111更(ByVal gikbn1 As Integer, ByVal g区分 As String) As Boolean

        ' The reader is declared outside the Try so that the Finally block can dispose it whether
        ' the loop finishes or throws.
        Dim rs As Odbc.OdbcDataReader = Nothing
        ' The result becomes True only after every selected row has been updated; on any error the
        ' Catch rethrows, so callers see an exception rather than a False return.
        J070111更 = False

        Dim buf As String
        ' Holds the rate looked up for each row; it is written to J0001 and also feeds the J0139
        ' and J0169 formulas, so all three always use the same rounded value.
        Dim k基礎率 As Decimal

        ' Every column is aliased with a tb1_ prefix, and the loop reads values only by those
        ' aliases, so a changed alias must be matched in the rs.Item calls.
        Dim t As String = "select "
        t = t & " tb1.PKSEQ as tb1_PKSEQ"
        t = t & ",tb1.NENDO as tb1_NENDO"
        t = t & ",tb1.TUKI as tb1_TUKI"
        t = t & ",tb1.TCD as tb1_TCD"
        t = t & ",tb1.HCD as tb1_HCD"
        t = t & ",tb1.DIV as tb1_DIV"
        t = t & ",tb1.KBN as tb1_KBN"
        t = t & ",tb1.CHKKEY as tb1_CHKKEY"
        t = t & ",tb1.J0001 as tb1_J0001"
        t = t & ",tb1.J0011 as tb1_J0011"
        t = t & ",tb1.J0012 as tb1_J0012"
        t = t & ",tb1.J0013 as tb1_J0013"
        t = t & ",tb1.J0014 as tb1_J0014"
        t = t & ",tb1.J0015 as tb1_J0015"
        t = t & ",tb1.J0016 as tb1_J0016"
        t = t & ",tb1.J0017 as tb1_J0017"
        t = t & ",tb1.J0018 as tb1_J0018"
        t = t & ",tb1.J0019 as tb1_J0019"
        t = t & ",tb1.J0021 as tb1_J0021"
        t = t & ",tb1.J0022 as tb1_J0022"
        t = t & ",tb1.J0023 as tb1_J0023"
        t = t & ",tb1.J0024 as tb1_J0024"
        t = t & ",tb1.J0025 as tb1_J0025"
        t = t & ",tb1.J0026 as tb1_J0026"
        t = t & ",tb1.J0027 as tb1_J0027"
        t = t & ",tb1.J0028 as tb1_J0028"
        t = t & ",tb1.J0029 as tb1_J0029"
        t = t & ",tb1.J0031 as tb1_J0031"
        t = t & ",tb1.J0032 as tb1_J0032"
        t = t & ",tb1.J0033 as tb1_J0033"
        t = t & ",tb1.J0034 as tb1_J0034"
        t = t & ",tb1.J0035 as tb1_J0035"
        t = t & ",tb1.J0036 as tb1_J0036"
        t = t & ",tb1.J0037 as tb1_J0037"
        t = t & ",tb1.J0038 as tb1_J0038"
        t = t & ",tb1.J0039 as tb1_J0039"
        t = t & ",tb1.J0041 as tb1_J0041"
        t = t & ",tb1.J0042 as tb1_J0042"
        t = t & ",tb1.J0043 as tb1_J0043"
        t = t & ",tb1.J0044 as tb1_J0044"
        t = t & ",tb1.J0045 as tb1_J0045"
        t = t & ",tb1.J0046 as tb1_J0046"
        t = t & ",tb1.J0047 as tb1_J0047"
        t = t & ",tb1.J0048 as tb1_J0048"
        t = t & ",tb1.J0049 as tb1_J0049"
        t = t & ",tb1.J0051 as tb1_J0051"
        t = t & ",tb1.J0052 as tb1_J0052"
        t = t & ",tb1.J0053 as tb1_J0053"
        t = t & ",tb1.J0054 as tb1_J0054"
        t = t & ",tb1.J0055 as tb1_J0055"
        t = t & ",tb1.J0056 as tb1_J0056"
        t = t & ",tb1.J0057 as tb1_J0057"
        t = t & ",tb1.J0058 as tb1_J0058"
        t = t & ",tb1.J0059 as tb1_J0059"
        t = t & ",tb1.J0061 as tb1_J0061"
        t = t & ",tb1.J0062 as tb1_J0062"
        t = t & ",tb1.J0063 as tb1_J0063"
        t = t & ",tb1.J0071 as tb1_J0071"
        t = t & ",tb1.J0072 as tb1_J0072"
        t = t & ",tb1.J0073 as tb1_J0073"
        t = t & ",tb1.J0075 as tb1_J0075"
        t = t & ",tb1.J0076 as tb1_J0076"
        t = t & ",tb1.J0078 as tb1_J0078"
        t = t & ",tb1.J0079 as tb1_J0079"
        t = t & ",tb1.J0081 as tb1_J0081"
        t = t & ",tb1.J0082 as tb1_J0082"
        t = t & ",tb1.J0083 as tb1_J0083"
        t = t & ",tb1.J0085 as tb1_J0085"
        t = t & ",tb1.J0086 as tb1_J0086"
        t = t & ",tb1.J0088 as tb1_J0088"
        t = t & ",tb1.J0089 as tb1_J0089"
        t = t & ",tb1.J0091 as tb1_J0091"
        t = t & ",tb1.J0092 as tb1_J0092"
        t = t & ",tb1.J0093 as tb1_J0093"
        t = t & ",tb1.J0095 as tb1_J0095"
        t = t & ",tb1.J0096 as tb1_J0096"
        t = t & ",tb1.J0098 as tb1_J0098"
        t = t & ",tb1.J0099 as tb1_J0099"
        t = t & ",tb1.J0101 as tb1_J0101"
        t = t & ",tb1.J0102 as tb1_J0102"
        t = t & ",tb1.J0103 as tb1_J0103"
        t = t & ",tb1.J0105 as tb1_J0105"
        t = t & ",tb1.J0106 as tb1_J0106"
        t = t & ",tb1.J0108 as tb1_J0108"
        t = t & ",tb1.J0109 as tb1_J0109"
        t = t & ",tb1.J0111 as tb1_J0111"
        t = t & ",tb1.J0112 as tb1_J0112"
        t = t & ",tb1.J0113 as tb1_J0113"
        t = t & ",tb1.J0115 as tb1_J0115"
        t = t & ",tb1.J0116 as tb1_J0116"
        t = t & ",tb1.J0118 as tb1_J0118"
        t = t & ",tb1.J0119 as tb1_J0119"
        t = t & ",tb1.J0121 as tb1_J0121"
        t = t & ",tb1.J0122 as tb1_J0122"
        t = t & ",tb1.J0123 as tb1_J0123"
        t = t & ",tb1.J0131 as tb1_J0131"
        t = t & ",tb1.J0132 as tb1_J0132"
        t = t & ",tb1.J0133 as tb1_J0133"
        t = t & ",tb1.J0134 as tb1_J0134"
        t = t & ",tb1.J0135 as tb1_J0135"
        t = t & ",tb1.J0136 as tb1_J0136"
        t = t & ",tb1.J0137 as tb1_J0137"
        t = t & ",tb1.J0138 as tb1_J0138"
        t = t & ",tb1.J0139 as tb1_J0139"
        t = t & ",tb1.J0141 as tb1_J0141"
        t = t & ",tb1.J0142 as tb1_J0142"
        t = t & ",tb1.J0143 as tb1_J0143"
        t = t & ",tb1.J0144 as tb1_J0144"
        t = t & ",tb1.J0145 as tb1_J0145"
        t = t & ",tb1.J0146 as tb1_J0146"
        t = t & ",tb1.J0147 as tb1_J0147"
        t = t & ",tb1.J0148 as tb1_J0148"
        t = t & ",tb1.J0149 as tb1_J0149"
        t = t & ",tb1.J0151 as tb1_J0151"
        t = t & ",tb1.J0152 as tb1_J0152"
        t = t & ",tb1.J0161 as tb1_J0161"
        t = t & ",tb1.J0162 as tb1_J0162"
        t = t & ",tb1.J0163 as tb1_J0163"
        t = t & ",tb1.J0165 as tb1_J0165"
        t = t & ",tb1.J0166 as tb1_J0166"
        t = t & ",tb1.J0167 as tb1_J0167"
        t = t & ",tb1.J0168 as tb1_J0168"
        t = t & ",tb1.J0169 as tb1_J0169"
        t = t & ",tb1.J0171 as tb1_J0171"
        t = t & ",tb1.J0172 as tb1_J0172"
        t = t & ",tb1.J0173 as tb1_J0173"
        t = t & ",tb1.J0175 as tb1_J0175"
        t = t & ",tb1.J0176 as tb1_J0176"
        t = t & ",tb1.J0177 as tb1_J0177"
        t = t & ",tb1.J0178 as tb1_J0178"
        t = t & ",tb1.J0179 as tb1_J0179"
        t = t & ",tb1.J0181 as tb1_J0181"
        t = t & ",tb1.J0182 as tb1_J0182"
        t = t & ",tb1.J0191 as tb1_J0191"
        t = t & ",tb1.J0192 as tb1_J0192"
        t = t & ",tb1.J0193 as tb1_J0193"
        t = t & ",tb1.入力フラグ01 as tb1_入力フラグ01"
        t = t & ",tb1.入力フラグ02 as tb1_入力フラグ02"
        t = t & ",tb1.入力フラグ03 as tb1_入力フラグ03"
        t = t & ",tb1.入力フラグ04 as tb1_入力フラグ04"
        t = t & ",tb1.入力フラグ05 as tb1_入力フラグ05"
        t = t & ",tb1.入力フラグ06 as tb1_入力フラグ06"
        t = t & ",tb1.入力フラグ07 as tb1_入力フラグ07"
        t = t & ",tb1.入力フラグ08 as tb1_入力フラグ08"
        t = t & ",tb1.入力フラグ09 as tb1_入力フラグ09"
        t = t & ",tb1.入力フラグ10 as tb1_入力フラグ10"

        t = t & " from JISY08K7 as tb1"
        ' NENDO is compared as a quoted string, and TCD and HCD as unquoted numbers taken from the
        ' shared fields, which the caller must fill beforehand.
        t = t & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        t = t & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        t = t & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 chooses the insurer set: 0 keeps only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and
        ' 1 keeps every HCD whose 保険者マスタ entry for the same TCD has SEL = 1; any other value
        ' matches neither branch, so nothing is updated and the function still returns True.
        t = t & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD" & ")" & "  = 1" & "  and   " & gikbn1.ToString & "= 1))"
        ' This inclusive range applies in both modes, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ below 300 or above 887
        ' selects no rows even when gikbn1 is 0.
        t = t & "  and  tb1.HCD between 300 and 887"
        ' Doubling single quotes keeps a g区分 that contains an apostrophe from ending the string
        ' literal early.
        t = t & "  and  tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        Try
            rs = db.ExecuteSql2(t)
            If rs.HasRows Then
                ' Loops while Read returns True, so each selected row is processed exactly once
                ' and the loop stops at the end of the reader.
                Do Until rs.Read <> True

                    Dim t1_NENDO As Date = rs.Item("tb1_NENDO")
                    Dim t1_KBN As String = rs.Item("tb1_KBN")

                    Dim x1001 As Decimal = rs.Item("tb1_J0011")
                    Dim x1002 As Decimal = rs.Item("tb1_J0012")
                    Dim x1003 As Decimal = rs.Item("tb1_J0015")
                    Dim x1004 As Decimal = rs.Item("tb1_J0016")
                    Dim x1005 As Decimal = rs.Item("tb1_J0017")
                    ' J1508 and J1509 are fetched once into locals because each is used twice:
                    ' added into the J0061/J0062 totals and written back as J0028/J0029. The
                    ' lookup key is the current row's own NENDO, TCD, HCD and KBN.
                    Dim t_J1508 As Decimal = Refer2("JISY08KF712", "J1508", "NENDO = " & "'" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "KBN" & " = '" & t1_KBN & "'", "")
                    Dim t_J1509 As Decimal = Refer2("JISY08KF712", "J1509", "NENDO = " & "'" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "KBN" & " = '" & t1_KBN & "'", "")

                    Dim x3001 As Decimal = rs.Item("tb1_J0031")
                    Dim x3002 As Decimal = rs.Item("tb1_J0032")
                    Dim x3003 As Decimal = rs.Item("tb1_J0034")
                    Dim x3004 As Decimal = rs.Item("tb1_J0035")
                    Dim x3005 As Decimal = rs.Item("tb1_J0036")
                    Dim x3006 As Decimal = rs.Item("tb1_J0037")
                    ' Same pattern for the second group: J2508/J2509 go into the J0061/J0062
                    ' totals and are stored as J0048/J0049.
                    Dim t_J2508 As Decimal = Refer2("JISY08KF712", "J2508", "NENDO = " & "'" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "KBN" & " = '" & t1_KBN & "'", "")
                    Dim t_J2509 As Decimal = Refer2("JISY08KF712", "J2509", "NENDO = " & "'" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "KBN" & " = '" & t1_KBN & "'", "")

                    Dim x_51 As Decimal = rs.Item("tb1_J0051")
                    Dim x_52 As Decimal = rs.Item("tb1_J0052")
                    Dim x_54 As Decimal = rs.Item("tb1_J0054")
                    Dim x_55 As Decimal = rs.Item("tb1_J0055")
                    Dim x_56 As Decimal = rs.Item("tb1_J0056")
                    Dim x_57 As Decimal = rs.Item("tb1_J0057")
                    Dim x_71 As Decimal = rs.Item("tb1_J0071")
                    Dim x_72 As Decimal = rs.Item("tb1_J0072")
                    Dim x_75 As Decimal = rs.Item("tb1_J0075")
                    Dim x_76 As Decimal = rs.Item("tb1_J0076")
                    ' J3508/J3509 feed the J0121/J0122 totals and are stored as J0088/J0089.
                    Dim t_J3508 As Decimal = Refer2("JISY08KF712", "J3508", "NENDO = " & "'" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "KBN" & " = '" & t1_KBN & "'", "")
                    Dim t_J3509 As Decimal = Refer2("JISY08KF712", "J3509", "NENDO = " & "'" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "KBN" & " = '" & t1_KBN & "'", "")

                    Dim x_91 As Decimal = rs.Item("tb1_J0091")
                    Dim x_92 As Decimal = rs.Item("tb1_J0092")
                    Dim x_95 As Decimal = rs.Item("tb1_J0095")
                    Dim x_96 As Decimal = rs.Item("tb1_J0096")
                    ' J4508/J4509 also feed the J0121/J0122 totals and are stored as J0108/J0109.
                    Dim t_J4508 As Decimal = Refer2("JISY08KF712", "J4508", "NENDO = " & "'" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "KBN" & " = '" & t1_KBN & "'", "")
                    Dim t_J4509 As Decimal = Refer2("JISY08KF712", "J4509", "NENDO = " & "'" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "KBN" & " = '" & t1_KBN & "'", "")

                    ' The local names do not follow the column numbers, for example x1a13 holds
                    ' J0145 and x1a2d holds J0171, so check the mapping here before editing a
                    ' formula below.
                    Dim x1a00 As Decimal = rs.Item("tb1_J0111")
                    Dim x1a01 As Decimal = rs.Item("tb1_J0112")
                    Dim x1a02 As Decimal = rs.Item("tb1_J0115")
                    Dim x1a03 As Decimal = rs.Item("tb1_J0116")
                    Dim x1a04 As Decimal = rs.Item("tb1_J0131")
                    Dim x1a05 As Decimal = rs.Item("tb1_J0132")
                    Dim x1a06 As Decimal = rs.Item("tb1_J0134")
                    Dim x1a07 As Decimal = rs.Item("tb1_J0135")
                    Dim x1a08 As Decimal = rs.Item("tb1_J0136")
                    Dim x1a09 As Decimal = rs.Item("tb1_J0141")
                    Dim x1a10 As Decimal = rs.Item("tb1_J0142")
                    Dim x1a13 As Decimal = rs.Item("tb1_J0145")
                    Dim x1a14 As Decimal = rs.Item("tb1_J0146")
                    Dim x1a15 As Decimal = rs.Item("tb1_J0147")
                    Dim x1a17 As Decimal = rs.Item("tb1_J0161")
                    Dim x1a18 As Decimal = rs.Item("tb1_J0162")
                    Dim x1a21 As Decimal = rs.Item("tb1_J0165")
                    Dim x1a22 As Decimal = rs.Item("tb1_J0166")
                    Dim x1a2d As Decimal = rs.Item("tb1_J0171")
                    Dim x1a2e As Decimal = rs.Item("tb1_J0172")
                    Dim x1a31 As Decimal = rs.Item("tb1_J0175")
                    Dim x1a32 As Decimal = rs.Item("tb1_J0176")
                    Dim x1a33 As Decimal = rs.Item("tb1_J0177")

                    ' The rate is looked up per row from 基礎率 for that row's year with 区分コード 13 and
                    ' rounded to 8 decimal places before any use, so J0001, J0139 and J0169 all
                    ' see the rounded figure.
                    k基礎率 = Math.Round(Refer2("基礎率", "率", "年度 = '" & t1_NENDO & "' And " & "区分コード = 13", ""), 8)

                    ' Flag rule for every group: 入力フラグ01 = 0 means J0018/J0019 are derived (J0018
                    ' = J0011 − J0015, J0019 = J0012 + J0017). Any other flag value keeps the
                    ' stored J0018/J0019, which are then written back unchanged and still flow
                    ' into the totals.
                    Dim x1006 As Decimal = If(rs.Item("tb1_入力フラグ01") = 0, x1001 - x1003, rs.Item("tb1_J0018"))
                    Dim x1007 As Decimal = If(rs.Item("tb1_入力フラグ01") = 0, x1002 + x1005, rs.Item("tb1_J0019"))

                    ' With 入力フラグ02 = 0, J0038 = J0031 − J0035; otherwise the stored J0038 and
                    ' J0039 are kept.
                    Dim x2001 As Decimal = If(rs.Item("tb1_入力フラグ02") = 0, x3001 - x3004, rs.Item("tb1_J0038"))
                    ' Seventy percent of J0038 is rounded to whole units with halves away from
                    ' zero, then J0034 is subtracted and J0037 added. Example: J0038 = 1005 gives
                    ' 703.5, rounded to 704, so J0039 = 704 − J0034 + J0037.
                    Dim x2002 As Decimal = If(rs.Item("tb1_入力フラグ02") = 0, Math.Round(x2001 * 7 / 10, 0, System.MidpointRounding.AwayFromZero) - x3003 + x3006, rs.Item("tb1_J0039"))

                    ' Third group, governed by 入力フラグ03: J0058 = J0051 − J0055, and J0059 uses the
                    ' same 70 percent rounding less J0054 plus J0057.
                    Dim x3007 As Decimal = If(rs.Item("tb1_入力フラグ03") = 0, x_51 - x_55, rs.Item("tb1_J0058"))
                    Dim x3008 As Decimal = If(rs.Item("tb1_入力フラグ03") = 0, Math.Round(x3007 * 7 / 10, 0, System.MidpointRounding.AwayFromZero) - x_54 + x_57, rs.Item("tb1_J0059"))

                    ' J0061/J0062 combine the first three groups' derived or kept pairs with the
                    ' J1508/J2508 and J1509/J2509 lookups; J0063 is not part of this sum and is
                    ' reset to 0 below.
                    Dim xr_J0061_a As Decimal = x1006 + t_J1508 + x2001 + t_J2508 + x3007
                    Dim xr_J0062_a As Decimal = x1007 + t_J1509 + x2002 + t_J2509 + x3008

                    ' Flags 04, 05 and 06 each derive a difference in the first column, such as
                    ' J0078 = J0071 − J0075, and simply carry the second column over, such as
                    ' J0079 = J0072.
                    Dim x1c01 As Decimal = If(rs.Item("tb1_入力フラグ04") = 0, x_71 - x_75, rs.Item("tb1_J0078"))
                    Dim x1c02 As Decimal = If(rs.Item("tb1_入力フラグ04") = 0, x_72, rs.Item("tb1_J0079"))

                    Dim x1c03 As Decimal = If(rs.Item("tb1_入力フラグ05") = 0, x_91 - x_95, rs.Item("tb1_J0098"))
                    Dim x1c04 As Decimal = If(rs.Item("tb1_入力フラグ05") = 0, x_92, rs.Item("tb1_J0099"))

                    Dim x1c05 As Decimal = If(rs.Item("tb1_入力フラグ06") = 0, x1a00 - x1a02, rs.Item("tb1_J0118"))
                    Dim x1c06 As Decimal = If(rs.Item("tb1_入力フラグ06") = 0, x1a01, rs.Item("tb1_J0119"))

                    ' J0121/J0122 add the groups controlled by flags 04–06 to the J3508/J4508 and
                    ' J3509/J4509 lookups, mirroring the J0061/J0062 structure.
                    Dim xr_J0121_a As Decimal = x1c01 + t_J3508 + x1c03 + t_J4508 + x1c05
                    Dim xr_J0122_a As Decimal = x1c02 + t_J3509 + x1c04 + t_J4509 + x1c06

                    Dim x1c09 As Decimal = If(rs.Item("tb1_入力フラグ07") = 0, x1a04 - x1a07, rs.Item("tb1_J0138"))
                    ' The 70 percent share and the rate share are rounded separately before being
                    ' combined. Example: J0138 = 5 with a rate of 0.1 gives round(3.5) = 4 plus
                    ' round(0.5) = 1, so J0139 = 5 − J0134.
                    Dim x1c10 As Decimal = If(rs.Item("tb1_入力フラグ07") = 0, Math.Round(x1c09 * 7 / 10, 0, System.MidpointRounding.AwayFromZero) - x1a06 + Math.Round(x1c09 * k基礎率, 0, System.MidpointRounding.AwayFromZero), rs.Item("tb1_J0139"))
                    ' Flag 08 group: J0148 = J0141 − J0145 and J0149 = J0142 + J0147; the pair is
                    ' then summed with the flag 07 pair into J0151/J0152.
                    Dim x1c11 As Decimal = If(rs.Item("tb1_入力フラグ08") = 0, x1a09 - x1a13, rs.Item("tb1_J0148"))
                    Dim x1c12 As Decimal = If(rs.Item("tb1_入力フラグ08") = 0, x1a10 + x1a15, rs.Item("tb1_J0149"))

                    Dim xr_J0151_a As Decimal = x1c09 + x1c11
                    Dim xr_J0152_a As Decimal = x1c10 + x1c12

                    Dim x1c15 As Decimal = If(rs.Item("tb1_入力フラグ09") = 0, x1a17 - x1a21, rs.Item("tb1_J0168"))
                    ' Here 0.7 and the rate are added first and rounded once, unlike J0139 above.
                    ' Because 0.7 is a Double literal the product is computed as a Double and
                    ' converted with CDec before rounding. Example: J0168 = 1000 with a rate of
                    ' 0.12345678 gives 823.45678, rounded to 823.
                    Dim x1c16 As Decimal = If(rs.Item("tb1_入力フラグ09") = 0, Math.Round(CDec(x1c15 * (0.7 + k基礎率)), 0, System.MidpointRounding.AwayFromZero), rs.Item("tb1_J0169"))

                    ' Flag 10 group: J0178 = J0171 − J0175 and J0179 = J0172 + J0177; the pair is
                    ' summed with the flag 09 pair into J0181/J0182.
                    Dim x1c17 As Decimal = If(rs.Item("tb1_入力フラグ10") = 0, x1a2d - x1a31, rs.Item("tb1_J0178"))
                    Dim x1c18 As Decimal = If(rs.Item("tb1_入力フラグ10") = 0, x1a2e + x1a33, rs.Item("tb1_J0179"))

                    Dim xr_J0181_a As Decimal = x1c15 + x1c17
                    Dim xr_J0182_a As Decimal = x1c16 + x1c18

                    ' The grand totals J0191/J0192 are the sums of the four subtotal pairs, so any
                    ' figure kept by an input flag still reaches them.
                    Dim xr_J0191_a As Decimal = xr_J0061_a + xr_J0121_a + xr_J0151_a + xr_J0181_a
                    Dim xr_J0192_a As Decimal = xr_J0062_a + xr_J0122_a + xr_J0152_a + xr_J0182_a

                    ' The UPDATE is built by concatenation, and each Decimal is appended through
                    ' its default string conversion.
                    buf = "UPDATE JISY08K7 SET "

                    buf = buf & " J0001 =  " & k基礎率
                    ' Concatenation binds more loosely than subtraction, so the whole difference
                    ' is computed before it is appended. These difference columns (J0013, J0033,
                    ' J0053 and so on) are always recomputed, whatever the input flags say.
                    buf = buf & ",J0013 =  " & x1001 - x1002 - x1003 - x1004
                    buf = buf & ",J0018 =  " & x1006
                    buf = buf & ",J0019 =  " & x1007
                    ' Lookups J1501–J1506 and J1311 are fetched inline because they are only
                    ' copied into J0021–J0027 and take no part in any total; note that J0024 takes
                    ' J1311, not a J150x value.
                    buf = buf & ",J0021 =  " & Refer2("JISY08KF712", "J1501", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0022 =  " & Refer2("JISY08KF712", "J1502", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0023 =  " & Refer2("JISY08KF712", "J1503", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0024 =  " & Refer2("JISY08KF712", "J1311", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0025 =  " & Refer2("JISY08KF712", "J1504", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0026 =  " & Refer2("JISY08KF712", "J1505", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0027 =  " & Refer2("JISY08KF712", "J1506", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    ' The previously fetched J1508/J1509 are stored as is, so the stored columns
                    ' match what went into J0061/J0062.
                    buf = buf & ",J0028 =  " & t_J1508
                    buf = buf & ",J0029 =  " & t_J1509
                    buf = buf & ",J0033 =  " & x3001 - x3002 - x3004 - x3005
                    buf = buf & ",J0038 =  " & x2001
                    buf = buf & ",J0039 =  " & x2002
                    buf = buf & ",J0041 =  " & Refer2("JISY08KF712", "J2501", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0042 =  " & Refer2("JISY08KF712", "J2502", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0043 =  " & Refer2("JISY08KF712", "J2503", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0044 =  " & Refer2("JISY08KF712", "J2311", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0045 =  " & Refer2("JISY08KF712", "J2504", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0046 =  " & Refer2("JISY08KF712", "J2505", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0047 =  " & Refer2("JISY08KF712", "J2506", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0048 =  " & t_J2508
                    buf = buf & ",J0049 =  " & t_J2509
                    buf = buf & ",J0053 =  " & x_51 - x_52 - x_55 - x_56
                    buf = buf & ",J0058 =  " & x3007
                    buf = buf & ",J0059 =  " & x3008
                    buf = buf & ",J0061 =  " & xr_J0061_a
                    buf = buf & ",J0062 =  " & xr_J0062_a
                    ' J0063 is always reset to 0, as is J0123 below, so nothing entered there
                    ' survives this calculation.
                    buf = buf & ",J0063 =  " & 0
                    buf = buf & ",J0073 =  " & x_71 - x_72 - x_75 - x_76
                    buf = buf & ",J0078 =  " & x1c01
                    buf = buf & ",J0079 =  " & x1c02
                    buf = buf & ",J0081 =  " & Refer2("JISY08KF712", "J3501", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0082 =  " & Refer2("JISY08KF712", "J3502", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0083 =  " & Refer2("JISY08KF712", "J3503", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0085 =  " & Refer2("JISY08KF712", "J3504", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0086 =  " & Refer2("JISY08KF712", "J3505", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0088 =  " & t_J3508
                    buf = buf & ",J0089 =  " & t_J3509
                    buf = buf & ",J0093 =  " & x_91 - x_92 - x_95 - x_96
                    buf = buf & ",J0098 =  " & x1c03
                    buf = buf & ",J0099 =  " & x1c04
                    buf = buf & ",J0101 =  " & Refer2("JISY08KF712", "J4501", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0102 =  " & Refer2("JISY08KF712", "J4502", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0103 =  " & Refer2("JISY08KF712", "J4503", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0105 =  " & Refer2("JISY08KF712", "J4504", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0106 =  " & Refer2("JISY08KF712", "J4505", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And KBN = '" & t1_KBN & "'", "")
                    buf = buf & ",J0108 =  " & t_J4508
                    buf = buf & ",J0109 =  " & t_J4509
                    buf = buf & ",J0113 =  " & x1a00 - x1a01 - x1a02 - x1a03
                    buf = buf & ",J0118 =  " & x1c05
                    buf = buf & ",J0119 =  " & x1c06
                    buf = buf & ",J0121 =  " & xr_J0121_a
                    buf = buf & ",J0122 =  " & xr_J0122_a
                    buf = buf & ",J0123 =  " & 0
                    buf = buf & ",J0133 =  " & x1a04 - x1a05 - x1a07 - x1a08
                    buf = buf & ",J0138 =  " & x1c09
                    buf = buf & ",J0139 =  " & x1c10
                    buf = buf & ",J0143 =  " & x1a09 - x1a10 - x1a13 - x1a14
                    buf = buf & ",J0148 =  " & x1c11
                    buf = buf & ",J0149 =  " & x1c12
                    buf = buf & ",J0151 =  " & xr_J0151_a
                    buf = buf & ",J0152 =  " & xr_J0152_a
                    buf = buf & ",J0163 =  " & x1a17 - x1a18 - x1a21 - x1a22
                    buf = buf & ",J0168 =  " & x1c15
                    buf = buf & ",J0169 =  " & x1c16
                    buf = buf & ",J0173 =  " & x1a2d - x1a2e - x1a31 - x1a32
                    buf = buf & ",J0178 =  " & x1c17
                    buf = buf & ",J0179 =  " & x1c18
                    buf = buf & ",J0181 =  " & xr_J0181_a
                    buf = buf & ",J0182 =  " & xr_J0182_a
                    buf = buf & ",J0191 =  " & xr_J0191_a
                    buf = buf & ",J0192 =  " & xr_J0192_a
                    ' The ratio of the grand totals is rounded to 8 decimal places, and a zero
                    ' J0191 yields 0 instead of dividing by zero. Example: J0192 = 823 and J0191 =
                    ' 1000 give 0.823.
                    buf = buf & ",J0193 =  " & If(xr_J0191_a = 0, 0, Math.Round(xr_J0192_a / xr_J0191_a, 8))

                    ' Only the row just read is changed, identified by its primary sequence PKSEQ.
                    buf = buf & " where PKSEQ = " & rs.Item("tb1_PKSEQ") & ";"

                    ' Each row's UPDATE runs immediately while the reader is still open; no
                    ' transaction is opened in this method, so rows updated before a later failure
                    ' are not rolled back here.
                    db.ExecuteSql(buf)
                Loop
            End If

            ' Reached after the last row, or at once when the query returns nothing, so an empty
            ' selection also counts as success.
            J070111更 = True

        Catch ex As Exception
            ' The wrapped message names the function and the g区分 it ran for, and the original
            ' exception is kept as the inner exception.
            Throw New Exception("J070111更" & "(" & g区分 & ") " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the failure path.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
        Exit Function

    End Function

End Class
