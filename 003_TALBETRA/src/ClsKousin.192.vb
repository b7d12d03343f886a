' Recomputes the derived count and amount columns of JISY0834 for one year and prefecture code,
' then writes them back one row at a time. J07046更 selects either the rows of the single insurer
' in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or those of every insurer flagged in 保険者マスタ, depending on gikbn1. For each row
' it reads the stored figures, fetches per-insurer values from JISY08F42B and a rate from 基礎率
' through Refer2, builds section subtotals and grand totals, and issues one UPDATE keyed by PKSEQ
' before reading the next row. The shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be
' set before the call, because the query is built from them.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin
    ''' <summary>
    ''' 02.    追加支給料差額計算           Ｈ３０年度以降
    ''' </summary>
    Public Function J07046更(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can dispose it; it stays Nothing if
        ' ExecuteSql2 fails before assigning it.
        Dim dg As OdbcDataReader = Nothing
        ' The result becomes True only after the loop completes; any error is rethrown rather than
        ' returned, so a caller sees either True or an exception.
        J07046更 = False
        Dim strsql As String
        ' These eight JISY08F42B values feed both the subtotals (J0061, J0062, J0121, J0122) and
        ' the stored columns J0028/J0029, J0048/J0049, J0088/J0089 and J0108/J0109. Holding them
        ' keeps the totals and the stored copies identical. They are reassigned for every row.
        Dim J1508 As Decimal
        Dim J1509 As Decimal
        Dim J2508 As Decimal
        Dim J2509 As Decimal
        Dim J3508 As Decimal
        Dim J3509 As Decimal
        Dim J4508 As Decimal
        Dim J4509 As Decimal

        ' Every column is aliased with a tb1_ prefix, and the loop reads values by those aliases,
        ' so renaming an alias means changing the matching dg("tb1_...") lookup too.
        strsql = "select "
        strsql &= " tb1.PKSEQ as tb1_PKSEQ"
        strsql &= ",tb1.NENDO as tb1_NENDO"
        strsql &= ",tb1.TUKI as tb1_TUKI"
        strsql &= ",tb1.TCD as tb1_TCD"
        strsql &= ",tb1.HCD as tb1_HCD"
        strsql &= ",tb1.DIV as tb1_DIV"
        strsql &= ",tb1.CHKKEY as tb1_CHKKEY"
        strsql &= ",tb1.J0001 as tb1_J0001"
        strsql &= ",tb1.J0011 as tb1_J0011"
        strsql &= ",tb1.J0012 as tb1_J0012"
        strsql &= ",tb1.J0013 as tb1_J0013"
        strsql &= ",tb1.J0015 as tb1_J0015"
        strsql &= ",tb1.J0016 as tb1_J0016"
        strsql &= ",tb1.J0017 as tb1_J0017"
        strsql &= ",tb1.J0018 as tb1_J0018"
        strsql &= ",tb1.J0019 as tb1_J0019"
        strsql &= ",tb1.J0021 as tb1_J0021"
        strsql &= ",tb1.J0022 as tb1_J0022"
        strsql &= ",tb1.J0023 as tb1_J0023"
        strsql &= ",tb1.J0025 as tb1_J0025"
        strsql &= ",tb1.J0026 as tb1_J0026"
        strsql &= ",tb1.J0027 as tb1_J0027"
        strsql &= ",tb1.J0028 as tb1_J0028"
        strsql &= ",tb1.J0029 as tb1_J0029"
        strsql &= ",tb1.J0031 as tb1_J0031"
        strsql &= ",tb1.J0032 as tb1_J0032"
        strsql &= ",tb1.J0033 as tb1_J0033"
        strsql &= ",tb1.J0035 as tb1_J0035"
        strsql &= ",tb1.J0036 as tb1_J0036"
        strsql &= ",tb1.J0037 as tb1_J0037"
        strsql &= ",tb1.J0038 as tb1_J0038"
        strsql &= ",tb1.J0039 as tb1_J0039"
        strsql &= ",tb1.J0041 as tb1_J0041"
        strsql &= ",tb1.J0042 as tb1_J0042"
        strsql &= ",tb1.J0043 as tb1_J0043"
        strsql &= ",tb1.J0045 as tb1_J0045"
        strsql &= ",tb1.J0046 as tb1_J0046"
        strsql &= ",tb1.J0047 as tb1_J0047"
        strsql &= ",tb1.J0048 as tb1_J0048"
        strsql &= ",tb1.J0049 as tb1_J0049"
        strsql &= ",tb1.J0051 as tb1_J0051"
        strsql &= ",tb1.J0052 as tb1_J0052"
        strsql &= ",tb1.J0053 as tb1_J0053"
        strsql &= ",tb1.J0055 as tb1_J0055"
        strsql &= ",tb1.J0056 as tb1_J0056"
        strsql &= ",tb1.J0057 as tb1_J0057"
        strsql &= ",tb1.J0058 as tb1_J0058"
        strsql &= ",tb1.J0059 as tb1_J0059"
        strsql &= ",tb1.J0061 as tb1_J0061"
        strsql &= ",tb1.J0062 as tb1_J0062"
        strsql &= ",tb1.J0071 as tb1_J0071"
        strsql &= ",tb1.J0072 as tb1_J0072"
        strsql &= ",tb1.J0073 as tb1_J0073"
        strsql &= ",tb1.J0075 as tb1_J0075"
        strsql &= ",tb1.J0076 as tb1_J0076"
        strsql &= ",tb1.J0078 as tb1_J0078"
        strsql &= ",tb1.J0079 as tb1_J0079"
        strsql &= ",tb1.J0081 as tb1_J0081"
        strsql &= ",tb1.J0082 as tb1_J0082"
        strsql &= ",tb1.J0083 as tb1_J0083"
        strsql &= ",tb1.J0085 as tb1_J0085"
        strsql &= ",tb1.J0086 as tb1_J0086"
        strsql &= ",tb1.J0088 as tb1_J0088"
        strsql &= ",tb1.J0089 as tb1_J0089"
        strsql &= ",tb1.J0091 as tb1_J0091"
        strsql &= ",tb1.J0092 as tb1_J0092"
        strsql &= ",tb1.J0093 as tb1_J0093"
        strsql &= ",tb1.J0095 as tb1_J0095"
        strsql &= ",tb1.J0096 as tb1_J0096"
        strsql &= ",tb1.J0098 as tb1_J0098"
        strsql &= ",tb1.J0099 as tb1_J0099"
        strsql &= ",tb1.J0101 as tb1_J0101"
        strsql &= ",tb1.J0102 as tb1_J0102"
        strsql &= ",tb1.J0103 as tb1_J0103"
        strsql &= ",tb1.J0105 as tb1_J0105"
        strsql &= ",tb1.J0106 as tb1_J0106"
        strsql &= ",tb1.J0108 as tb1_J0108"
        strsql &= ",tb1.J0109 as tb1_J0109"
        strsql &= ",tb1.J0111 as tb1_J0111"
        strsql &= ",tb1.J0112 as tb1_J0112"
        strsql &= ",tb1.J0113 as tb1_J0113"
        strsql &= ",tb1.J0115 as tb1_J0115"
        strsql &= ",tb1.J0116 as tb1_J0116"
        strsql &= ",tb1.J0118 as tb1_J0118"
        strsql &= ",tb1.J0119 as tb1_J0119"
        strsql &= ",tb1.J0121 as tb1_J0121"
        strsql &= ",tb1.J0122 as tb1_J0122"
        strsql &= ",tb1.J0131 as tb1_J0131"
        strsql &= ",tb1.J0132 as tb1_J0132"
        strsql &= ",tb1.J0133 as tb1_J0133"
        strsql &= ",tb1.J0135 as tb1_J0135"
        strsql &= ",tb1.J0136 as tb1_J0136"
        strsql &= ",tb1.J0137 as tb1_J0137"
        strsql &= ",tb1.J0138 as tb1_J0138"
        strsql &= ",tb1.J0139 as tb1_J0139"
        strsql &= ",tb1.J0141 as tb1_J0141"
        strsql &= ",tb1.J0142 as tb1_J0142"
        strsql &= ",tb1.J0143 as tb1_J0143"
        strsql &= ",tb1.J0145 as tb1_J0145"
        strsql &= ",tb1.J0146 as tb1_J0146"
        strsql &= ",tb1.J0147 as tb1_J0147"
        strsql &= ",tb1.J0148 as tb1_J0148"
        strsql &= ",tb1.J0149 as tb1_J0149"
        strsql &= ",tb1.J0151 as tb1_J0151"
        strsql &= ",tb1.J0152 as tb1_J0152"
        strsql &= ",tb1.J0161 as tb1_J0161"
        strsql &= ",tb1.J0162 as tb1_J0162"
        strsql &= ",tb1.J0163 as tb1_J0163"
        strsql &= ",tb1.J0165 as tb1_J0165"
        strsql &= ",tb1.J0166 as tb1_J0166"
        strsql &= ",tb1.J0167 as tb1_J0167"
        strsql &= ",tb1.J0168 as tb1_J0168"
        strsql &= ",tb1.J0169 as tb1_J0169"
        strsql &= ",tb1.J0171 as tb1_J0171"
        strsql &= ",tb1.J0172 as tb1_J0172"
        strsql &= ",tb1.J0173 as tb1_J0173"
        strsql &= ",tb1.J0175 as tb1_J0175"
        strsql &= ",tb1.J0176 as tb1_J0176"
        strsql &= ",tb1.J0177 as tb1_J0177"
        strsql &= ",tb1.J0178 as tb1_J0178"
        strsql &= ",tb1.J0179 as tb1_J0179"
        strsql &= ",tb1.J0181 as tb1_J0181"
        strsql &= ",tb1.J0182 as tb1_J0182"
        strsql &= ",tb1.J0191 as tb1_J0191"
        strsql &= ",tb1.J0192 as tb1_J0192"
        strsql &= ",tb1.J0193 as tb1_J0193"
        strsql &= " from JISY0834 as tb1"

        ' The year is compared as quoted text, while the prefecture code is appended unquoted and
        ' compared as a number.
        strsql &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strsql &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 is inlined as a literal, so the 0 = 0 or 1 = 1 test picks the branch. With 0,
        ' only HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, any HCD whose 保険者マスタ row for the same
        ' TCD and HCD has SEL = 1 matches. Any other value matches neither branch, so nothing is
        ' updated and the method still returns True.
        strsql &= "  and   " & gikbn1.ToString
        strsql &= " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " '→平成24年用対象者
        strsql &= " and   " & gikbn1.ToString
        strsql &= "= 1))"
        ' 001 is a numeric literal, so the lower bound is 1 and the range covers insurer codes 1
        ' through 299 inclusive.
        strsql &= "  and  tb1.HCD between 001 and 299 "

        Try

            ' When HasRows is false the loop is skipped entirely and the method goes straight to
            ' returning True.
            dg = db.ExecuteSql2(strsql)
            If dg.HasRows Then
                While dg.Read
                    ' Each reader value is converted implicitly to Date or Decimal. A NULL in any
                    ' of these columns makes the conversion throw, and the Catch block wraps that
                    ' error with the method name.
                    Dim pNENDO As Date = dg("tb1_NENDO") '年度
                    Dim pJ0011 As Decimal = dg("tb1_J0011") '主管・当月増減員（総数）
                    Dim pJ0012 As Decimal = dg("tb1_J0012") '主管・当月増減員（被扶養者）
                    Dim pJ0015 As Decimal = dg("tb1_J0015") '総合健診
                    Dim pJ0016 As Decimal = dg("tb1_J0016") '特定健診
                    Dim pJ0017 As Decimal = dg("tb1_J0017") '人間ドック
                    ' Each Refer2 call selects one column of JISY08F42B for the row with the same
                    ' NENDO, TCD and HCD as the current JISY0834 row. NENDO is quoted in the
                    ' condition; the two codes are not.
                    J1508 = Refer2("JISY08F42B", "J1508", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "")
                    J1509 = Refer2("JISY08F42B", "J1509", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "")
                    Dim pJ0031 As Decimal = dg("tb1_J0031") '任意継続・当月増減員（総数）
                    Dim pJ0032 As Decimal = dg("tb1_J0032") '任意継続・当月増減員（被扶養者）
                    Dim pJ0035 As Decimal = dg("tb1_J0035") '総合健診
                    Dim pJ0036 As Decimal = dg("tb1_J0036") '特定検診
                    Dim pJ0037 As Decimal = dg("tb1_J0037") '人間ドック
                    J2508 = Refer2("JISY08F42B", "J2508", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "")
                    J2509 = Refer2("JISY08F42B", "J2509", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "")
                    Dim pJ0051 As Decimal = dg("tb1_J0051") '特退・当月増減員（総数）
                    Dim pJ0052 As Decimal = dg("tb1_J0052") '特退・当月増減員（被扶養者）
                    Dim pJ0055 As Decimal = dg("tb1_J0055") '総合健診
                    Dim pJ0056 As Decimal = dg("tb1_J0056") '特定検診
                    Dim pJ0057 As Decimal = dg("tb1_J0057") '人間ドック
                    Dim pJ0071 As Decimal = dg("tb1_J0071") '突合者
                    Dim pJ0072 As Decimal = dg("tb1_J0072")
                    Dim pJ0075 As Decimal = dg("tb1_J0075") '総合健診
                    Dim pJ0076 As Decimal = dg("tb1_J0076") '特定検診
                    J3508 = Refer2("JISY08F42B", "J3508", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "")
                    J3509 = Refer2("JISY08F42B", "J3509", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "")
                    Dim pJ0091 As Decimal = dg("tb1_J0091") '前期高齢者
                    Dim pJ0092 As Decimal = dg("tb1_J0092")
                    Dim pJ0095 As Decimal = dg("tb1_J0095") '総合健診
                    Dim pJ0096 As Decimal = dg("tb1_J0096") '特定検診
                    J4508 = Refer2("JISY08F42B", "J4508", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "")
                    J4509 = Refer2("JISY08F42B", "J4509", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "")
                    Dim pJ0111 As Decimal = dg("tb1_J0111") '後期高齢者
                    Dim pJ0112 As Decimal = dg("tb1_J0112")
                    Dim pJ0115 As Decimal = dg("tb1_J0115") '保健事業
                    Dim pJ0116 As Decimal = dg("tb1_J0116") '健康づくり
                    Dim pJ0131 As Decimal = dg("tb1_J0131") '前期付加
                    Dim pJ0132 As Decimal = dg("tb1_J0132")
                    Dim pJ0135 As Decimal = dg("tb1_J0135") '総合健診
                    Dim pJ0136 As Decimal = dg("tb1_J0136") '特定検診
                    Dim pJ0141 As Decimal = dg("tb1_J0141") '後期付加
                    Dim pJ0142 As Decimal = dg("tb1_J0142")
                    Dim pJ0145 As Decimal = dg("tb1_J0145") '総合健診
                    Dim pJ0146 As Decimal = dg("tb1_J0146") '特定検診
                    Dim pJ0147 As Decimal = dg("tb1_J0147") '保健事業
                    Dim pJ0161 As Decimal = dg("tb1_J0161") '介護納付金
                    Dim pJ0162 As Decimal = dg("tb1_J0162")
                    Dim pJ0165 As Decimal = dg("tb1_J0165") '総合健診
                    Dim pJ0166 As Decimal = dg("tb1_J0166") '特定検診
                    Dim pJ0171 As Decimal = dg("tb1_J0171") '産前産後
                    Dim pJ0172 As Decimal = dg("tb1_J0172")
                    Dim pJ0175 As Decimal = dg("tb1_J0175") '総合健診
                    Dim pJ0176 As Decimal = dg("tb1_J0176") '特定検診
                    Dim pJ0177 As Decimal = dg("tb1_J0177") '介護健診

                    ' The rate is looked up once per row using that row's year, and it feeds
                    ' J0134K and J0164. pNENDO is a Date concatenated into the condition, so the
                    ' text sent depends on how the Date converts to a string.
                    Dim J0001 As Decimal = Refer2("基礎率", "率", "年度 = '" & pNENDO & "' And 区分コード = 09", "")

                    ' This local J0013 equals what is written to J0018, not the stored J0013,
                    ' which also subtracts pJ0012 and pJ0016. For example, with pJ0011=1000,
                    ' pJ0012=300, pJ0015=200 and pJ0016=50, the local value is 800 while the
                    ' stored J0013 is 450. The local value is the one summed into J0061.
                    Dim J0013 As Decimal = pJ0011 - pJ0015
                    Dim J0019 As Decimal = pJ0012 + pJ0017

                    Dim J0033 As Decimal = pJ0031 - pJ0035
                    ' J0033 times 8/10 is passed to cm.Round, formatted with no decimals, and the
                    ' resulting string is converted back to a number when pJ0037 is added. For
                    ' example, J0033=800 gives 640, and with pJ0037=30 the result is J0039=670.
                    Dim J0039 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(J0033 * 8 / 10, 0, 1)) + pJ0037

                    ' The third group follows the same pattern as J0033/J0039, using the J0051 to
                    ' J0057 figures.
                    Dim J0053 As Decimal = pJ0051 - pJ0055
                    Dim J0059 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(J0053 * 8 / 10, 0, 1)) + pJ0057

                    ' J0061 sums the three groups' net counts plus the JISY08F42B counts J1508 and
                    ' J2508. J0062 sums the matching amounts. For example, 800+10+500+5+200 gives
                    ' J0061=1515.
                    Dim J0061 As Decimal = J0013 + J1508 + J0033 + J2508 + J0053
                    Dim J0062 As Decimal = J0019 + J1509 + J0039 + J2509 + J0059

                    ' The J0071, J0091 and J0111 groups carry their second value through unchanged
                    ' (J0074, J0094, J0114), with no 8/10 factor, unlike J0039 and J0059.
                    Dim J0073 As Decimal = pJ0071 - pJ0075
                    Dim J0074 As Decimal = pJ0072
                    Dim J0093 As Decimal = pJ0091 - pJ0095
                    Dim J0094 As Decimal = pJ0092
                    Dim J0113 As Decimal = pJ0111 - pJ0115
                    Dim J0114 As Decimal = pJ0112
                    ' J0121 and J0122 are totals for these three groups plus the JISY08F42B values
                    ' J3508/J4508 and J3509/J4509.
                    Dim J0121 As Decimal = J0073 + J3508 + J0093 + J4508 + J0113
                    Dim J0122 As Decimal = J0074 + J3509 + J0094 + J4509 + J0114

                    Dim J0133 As Decimal = pJ0131 - pJ0135
                    ' J0135 is the sum of two separately rounded parts: 8/10 of J0133, and J0133
                    ' times the rate J0001. For example, J0133=500 and J0001=0.05 give 400 + 25,
                    ' so J0135=425.
                    Dim J0134 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(J0133 * 8 / 10, 0, 1))
                    Dim J0134K As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(J0133 * J0001, 0, 1))
                    Dim J0135 As Decimal = J0134 + J0134K
                    Dim J0143 As Decimal = pJ0141 - pJ0145
                    ' In the J0141 group the amount is pJ0142 plus pJ0147, with no factor applied.
                    Dim J0144 As Decimal = pJ0142 + pJ0147
                    Dim J0151 As Decimal = J0133 + J0143
                    Dim J0152 As Decimal = J0135 + J0144

                    Dim J0163 As Decimal = pJ0161 - pJ0165
                    ' Here the 0.8 and the rate are added first, and cm.Round is applied once to
                    ' the product. For example, J0163=500 and J0001=0.05 give 500 × 0.85 = 425.
                    Dim J0164 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(J0163 * (0.8 + J0001), 0, 1))
                    Dim J0173 As Decimal = pJ0171 - pJ0175
                    Dim J0174 As Decimal = pJ0172 + pJ0177
                    Dim J0181 As Decimal = J0163 + J0173
                    Dim J0182 As Decimal = J0164 + J0174
                    ' The grand totals combine the four section totals. J0191 holds counts and
                    ' J0192 holds amounts, and both feed the ratio written to J0193.
                    Dim J0191 As Decimal = J0061 + J0121 + J0151 + J0181
                    Dim J0192 As Decimal = J0062 + J0122 + J0152 + J0182


                    ' One UPDATE is built per row. Because & binds more loosely than + and -, each
                    ' arithmetic expression below is evaluated before being appended as text.
                    strsql = "UPDATE JISY0834 SET "
                    strsql &= " J0001 =  " & J0001
                    ' The stored J0013 also subtracts pJ0012 and pJ0016, so it differs from the
                    ' local J0013 used in J0061. The same split holds for J0033, J0053, J0073,
                    ' J0093, J0113, J0133, J0143, J0163 and J0173 against their local
                    ' counterparts.
                    strsql &= ",J0013 =  " & pJ0011 - pJ0012 - pJ0015 - pJ0016 '保険者
                    strsql &= ",J0018 =  " & pJ0011 - pJ0015 '保険者
                    strsql &= ",J0019 =  " & pJ0012 + pJ0017 '保険者
                    ' J0021 to J0027 are copied directly from JISY08F42B columns J1501 to J1506
                    ' and take no part in any total.
                    strsql &= ",J0021 =  " & Refer2("JISY08F42B", "J1501", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（総数）（月平均）
                    strsql &= ",J0022 =  " & Refer2("JISY08F42B", "J1502", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被保険者）（月平均）
                    strsql &= ",J0023 =  " & Refer2("JISY08F42B", "J1503", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被扶養者）（月平均）
                    strsql &= ",J0025 =  " & Refer2("JISY08F42B", "J1504", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（総数）（年度末）
                    strsql &= ",J0026 =  " & Refer2("JISY08F42B", "J1505", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被保険者）（年度末）
                    strsql &= ",J0027 =  " & Refer2("JISY08F42B", "J1506", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被扶養者）（年度末）
                    ' The held J1508/J1509 values are written here, so the stored figures match
                    ' those already summed into J0061/J0062.
                    strsql &= ",J0028 =  " & J1508 '日数調整テーブルから
                    strsql &= ",J0029 =  " & J1509 '日数調整テーブルから
                    strsql &= ",J0033 =  " & pJ0031 - pJ0032 - pJ0035 - pJ0036 '保険者
                    strsql &= ",J0038 =  " & pJ0031 - pJ0035 '保険者
                    strsql &= ",J0039 =  " & J0039
                    strsql &= ",J0041 =  " & Refer2("JISY08F42B", "J2501", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（総数）（月平均）
                    strsql &= ",J0042 =  " & Refer2("JISY08F42B", "J2502", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被保険者）（月平均）
                    strsql &= ",J0043 =  " & Refer2("JISY08F42B", "J2503", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被扶養者）（月平均）
                    strsql &= ",J0045 =  " & Refer2("JISY08F42B", "J2504", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（総数）（年度末）
                    strsql &= ",J0046 =  " & Refer2("JISY08F42B", "J2505", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被保険者）（年度末）
                    strsql &= ",J0047 =  " & Refer2("JISY08F42B", "J2506", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被扶養者）（年度末）
                    strsql &= ",J0048 =  " & J2508 '日数調整テーブルから
                    strsql &= ",J0049 =  " & J2509 '日数調整テーブルから
                    strsql &= ",J0053 =  " & pJ0051 - pJ0052 - pJ0055 - pJ0056 '保険者
                    strsql &= ",J0058 =  " & pJ0051 - pJ0055 '保険者
                    strsql &= ",J0059 =  " & J0059
                    ' This repeats the local J0061 formula, so the stored total equals the value
                    ' used in J0191.
                    strsql &= ",J0061 =  " & J0013 + J1508 + J0033 + J2508 + J0053 '集計
                    strsql &= ",J0062 =  " & J0019 + J1509 + J0039 + J2509 + J0059 '集計
                    strsql &= ",J0073 =  " & pJ0071 - pJ0072 - pJ0075 - pJ0076 '保険者
                    strsql &= ",J0078 =  " & pJ0071 - pJ0075 '保険者
                    strsql &= ",J0079 =  " & J0074
                    strsql &= ",J0081 =  " & Refer2("JISY08F42B", "J3501", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（総数）（月平均）
                    strsql &= ",J0082 =  " & Refer2("JISY08F42B", "J3502", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被保険者）（月平均）
                    strsql &= ",J0083 =  " & Refer2("JISY08F42B", "J3503", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被扶養者）（月平均）
                    strsql &= ",J0085 =  " & Refer2("JISY08F42B", "J3504", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（総数）（年度末）
                    strsql &= ",J0086 =  " & Refer2("JISY08F42B", "J3505", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被保険者）（年度末）
                    strsql &= ",J0088 =  " & J3508 '日数調整テーブルから
                    strsql &= ",J0089 =  " & J3509 '日数調整テーブルから
                    strsql &= ",J0093 =  " & pJ0091 - pJ0092 - pJ0095 - pJ0096 '保険者
                    strsql &= ",J0098 =  " & pJ0091 - pJ0095 '保険者
                    strsql &= ",J0099 =  " & J0094
                    strsql &= ",J0101 =  " & Refer2("JISY08F42B", "J4501", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（総数）（月平均）
                    strsql &= ",J0102 =  " & Refer2("JISY08F42B", "J4502", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被保険者）（月平均）
                    strsql &= ",J0103 =  " & Refer2("JISY08F42B", "J4503", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被扶養者）（月平均）
                    strsql &= ",J0105 =  " & Refer2("JISY08F42B", "J4504", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（総数）（年度末）
                    strsql &= ",J0106 =  " & Refer2("JISY08F42B", "J4505", "NENDO = '" & dg("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dg("tb1_TCD") & " And " & "HCD" & " = " & dg("tb1_HCD"), "") '加入者数（被保険者）（年度末）
                    strsql &= ",J0108 =  " & J4508 '日数調整テーブルから
                    strsql &= ",J0109 =  " & J4509 '日数調整テーブルから
                    strsql &= ",J0113 =  " & pJ0111 - pJ0112 - pJ0115 - pJ0116 '保険者
                    strsql &= ",J0118 =  " & pJ0111 - pJ0115 '保険者
                    strsql &= ",J0119 =  " & J0114
                    ' This is the same sum as the local J0121, built from the local J0073, J0093
                    ' and J0113 rather than the stored versions.
                    strsql &= ",J0121 =  " & J0073 + J3508 + J0093 + J4508 + J0113 '集計
                    strsql &= ",J0122 =  " & J0074 + J3509 + J0094 + J4509 + J0114 '集計
                    strsql &= ",J0133 =  " & pJ0131 - pJ0132 - pJ0135 - pJ0136 '保険者
                    strsql &= ",J0138 =  " & pJ0131 - pJ0135 '保険者
                    ' J0139 receives the combined 8/10 share and rate share computed as J0135, not
                    ' the raw pJ0135 read from the row.
                    strsql &= ",J0139 =  " & J0135
                    strsql &= ",J0143 =  " & pJ0141 - pJ0142 - pJ0145 - pJ0146 '保険者
                    strsql &= ",J0148 =  " & pJ0141 - pJ0145 '保険者
                    strsql &= ",J0149 =  " & J0144
                    strsql &= ",J0151 =  " & J0133 + J0143 '集計
                    strsql &= ",J0152 =  " & J0135 + J0144 '集計
                    strsql &= ",J0163 =  " & pJ0161 - pJ0162 - pJ0165 - pJ0166 '保険者
                    strsql &= ",J0168 =  " & pJ0161 - pJ0165 '保険者
                    ' J0169 receives the rate-inclusive amount J0164.
                    strsql &= ",J0169 =  " & J0164
                    strsql &= ",J0173 =  " & pJ0171 - pJ0172 - pJ0175 - pJ0176 '保険者
                    strsql &= ",J0178 =  " & pJ0171 - pJ0175 '保険者
                    strsql &= ",J0179 =  " & J0174
                    strsql &= ",J0181 =  " & J0163 + J0173 '集計
                    strsql &= ",J0182 =  " & J0164 + J0174 '集計
                    strsql &= ",J0191 =  " & J0061 + J0121 + J0151 + J0181 '集計
                    strsql &= ",J0192 =  " & J0062 + J0122 + J0152 + J0182 '集計
                    ' When J0191 is zero the ratio is written as 0, so there is no division by
                    ' zero. Otherwise J0192/J0191 is passed to cm.Round and formatted to eight
                    ' decimals. For example, 640/800 is written as 0.80000000.
                    strsql &= ",J0193 =  " & If(J0191 = 0, 0, String.Format("{0:###########0.00000000}", cm.Round(J0192 / J0191, 8, 0)))
                    ' PKSEQ ties the UPDATE to the row just read, so each statement changes
                    ' exactly the row whose values produced it.
                    strsql &= " where PKSEQ = " & dg("tb1_PKSEQ") & ";"

                    ' Each row's UPDATE is issued before the next row is read, so rows handled
                    ' before a failure have already been sent.
                    db.ExecuteSql(strsql)
                End While

            End If
            ' This is also reached when no rows matched, so True does not mean any row was
            ' changed.
            J07046更 = True


        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J07046更 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure; the Nothing check covers a
            ' failure inside ExecuteSql2 before dg was assigned.
            If dg IsNot Nothing Then dg.Dispose()
        End Try

    End Function
End Class
