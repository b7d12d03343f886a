' Recomputes the stored figures of JISY08K7 in one pass over a reader. The SELECT picks rows for
' the current year, prefecture, insurer choice and category. For each row, its J columns are
' converted to Decimal, companion figures for the same NENDO, TCD, HCD and KBN are fetched from
' JISY08KF732 through Refer2, and one base rate is fetched from 基礎率. These are combined into
' section results, four subtotals, grand totals and a ratio, then written back by one UPDATE keyed
' on PKSEQ. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the call; db runs the read
' and the writes, and cm does the rounding.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Recalculates the derived counts, amounts, subtotals and overall ratio of JISY08K7 for the
    ''' current year and prefecture, and writes them back row by row. gikbn1 selects one insurer (0)
    ''' or all SEL = 1 insurers (1). g区分 is the KBN to process. The method returns True whenever it
    ''' returns; failures are rethrown instead of returning False.
    ''' </summary>
    Public Function J070321更(ByVal gikbn1 As Integer, ByVal g区分 As String) As Boolean
        ' Declared outside Try and set to Nothing, so the Finally block can tell whether
        ' ExecuteSql2 returned a reader before something failed.
        Dim rd As OdbcDataReader = Nothing
        ' Starts False and becomes True only after the whole loop ends without an exception.
        Dim blnRet As Boolean = False
        ' Every column gets a tb1_ alias, and the reads below look values up by those aliases. A
        ' column added to the calculation must be selected here under the same alias, or the
        ' rd(...) lookup for it fails at run time.
        Dim strSql As String = "select "
        strSql &= " tb1.PKSEQ as tb1_PKSEQ"
        strSql &= ",tb1.NENDO as tb1_NENDO"
        strSql &= ",tb1.TUKI as tb1_TUKI"
        strSql &= ",tb1.TCD as tb1_TCD"
        strSql &= ",tb1.HCD as tb1_HCD"
        strSql &= ",tb1.DIV as tb1_DIV"
        strSql &= ",tb1.KBN as tb1_KBN"
        strSql &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSql &= ",tb1.J0001 as tb1_J0001"
        strSql &= ",tb1.J0011 as tb1_J0011"
        strSql &= ",tb1.J0012 as tb1_J0012"
        strSql &= ",tb1.J0013 as tb1_J0013"
        strSql &= ",tb1.J0015 as tb1_J0015"
        strSql &= ",tb1.J0016 as tb1_J0016"
        strSql &= ",tb1.J0017 as tb1_J0017"
        strSql &= ",tb1.J0018 as tb1_J0018"
        strSql &= ",tb1.J0019 as tb1_J0019"
        strSql &= ",tb1.J0021 as tb1_J0021"
        strSql &= ",tb1.J0022 as tb1_J0022"
        strSql &= ",tb1.J0023 as tb1_J0023"
        strSql &= ",tb1.J0025 as tb1_J0025"
        strSql &= ",tb1.J0026 as tb1_J0026"
        strSql &= ",tb1.J0027 as tb1_J0027"
        strSql &= ",tb1.J0028 as tb1_J0028"
        strSql &= ",tb1.J0029 as tb1_J0029"
        strSql &= ",tb1.J0031 as tb1_J0031"
        strSql &= ",tb1.J0032 as tb1_J0032"
        strSql &= ",tb1.J0033 as tb1_J0033"
        strSql &= ",tb1.J0035 as tb1_J0035"
        strSql &= ",tb1.J0036 as tb1_J0036"
        strSql &= ",tb1.J0037 as tb1_J0037"
        strSql &= ",tb1.J0038 as tb1_J0038"
        strSql &= ",tb1.J0039 as tb1_J0039"
        strSql &= ",tb1.J0041 as tb1_J0041"
        strSql &= ",tb1.J0042 as tb1_J0042"
        strSql &= ",tb1.J0043 as tb1_J0043"
        strSql &= ",tb1.J0045 as tb1_J0045"
        strSql &= ",tb1.J0046 as tb1_J0046"
        strSql &= ",tb1.J0047 as tb1_J0047"
        strSql &= ",tb1.J0048 as tb1_J0048"
        strSql &= ",tb1.J0049 as tb1_J0049"
        strSql &= ",tb1.J0051 as tb1_J0051"
        strSql &= ",tb1.J0052 as tb1_J0052"
        strSql &= ",tb1.J0053 as tb1_J0053"
        strSql &= ",tb1.J0055 as tb1_J0055"
        strSql &= ",tb1.J0056 as tb1_J0056"
        strSql &= ",tb1.J0057 as tb1_J0057"
        strSql &= ",tb1.J0058 as tb1_J0058"
        strSql &= ",tb1.J0059 as tb1_J0059"
        strSql &= ",tb1.J0061 as tb1_J0061"
        strSql &= ",tb1.J0062 as tb1_J0062"
        strSql &= ",tb1.J0063 as tb1_J0063"
        strSql &= ",tb1.J0071 as tb1_J0071"
        strSql &= ",tb1.J0072 as tb1_J0072"
        strSql &= ",tb1.J0073 as tb1_J0073"
        strSql &= ",tb1.J0075 as tb1_J0075"
        strSql &= ",tb1.J0076 as tb1_J0076"
        strSql &= ",tb1.J0078 as tb1_J0078"
        strSql &= ",tb1.J0079 as tb1_J0079"
        strSql &= ",tb1.J0081 as tb1_J0081"
        strSql &= ",tb1.J0082 as tb1_J0082"
        strSql &= ",tb1.J0083 as tb1_J0083"
        strSql &= ",tb1.J0085 as tb1_J0085"
        strSql &= ",tb1.J0086 as tb1_J0086"
        strSql &= ",tb1.J0088 as tb1_J0088"
        strSql &= ",tb1.J0089 as tb1_J0089"
        strSql &= ",tb1.J0091 as tb1_J0091"
        strSql &= ",tb1.J0092 as tb1_J0092"
        strSql &= ",tb1.J0093 as tb1_J0093"
        strSql &= ",tb1.J0095 as tb1_J0095"
        strSql &= ",tb1.J0096 as tb1_J0096"
        strSql &= ",tb1.J0098 as tb1_J0098"
        strSql &= ",tb1.J0099 as tb1_J0099"
        strSql &= ",tb1.J0101 as tb1_J0101"
        strSql &= ",tb1.J0102 as tb1_J0102"
        strSql &= ",tb1.J0103 as tb1_J0103"
        strSql &= ",tb1.J0105 as tb1_J0105"
        strSql &= ",tb1.J0106 as tb1_J0106"
        strSql &= ",tb1.J0108 as tb1_J0108"
        strSql &= ",tb1.J0109 as tb1_J0109"
        strSql &= ",tb1.J0111 as tb1_J0111"
        strSql &= ",tb1.J0112 as tb1_J0112"
        strSql &= ",tb1.J0113 as tb1_J0113"
        strSql &= ",tb1.J0115 as tb1_J0115"
        strSql &= ",tb1.J0116 as tb1_J0116"
        strSql &= ",tb1.J0118 as tb1_J0118"
        strSql &= ",tb1.J0119 as tb1_J0119"
        strSql &= ",tb1.J0121 as tb1_J0121"
        strSql &= ",tb1.J0122 as tb1_J0122"
        strSql &= ",tb1.J0123 as tb1_J0123"
        strSql &= ",tb1.J0131 as tb1_J0131"
        strSql &= ",tb1.J0132 as tb1_J0132"
        strSql &= ",tb1.J0133 as tb1_J0133"
        strSql &= ",tb1.J0135 as tb1_J0135"
        strSql &= ",tb1.J0136 as tb1_J0136"
        strSql &= ",tb1.J0137 as tb1_J0137"
        strSql &= ",tb1.J0138 as tb1_J0138"
        strSql &= ",tb1.J0139 as tb1_J0139"
        strSql &= ",tb1.J0141 as tb1_J0141"
        strSql &= ",tb1.J0142 as tb1_J0142"
        strSql &= ",tb1.J0143 as tb1_J0143"
        strSql &= ",tb1.J0145 as tb1_J0145"
        strSql &= ",tb1.J0146 as tb1_J0146"
        strSql &= ",tb1.J0147 as tb1_J0147"
        strSql &= ",tb1.J0148 as tb1_J0148"
        strSql &= ",tb1.J0149 as tb1_J0149"
        strSql &= ",tb1.J0151 as tb1_J0151"
        strSql &= ",tb1.J0152 as tb1_J0152"
        strSql &= ",tb1.J0161 as tb1_J0161"
        strSql &= ",tb1.J0162 as tb1_J0162"
        strSql &= ",tb1.J0163 as tb1_J0163"
        strSql &= ",tb1.J0165 as tb1_J0165"
        strSql &= ",tb1.J0166 as tb1_J0166"
        strSql &= ",tb1.J0167 as tb1_J0167"
        strSql &= ",tb1.J0168 as tb1_J0168"
        strSql &= ",tb1.J0169 as tb1_J0169"
        strSql &= ",tb1.J0171 as tb1_J0171"
        strSql &= ",tb1.J0172 as tb1_J0172"
        strSql &= ",tb1.J0173 as tb1_J0173"
        strSql &= ",tb1.J0175 as tb1_J0175"
        strSql &= ",tb1.J0176 as tb1_J0176"
        strSql &= ",tb1.J0177 as tb1_J0177"
        strSql &= ",tb1.J0178 as tb1_J0178"
        strSql &= ",tb1.J0179 as tb1_J0179"
        strSql &= ",tb1.J0181 as tb1_J0181"
        strSql &= ",tb1.J0182 as tb1_J0182"
        strSql &= ",tb1.J0191 as tb1_J0191"
        strSql &= ",tb1.J0192 as tb1_J0192"
        strSql &= ",tb1.J0193 as tb1_J0193"
        ' The tb1 alias is required because the correlated subquery on 保険者マスタ in the WHERE clause
        ' refers to tb1.TCD and tb1.HCD of the outer row. In mode 1, a row with no 保険者マスタ entry
        ' gets NULL from that subquery, so it does not match.
        strSql &= " from JISY08K7 as tb1"
        ' The insurer filter is chosen inside SQL by comparing the literal gikbn1. With 0, only
        ' the current insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is read. With 1, every insurer whose 保険者マスタ row has SEL
        ' = 1 is read. Any other value matches no row, so nothing is updated and the method still
        ' returns True. Either way only HCD 300 to 887 in the current prefecture and year qualify.
        ' Quotes in g区分 are doubled so the value stays one string literal.
        strSql = strSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))  and  tb1.HCD between 300 and 887  and  tb1.KBN = '" & Replace(g区分, "'", "''") & "'"
        Try
            Dim strUpd As String
            ' ExecuteSql2 returns the reader that drives the loop. It is read forward once, one
            ' row per pass.
            rd = db.ExecuteSql2(strSql)
            ' With no matching rows, nothing is written and the method still reports success.
            If rd.HasRows Then
                ' Each pass reads, computes and writes one JISY08K7 row before advancing. No row's
                ' result depends on figures computed for another row.
                While rd.Read()
                    ' NENDO must convert to Date, because the base-rate lookup concatenates this
                    ' Date, not the raw column.
                    Dim nendo As Date = CDate(rd("tb1_NENDO"))
                    ' Quotes are doubled because kbn is embedded again in every Refer2 filter
                    ' below.
                    Dim kbn As String = Replace(CStr(rd("tb1_KBN")), "'", "''")
                    ' CDec throws on a DBNull column, so one record with a null figure aborts the
                    ' whole run at that row.
                    Dim j0011 As Decimal = CDec(rd("tb1_J0011"))
                    ' These are the first section's stored figures. J0012 feeds both the J0013
                    ' difference and the n0019 amount, while J0016 feeds only J0013.
                    Dim j0012 As Decimal = CDec(rd("tb1_J0012"))
                    Dim j0015 As Decimal = CDec(rd("tb1_J0015"))
                    Dim j0016 As Decimal = CDec(rd("tb1_J0016"))
                    Dim j0017 As Decimal = CDec(rd("tb1_J0017"))
                    ' J1508, J1509 and the other six J?508/J?509 values come from the JISY08KF732
                    ' row with the same four keys, each through its own Refer2 call. Together with
                    ' the twenty-two figures copied in the UPDATE, that makes thirty lookups per
                    ' row, plus one for the base rate.
                    Dim j1508 As Decimal = Refer2("JISY08KF732", "J1508", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    Dim j1509 As Decimal = Refer2("JISY08KF732", "J1509", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    ' This is the J0031 section. J0032 and J0036 enter only the J0033 difference,
                    ' and J0037 is added, unscaled, to the scaled excess in n0039.
                    Dim j0031 As Decimal = CDec(rd("tb1_J0031"))
                    Dim j0032 As Decimal = CDec(rd("tb1_J0032"))
                    Dim j0035 As Decimal = CDec(rd("tb1_J0035"))
                    Dim j0036 As Decimal = CDec(rd("tb1_J0036"))
                    Dim j0037 As Decimal = CDec(rd("tb1_J0037"))
                    Dim j2508 As Decimal = Refer2("JISY08KF732", "J2508", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    Dim j2509 As Decimal = Refer2("JISY08KF732", "J2509", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    ' The J0051 section is handled exactly like the J0031 section, with n0059
                    ' built from its excess and J0057.
                    Dim j0051 As Decimal = CDec(rd("tb1_J0051"))
                    Dim j0052 As Decimal = CDec(rd("tb1_J0052"))
                    Dim j0055 As Decimal = CDec(rd("tb1_J0055"))
                    Dim j0056 As Decimal = CDec(rd("tb1_J0056"))
                    Dim j0057 As Decimal = CDec(rd("tb1_J0057"))
                    ' The J0071, J0091 and J0111 sections read four figures each and have no
                    ' seventh column in the calculation.
                    Dim j0071 As Decimal = CDec(rd("tb1_J0071"))
                    Dim j0072 As Decimal = CDec(rd("tb1_J0072"))
                    Dim j0075 As Decimal = CDec(rd("tb1_J0075"))
                    Dim j0076 As Decimal = CDec(rd("tb1_J0076"))
                    Dim j3508 As Decimal = Refer2("JISY08KF732", "J3508", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    Dim j3509 As Decimal = Refer2("JISY08KF732", "J3509", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    Dim j0091 As Decimal = CDec(rd("tb1_J0091"))
                    Dim j0092 As Decimal = CDec(rd("tb1_J0092"))
                    Dim j0095 As Decimal = CDec(rd("tb1_J0095"))
                    Dim j0096 As Decimal = CDec(rd("tb1_J0096"))
                    Dim j4508 As Decimal = Refer2("JISY08KF732", "J4508", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    Dim j4509 As Decimal = Refer2("JISY08KF732", "J4509", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    Dim j0111 As Decimal = CDec(rd("tb1_J0111"))
                    Dim j0112 As Decimal = CDec(rd("tb1_J0112"))
                    Dim j0115 As Decimal = CDec(rd("tb1_J0115"))
                    Dim j0116 As Decimal = CDec(rd("tb1_J0116"))
                    ' In this pair only the J0141 section reads a seventh figure, J0147, which is
                    ' added into n0149. The J0131 section's amount comes from the base rate
                    ' instead.
                    Dim j0131 As Decimal = CDec(rd("tb1_J0131"))
                    Dim j0132 As Decimal = CDec(rd("tb1_J0132"))
                    Dim j0135 As Decimal = CDec(rd("tb1_J0135"))
                    Dim j0136 As Decimal = CDec(rd("tb1_J0136"))
                    Dim j0141 As Decimal = CDec(rd("tb1_J0141"))
                    Dim j0142 As Decimal = CDec(rd("tb1_J0142"))
                    Dim j0145 As Decimal = CDec(rd("tb1_J0145"))
                    Dim j0146 As Decimal = CDec(rd("tb1_J0146"))
                    Dim j0147 As Decimal = CDec(rd("tb1_J0147"))
                    ' The J0161 and J0171 pair mirrors the J0131 and J0141 pair. The first gets a
                    ' rate-based amount, and the second adds its seventh figure, J0177.
                    Dim j0161 As Decimal = CDec(rd("tb1_J0161"))
                    Dim j0162 As Decimal = CDec(rd("tb1_J0162"))
                    Dim j0165 As Decimal = CDec(rd("tb1_J0165"))
                    Dim j0166 As Decimal = CDec(rd("tb1_J0166"))
                    Dim j0171 As Decimal = CDec(rd("tb1_J0171"))
                    Dim j0172 As Decimal = CDec(rd("tb1_J0172"))
                    Dim j0175 As Decimal = CDec(rd("tb1_J0175"))
                    Dim j0176 As Decimal = CDec(rd("tb1_J0176"))
                    Dim j0177 As Decimal = CDec(rd("tb1_J0177"))
                    ' Rounds to 8 places, and the same rounding is used for J0193. NENDO is fixed
                    ' to gﾈﾝﾄﾞ by the WHERE clause, so every row gets the same rate from 区分コード 13.
                    ' The rate is also stored in J0001 so the written totals can be traced to it.
                    Dim kisoRitsu As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & nendo & "' And 区分コード = 13", ""), 8, 0)
                    ' Each nXX8 is the section's first column minus its fifth. Its nXX9 partner is
                    ' the matching amount.
                    Dim n0018 As Decimal = j0011 - j0015
                    ' n0019 adds J0017 to J0012 with no 8/10 scaling, unlike n0039 and n0059. For
                    ' example, j0012 = 30 and j0017 = 4 give 34.
                    Dim n0019 As Decimal = j0012 + j0017
                    Dim n0038 As Decimal = j0031 - j0035
                    ' Only the excess is scaled by 8/10 and rounded to whole units, then J0037 is
                    ' added unscaled. For example, n0038 = 125 gives 100 + j0037.
                    Dim n0039 As Decimal = cm.Round(n0038 * 8 / 10, 0, 1) + j0037
                    ' This applies the n0038/n0039 rule to the J0051 section, so the rounding of
                    ' the excess behaves the same in both sections.
                    Dim n0058 As Decimal = j0051 - j0055
                    Dim n0059 As Decimal = cm.Round(n0058 * 8 / 10, 0, 1) + j0057
                    ' The first subtotal adds the three section counts and the JISY08KF732 counts
                    ' J1508 and J2508 in column order. n0062 does the same with the amounts. For
                    ' example, 40 + 5 + 125 + 3 + 10 gives n0061 = 183.
                    Dim n0061 As Decimal = n0018 + j1508 + n0038 + j2508 + n0058
                    Dim n0062 As Decimal = n0019 + j1509 + n0039 + j2509 + n0059
                    Dim n0078 As Decimal = j0071 - j0075
                    ' In the J0071, J0091 and J0111 sections, the amount is just the second stored
                    ' column. There is no scaling and no added seventh figure.
                    Dim n0079 As Decimal = j0072
                    Dim n0098 As Decimal = j0091 - j0095
                    Dim n0099 As Decimal = j0092
                    Dim n0118 As Decimal = j0111 - j0115
                    Dim n0119 As Decimal = j0112
                    ' The second subtotal repeats the first's pattern, with J3508 and J4508 placed
                    ' between the three section counts. For example, 12 + 1 + 7 + 2 + 3 gives 25.
                    Dim n0121 As Decimal = n0078 + j3508 + n0098 + j4508 + n0118
                    Dim n0122 As Decimal = n0079 + j3509 + n0099 + j4509 + n0119
                    Dim n0138 As Decimal = j0131 - j0135
                    ' The J0131 amount adds two separately rounded parts: 8/10 of the count, and
                    ' the count times the base rate. With n0138 = 50 and kisoRitsu = 0.2, the
                    ' parts are 40 and 10, so n0139 = 50.
                    Dim n0139 As Decimal = cm.Round(n0138 * 8 / 10, 0, 1) + cm.Round(n0138 * kisoRitsu, 0, 1)
                    Dim n0148 As Decimal = j0141 - j0145
                    Dim n0149 As Decimal = j0142 + j0147
                    ' The third and fourth subtotals are plain sums of their two sections. No
                    ' JISY08KF732 figures enter them, unlike n0061 and n0121.
                    Dim n0151 As Decimal = n0138 + n0148
                    Dim n0152 As Decimal = n0139 + n0149
                    Dim n0168 As Decimal = j0161 - j0165
                    ' Here the count is multiplied by 0.8 plus the rate and rounded once, rather
                    ' than as two separately rounded parts as in n0139. 0.8 is a Double literal,
                    ' so the sum and product are Double values when they reach cm.Round. With
                    ' n0168 = 50 and kisoRitsu = 0.2, the product is 50.
                    Dim n0169 As Decimal = cm.Round(n0168 * (0.8 + kisoRitsu), 0, 1)
                    Dim n0178 As Decimal = j0171 - j0175
                    Dim n0179 As Decimal = j0172 + j0177
                    Dim n0181 As Decimal = n0168 + n0178
                    ' n0182 combines the rate-based J0161 amount with the J0171 amount that
                    ' includes J0177, in the same way n0152 combines its pair.
                    Dim n0182 As Decimal = n0169 + n0179
                    ' The grand totals are the sum of the four subtotals. J0193 is derived from
                    ' these two.
                    Dim n0191 As Decimal = n0061 + n0121 + n0151 + n0181
                    Dim n0192 As Decimal = n0062 + n0122 + n0152 + n0182
                    ' strUpd is reassigned, not appended to, at the start of each pass, so no SET
                    ' text carries over from the previous row.
                    strUpd = "UPDATE JISY08K7 SET "
                    strUpd = strUpd & " J0001 =  " & kisoRitsu
                    ' J0013 is the first column less the second, fifth and sixth; for example, 100
                    ' - 30 - 8 - 2 = 60. J0033, J0053, J0073, J0093, J0113, J0133, J0143, J0163
                    ' and J0173 follow the same pattern within their own sections.
                    strUpd = strUpd & ",J0013 =  " & (j0011 - j0012 - j0015 - j0016)
                    strUpd = strUpd & ",J0018 =  " & n0018
                    strUpd = strUpd & ",J0019 =  " & n0019
                    ' J0021, J0022, J0023, J0025, J0026 and J0027 are copied from J1501 to J1506
                    ' of the matching JISY08KF732 row, skipping J0024. These values are looked up
                    ' again here and are not used in any local sum.
                    strUpd = strUpd & ",J0021 =  " & Refer2("JISY08KF732", "J1501", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0022 =  " & Refer2("JISY08KF732", "J1502", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0023 =  " & Refer2("JISY08KF732", "J1503", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0025 =  " & Refer2("JISY08KF732", "J1504", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0026 =  " & Refer2("JISY08KF732", "J1505", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0027 =  " & Refer2("JISY08KF732", "J1506", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    ' J0028 and J0029 store the same J1508 and J1509 values that went into n0061
                    ' and n0062, so the written section rows add up to the written subtotal.
                    strUpd = strUpd & ",J0028 =  " & j1508
                    strUpd = strUpd & ",J0029 =  " & j1509
                    strUpd = strUpd & ",J0033 =  " & (j0031 - j0032 - j0035 - j0036)
                    strUpd = strUpd & ",J0038 =  " & n0038
                    strUpd = strUpd & ",J0039 =  " & n0039
                    ' J0041 to J0047 copy J2501 to J2506 in the same six-column layout as J0021 to
                    ' J0027, again skipping the fourth column.
                    strUpd = strUpd & ",J0041 =  " & Refer2("JISY08KF732", "J2501", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0042 =  " & Refer2("JISY08KF732", "J2502", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0043 =  " & Refer2("JISY08KF732", "J2503", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0045 =  " & Refer2("JISY08KF732", "J2504", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0046 =  " & Refer2("JISY08KF732", "J2505", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0047 =  " & Refer2("JISY08KF732", "J2506", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0048 =  " & j2508
                    strUpd = strUpd & ",J0049 =  " & j2509
                    strUpd = strUpd & ",J0053 =  " & (j0051 - j0052 - j0055 - j0056)
                    strUpd = strUpd & ",J0058 =  " & n0058
                    strUpd = strUpd & ",J0059 =  " & n0059
                    ' J0061 and J0062 close the first group of three sections. J0121 and J0122
                    ' close the second group the same way, from the J0071, J0091 and J0111
                    ' sections.
                    strUpd = strUpd & ",J0061 =  " & n0061
                    strUpd = strUpd & ",J0062 =  " & n0062
                    ' J0063 and J0123 are always reset to 0 on every update.
                    strUpd = strUpd & ",J0063 =  " & 0
                    strUpd = strUpd & ",J0073 =  " & (j0071 - j0072 - j0075 - j0076)
                    strUpd = strUpd & ",J0078 =  " & n0078
                    strUpd = strUpd & ",J0079 =  " & n0079
                    ' The J0071 and J0091 sections copy only five figures each, J3501 to J3505 and
                    ' J4501 to J4505, into their section's columns 1, 2, 3, 5 and 6.
                    strUpd = strUpd & ",J0081 =  " & Refer2("JISY08KF732", "J3501", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0082 =  " & Refer2("JISY08KF732", "J3502", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0083 =  " & Refer2("JISY08KF732", "J3503", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0085 =  " & Refer2("JISY08KF732", "J3504", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0086 =  " & Refer2("JISY08KF732", "J3505", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0088 =  " & j3508
                    strUpd = strUpd & ",J0089 =  " & j3509
                    strUpd = strUpd & ",J0093 =  " & (j0091 - j0092 - j0095 - j0096)
                    strUpd = strUpd & ",J0098 =  " & n0098
                    strUpd = strUpd & ",J0099 =  " & n0099
                    strUpd = strUpd & ",J0101 =  " & Refer2("JISY08KF732", "J4501", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0102 =  " & Refer2("JISY08KF732", "J4502", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0103 =  " & Refer2("JISY08KF732", "J4503", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0105 =  " & Refer2("JISY08KF732", "J4504", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0106 =  " & Refer2("JISY08KF732", "J4505", "NENDO = '" & rd("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd("tb1_TCD") & " And " & "HCD" & " = " & rd("tb1_HCD") & " And " & "KBN" & " = '" & kbn & "'", "")
                    strUpd = strUpd & ",J0108 =  " & j4508
                    strUpd = strUpd & ",J0109 =  " & j4509
                    ' The J0111 section has no JISY08KF732 figures of its own. It only writes its
                    ' difference, count and amount before the second subtotal.
                    strUpd = strUpd & ",J0113 =  " & (j0111 - j0112 - j0115 - j0116)
                    strUpd = strUpd & ",J0118 =  " & n0118
                    strUpd = strUpd & ",J0119 =  " & n0119
                    strUpd = strUpd & ",J0121 =  " & n0121
                    strUpd = strUpd & ",J0122 =  " & n0122
                    strUpd = strUpd & ",J0123 =  " & 0
                    strUpd = strUpd & ",J0133 =  " & (j0131 - j0132 - j0135 - j0136)
                    strUpd = strUpd & ",J0138 =  " & n0138
                    ' This stores the two-part rounded amount from n0139. Rounding it again from
                    ' the stored count would not always give the same value.
                    strUpd = strUpd & ",J0139 =  " & n0139
                    strUpd = strUpd & ",J0143 =  " & (j0141 - j0142 - j0145 - j0146)
                    strUpd = strUpd & ",J0148 =  " & n0148
                    strUpd = strUpd & ",J0149 =  " & n0149
                    ' J0151 and J0152 are written from the locals, so they always match the
                    ' J0138/J0148 and J0139/J0149 values written in the same statement.
                    strUpd = strUpd & ",J0151 =  " & n0151
                    strUpd = strUpd & ",J0152 =  " & n0152
                    strUpd = strUpd & ",J0163 =  " & (j0161 - j0162 - j0165 - j0166)
                    strUpd = strUpd & ",J0168 =  " & n0168
                    strUpd = strUpd & ",J0169 =  " & n0169
                    strUpd = strUpd & ",J0173 =  " & (j0171 - j0172 - j0175 - j0176)
                    strUpd = strUpd & ",J0178 =  " & n0178
                    strUpd = strUpd & ",J0179 =  " & n0179
                    strUpd = strUpd & ",J0181 =  " & n0181
                    strUpd = strUpd & ",J0182 =  " & n0182
                    ' J0191 and J0192 are written from the locals n0191 and n0192, which also feed
                    ' J0193. The order of the SET items therefore does not affect the ratio.
                    strUpd = strUpd & ",J0191 =  " & n0191
                    strUpd = strUpd & ",J0192 =  " & n0192
                    ' The ratio is 0 when the grand count is zero, to avoid dividing by zero. For
                    ' example, n0192 = 300 and n0191 = 400 give 0.75000000.
                    strUpd = strUpd & ",J0193 =  " & If(n0191 = 0, 0D, cm.Round(n0192 / n0191, 8, 0))
                    ' Each row is written separately by PKSEQ while the reader is still open. This
                    ' method opens no transaction, so rows already written stay written if a later
                    ' row throws.
                    strUpd += " where PKSEQ = " & rd("tb1_PKSEQ") & ";"
                    ' Each statement is sent on its own through db.ExecuteSql. A failure here goes
                    ' to Catch with the current g区分 and stops the loop at this row.
                    db.ExecuteSql(strUpd)
                End While
            End If
            ' This is reached only after every selected row has been read and updated. Any
            ' exception skips it, because Catch rethrows.
            blnRet = True
        Catch ex As Exception
            ' Prefixes the method name and g区分 so a failure in a batch shows which category
            ' failed. The inner exception is kept.
            Throw New Exception("J070321更(" & g区分 & ") " & ex.Message, ex)
        Finally
            ' The reader is released on both the success and exception paths.
            If rd IsNot Nothing Then
                rd.Dispose()
            End If
        End Try
        Return blnRet
    End Function

End Class
