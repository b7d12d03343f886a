' Recalculates and stores summary figures for rows of JISY0912 that match the current year (gﾈﾝﾄﾞ)
' and the prefecture code (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ). J08021更 first selects the matching rows. For each row
' it reads the entered columns, adds up extra amounts by summing the same column from JISY09F22
' and JISY09F22B through Refer2, and fetches a rate from 基礎率. From these it works out per-block
' differences, adjusted values, group totals, grand totals and a ratio, then writes them all back
' in one UPDATE keyed by PKSEQ. The shared db object runs both the reading query and the per-row
' updates, so the updates run while the reader is still open.
Partial Public Class ClsKousin


    '予防；基本チェックリスト
    '　Update（J08021：予防；予防基本情報)★入力値：J0011～J0017,J0031～J0037,J0051～J0057,J0071～J0076,J0091～J0096,J0111～J0116,J0131～J0136,J0141～J0147,J0161～J0166,J0171～J0177
    Public Function J08021更(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before it disposes one.
        Dim reader As Odbc.OdbcDataReader = Nothing
        ' Becomes True only after every selected row has been processed. Because the Catch block
        ' rethrows, a caller gets either True or an exception.
        Dim retFlag As Boolean = False
        ' The same variable first holds the SELECT text and is later overwritten with each row's
        ' UPDATE statement. This works because the SELECT has already been handed to ExecuteSql2
        ' by the time the loop reuses the variable.
        Dim sql As String = "select "

        ' Every column is aliased with a tb1_ prefix, and the loop reads values by those aliases.
        ' Renaming an alias here means changing the matching reader(...) lookup as well, or the
        ' lookup fails at run time.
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

        '要支援へ移行
        sql &= " from JISY0912 as tb1"
        ' NENDO is compared as a quoted string literal, while TCD and HCD are compared as unquoted
        ' numbers.
        sql &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        sql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 chooses between two filters. With 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' qualify. With 1, rows qualify when their HCD has SEL = 1 in 保険者マスタ for the same TCD. Any
        ' other value meets neither branch, so no rows are selected and the method still returns
        ' True.
        sql &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        ' The subquery is a scalar subquery correlated on the current row's TCD and HCD. A pair
        ' with no row in 保険者マスタ yields NULL, which fails the = 1 test, so that row is left out.
        sql &= " or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1))"
        ' This range applies in both gikbn1 branches, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 300–887 selects
        ' nothing.
        sql &= "  and  tb1.HCD between 300 and 887 "


        Try
            reader = db.ExecuteSql2(sql)
            ' With an empty result the loop is skipped, nothing is updated, and retFlag is still
            ' set to True below.
            If reader.HasRows = True Then
                ' Each pass handles exactly one JISY0912 row, from reading its inputs through
                ' executing its UPDATE, before the reader moves on.
                While reader.Read
                    '◆基本ﾁｪｯｸﾘｽﾄ
                    Dim J0001年度 As Date = reader("tb1_NENDO")
                    ' Values are converted straight to Decimal, so a NULL in any of these columns
                    ' throws. That stops the remaining rows, while rows already updated in earlier
                    ' passes keep their new values.
                    Dim J0011 As Decimal = reader("tb1_J0011")
                    Dim J0012 As Decimal = reader("tb1_J0012")
                    Dim J0015 As Decimal = reader("tb1_J0015")
                    Dim J0016 As Decimal = reader("tb1_J0016")
                    Dim J0017 As Decimal = reader("tb1_J0017")
                    ' J0028 is the sum of column J1508 for the same NENDO, TCD and HCD, taken from
                    ' both JISY09F22 and JISY09F22B. J0029 and the J0048/J0049, J0088/J0089 and
                    ' J0108/J0109 pairs below follow the same pattern with columns J1509,
                    ' J2508/J2509, J3508/J3509 and J4508/J4509.
                    Dim J0028 As Decimal = Refer2("JISY09F22", "J1508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J1508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim J0029 As Decimal = Refer2("JISY09F22", "J1509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J1509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim J0031 As Decimal = reader("tb1_J0031")
                    Dim J0032 As Decimal = reader("tb1_J0032")
                    Dim J0035 As Decimal = reader("tb1_J0035")
                    Dim J0036 As Decimal = reader("tb1_J0036")
                    Dim J0037 As Decimal = reader("tb1_J0037")
                    Dim J0048 As Decimal = Refer2("JISY09F22", "J2508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J2508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim J0049 As Decimal = Refer2("JISY09F22", "J2509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J2509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim J0051 As Decimal = reader("tb1_J0051")
                    Dim J0052 As Decimal = reader("tb1_J0052")
                    Dim J0055 As Decimal = reader("tb1_J0055")
                    Dim J0056 As Decimal = reader("tb1_J0056")
                    Dim J0057 As Decimal = reader("tb1_J0057")
                    Dim J0071 As Decimal = reader("tb1_J0071")
                    Dim J0072 As Decimal = reader("tb1_J0072")
                    Dim J0075 As Decimal = reader("tb1_J0075")
                    Dim J0076 As Decimal = reader("tb1_J0076")
                    Dim J0088 As Decimal = Refer2("JISY09F22", "J3508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J3508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim J0089 As Decimal = Refer2("JISY09F22", "J3509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J3509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim J0091 As Decimal = reader("tb1_J0091")
                    Dim J0092 As Decimal = reader("tb1_J0092")
                    Dim J0095 As Decimal = reader("tb1_J0095")
                    Dim J0096 As Decimal = reader("tb1_J0096")
                    Dim J0108 As Decimal = Refer2("JISY09F22", "J4508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J4508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim J0109 As Decimal = Refer2("JISY09F22", "J4509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J4509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim J0111 As Decimal = reader("tb1_J0111")
                    Dim J0112 As Decimal = reader("tb1_J0112")
                    Dim J0115 As Decimal = reader("tb1_J0115")
                    Dim J0116 As Decimal = reader("tb1_J0116")

                    Dim J0131 As Decimal = reader("tb1_J0131")
                    Dim J0132 As Decimal = reader("tb1_J0132")
                    Dim J0135 As Decimal = reader("tb1_J0135")
                    Dim J0136 As Decimal = reader("tb1_J0136")

                    Dim J0141 As Decimal = reader("tb1_J0141")
                    Dim J0142 As Decimal = reader("tb1_J0142")
                    Dim J0145 As Decimal = reader("tb1_J0145")
                    Dim J0146 As Decimal = reader("tb1_J0146")
                    Dim J0147 As Decimal = reader("tb1_J0147")

                    Dim J0161 As Decimal = reader("tb1_J0161")
                    Dim J0162 As Decimal = reader("tb1_J0162")
                    Dim J0165 As Decimal = reader("tb1_J0165")
                    Dim J0166 As Decimal = reader("tb1_J0166")

                    Dim J0171 As Decimal = reader("tb1_J0171")
                    Dim J0172 As Decimal = reader("tb1_J0172")
                    Dim J0175 As Decimal = reader("tb1_J0175")
                    Dim J0176 As Decimal = reader("tb1_J0176")
                    Dim J0177 As Decimal = reader("tb1_J0177")


                    ' The rate is 率 from 基礎率 for this row's year with 区分コード 13, rounded to eight
                    ' decimal places. It is written to J0001 and used in the J0134 and J0164
                    ' formulas.
                    Dim W0001 As Decimal = Math.Round(Refer2("基礎率", "率", "年度 = '" & J0001年度 & "' And 区分コード = 13", ""), 8)

                    '基本ﾁｪｯｸﾘｽﾄ
                    Dim J0013 As Decimal = J0011 - J0015
                    ' The second value adds J0017 to J0012 with no rounding, e.g. 300 + 20 = 320.
                    Dim J0014 As Decimal = J0012 + J0017

                    Dim J0033 As Decimal = J0031 - J0035
                    ' Eighty percent of the difference is rounded to a whole number, with halves
                    ' rounded away from zero, and then J0037 is added. For example, J0033 = 7
                    ' gives 5.6, which rounds to 6, and adding J0037 = 2 gives 8. J0054 below uses
                    ' the same formula with J0053 and J0057.
                    Dim J0034 As Decimal = Math.Round(((J0033 * 8) / 10), 0, MidpointRounding.AwayFromZero) + J0037

                    Dim J0053 As Decimal = J0051 - J0055
                    Dim J0054 As Decimal = Math.Round(((J0053 * 8) / 10), 0, MidpointRounding.AwayFromZero) + J0057


                    ' J0061 and J0062 total the first group: the three local differences plus the
                    ' two lookup pairs. The totals use these local values, not the four-term
                    ' differences written to the J0013, J0033 and J0053 columns.
                    Dim J0061 As Decimal = J0013 + J0028 + J0033 + J0048 + J0053
                    Dim J0062 As Decimal = J0014 + J0029 + J0034 + J0049 + J0054
                    Dim J0073 As Decimal = J0071 - J0075
                    ' In these three blocks the second value is passed through unchanged, with no
                    ' rounding or addition, unlike the blocks above.
                    Dim J0074 As Decimal = J0072
                    Dim J0093 As Decimal = J0091 - J0095
                    Dim J0094 As Decimal = J0092
                    Dim J0113 As Decimal = J0111 - J0115
                    Dim J0114 As Decimal = J0112


                    ' These total the second group in the same way as J0061/J0062, combining the
                    ' J0073, J0093 and J0113 values with the J0088/J0108 and J0089/J0109 lookups.
                    Dim J0121 As Decimal = J0073 + J0088 + J0093 + J0108 + J0113    '第6期計1（ｸﾞﾚｰ）（介護保険事業計画）　月別値１
                    Dim J0122 As Decimal = J0074 + J0089 + J0094 + J0109 + J0114    '第6期計2（ｸﾞﾚｰ）（介護保険事業計画）　月別値2


                    Dim J0133 As Decimal = J0131 - J0135
                    ' The two parts are rounded separately and then added. For example, J0133 = 3
                    ' with a rate of 0.1 gives round(2.4) = 2 plus round(0.3) = 0, so J0134 = 2.
                    Dim J0134 As Decimal = Math.Round(((J0133 * 8) / 10), 0, MidpointRounding.AwayFromZero) + Math.Round(J0133 * W0001, 0, MidpointRounding.AwayFromZero)
                    Dim J0143 As Decimal = J0141 - J0145
                    Dim J0144 As Decimal = J0142 + J0147


                    ' J0151/J0152 here and J0181/J0182 below each add the values of two blocks,
                    ' forming the third and fourth group totals.
                    Dim J0151 As Decimal = J0133 + J0143
                    Dim J0152 As Decimal = J0134 + J0144

                    Dim J0163 As Decimal = J0161 - J0165
                    ' Unlike J0134, the rate is added to 0.8 and rounded only once. So J0163 = 3
                    ' with a rate of 0.1 gives round(2.7) = 3, one more than J0134 for the same
                    ' inputs. Because 0.8 is a Double literal, the product is computed as a Double
                    ' and converted by CDec before rounding.
                    Dim J0164 As Decimal = Math.Round(CDec(J0163 * (0.8 + W0001)), 0, MidpointRounding.AwayFromZero)
                    Dim J0173 As Decimal = J0171 - J0175
                    Dim J0174 As Decimal = J0172 + J0177

                    Dim J0181 As Decimal = J0163 + J0173
                    Dim J0182 As Decimal = J0164 + J0174

                    ' The grand totals add the four group totals: J0191 sums the first values and
                    ' J0192 the second values.
                    Dim J0191 As Decimal = J0061 + J0121 + J0151 + J0181
                    Dim J0192 As Decimal = J0062 + J0122 + J0152 + J0182

                    ' The statement sets every derived and fetched column of the current row. In
                    ' each piece the subtraction or addition is evaluated before the &
                    ' concatenation, because arithmetic operators bind more tightly than & in
                    ' Visual Basic.
                    sql = "UPDATE JISY0912 SET "
                    sql &= " J0001 =  " & W0001
                    ' The stored J0013 subtracts J0012 and J0016 as well as J0015, while J0018
                    ' receives the two-term local J0013. Each later block follows the same split
                    ' between its J..3 column and its J..8 column.
                    sql &= ",J0013 =  " & J0011 - J0012 - J0015 - J0016
                    sql &= ",J0018 =  " & J0013
                    sql &= ",J0019 =  " & J0014
                    ' J0021–J0027 (skipping J0024) are sums of J1501–J1506 from the two tables and
                    ' are written directly without a local. J0041–J0047, J0081–J0086 and
                    ' J0101–J0106 below do the same with the J25xx, J35xx and J45xx columns, with
                    ' the same gaps.
                    sql &= ",J0021 =  " & Refer2("JISY09F22", "J1501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J1501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0022 =  " & Refer2("JISY09F22", "J1502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J1502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0023 =  " & Refer2("JISY09F22", "J1503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J1503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0025 =  " & Refer2("JISY09F22", "J1504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J1504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0026 =  " & Refer2("JISY09F22", "J1505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J1505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0027 =  " & Refer2("JISY09F22", "J1506", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J1506", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    ' These reuse the values already fetched for the totals, so the stored lookup
                    ' columns match exactly what was summed into J0061 and J0062.
                    sql &= ",J0028 =  " & J0028
                    sql &= ",J0029 =  " & J0029
                    ' Same four-term subtraction as J0013, here with J0031, J0032, J0035 and
                    ' J0036; J0038 and J0039 then take the local J0033 and J0034.
                    sql &= ",J0033 =  " & J0031 - J0032 - J0035 - J0036
                    sql &= ",J0038 =  " & J0033
                    sql &= ",J0039 =  " & J0034
                    sql &= ",J0041 =  " & Refer2("JISY09F22", "J2501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J2501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0042 =  " & Refer2("JISY09F22", "J2502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J2502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0043 =  " & Refer2("JISY09F22", "J2503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J2503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0045 =  " & Refer2("JISY09F22", "J2504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J2504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0046 =  " & Refer2("JISY09F22", "J2505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J2505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0047 =  " & Refer2("JISY09F22", "J2506", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J2506", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0048 =  " & J0048
                    sql &= ",J0049 =  " & J0049
                    sql &= ",J0053 =  " & J0051 - J0052 - J0055 - J0056
                    sql &= ",J0058 =  " & J0053
                    sql &= ",J0059 =  " & J0054
                    sql &= ",J0061 =  " & J0061
                    sql &= ",J0062 =  " & J0062
                    sql &= ",J0073 =  " & J0071 - J0072 - J0075 - J0076
                    sql &= ",J0078 =  " & J0073
                    sql &= ",J0079 =  " & J0074
                    sql &= ",J0081 =  " & Refer2("JISY09F22", "J3501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J3501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0082 =  " & Refer2("JISY09F22", "J3502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J3502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0083 =  " & Refer2("JISY09F22", "J3503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J3503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0085 =  " & Refer2("JISY09F22", "J3504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J3504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0086 =  " & Refer2("JISY09F22", "J3505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J3505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0088 =  " & J0088
                    sql &= ",J0089 =  " & J0089
                    sql &= ",J0093 =  " & J0091 - J0092 - J0095 - J0096
                    sql &= ",J0098 =  " & J0093
                    sql &= ",J0099 =  " & J0094
                    sql &= ",J0101 =  " & Refer2("JISY09F22", "J4501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J4501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0102 =  " & Refer2("JISY09F22", "J4502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J4502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0103 =  " & Refer2("JISY09F22", "J4503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J4503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0105 =  " & Refer2("JISY09F22", "J4504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J4504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0106 =  " & Refer2("JISY09F22", "J4505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "") + Refer2("JISY09F22B", "J4505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    sql &= ",J0108 =  " & J0108
                    sql &= ",J0109 =  " & J0109
                    sql &= ",J0113 =  " & J0111 - J0112 - J0115 - J0116
                    sql &= ",J0118 =  " & J0113
                    sql &= ",J0119 =  " & J0114
                    ' Writes the second-group totals computed above, so these columns always equal
                    ' the sum of the block values written in the same statement.
                    sql &= ",J0121 =  " & J0121
                    sql &= ",J0122 =  " & J0122
                    sql &= ",J0133 =  " & J0131 - J0132 - J0135 - J0136
                    sql &= ",J0138 =  " & J0133
                    sql &= ",J0139 =  " & J0134
                    sql &= ",J0143 =  " & J0141 - J0142 - J0145 - J0146
                    sql &= ",J0148 =  " & J0143
                    sql &= ",J0149 =  " & J0144
                    sql &= ",J0151 =  " & J0151
                    sql &= ",J0152 =  " & J0152
                    sql &= ",J0163 =  " & J0161 - J0162 - J0165 - J0166
                    sql &= ",J0168 =  " & J0163
                    sql &= ",J0169 =  " & J0164
                    sql &= ",J0173 =  " & J0171 - J0172 - J0175 - J0176
                    sql &= ",J0178 =  " & J0173
                    sql &= ",J0179 =  " & J0174
                    sql &= ",J0181 =  " & J0181
                    sql &= ",J0182 =  " & J0182
                    sql &= ",J0191 =  " & J0191
                    sql &= ",J0192 =  " & J0192
                    ' The ratio of the grand totals is rounded to eight decimals, e.g. J0192 = 900
                    ' and J0191 = 1000 give 0.9. When J0191 is zero, 0 is written instead of
                    ' dividing.
                    sql &= ",J0193 =  " & If(J0191 = 0, 0, Math.Round(J0192 / J0191, 8))
                    ' PKSEQ limits the update to the row currently under the reader.
                    sql += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"
                    ' Each row is written by its own statement as soon as it is computed. This
                    ' method starts no transaction itself, so rows written before a later failure
                    ' keep their new values.
                    db.ExecuteSql(sql)


                End While
            End If
            retFlag = True

        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is prefixed with
            ' the method name so the caller can tell which update step failed.
            Throw New Exception("J08021更 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. reader is still Nothing when ExecuteSql2 itself
            ' throws, which is why it is checked first.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
        ' Reached only when no exception occurred, so the value returned here is True.
        Return retFlag

    End Function

End Class
