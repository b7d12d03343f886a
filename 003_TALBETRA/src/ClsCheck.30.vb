' Runs one batch of consistency checks for a single report form and appends the results to the
' shared HJERRW array. One SQL query joins the report table tb1 with eight supporting tables on
' year, prefecture and insurer. Each returned row becomes one new HJERRW column. For each row, the
' joined values are first copied into the text buffer ws and turned into expected totals, ratios
' and differences. Then, for every check, the code, reported value, expected value and mark are
' written. The filter values come from the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' OUTCNT counts the columns, and the reader obtained from dbj is released on both the normal and
' the failing path.
Imports System.Data.Odbc

Partial Public Class ClsCheck

    ''' <summary>
    ''' Checks one form for the selected year and prefecture. g選択 is 0 for the single insurer in
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and 1 for every insurer flagged in the insurer master. Each returned report row
    ''' adds one column to HJERRW, holding a header and up to 80 check results. Failures surface
    ''' only as exceptions.
    ''' </summary>
    Public Function J07011CHK(ByVal g選択 As Integer) As Boolean

        ' Starting at Nothing lets the Finally block tell whether a reader was ever obtained, for
        ' example when ExecuteSql2 itself throws before the assignment.
        Dim dbReader As OdbcDataReader = Nothing
        ' The query text is built by appending fragments. Each fragment starts with a comma or a
        ' space, so the pieces join into one valid statement without any separator being added
        ' between them.
        Dim strSQL As String = ""

        'SQL文の作成
        strSQL = "SELECT "
        ' Every tb1 column gets a tb1_ prefix. This matters because tb1 and tb2 both have a J0151
        ' column, and only the aliases keep tb1_J0151 (a term of the EJ71149 total) apart from
        ' tb2_J0151 (the expected value of EJ71101).
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TUKI As tb1_TUKI"
        ' TCD and HCD are copied into rows 2 and 3 of the result column. HCD also decides which
        ' member of each EJ71159 to EJ71166 pair receives a code.
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        ' J0001 is the only figure shown with eight decimals. It is compared with tb2.J0151 in
        ' EJ71101.
        strSQL += ", tb1.J0001 As tb1_J0001"
        ' The groups J001x to J005x and J013x, J014x, J016x and J017x share one pattern. The
        ' column ending in 1 is a ratio denominator, the one ending in 2 its numerator, the one
        ' ending in 3 gets a sign check, and the one ending in 7 must not exceed the one ending in
        ' 1. Here J0012 / J0011 is the EJ71167 ratio, and J0011 >= J0017 is EJ71125.
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0017 As tb1_J0017"
        ' The J002x columns do double duty. J0021 to J0029 are each compared with a tb2 + tb9
        ' total in EJ71102 to EJ71110. J0021, J0022, J0023 and J0027 also feed the ratio, sign and
        ' minimum checks of their group.
        strSQL += ", tb1.J0021 As tb1_J0021"
        strSQL += ", tb1.J0022 As tb1_J0022"
        strSQL += ", tb1.J0023 As tb1_J0023"
        strSQL += ", tb1.J0024 As tb1_J0024"
        strSQL += ", tb1.J0025 As tb1_J0025"
        strSQL += ", tb1.J0026 As tb1_J0026"
        strSQL += ", tb1.J0027 As tb1_J0027"
        strSQL += ", tb1.J0028 As tb1_J0028"
        strSQL += ", tb1.J0029 As tb1_J0029"
        ' No J003x column is compared with a tb2 total. The group feeds only the EJ71169 ratio,
        ' the EJ71122 sign check and the EJ71127 minimum check, plus J0032 as one term of the
        ' EJ71159/60 sum.
        strSQL += ", tb1.J0031 As tb1_J0031"
        strSQL += ", tb1.J0032 As tb1_J0032"
        strSQL += ", tb1.J0033 As tb1_J0033"
        strSQL += ", tb1.J0037 As tb1_J0037"
        ' J0041 to J0049 are compared with the tb2 + tb9 totals of EJ71111 to EJ71119. J0041 is
        ' also the denominator of the EJ71170 ratio and the larger side of EJ71128.
        strSQL += ", tb1.J0041 As tb1_J0041"
        strSQL += ", tb1.J0042 As tb1_J0042"
        strSQL += ", tb1.J0043 As tb1_J0043"
        strSQL += ", tb1.J0044 As tb1_J0044"
        strSQL += ", tb1.J0045 As tb1_J0045"
        strSQL += ", tb1.J0046 As tb1_J0046"
        strSQL += ", tb1.J0047 As tb1_J0047"
        strSQL += ", tb1.J0048 As tb1_J0048"
        strSQL += ", tb1.J0049 As tb1_J0049"
        ' The J005x group has no tb2 comparison. J0052 / J0051 is the EJ71171 ratio, J0053 has a
        ' sign check, and J0051 must be at least J0057.
        strSQL += ", tb1.J0051 As tb1_J0051"
        strSQL += ", tb1.J0052 As tb1_J0052"
        strSQL += ", tb1.J0053 As tb1_J0053"
        strSQL += ", tb1.J0057 As tb1_J0057"
        ' J0061 and J0062 appear only as terms of the EJ71149 and EJ71150 totals.
        strSQL += ", tb1.J0061 As tb1_J0061"
        strSQL += ", tb1.J0062 As tb1_J0062"
        ' J0071 and J0072 drive the strict EJ71144 check. J0072 is also a term of the EJ71163/64
        ' sum.
        strSQL += ", tb1.J0071 As tb1_J0071"
        strSQL += ", tb1.J0072 As tb1_J0072"
        ' J0081 to J0089, without J0084 and J0087, are compared with the tb2 + tb9 totals of
        ' EJ71130 to EJ71136. J0081 and J0082 also meet in EJ71145, and J0082 is part of the
        ' EJ71163/64 sum.
        strSQL += ", tb1.J0081 As tb1_J0081"
        strSQL += ", tb1.J0082 As tb1_J0082"
        strSQL += ", tb1.J0083 As tb1_J0083"
        strSQL += ", tb1.J0085 As tb1_J0085"
        strSQL += ", tb1.J0086 As tb1_J0086"
        strSQL += ", tb1.J0088 As tb1_J0088"
        strSQL += ", tb1.J0089 As tb1_J0089"
        ' J0091 and J0092 have no tb2 comparison. The strict EJ71146 check and, for J0092, the
        ' EJ71163/64 sum are their only uses.
        strSQL += ", tb1.J0091 As tb1_J0091"
        strSQL += ", tb1.J0092 As tb1_J0092"
        ' J0101 to J0109, without J0104 and J0107, continue the tb2 comparisons as EJ71137 to
        ' EJ71143. J0101 and J0102 also meet in EJ71147.
        strSQL += ", tb1.J0101 As tb1_J0101"
        strSQL += ", tb1.J0102 As tb1_J0102"
        strSQL += ", tb1.J0103 As tb1_J0103"
        strSQL += ", tb1.J0105 As tb1_J0105"
        strSQL += ", tb1.J0106 As tb1_J0106"
        strSQL += ", tb1.J0108 As tb1_J0108"
        strSQL += ", tb1.J0109 As tb1_J0109"
        ' J0111 and J0112 form the strict EJ71148 check. J0112 is also summed for EJ71163/64.
        strSQL += ", tb1.J0111 As tb1_J0111"
        strSQL += ", tb1.J0112 As tb1_J0112"
        ' J0121 and J0122 are used only as terms of the EJ71149 and EJ71150 totals.
        strSQL += ", tb1.J0121 As tb1_J0121"
        strSQL += ", tb1.J0122 As tb1_J0122"
        ' J013x, J014x, J016x and J017x repeat the ratio, sign and minimum pattern as EJ71177 to
        ' EJ71180, EJ71151 to EJ71154 and EJ71155 to EJ71158. J0132 and J0142 make up the
        ' EJ71165/66 sum, and J0162 and J0172 join the EJ71159/60 sum.
        strSQL += ", tb1.J0131 As tb1_J0131"
        strSQL += ", tb1.J0132 As tb1_J0132"
        strSQL += ", tb1.J0133 As tb1_J0133"
        strSQL += ", tb1.J0137 As tb1_J0137"
        strSQL += ", tb1.J0141 As tb1_J0141"
        strSQL += ", tb1.J0142 As tb1_J0142"
        strSQL += ", tb1.J0143 As tb1_J0143"
        strSQL += ", tb1.J0147 As tb1_J0147"
        ' tb1.J0151 and J0152, like J0181 and J0182 further down, serve only as terms of the
        ' EJ71149 and EJ71150 totals.
        strSQL += ", tb1.J0151 As tb1_J0151"
        strSQL += ", tb1.J0152 As tb1_J0152"
        strSQL += ", tb1.J0161 As tb1_J0161"
        strSQL += ", tb1.J0162 As tb1_J0162"
        strSQL += ", tb1.J0163 As tb1_J0163"
        strSQL += ", tb1.J0167 As tb1_J0167"
        strSQL += ", tb1.J0171 As tb1_J0171"
        strSQL += ", tb1.J0172 As tb1_J0172"
        strSQL += ", tb1.J0173 As tb1_J0173"
        strSQL += ", tb1.J0177 As tb1_J0177"
        strSQL += ", tb1.J0181 As tb1_J0181"
        strSQL += ", tb1.J0182 As tb1_J0182"
        ' J0191 and J0192 are the reported totals that EJ71149 and EJ71150 compare with their
        ' four-term sums.
        strSQL += ", tb1.J0191 As tb1_J0191"
        strSQL += ", tb1.J0192 As tb1_J0192"

        ' Every alias here must equal the name passed to dbReader(...) below, because values are
        ' looked up by name, not by position. A renamed alias fails at run time, not at compile
        ' time.
        strSQL += ", tb2.J0151 As tb2_J0151"
        ' tb2 supplies 32 columns in four blocks: nine J1xxx, nine J2xxx, seven J3xxx and seven
        ' J4xxx. They fill ws(1) to ws(32) in this order. The first 18 become the expected values
        ' of EJ71102 to EJ71119, and the last 14 those of EJ71130 to EJ71143.
        strSQL += ", tb2.J1501 As tb2_J1501"
        strSQL += ", tb2.J1502 As tb2_J1502"
        strSQL += ", tb2.J1503 As tb2_J1503"
        strSQL += ", tb2.J1311 As tb2_J1311"
        strSQL += ", tb2.J1504 As tb2_J1504"
        strSQL += ", tb2.J1505 As tb2_J1505"
        strSQL += ", tb2.J1506 As tb2_J1506"
        strSQL += ", tb2.J1508 As tb2_J1508"
        strSQL += ", tb2.J1509 As tb2_J1509"
        strSQL += ", tb2.J2501 As tb2_J2501"
        strSQL += ", tb2.J2502 As tb2_J2502"
        strSQL += ", tb2.J2503 As tb2_J2503"
        strSQL += ", tb2.J2311 As tb2_J2311"
        strSQL += ", tb2.J2504 As tb2_J2504"
        strSQL += ", tb2.J2505 As tb2_J2505"
        strSQL += ", tb2.J2506 As tb2_J2506"
        strSQL += ", tb2.J2508 As tb2_J2508"
        strSQL += ", tb2.J2509 As tb2_J2509"
        ' The J3 and J4 blocks have no x311 or x506 column, unlike the first two blocks. Block
        ' offsets therefore shrink from nine to seven: J3501 lands in ws(19) and J4501 in ws(26).
        strSQL += ", tb2.J3501 As tb2_J3501"
        strSQL += ", tb2.J3502 As tb2_J3502"
        strSQL += ", tb2.J3503 As tb2_J3503"
        strSQL += ", tb2.J3504 As tb2_J3504"
        strSQL += ", tb2.J3505 As tb2_J3505"
        strSQL += ", tb2.J3508 As tb2_J3508"
        strSQL += ", tb2.J3509 As tb2_J3509"
        strSQL += ", tb2.J4501 As tb2_J4501"
        strSQL += ", tb2.J4502 As tb2_J4502"
        strSQL += ", tb2.J4503 As tb2_J4503"
        strSQL += ", tb2.J4504 As tb2_J4504"
        strSQL += ", tb2.J4505 As tb2_J4505"
        strSQL += ", tb2.J4508 As tb2_J4508"
        strSQL += ", tb2.J4509 As tb2_J4509"

        ' These derived columns are computed in SQL. A NULL in any operand, for example when the
        ' joined table has no row for this key, makes the whole expression NULL. The loop then
        ' reads that NULL as 0, not as a partial sum.
        strSQL += ", (tb3.J1012-tb3.J1022)-(tb3.J2012-tb3.J2022)-(tb3.J3012-tb3.J3022)-(tb3.J4012-tb3.J4022) As tb3_J1012W"
        ' The expression on the line before lands in ws(33) and becomes Q0001. Example: J1012 =
        ' 900, J1022 = 100, J2012 = 200, J2022 = 50 and zero J3 and J4 terms give 800 − 150 = 650.
        ' This second expression lands in ws(43) and becomes Q0003.
        strSQL += ", (tb3.J1022+tb3.J1032)-(tb3.J2022+tb3.J2032)-(tb3.J3022+tb3.J3032)-(tb3.J4022+tb3.J4032) As tb3_J1022W"
        ' This third tb3 value lands in ws(48) and becomes Q0004, the expected side of EJ71165 and
        ' EJ71166.
        strSQL += ", (tb3.J1062+tb3.J1082)-(tb3.J2062+tb3.J2082)-(tb3.J3062+tb3.J3082)-(tb3.J4062+tb3.J4082) As tb3_J1062W"
        ' tb4 to tb7 each add four values in the same order. The first value of each table feeds
        ' J1023, the second J3023, the third J4023 and the fourth, a plain column, J2023. In each
        ' case the tb4 value is reduced by the tb5, tb6 and tb7 values. Example: tb4.J0013 = 800
        ' and tb4.J0303 = 300 give 500 here.
        strSQL += ", tb4.J0013-tb4.J0303 As tb4_J0013W"
        ' tb4.J0303 is subtracted on the line before and added here, so the two derived values
        ' share a term. This sum lands in ws(44), the positive term of J3023.
        strSQL += ", tb4.J0303+tb4.J0023 As tb4_J0303W"
        strSQL += ", tb4.J0053+tb4.J0073 As tb4_J0053W"
        ' tb4.J0118 is read as a single column and lands in ws(35), the positive term of J2023.
        strSQL += ", tb4.J0118 As tb4_J0118"
        ' The tb5 values land in ws(36), ws(45), ws(50) and ws(37), and each is subtracted from
        ' the matching tb4 value.
        strSQL += ", tb5.J0313-tb5.J0323 As tb5_J0313W"
        strSQL += ", tb5.J0323+tb5.J0333 As tb5_J0323W"
        strSQL += ", tb5.J0363+tb5.J0383 As tb5_J0363W"
        strSQL += ", tb5.J0699 As tb5_J0699"
        ' The tb6 values land in ws(38), ws(46), ws(51) and ws(39).
        strSQL += ", tb6.J0403-tb6.J0413 As tb6_J0403W"
        strSQL += ", tb6.J0413+tb6.J0423 As tb6_J0413W"
        strSQL += ", tb6.J0453+tb6.J0473 As tb6_J0453W"
        strSQL += ", tb6.J0729 As tb6_J0729"
        ' The tb7 values land in ws(40), ws(47), ws(52) and ws(41).
        strSQL += ", tb7.J0493-tb7.J0503 As tb7_J0493W"
        strSQL += ", tb7.J0503+tb7.J0513 As tb7_J0503W"
        strSQL += ", tb7.J0543+tb7.J0563 As tb7_J0543W"
        strSQL += ", tb7.J0759 As tb7_J0759"
        ' tb8 gives one value, J1019 less J2019, J3019 and J4019. It lands in ws(42) as Q0002, the
        ' lower bound of the EJ71161 and EJ71162 sums.
        strSQL += ", tb8.J1019-tb8.J2019-tb8.J3019-tb8.J4019 As tb8_J1019W"

        ' tb9 carries the same column names as tb2, except J0151. The loop stores them at
        ' ws(53)–ws(84) in the same order as tb2's ws(1)–ws(32), so every tb2 value at ws(k) pairs
        ' with the tb9 value at ws(k+52). Adding or reordering a column in one list without the
        ' other breaks this pairing.
        strSQL += ", tb9.J1501 As tb9_J1501"
        strSQL += ", tb9.J1502 As tb9_J1502"
        strSQL += ", tb9.J1503 As tb9_J1503"
        strSQL += ", tb9.J1311 As tb9_J1311"
        strSQL += ", tb9.J1504 As tb9_J1504"
        strSQL += ", tb9.J1505 As tb9_J1505"
        strSQL += ", tb9.J1506 As tb9_J1506"
        strSQL += ", tb9.J1508 As tb9_J1508"
        strSQL += ", tb9.J1509 As tb9_J1509"
        strSQL += ", tb9.J2501 As tb9_J2501"
        strSQL += ", tb9.J2502 As tb9_J2502"
        strSQL += ", tb9.J2503 As tb9_J2503"
        strSQL += ", tb9.J2311 As tb9_J2311"
        strSQL += ", tb9.J2504 As tb9_J2504"
        strSQL += ", tb9.J2505 As tb9_J2505"
        strSQL += ", tb9.J2506 As tb9_J2506"
        strSQL += ", tb9.J2508 As tb9_J2508"
        strSQL += ", tb9.J2509 As tb9_J2509"
        strSQL += ", tb9.J3501 As tb9_J3501"
        strSQL += ", tb9.J3502 As tb9_J3502"
        strSQL += ", tb9.J3503 As tb9_J3503"
        strSQL += ", tb9.J3504 As tb9_J3504"
        strSQL += ", tb9.J3505 As tb9_J3505"
        strSQL += ", tb9.J3508 As tb9_J3508"
        strSQL += ", tb9.J3509 As tb9_J3509"
        strSQL += ", tb9.J4501 As tb9_J4501"
        strSQL += ", tb9.J4502 As tb9_J4502"
        strSQL += ", tb9.J4503 As tb9_J4503"
        strSQL += ", tb9.J4504 As tb9_J4504"
        strSQL += ", tb9.J4505 As tb9_J4505"
        strSQL += ", tb9.J4508 As tb9_J4508"
        strSQL += ", tb9.J4509 As tb9_J4509"

        ' LEFT JOIN keeps the report row even when a supporting table has no matching year,
        ' prefecture and insurer. The missing columns come back NULL. If a supporting table holds
        ' more than one row for the same key, the report row repeats and adds one more result
        ' column per match.
        strSQL += " FROM JISY081 As tb1 "
        ' Each join repeats the full three-part key. Leaving out one part would match rows of
        ' other years or insurers and multiply the report row.
        strSQL += " LEFT JOIN JISY08F122 As tb2"
        strSQL += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' tb3 and tb8 feed the Q values, and tb4 to tb7 feed the J1023 to J4023 differences.
        strSQL += " LEFT JOIN JISNC11 As tb3"
        strSQL += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        strSQL += " LEFT JOIN JISKT22 As tb4"
        strSQL += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        strSQL += " LEFT JOIN JISKT222 As tb5"
        strSQL += " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
        strSQL += " LEFT JOIN JISKT223 As tb6"
        strSQL += " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        strSQL += " LEFT JOIN JISKT224 As tb7"
        strSQL += " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD)"
        strSQL += " LEFT JOIN JISNC12 As tb8"
        strSQL += " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD)"

        ' tb9 is joined on the same key as tb2, so each k / k+52 slot pair refers to one year,
        ' prefecture and insurer.
        strSQL += " LEFT JOIN JISY08F122Z As tb9"
        strSQL += " ON(tb9.NENDO=tb1.NENDO AND tb9.TCD=tb1.TCD AND tb9.HCD=tb1.HCD)"

        ' The filter keeps one year (NENDO is compared as quoted text) and one prefecture. In SQL,
        ' AND binds tighter than OR, so the inner condition reads as (HCD is the chosen insurer
        ' AND g選択 is 0) OR (the insurer's SEL flag in 保険者マスタ is 1 AND g選択 is 1). With 0 only one
        ' insurer is checked. With 1 every flagged insurer of the prefecture is checked. Any other
        ' value matches no row, so nothing is appended and True is still returned. An insurer with
        ' no master row gives NULL from the subquery and is skipped in mode 1. The last range
        ' limits HCD to 1 through 887 (001 is read as the number 1), so every returned row falls
        ' in exactly one of the 1–299 or 300–887 branches used further down.
        strSQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 887 "

        Try
            ' The complete statement is executed once. The reader is then read forward only, and
            ' each column of the current row is fetched by its alias.
            dbReader = dbj.ExecuteSql2(strSQL)

            ' With no matching row the loop is skipped, OUTCNT and HJERRW keep their values, and
            ' the method still returns True.
            If dbReader.HasRows Then
                ' Each Read moves to the next joined row. Everything up to End While builds
                ' exactly one new HJERRW column for that row.
                While dbReader.Read()
                    Dim wDate As Date

                    '日付の取得
                    wDate = CDate(dbReader("tb1_NENDO"))

                    ' ws holds 85 text slots, indexes 0 to 84. Slot 0 is tb2.J0151. Slots 1–32 are
                    ' tb2. Slots 33–52 are the derived tb3–tb8 values. Slots 53–84 are tb9.
                    Dim ws(84) As String
                    ' VB keeps locals declared inside a loop alive across iterations, but every
                    ' one of these is assigned on each row before it is read, so no value carries
                    ' over from the previous row. The names echo column names but hold computed
                    ' values: J1012 here is the ratio tb1.J0012 / tb1.J0011, not tb3.J1012.
                    Dim J1012 As Decimal
                    Dim J1022 As Decimal
                    Dim J1032 As Decimal
                    Dim J1062 As Decimal
                    Dim J1082 As Decimal
                    Dim J2012 As Decimal
                    Dim J2022 As Decimal
                    Dim J2032 As Decimal
                    Dim J2062 As Decimal
                    Dim J3012 As Decimal
                    Dim J3022 As Decimal
                    Dim J3032 As Decimal
                    Dim J3062 As Decimal
                    Dim J3082 As Decimal
                    Dim J4012 As Decimal
                    Dim J4022 As Decimal
                    Dim J4032 As Decimal
                    Dim J4062 As Decimal
                    Dim J4082 As Decimal
                    Dim J5012 As Decimal
                    Dim J5022 As Decimal
                    Dim J5032 As Decimal
                    Dim J5062 As Decimal
                    Dim J5082 As Decimal
                    Dim J6012 As Decimal
                    Dim J6022 As Decimal
                    Dim J6032 As Decimal
                    Dim J6062 As Decimal
                    Dim j0701 As Decimal
                    Dim j0702 As Decimal
                    Dim j0703 As Decimal
                    Dim j0705 As Decimal
                    Dim j0706 As Decimal
                    Dim j0707 As Decimal
                    Dim j0708 As Decimal
                    Dim j0709 As Decimal
                    Dim j0711 As Decimal
                    Dim j0712 As Decimal
                    Dim j0713 As Decimal
                    Dim j0721 As Decimal
                    Dim j0722 As Decimal
                    Dim kQ0004 As Decimal
                    Dim Q0001 As Decimal
                    Dim J1023 As Decimal
                    Dim Q0002 As Decimal
                    Dim J2023 As Decimal
                    Dim Q0003 As Decimal
                    Dim J3023 As Decimal
                    Dim Q0004 As Decimal
                    Dim J4023 As Decimal

                    ' Seeding every slot with "0" means a NULL column, which is skipped below,
                    ' still gives 0 through Val instead of an empty or missing value.
                    For i As Integer = 0 To 84
                        ws(i) = "0"
                    Next

                    ' HasRows is True here because Read has just returned a row, so this copy step
                    ' runs for every row.
                    If dbReader.HasRows Then
                        If Not IsDBNull(dbReader("tb2_J0151")) Then
                            ws(0) = dbReader("tb2_J0151")
                        End If

                        ' ws(1) to ws(9) take the J1xxx block of tb2 in SELECT order. ws(1) +
                        ' ws(53) becomes J3022, the expected value of EJ71102, and ws(9) + ws(61)
                        ' becomes J4082 for EJ71110.
                        If Not IsDBNull(dbReader("tb2_J1501")) Then
                            ws(1) = dbReader("tb2_J1501")
                        End If
                        If Not IsDBNull(dbReader("tb2_J1502")) Then
                            ws(2) = dbReader("tb2_J1502")
                        End If
                        If Not IsDBNull(dbReader("tb2_J1503")) Then
                            ws(3) = dbReader("tb2_J1503")
                        End If
                        If Not IsDBNull(dbReader("tb2_J1311")) Then
                            ws(4) = dbReader("tb2_J1311")
                        End If
                        If Not IsDBNull(dbReader("tb2_J1504")) Then
                            ws(5) = dbReader("tb2_J1504")
                        End If
                        If Not IsDBNull(dbReader("tb2_J1505")) Then
                            ws(6) = dbReader("tb2_J1505")
                        End If
                        If Not IsDBNull(dbReader("tb2_J1506")) Then
                            ws(7) = dbReader("tb2_J1506")
                        End If
                        If Not IsDBNull(dbReader("tb2_J1508")) Then
                            ws(8) = dbReader("tb2_J1508")
                        End If
                        If Not IsDBNull(dbReader("tb2_J1509")) Then
                            ws(9) = dbReader("tb2_J1509")
                        End If

                        ' ws(10) to ws(18) take the J2xxx block. With their tb9 partners they
                        ' become J5012 to J6062, the expected values of EJ71111 to EJ71119.
                        If Not IsDBNull(dbReader("tb2_J2501")) Then
                            ws(10) = dbReader("tb2_J2501")
                        End If
                        If Not IsDBNull(dbReader("tb2_J2502")) Then
                            ws(11) = dbReader("tb2_J2502")
                        End If
                        If Not IsDBNull(dbReader("tb2_J2503")) Then
                            ws(12) = dbReader("tb2_J2503")
                        End If
                        If Not IsDBNull(dbReader("tb2_J2311")) Then
                            ws(13) = dbReader("tb2_J2311")
                        End If
                        If Not IsDBNull(dbReader("tb2_J2504")) Then
                            ws(14) = dbReader("tb2_J2504")
                        End If
                        If Not IsDBNull(dbReader("tb2_J2505")) Then
                            ws(15) = dbReader("tb2_J2505")
                        End If
                        If Not IsDBNull(dbReader("tb2_J2506")) Then
                            ws(16) = dbReader("tb2_J2506")
                        End If
                        If Not IsDBNull(dbReader("tb2_J2508")) Then
                            ws(17) = dbReader("tb2_J2508")
                        End If
                        If Not IsDBNull(dbReader("tb2_J2509")) Then
                            ws(18) = dbReader("tb2_J2509")
                        End If

                        ' ws(19) to ws(25) take the J3xxx block and become j0701 to j0708 for
                        ' EJ71130 to EJ71136.
                        If Not IsDBNull(dbReader("tb2_J3501")) Then
                            ws(19) = dbReader("tb2_J3501")
                        End If
                        If Not IsDBNull(dbReader("tb2_J3502")) Then
                            ws(20) = dbReader("tb2_J3502")
                        End If
                        If Not IsDBNull(dbReader("tb2_J3503")) Then
                            ws(21) = dbReader("tb2_J3503")
                        End If
                        If Not IsDBNull(dbReader("tb2_J3504")) Then
                            ws(22) = dbReader("tb2_J3504")
                        End If
                        If Not IsDBNull(dbReader("tb2_J3505")) Then
                            ws(23) = dbReader("tb2_J3505")
                        End If
                        If Not IsDBNull(dbReader("tb2_J3508")) Then
                            ws(24) = dbReader("tb2_J3508")
                        End If
                        If Not IsDBNull(dbReader("tb2_J3509")) Then
                            ws(25) = dbReader("tb2_J3509")
                        End If

                        ' ws(26) to ws(32) take the J4xxx block and become j0709 to kQ0004 for
                        ' EJ71137 to EJ71143.
                        If Not IsDBNull(dbReader("tb2_J4501")) Then
                            ws(26) = dbReader("tb2_J4501")
                        End If
                        If Not IsDBNull(dbReader("tb2_J4502")) Then
                            ws(27) = dbReader("tb2_J4502")
                        End If
                        If Not IsDBNull(dbReader("tb2_J4503")) Then
                            ws(28) = dbReader("tb2_J4503")
                        End If
                        If Not IsDBNull(dbReader("tb2_J4504")) Then
                            ws(29) = dbReader("tb2_J4504")
                        End If
                        If Not IsDBNull(dbReader("tb2_J4505")) Then
                            ws(30) = dbReader("tb2_J4505")
                        End If
                        If Not IsDBNull(dbReader("tb2_J4508")) Then
                            ws(31) = dbReader("tb2_J4508")
                        End If
                        If Not IsDBNull(dbReader("tb2_J4509")) Then
                            ws(32) = dbReader("tb2_J4509")

                        End If
                        ' Slots 33 to 52 are not filled in SELECT order. The Q and J groups below
                        ' rely on this exact slot assignment, so a new derived column must get a
                        ' new index, not shift the existing ones.
                        If Not IsDBNull(dbReader("tb3_J1012W")) Then
                            ' ws(33) becomes Q0001, the expected value of EJ71159 and the base of
                            ' EJ71160.
                            ws(33) = dbReader("tb3_J1012W")

                        End If

                        ' ws(34), the tb4 value, is the positive term of J1023.
                        If Not IsDBNull(dbReader("tb4_J0013W")) Then
                            ws(34) = dbReader("tb4_J0013W")
                        End If

                        ' ws(35) is the positive term of J2023.
                        If Not IsDBNull(dbReader("tb4_J0118")) Then
                            ws(35) = dbReader("tb4_J0118")

                        End If
                        ' ws(36) is subtracted in J1023.
                        If Not IsDBNull(dbReader("tb5_J0313W")) Then
                            ws(36) = dbReader("tb5_J0313W")
                        End If

                        ' ws(37) is subtracted in J2023.
                        If Not IsDBNull(dbReader("tb5_J0699")) Then
                            ws(37) = dbReader("tb5_J0699")
                        End If

                        ' The tb6 and tb7 values follow the same split: ws(38) and ws(40) are
                        ' subtracted in J1023, and ws(39) and ws(41) in J2023.
                        If Not IsDBNull(dbReader("tb6_J0403W")) Then
                            ws(38) = dbReader("tb6_J0403W")
                        End If

                        If Not IsDBNull(dbReader("tb6_J0729")) Then
                            ws(39) = dbReader("tb6_J0729")
                        End If

                        If Not IsDBNull(dbReader("tb7_J0493W")) Then
                            ws(40) = dbReader("tb7_J0493W")
                        End If

                        If Not IsDBNull(dbReader("tb7_J0759")) Then
                            ws(41) = dbReader("tb7_J0759")
                        End If

                        ' ws(42) becomes Q0002, the lower bound of EJ71161.
                        If Not IsDBNull(dbReader("tb8_J1019W")) Then
                            ws(42) = dbReader("tb8_J1019W")
                        End If

                        ' ws(43) becomes Q0003. ws(44) to ws(47), filled next, make up J3023.
                        If Not IsDBNull(dbReader("tb3_J1022W")) Then
                            ws(43) = dbReader("tb3_J1022W")
                        End If

                        If Not IsDBNull(dbReader("tb4_J0303W")) Then
                            ws(44) = dbReader("tb4_J0303W")
                        End If
                        If Not IsDBNull(dbReader("tb5_J0323W")) Then
                            ws(45) = dbReader("tb5_J0323W")
                        End If
                        If Not IsDBNull(dbReader("tb6_J0413W")) Then
                            ws(46) = dbReader("tb6_J0413W")
                        End If
                        If Not IsDBNull(dbReader("tb7_J0503W")) Then
                            ws(47) = dbReader("tb7_J0503W")
                        End If
                        ' ws(48) becomes Q0004. ws(49) to ws(52) make up J4023.
                        If Not IsDBNull(dbReader("tb3_J1062W")) Then
                            ws(48) = dbReader("tb3_J1062W")
                        End If
                        If Not IsDBNull(dbReader("tb4_J0053W")) Then
                            ws(49) = dbReader("tb4_J0053W")
                        End If
                        If Not IsDBNull(dbReader("tb5_J0363W")) Then
                            ws(50) = dbReader("tb5_J0363W")
                        End If
                        If Not IsDBNull(dbReader("tb6_J0453W")) Then
                            ws(51) = dbReader("tb6_J0453W")
                        End If
                        If Not IsDBNull(dbReader("tb7_J0543W")) Then
                            ws(52) = dbReader("tb7_J0543W")
                        End If
                        ' tb9 fills ws(53) to ws(84). A NULL here leaves the seeded "0", so the
                        ' expected total falls back to the tb2 value alone. Example: tb2.J1501 =
                        ' 120 with no tb9 row gives J3022 = 120.
                        If Not IsDBNull(dbReader("tb9_J1501")) Then
                            ws(53) = dbReader("tb9_J1501")
                        End If
                        If Not IsDBNull(dbReader("tb9_J1502")) Then
                            ws(54) = dbReader("tb9_J1502")
                        End If
                        If Not IsDBNull(dbReader("tb9_J1503")) Then
                            ws(55) = dbReader("tb9_J1503")
                        End If
                        If Not IsDBNull(dbReader("tb9_J1311")) Then
                            ws(56) = dbReader("tb9_J1311")
                        End If
                        If Not IsDBNull(dbReader("tb9_J1504")) Then
                            ws(57) = dbReader("tb9_J1504")
                        End If
                        If Not IsDBNull(dbReader("tb9_J1505")) Then
                            ws(58) = dbReader("tb9_J1505")
                        End If
                        If Not IsDBNull(dbReader("tb9_J1506")) Then
                            ws(59) = dbReader("tb9_J1506")
                        End If
                        If Not IsDBNull(dbReader("tb9_J1508")) Then
                            ws(60) = dbReader("tb9_J1508")
                        End If
                        If Not IsDBNull(dbReader("tb9_J1509")) Then
                            ws(61) = dbReader("tb9_J1509")
                        End If

                        ' ws(62) to ws(70) pair with ws(10) to ws(18).
                        If Not IsDBNull(dbReader("tb9_J2501")) Then
                            ws(62) = dbReader("tb9_J2501")
                        End If
                        If Not IsDBNull(dbReader("tb9_J2502")) Then
                            ws(63) = dbReader("tb9_J2502")
                        End If
                        If Not IsDBNull(dbReader("tb9_J2503")) Then
                            ws(64) = dbReader("tb9_J2503")
                        End If
                        If Not IsDBNull(dbReader("tb9_J2311")) Then
                            ws(65) = dbReader("tb9_J2311")
                        End If
                        If Not IsDBNull(dbReader("tb9_J2504")) Then
                            ws(66) = dbReader("tb9_J2504")
                        End If
                        If Not IsDBNull(dbReader("tb9_J2505")) Then
                            ws(67) = dbReader("tb9_J2505")
                        End If
                        If Not IsDBNull(dbReader("tb9_J2506")) Then
                            ws(68) = dbReader("tb9_J2506")
                        End If
                        If Not IsDBNull(dbReader("tb9_J2508")) Then
                            ws(69) = dbReader("tb9_J2508")
                        End If
                        If Not IsDBNull(dbReader("tb9_J2509")) Then
                            ws(70) = dbReader("tb9_J2509")
                        End If

                        ' ws(71) to ws(77) pair with ws(19) to ws(25).
                        If Not IsDBNull(dbReader("tb9_J3501")) Then
                            ws(71) = dbReader("tb9_J3501")
                        End If
                        If Not IsDBNull(dbReader("tb9_J3502")) Then
                            ws(72) = dbReader("tb9_J3502")
                        End If
                        If Not IsDBNull(dbReader("tb9_J3503")) Then
                            ws(73) = dbReader("tb9_J3503")
                        End If
                        If Not IsDBNull(dbReader("tb9_J3504")) Then
                            ws(74) = dbReader("tb9_J3504")
                        End If
                        If Not IsDBNull(dbReader("tb9_J3505")) Then
                            ws(75) = dbReader("tb9_J3505")
                        End If
                        If Not IsDBNull(dbReader("tb9_J3508")) Then
                            ws(76) = dbReader("tb9_J3508")
                        End If
                        If Not IsDBNull(dbReader("tb9_J3509")) Then
                            ws(77) = dbReader("tb9_J3509")
                        End If

                        ' ws(78) to ws(84) pair with ws(26) to ws(32). ws(84) is the tb9 half of
                        ' kQ0004.
                        If Not IsDBNull(dbReader("tb9_J4501")) Then
                            ws(78) = dbReader("tb9_J4501")
                        End If
                        If Not IsDBNull(dbReader("tb9_J4502")) Then
                            ws(79) = dbReader("tb9_J4502")
                        End If
                        If Not IsDBNull(dbReader("tb9_J4503")) Then
                            ws(80) = dbReader("tb9_J4503")
                        End If
                        If Not IsDBNull(dbReader("tb9_J4504")) Then
                            ws(81) = dbReader("tb9_J4504")
                        End If
                        If Not IsDBNull(dbReader("tb9_J4505")) Then
                            ws(82) = dbReader("tb9_J4505")
                        End If
                        If Not IsDBNull(dbReader("tb9_J4508")) Then
                            ws(83) = dbReader("tb9_J4508")
                        End If
                        If Not IsDBNull(dbReader("tb9_J4509")) Then
                            ws(84) = dbReader("tb9_J4509")
                        End If
                    End If

                    ' Guards the division. With a zero denominator the ratio is set to 0, and the
                    ' matching range check later marks it △ with a blank check code. Otherwise the
                    ' ratio is rounded to two decimals. Example: J0012 = 700 and J0011 = 1000 give
                    ' 0.70.
                    If dbReader("tb1_J0011") <> 0 Then
                        ' J1012 is used only by EJ71167. The eight ratios below follow the same
                        ' guard: J0022/J0021 for EJ71168, J0032/J0031 for EJ71169, J0042/J0041 for
                        ' EJ71170 and J0052/J0051 for EJ71171. J0132, J0142, J0162 and J0172 over
                        ' their x1 columns give EJ71177 to EJ71180.
                        J1012 = Round(CDec(dbReader("tb1_J0012") / dbReader("tb1_J0011")), 2, 0)
                    Else
                        J1012 = 0
                    End If

                    If dbReader("tb1_J0021") <> 0 Then
                        J1022 = Round(CDec(dbReader("tb1_J0022") / dbReader("tb1_J0021")), 2, 0)
                    Else
                        J1022 = 0
                    End If

                    If dbReader("tb1_J0031") <> 0 Then
                        J1032 = Round(CDec(dbReader("tb1_J0032") / dbReader("tb1_J0031")), 2, 0)
                    Else
                        J1032 = 0
                    End If

                    If dbReader("tb1_J0041") <> 0 Then
                        J1062 = Round(CDec(dbReader("tb1_J0042") / dbReader("tb1_J0041")), 2, 0)
                    Else
                        J1062 = 0
                    End If

                    If dbReader("tb1_J0051") <> 0 Then
                        J1082 = Round(CDec(dbReader("tb1_J0052") / dbReader("tb1_J0051")), 2, 0)
                    Else
                        J1082 = 0
                    End If

                    ' The groups J013x, J014x, J016x and J017x get the same ratio. Their results
                    ' are written later as EJ71177 to EJ71180, after the block of five empty
                    ' codes.
                    If dbReader("tb1_J0131") <> 0 Then
                        J2012 = Round(CDec(dbReader("tb1_J0132") / dbReader("tb1_J0131")), 2, 0)
                    Else
                        J2012 = 0
                    End If

                    If dbReader("tb1_J0141") <> 0 Then
                        J2022 = Round(CDec(dbReader("tb1_J0142") / dbReader("tb1_J0141")), 2, 0)
                    Else
                        J2022 = 0
                    End If

                    If dbReader("tb1_J0161") <> 0 Then
                        J2032 = Round(CDec(dbReader("tb1_J0162") / dbReader("tb1_J0161")), 2, 0)
                    Else
                        J2032 = 0
                    End If

                    If dbReader("tb1_J0171") <> 0 Then
                        J2062 = Round(CDec(dbReader("tb1_J0172") / dbReader("tb1_J0171")), 2, 0)
                    Else
                        J2062 = 0
                    End If

                    ' The expected value for the first check comes from tb2.J0151 alone. Unlike
                    ' the following lines, no tb9 amount is added.
                    J3012 = Val(ws(0))

                    ' Each expected total adds the tb2 and tb9 values of the same column, using
                    ' the k and k+52 slot pairing. Example: tb2.J1501 = 120 and tb9.J1501 = 30
                    ' give 150. That total is then compared with tb1.J0021.
                    J3022 = Val(ws(1)) + Val(ws(53))
                    ' Each line adds a tb2 slot and its tb9 partner, from ws(2) + ws(54) for
                    ' EJ71103 up to ws(9) + ws(61) for EJ71110.
                    J3032 = Val(ws(2)) + Val(ws(54))
                    J3062 = Val(ws(3)) + Val(ws(55))
                    J3082 = Val(ws(4)) + Val(ws(56))
                    J4012 = Val(ws(5)) + Val(ws(57))
                    J4022 = Val(ws(6)) + Val(ws(58))
                    J4032 = Val(ws(7)) + Val(ws(59))
                    J4062 = Val(ws(8)) + Val(ws(60))
                    J4082 = Val(ws(9)) + Val(ws(61))

                    ' The J2 block pairs ws(10) + ws(62) through ws(18) + ws(70). Its totals are
                    ' compared with tb1.J0041 to J0049, not with a J003x column.
                    J5012 = Val(ws(10)) + Val(ws(62))
                    J5022 = Val(ws(11)) + Val(ws(63))
                    J5032 = Val(ws(12)) + Val(ws(64))
                    J5062 = Val(ws(13)) + Val(ws(65))
                    J5082 = Val(ws(14)) + Val(ws(66))
                    J6012 = Val(ws(15)) + Val(ws(67))
                    J6022 = Val(ws(16)) + Val(ws(68))
                    J6032 = Val(ws(17)) + Val(ws(69))
                    J6062 = Val(ws(18)) + Val(ws(70))

                    ' These expected totals follow the same k / k+52 pairing, here for slots 19–32
                    ' against 71–84.
                    j0701 = Val(ws(19)) + Val(ws(71))
                    ' Slots 19 to 32 become the expected values of EJ71130 to EJ71143. kQ0004, the
                    ' last of them, belongs to the same series despite its different name.
                    j0702 = Val(ws(20)) + Val(ws(72))
                    j0703 = Val(ws(21)) + Val(ws(73))
                    j0705 = Val(ws(22)) + Val(ws(74))
                    j0706 = Val(ws(23)) + Val(ws(75))
                    j0707 = Val(ws(24)) + Val(ws(76))
                    j0708 = Val(ws(25)) + Val(ws(77))
                    j0709 = Val(ws(26)) + Val(ws(78))
                    j0711 = Val(ws(27)) + Val(ws(79))
                    j0712 = Val(ws(28)) + Val(ws(80))
                    j0713 = Val(ws(29)) + Val(ws(81))
                    j0721 = Val(ws(30)) + Val(ws(82))
                    j0722 = Val(ws(31)) + Val(ws(83))
                    kQ0004 = Val(ws(32)) + Val(ws(84))

                    ' The Q values are single derived columns from tb3 or tb8. Each J value is one
                    ' tb4 figure minus the matching tb5, tb6 and tb7 figures. Example: slots 34,
                    ' 36, 38 and 40 holding 500, 100, 50 and 20 give J1023 = 330. The checks for
                    ' insurers 300–887 then expect Q minus this J.
                    Q0001 = Val(ws(33))
                    J1023 = Val(ws(34)) - Val(ws(36)) - Val(ws(38)) - Val(ws(40))
                    ' Q0002 and Q0002 − J2023 are the lower bounds of EJ71161 and EJ71162.
                    Q0002 = Val(ws(42))
                    J2023 = Val(ws(35)) - Val(ws(37)) - Val(ws(39)) - Val(ws(41))
                    ' Q0003 and Q0003 − J3023 are the expected values of EJ71163 and EJ71164.
                    Q0003 = Val(ws(43))
                    J3023 = Val(ws(44)) - Val(ws(45)) - Val(ws(46)) - Val(ws(47))
                    ' Q0004 and Q0004 − J4023 are the expected values of EJ71165 and EJ71166.
                    Q0004 = Val(ws(48))
                    J4023 = Val(ws(49)) - Val(ws(50)) - Val(ws(51)) - Val(ws(52))

                    ' OUTCNT is raised before the resize, so the new column exists before any
                    ' write. ReDim Preserve can only grow the last dimension, so the row index
                    ' (0–400) must stay first and the result number last.
                    OUTCNT += 1
                    ' HJERRW must be Nothing or already have 400 as its first bound, otherwise
                    ' ReDim Preserve throws. If OUTCNT were lower than the last filled column,
                    ' this resize would cut off the columns beyond it. Rows 326 to 400 are never
                    ' written here and stay Nothing in the new column.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Slots 0–3 hold year, month, prefecture number and insurer number. Slot 4
                    ' holds the form number, slot 5 the form label, and slots 6–85 the check
                    ' codes.
                    HJERRW(0, OUTCNT) = dbReader("tb1_NENDO")  '年度
                    ' Month may be NULL in the report row, so it is stored as an empty string
                    ' instead of DBNull.
                    If Not IsDBNull(dbReader("tb1_TUKI")) Then
                        ' TUKI is the only header value checked for NULL. Year, prefecture and
                        ' insurer are copied as the reader returns them, and the year is the raw
                        ' column value, not the converted wDate.
                        HJERRW(1, OUTCNT) = dbReader("tb1_TUKI")    '月
                    Else
                        HJERRW(1, OUTCNT) = ""    '月
                    End If

                    ' Prefecture and insurer come from tb1: the same values that the joins used
                    ' and that the HCD range tests below read again.
                    HJERRW(2, OUTCNT) = dbReader("tb1_TCD")      '都道府県番号
                    HJERRW(3, OUTCNT) = dbReader("tb1_HCD")      '保険者番号
                    ' Rows 4 and 5 hold the same constant form number and label in every column
                    ' this method adds.
                    HJERRW(4, OUTCNT) = 53        '様式
                    HJERRW(5, OUTCNT) = "様式第７－１（その１）"
                    ' Each check uses four rows of the same column: the code at n, the reported
                    ' value at n+80, the expected value at n+160 and the mark at n+240. The code's
                    ' last two digits are n−5. Example: n = 6 gives EJ71101 with rows 86, 166 and
                    ' 246. n = 85 gives EJ71180 with rows 165, 245 and 325.
                    HJERRW(6, OUTCNT) = "EJ71101"
                    ' This figure is shown with eight decimals. All other amounts in this form are
                    ' shown as whole numbers with thousands separators, for example 1234567 as
                    ' "1,234,567".
                    HJERRW(86, OUTCNT) = Val(dbReader("tb1_J0001") + 0).ToString("#,0.00000000")
                    ' Row 166 shows the expected J3012 with the same eight decimals as the
                    ' reported value in row 86.
                    HJERRW(166, OUTCNT) = Val(J3012).ToString("#,0.00000000")

                    ' Equality checks mark ○ on an exact match and × otherwise. Range and sign
                    ' checks further down use △ instead of ×.
                    If dbReader("tb1_J0001") + 0 = J3012 Then
                        ' The test compares the unformatted values. Figures that differ only
                        ' beyond the eighth decimal still give ×, even though rows 86 and 166 look
                        ' alike.
                        HJERRW(246, OUTCNT) = "○"

                    Else
                        HJERRW(246, OUTCNT) = "×"

                    End If
                    ' EJ71102 to EJ71119 compare each reported tb1 total with the tb2 + tb9 sum
                    ' computed above.
                    HJERRW(7, OUTCNT) = "EJ71102"
                    ' "#,0" rounds the shown amount to a whole number and uses the current
                    ' culture's group separator. The test below still compares unrounded numbers,
                    ' so a figure with a fraction can look equal in both rows and still be marked
                    ' ×.
                    HJERRW(87, OUTCNT) = Val(dbReader("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(J3022).ToString("#,0")
                    If dbReader("tb1_J0021") + 0 = J3022 Then
                        HJERRW(247, OUTCNT) = "○"

                    Else
                        HJERRW(247, OUTCNT) = "×"

                    End If
                    HJERRW(8, OUTCNT) = "EJ71103"
                    ' tb1.J0022 is also the numerator of the EJ71168 ratio, so one wrong figure
                    ' can fail both checks.
                    HJERRW(88, OUTCNT) = Val(dbReader("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(J3032).ToString("#,0")
                    If dbReader("tb1_J0022") + 0 = J3032 Then
                        HJERRW(248, OUTCNT) = "○"

                    Else
                        HJERRW(248, OUTCNT) = "×"

                    End If
                    HJERRW(9, OUTCNT) = "EJ71104"
                    ' J0023 is checked twice: for equality with J3062 here, and for being
                    ' non-negative in EJ71121.
                    HJERRW(89, OUTCNT) = Val(dbReader("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(J3062).ToString("#,0")
                    If dbReader("tb1_J0023") + 0 = J3062 Then
                        HJERRW(249, OUTCNT) = "○"

                    Else
                        HJERRW(249, OUTCNT) = "×"

                    End If
                    HJERRW(10, OUTCNT) = "EJ71105"
                    HJERRW(90, OUTCNT) = Val(dbReader("tb1_J0024") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(J3082).ToString("#,0")
                    If dbReader("tb1_J0024") + 0 = J3082 Then
                        HJERRW(250, OUTCNT) = "○"

                    Else
                        HJERRW(250, OUTCNT) = "×"

                    End If
                    HJERRW(11, OUTCNT) = "EJ71106"
                    HJERRW(91, OUTCNT) = Val(dbReader("tb1_J0025") + 0).ToString("#,0")
                    ' J4012 to J4082 use the tb2 columns J1504, J1505, J1506, J1508 and J1509
                    ' together with their tb9 partners.
                    HJERRW(171, OUTCNT) = Val(J4012).ToString("#,0")
                    If dbReader("tb1_J0025") + 0 = J4012 Then
                        HJERRW(251, OUTCNT) = "○"

                    Else
                        HJERRW(251, OUTCNT) = "×"

                    End If
                    HJERRW(12, OUTCNT) = "EJ71107"
                    HJERRW(92, OUTCNT) = Val(dbReader("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(J4022).ToString("#,0")
                    If dbReader("tb1_J0026") + 0 = J4022 Then
                        HJERRW(252, OUTCNT) = "○"

                    Else
                        HJERRW(252, OUTCNT) = "×"

                    End If
                    HJERRW(13, OUTCNT) = "EJ71108"
                    ' J0027 is also the lower side of the EJ71126 minimum check.
                    HJERRW(93, OUTCNT) = Val(dbReader("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(J4032).ToString("#,0")
                    If dbReader("tb1_J0027") + 0 = J4032 Then
                        HJERRW(253, OUTCNT) = "○"

                    Else
                        HJERRW(253, OUTCNT) = "×"

                    End If

                    HJERRW(14, OUTCNT) = "EJ71109"
                    HJERRW(94, OUTCNT) = Val(dbReader("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(J4062).ToString("#,0")
                    If dbReader("tb1_J0028") + 0 = J4062 Then
                        HJERRW(254, OUTCNT) = "○"

                    Else
                        HJERRW(254, OUTCNT) = "×"

                    End If
                    HJERRW(15, OUTCNT) = "EJ71110"
                    HJERRW(95, OUTCNT) = Val(dbReader("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(J4082).ToString("#,0")
                    If dbReader("tb1_J0029") + 0 = J4082 Then
                        HJERRW(255, OUTCNT) = "○"

                    Else
                        HJERRW(255, OUTCNT) = "×"

                    End If
                    HJERRW(16, OUTCNT) = "EJ71111"
                    ' From EJ71111 on, the reported side moves to the J004x group, and the tb2
                    ' J2xxx block supplies the expected side.
                    HJERRW(96, OUTCNT) = Val(dbReader("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(J5012).ToString("#,0")
                    If dbReader("tb1_J0041") + 0 = J5012 Then
                        HJERRW(256, OUTCNT) = "○"

                    Else
                        HJERRW(256, OUTCNT) = "×"

                    End If
                    HJERRW(17, OUTCNT) = "EJ71112"
                    HJERRW(97, OUTCNT) = Val(dbReader("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(J5022).ToString("#,0")
                    If dbReader("tb1_J0042") + 0 = J5022 Then
                        HJERRW(257, OUTCNT) = "○"

                    Else
                        HJERRW(257, OUTCNT) = "×"

                    End If
                    HJERRW(18, OUTCNT) = "EJ71113"
                    HJERRW(98, OUTCNT) = Val(dbReader("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(J5032).ToString("#,0")
                    ' J0043 must also be non-negative in EJ71123.
                    If dbReader("tb1_J0043") + 0 = J5032 Then
                        HJERRW(258, OUTCNT) = "○"

                    Else
                        HJERRW(258, OUTCNT) = "×"

                    End If
                    HJERRW(19, OUTCNT) = "EJ71114"
                    HJERRW(99, OUTCNT) = Val(dbReader("tb1_J0044") + 0).ToString("#,0")
                    HJERRW(179, OUTCNT) = Val(J5062).ToString("#,0")
                    If dbReader("tb1_J0044") + 0 = J5062 Then
                        HJERRW(259, OUTCNT) = "○"

                    Else
                        HJERRW(259, OUTCNT) = "×"

                    End If
                    HJERRW(20, OUTCNT) = "EJ71115"

                    ' EJ71115 sits at n = 20, so its value, expected value and mark go to rows
                    ' 100, 180 and 260.
                    HJERRW(100, OUTCNT) = Val(dbReader("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(J5082).ToString("#,0")
                    If dbReader("tb1_J0045") + 0 = J5082 Then
                        HJERRW(260, OUTCNT) = "○"

                    Else
                        HJERRW(260, OUTCNT) = "×"

                    End If
                    HJERRW(21, OUTCNT) = "EJ71116"
                    HJERRW(101, OUTCNT) = Val(dbReader("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(J6012).ToString("#,0")
                    If dbReader("tb1_J0046") + 0 = J6012 Then
                        HJERRW(261, OUTCNT) = "○"

                    Else
                        HJERRW(261, OUTCNT) = "×"

                    End If
                    HJERRW(22, OUTCNT) = "EJ71117"
                    HJERRW(102, OUTCNT) = Val(dbReader("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(J6022).ToString("#,0")
                    If dbReader("tb1_J0047") + 0 = J6022 Then
                        HJERRW(262, OUTCNT) = "○"

                    Else
                        HJERRW(262, OUTCNT) = "×"

                    End If
                    HJERRW(23, OUTCNT) = "EJ71118"
                    HJERRW(103, OUTCNT) = Val(dbReader("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(J6032).ToString("#,0")
                    If dbReader("tb1_J0048") + 0 = J6032 Then
                        HJERRW(263, OUTCNT) = "○"

                    Else
                        HJERRW(263, OUTCNT) = "×"

                    End If
                    HJERRW(24, OUTCNT) = "EJ71119"
                    ' EJ71119 closes the first tb2 series. The codes that follow switch to sign
                    ' checks, which mark with △.
                    HJERRW(104, OUTCNT) = Val(dbReader("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(J6062).ToString("#,0")
                    If dbReader("tb1_J0049") + 0 = J6062 Then
                        HJERRW(264, OUTCNT) = "○"

                    Else
                        HJERRW(264, OUTCNT) = "×"

                    End If

                    ' Sign checks: the expected row always shows 0, and only a negative reported
                    ' value is marked △. Zero passes.
                    HJERRW(25, OUTCNT) = "EJ71120"
                    ' EJ71120 to EJ71124 cover the x3 columns of the first five groups: J0013,
                    ' J0023, J0033, J0043 and J0053.
                    HJERRW(105, OUTCNT) = Val(dbReader("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    If dbReader("tb1_J0013") + 0 >= 0 Then
                        HJERRW(265, OUTCNT) = "○"

                    Else
                        HJERRW(265, OUTCNT) = "△"

                    End If
                    HJERRW(26, OUTCNT) = "EJ71121"
                    HJERRW(106, OUTCNT) = Val(dbReader("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    If dbReader("tb1_J0023") + 0 >= 0 Then
                        HJERRW(266, OUTCNT) = "○"

                    Else
                        HJERRW(266, OUTCNT) = "△"

                    End If
                    HJERRW(27, OUTCNT) = "EJ71122"
                    ' J0033 takes part in no other check than this one.
                    HJERRW(107, OUTCNT) = Val(dbReader("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    If dbReader("tb1_J0033") + 0 >= 0 Then
                        HJERRW(267, OUTCNT) = "○"

                    Else
                        HJERRW(267, OUTCNT) = "△"

                    End If
                    HJERRW(28, OUTCNT) = "EJ71123"
                    HJERRW(108, OUTCNT) = Val(dbReader("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    If dbReader("tb1_J0043") + 0 >= 0 Then
                        HJERRW(268, OUTCNT) = "○"

                    Else
                        HJERRW(268, OUTCNT) = "△"

                    End If
                    HJERRW(29, OUTCNT) = "EJ71124"
                    ' J0053 likewise appears only in this sign check.
                    HJERRW(109, OUTCNT) = Val(dbReader("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    If dbReader("tb1_J0053") + 0 >= 0 Then
                        HJERRW(269, OUTCNT) = "○"

                    Else
                        HJERRW(269, OUTCNT) = "△"

                    End If

                    ' Checks that a reported count is not below its related count. Equal values
                    ' pass. EJ71126 to EJ71129 and EJ71155 to EJ71158 follow the same rule.
                    HJERRW(30, OUTCNT) = "EJ71125"
                    ' Row 190 shows the bound taken from the same tb1 row, not a computed value.
                    HJERRW(110, OUTCNT) = Val(dbReader("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(dbReader("tb1_J0017") + 0).ToString("#,0")
                    If dbReader("tb1_J0011") + 0 >= dbReader("tb1_J0017") + 0 Then
                        HJERRW(270, OUTCNT) = "○"

                    Else
                        HJERRW(270, OUTCNT) = "△"

                    End If
                    HJERRW(31, OUTCNT) = "EJ71126"
                    ' J0021 is the larger side here, while EJ71102 also matches it against J3022.
                    HJERRW(111, OUTCNT) = Val(dbReader("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(dbReader("tb1_J0027") + 0).ToString("#,0")
                    If dbReader("tb1_J0021") + 0 >= dbReader("tb1_J0027") + 0 Then
                        HJERRW(271, OUTCNT) = "○"

                    Else
                        HJERRW(271, OUTCNT) = "△"

                    End If
                    HJERRW(32, OUTCNT) = "EJ71127"
                    HJERRW(112, OUTCNT) = Val(dbReader("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(dbReader("tb1_J0037") + 0).ToString("#,0")
                    If dbReader("tb1_J0031") + 0 >= dbReader("tb1_J0037") + 0 Then
                        HJERRW(272, OUTCNT) = "○"

                    Else
                        HJERRW(272, OUTCNT) = "△"

                    End If
                    HJERRW(33, OUTCNT) = "EJ71128"
                    HJERRW(113, OUTCNT) = Val(dbReader("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(dbReader("tb1_J0047") + 0).ToString("#,0")
                    If dbReader("tb1_J0041") + 0 >= dbReader("tb1_J0047") + 0 Then
                        HJERRW(273, OUTCNT) = "○"

                    Else
                        HJERRW(273, OUTCNT) = "△"

                    End If
                    HJERRW(34, OUTCNT) = "EJ71129"
                    HJERRW(114, OUTCNT) = Val(dbReader("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(dbReader("tb1_J0057") + 0).ToString("#,0")
                    If dbReader("tb1_J0051") + 0 >= dbReader("tb1_J0057") + 0 Then
                        HJERRW(274, OUTCNT) = "○"

                    Else
                        HJERRW(274, OUTCNT) = "△"

                    End If
                    ' EJ71130 to EJ71143 compare the reported tb1 amounts with the tb2 + tb9 sums
                    ' from slots 19–32 and 71–84.
                    HJERRW(35, OUTCNT) = "EJ71130"
                    ' j0701 is ws(19) + ws(71), the tb2 and tb9 J3501 values.
                    HJERRW(115, OUTCNT) = Val(dbReader("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(j0701).ToString("#,0")
                    If dbReader("tb1_J0081") + 0 = j0701 Then
                        HJERRW(275, OUTCNT) = "○"

                    Else
                        HJERRW(275, OUTCNT) = "×"

                    End If
                    HJERRW(36, OUTCNT) = "EJ71131"
                    HJERRW(116, OUTCNT) = Val(dbReader("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(j0702).ToString("#,0")
                    If dbReader("tb1_J0082") + 0 = j0702 Then
                        HJERRW(276, OUTCNT) = "○"

                    Else
                        HJERRW(276, OUTCNT) = "×"

                    End If
                    HJERRW(37, OUTCNT) = "EJ71132"
                    HJERRW(117, OUTCNT) = Val(dbReader("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(j0703).ToString("#,0")
                    If dbReader("tb1_J0083") + 0 = j0703 Then
                        HJERRW(277, OUTCNT) = "○"

                    Else
                        HJERRW(277, OUTCNT) = "×"

                    End If
                    HJERRW(38, OUTCNT) = "EJ71133"
                    ' J0084 and J0087 are not selected, so the reported side skips from J0083 to
                    ' J0085 and from J0086 to J0088.
                    HJERRW(118, OUTCNT) = Val(dbReader("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(j0705).ToString("#,0")
                    If dbReader("tb1_J0085") + 0 = j0705 Then
                        HJERRW(278, OUTCNT) = "○"

                    Else
                        HJERRW(278, OUTCNT) = "×"

                    End If
                    HJERRW(39, OUTCNT) = "EJ71134"
                    HJERRW(119, OUTCNT) = Val(dbReader("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(j0706).ToString("#,0")
                    If dbReader("tb1_J0086") + 0 = j0706 Then
                        HJERRW(279, OUTCNT) = "○"

                    Else
                        HJERRW(279, OUTCNT) = "×"

                    End If
                    HJERRW(40, OUTCNT) = "EJ71135"
                    HJERRW(120, OUTCNT) = Val(dbReader("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(j0707).ToString("#,0")
                    If dbReader("tb1_J0088") + 0 = j0707 Then
                        HJERRW(280, OUTCNT) = "○"

                    Else
                        HJERRW(280, OUTCNT) = "×"

                    End If
                    HJERRW(41, OUTCNT) = "EJ71136"
                    HJERRW(121, OUTCNT) = Val(dbReader("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(j0708).ToString("#,0")
                    If dbReader("tb1_J0089") + 0 = j0708 Then
                        HJERRW(281, OUTCNT) = "○"

                    Else
                        HJERRW(281, OUTCNT) = "×"

                    End If
                    HJERRW(42, OUTCNT) = "EJ71137"
                    ' EJ71137 starts the J4xxx block: j0709 is ws(26) + ws(78).
                    HJERRW(122, OUTCNT) = Val(dbReader("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(j0709).ToString("#,0")
                    If dbReader("tb1_J0101") + 0 = j0709 Then
                        HJERRW(282, OUTCNT) = "○"

                    Else
                        HJERRW(282, OUTCNT) = "×"

                    End If
                    HJERRW(43, OUTCNT) = "EJ71138"
                    HJERRW(123, OUTCNT) = Val(dbReader("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(j0711).ToString("#,0")
                    If dbReader("tb1_J0102") + 0 = j0711 Then
                        HJERRW(283, OUTCNT) = "○"

                    Else
                        HJERRW(283, OUTCNT) = "×"

                    End If

                    HJERRW(44, OUTCNT) = "EJ71139"
                    HJERRW(124, OUTCNT) = Val(dbReader("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(j0712).ToString("#,0")
                    If dbReader("tb1_J0103") + 0 = j0712 Then
                        HJERRW(284, OUTCNT) = "○"

                    Else
                        HJERRW(284, OUTCNT) = "×"

                    End If
                    HJERRW(45, OUTCNT) = "EJ71140"
                    HJERRW(125, OUTCNT) = Val(dbReader("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(j0713).ToString("#,0")
                    If dbReader("tb1_J0105") + 0 = j0713 Then
                        HJERRW(285, OUTCNT) = "○"

                    Else
                        HJERRW(285, OUTCNT) = "×"

                    End If
                    HJERRW(46, OUTCNT) = "EJ71141"
                    HJERRW(126, OUTCNT) = Val(dbReader("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(j0721).ToString("#,0")
                    If dbReader("tb1_J0106") + 0 = j0721 Then
                        HJERRW(286, OUTCNT) = "○"

                    Else
                        HJERRW(286, OUTCNT) = "×"

                    End If
                    HJERRW(47, OUTCNT) = "EJ71142"
                    HJERRW(127, OUTCNT) = Val(dbReader("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(j0722).ToString("#,0")
                    If dbReader("tb1_J0108") + 0 = j0722 Then
                        HJERRW(287, OUTCNT) = "○"

                    Else
                        HJERRW(287, OUTCNT) = "×"

                    End If
                    HJERRW(48, OUTCNT) = "EJ71143"
                    HJERRW(128, OUTCNT) = Val(dbReader("tb1_J0109") + 0).ToString("#,0")
                    ' kQ0004 is ws(32) + ws(84), the J4509 pair, and closes this series.
                    HJERRW(208, OUTCNT) = Val(kQ0004).ToString("#,0")
                    If dbReader("tb1_J0109") + 0 = kQ0004 Then
                        HJERRW(288, OUTCNT) = "○"

                    Else
                        HJERRW(288, OUTCNT) = "×"

                    End If
                    ' The code is written only when both values are non-zero. The mark is still
                    ' computed, so a row with a blank code can carry △. VB's And evaluates both
                    ' sides, so both fields are read either way.
                    If dbReader("tb1_J0071") + 0 <> 0 And dbReader("tb1_J0072") + 0 <> 0 Then
                        ' Example: J0071 = 0 and J0072 = 40 give a blank code, shown values 0 and
                        ' 40, and △, because 0 > 40 is false.
                        HJERRW(49, OUTCNT) = "EJ71144"

                    Else
                        HJERRW(49, OUTCNT) = ""

                    End If
                    HJERRW(129, OUTCNT) = Val(dbReader("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(dbReader("tb1_J0072") + 0).ToString("#,0")
                    ' This comparison is strict: equal values give △, unlike the >= checks above.
                    ' EJ71145 to EJ71148 use the same rule.
                    If dbReader("tb1_J0071") + 0 > dbReader("tb1_J0072") + 0 Then
                        HJERRW(289, OUTCNT) = "○"

                    Else
                        HJERRW(289, OUTCNT) = "△"

                    End If
                    ' J0081 and J0082 are the same figures that EJ71130 and EJ71131 check for
                    ' equality. They must match their tb2 + tb9 totals and also keep this strict
                    ' order.
                    If dbReader("tb1_J0081") + 0 <> 0 And dbReader("tb1_J0082") + 0 <> 0 Then
                        HJERRW(50, OUTCNT) = "EJ71145"

                    Else
                        HJERRW(50, OUTCNT) = ""

                    End If

                    HJERRW(130, OUTCNT) = Val(dbReader("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(dbReader("tb1_J0082") + 0).ToString("#,0")
                    If dbReader("tb1_J0081") + 0 > dbReader("tb1_J0082") + 0 Then
                        HJERRW(290, OUTCNT) = "○"

                    Else
                        HJERRW(290, OUTCNT) = "△"

                    End If
                    ' Unlike the neighbouring pairs, J0091 and J0092 get no tb2 comparison.
                    If dbReader("tb1_J0091") + 0 <> 0 And dbReader("tb1_J0092") + 0 <> 0 Then
                        HJERRW(51, OUTCNT) = "EJ71146"

                    Else
                        HJERRW(51, OUTCNT) = ""

                    End If
                    HJERRW(131, OUTCNT) = Val(dbReader("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(dbReader("tb1_J0092") + 0).ToString("#,0")
                    If dbReader("tb1_J0091") + 0 > dbReader("tb1_J0092") + 0 Then
                        HJERRW(291, OUTCNT) = "○"

                    Else
                        HJERRW(291, OUTCNT) = "△"

                    End If
                    ' J0101 and J0102 are the reported figures of EJ71137 and EJ71138.
                    If dbReader("tb1_J0101") + 0 <> 0 And dbReader("tb1_J0102") + 0 <> 0 Then
                        HJERRW(52, OUTCNT) = "EJ71147"

                    Else
                        HJERRW(52, OUTCNT) = ""

                    End If
                    HJERRW(132, OUTCNT) = Val(dbReader("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(dbReader("tb1_J0102") + 0).ToString("#,0")
                    If dbReader("tb1_J0101") + 0 > dbReader("tb1_J0102") + 0 Then
                        HJERRW(292, OUTCNT) = "○"

                    Else
                        HJERRW(292, OUTCNT) = "△"

                    End If
                    ' J0112 is also a term of the EJ71163/64 sum.
                    If dbReader("tb1_J0111") + 0 <> 0 And dbReader("tb1_J0112") + 0 <> 0 Then
                        HJERRW(53, OUTCNT) = "EJ71148"

                    Else
                        HJERRW(53, OUTCNT) = ""

                    End If
                    HJERRW(133, OUTCNT) = Val(dbReader("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(dbReader("tb1_J0112") + 0).ToString("#,0")
                    If dbReader("tb1_J0111") + 0 > dbReader("tb1_J0112") + 0 Then
                        HJERRW(293, OUTCNT) = "○"

                    Else
                        HJERRW(293, OUTCNT) = "△"

                    End If
                    ' EJ71149 and EJ71150 always carry their code. They compare tb1 figures only,
                    ' with no joined table involved.
                    HJERRW(54, OUTCNT) = "EJ71149"
                    HJERRW(134, OUTCNT) = Val(dbReader("tb1_J0191") + 0).ToString("#,0")
                    ' The total in J0191 must equal the sum of J0061, J0121, J0151 and J0181.
                    ' Example: 10 + 20 + 30 + 40 must give 100.
                    HJERRW(214, OUTCNT) = Val(dbReader("tb1_J0061") + dbReader("tb1_J0121") + dbReader("tb1_J0151") + dbReader("tb1_J0181") + 0).ToString("#,0")
                    ' The four terms are read from the reader again, not reused from row 214, so
                    ' the shown sum and the tested sum come from the same late-bound addition.
                    If dbReader("tb1_J0191") + 0 = dbReader("tb1_J0061") + dbReader("tb1_J0121") + dbReader("tb1_J0151") + dbReader("tb1_J0181") + 0 Then
                        HJERRW(294, OUTCNT) = "○"

                    Else
                        HJERRW(294, OUTCNT) = "×"

                    End If
                    HJERRW(55, OUTCNT) = "EJ71150"
                    HJERRW(135, OUTCNT) = Val(dbReader("tb1_J0192") + 0).ToString("#,0")
                    ' The same rule applies to the second column of each group: J0192 against
                    ' J0062 + J0122 + J0152 + J0182.
                    HJERRW(215, OUTCNT) = Val(dbReader("tb1_J0062") + dbReader("tb1_J0122") + dbReader("tb1_J0152") + dbReader("tb1_J0182") + 0).ToString("#,0")
                    ' Example: J0062 = 5, J0122 = 0, J0152 = 0 and J0182 = 0 against a J0192 of 5
                    ' give ○.
                    If dbReader("tb1_J0192") + 0 = dbReader("tb1_J0062") + dbReader("tb1_J0122") + dbReader("tb1_J0152") + dbReader("tb1_J0182") + 0 Then
                        HJERRW(295, OUTCNT) = "○"

                    Else
                        HJERRW(295, OUTCNT) = "×"

                    End If
                    ' EJ71151 to EJ71154 are sign checks on the x3 columns of the J013x, J014x,
                    ' J016x and J017x groups, the same groups as the later EJ71177 to EJ71180
                    ' ratios.
                    HJERRW(56, OUTCNT) = "EJ71151"
                    HJERRW(136, OUTCNT) = Val(dbReader("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    If dbReader("tb1_J0133") + 0 >= 0 Then
                        HJERRW(296, OUTCNT) = "○"

                    Else
                        HJERRW(296, OUTCNT) = "△"

                    End If
                    HJERRW(57, OUTCNT) = "EJ71152"
                    HJERRW(137, OUTCNT) = Val(dbReader("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    If dbReader("tb1_J0143") + 0 >= 0 Then
                        HJERRW(297, OUTCNT) = "○"

                    Else
                        HJERRW(297, OUTCNT) = "△"

                    End If
                    HJERRW(58, OUTCNT) = "EJ71153"
                    HJERRW(138, OUTCNT) = Val(dbReader("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    If dbReader("tb1_J0163") + 0 >= 0 Then
                        HJERRW(298, OUTCNT) = "○"

                    Else
                        HJERRW(298, OUTCNT) = "△"

                    End If
                    HJERRW(59, OUTCNT) = "EJ71154"
                    HJERRW(139, OUTCNT) = Val(dbReader("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    If dbReader("tb1_J0173") + 0 >= 0 Then
                        HJERRW(299, OUTCNT) = "○"

                    Else
                        HJERRW(299, OUTCNT) = "△"

                    End If
                    ' Example: J0131 = 40 and J0137 = 40 give ○. J0137 = 41 gives △.
                    HJERRW(60, OUTCNT) = "EJ71155"
                    HJERRW(140, OUTCNT) = Val(dbReader("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(dbReader("tb1_J0137") + 0).ToString("#,0")
                    If dbReader("tb1_J0131") + 0 >= dbReader("tb1_J0137") + 0 Then
                        HJERRW(300, OUTCNT) = "○"

                    Else
                        HJERRW(300, OUTCNT) = "△"

                    End If
                    HJERRW(61, OUTCNT) = "EJ71156"
                    HJERRW(141, OUTCNT) = Val(dbReader("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(dbReader("tb1_J0147") + 0).ToString("#,0")
                    If dbReader("tb1_J0141") + 0 >= dbReader("tb1_J0147") + 0 Then
                        HJERRW(301, OUTCNT) = "○"

                    Else
                        HJERRW(301, OUTCNT) = "△"

                    End If
                    HJERRW(62, OUTCNT) = "EJ71157"
                    HJERRW(142, OUTCNT) = Val(dbReader("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(dbReader("tb1_J0167") + 0).ToString("#,0")
                    If dbReader("tb1_J0161") + 0 >= dbReader("tb1_J0167") + 0 Then
                        HJERRW(302, OUTCNT) = "○"

                    Else
                        HJERRW(302, OUTCNT) = "△"

                    End If
                    HJERRW(63, OUTCNT) = "EJ71158"
                    HJERRW(143, OUTCNT) = Val(dbReader("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(dbReader("tb1_J0177") + 0).ToString("#,0")
                    If dbReader("tb1_J0171") + 0 >= dbReader("tb1_J0177") + 0 Then
                        HJERRW(303, OUTCNT) = "○"

                    Else
                        HJERRW(303, OUTCNT) = "△"

                    End If

                    ' EJ71159/60, EJ71161/62, EJ71163/64 and EJ71165/66 are pairs with the same
                    ' reported sum. Insurers 1–299 are checked against Q alone, and insurers
                    ' 300–887 against Q minus J. Only the pair member whose range matches HCD gets
                    ' a code. Both marks are still computed and stored.
                    If dbReader("tb1_HCD") >= 1 And dbReader("tb1_HCD") <= 299 Then
                        ' Example: HCD 120 writes EJ71159 and leaves EJ71160 blank. HCD 450 does
                        ' the opposite.
                        HJERRW(64, OUTCNT) = "EJ71159"

                    Else
                        HJERRW(64, OUTCNT) = ""

                    End If
                    ' The reported side sums the J00x2 columns of groups 1–5 and of J0162 and
                    ' J0172, all from tb1.
                    HJERRW(144, OUTCNT) = Val(dbReader("tb1_J0012") + dbReader("tb1_J0022") + dbReader("tb1_J0032") + dbReader("tb1_J0042") + dbReader("tb1_J0052") + dbReader("tb1_J0162") + dbReader("tb1_J0172") + 0).ToString("#,0")
                    ' Row 224 shows Q0001 alone. For insurers 300–887 the mark in row 304 is still
                    ' computed against it, even though the code is blank.
                    HJERRW(224, OUTCNT) = Val(Q0001 + 0).ToString("#,0")
                    If dbReader("tb1_J0012") + dbReader("tb1_J0022") + dbReader("tb1_J0032") + dbReader("tb1_J0042") + dbReader("tb1_J0052") + dbReader("tb1_J0162") + dbReader("tb1_J0172") + 0 = Q0001 + 0 Then
                        HJERRW(304, OUTCNT) = "○"

                    Else
                        HJERRW(304, OUTCNT) = "×"

                    End If

                    If dbReader("tb1_HCD") >= 300 And dbReader("tb1_HCD") <= 887 Then
                        HJERRW(65, OUTCNT) = "EJ71160"

                    Else
                        HJERRW(65, OUTCNT) = ""

                    End If
                    HJERRW(145, OUTCNT) = Val(dbReader("tb1_J0012") + dbReader("tb1_J0022") + dbReader("tb1_J0032") + dbReader("tb1_J0042") + dbReader("tb1_J0052") + dbReader("tb1_J0162") + dbReader("tb1_J0172") + 0).ToString("#,0")
                    ' For insurers 300–887 the expected value subtracts the tb4-minus-tb5/6/7
                    ' difference. Example: Q0001 = 1000 and J1023 = 330 expect a reported sum of
                    ' 670.
                    HJERRW(225, OUTCNT) = Val(Q0001 - J1023 + 0).ToString("#,0")
                    If dbReader("tb1_J0012") + dbReader("tb1_J0022") + dbReader("tb1_J0032") + dbReader("tb1_J0042") + dbReader("tb1_J0052") + dbReader("tb1_J0162") + dbReader("tb1_J0172") + 0 = Q0001 - J1023 + 0 Then
                        HJERRW(305, OUTCNT) = "○"

                    Else
                        HJERRW(305, OUTCNT) = "×"

                    End If
                    ' EJ71161/62 sum the x7 columns, the same ones used as lower sides in EJ71125
                    ' to EJ71129 and EJ71155 to EJ71158.
                    If dbReader("tb1_HCD") >= 1 And dbReader("tb1_HCD") <= 299 Then
                        HJERRW(66, OUTCNT) = "EJ71161"

                    Else
                        HJERRW(66, OUTCNT) = ""

                    End If
                    ' This sum covers nine J00x7 columns of tb1. Unlike the neighbouring pairs, it
                    ' only has to be at least Q0002, not equal to it.
                    HJERRW(146, OUTCNT) = Val(dbReader("tb1_J0017") + dbReader("tb1_J0027") + dbReader("tb1_J0037") + dbReader("tb1_J0047") + dbReader("tb1_J0057") + dbReader("tb1_J0137") + dbReader("tb1_J0147") + dbReader("tb1_J0167") + dbReader("tb1_J0177") + 0).ToString("#,0")
                    ' Example: a sum of 90 against Q0002 = 90 gives ○. A sum of 89 gives ×, not △,
                    ' although this is an at-least test.
                    HJERRW(226, OUTCNT) = Val(Q0002 + 0).ToString("#,0")
                    If dbReader("tb1_J0017") + dbReader("tb1_J0027") + dbReader("tb1_J0037") + dbReader("tb1_J0047") + dbReader("tb1_J0057") + dbReader("tb1_J0137") + dbReader("tb1_J0147") + dbReader("tb1_J0167") + dbReader("tb1_J0177") + 0 >= Q0002 + 0 Then
                        HJERRW(306, OUTCNT) = "○"

                    Else
                        HJERRW(306, OUTCNT) = "×"

                    End If
                    If dbReader("tb1_HCD") >= 300 And dbReader("tb1_HCD") <= 887 Then
                        HJERRW(67, OUTCNT) = "EJ71162"

                    Else
                        HJERRW(67, OUTCNT) = ""

                    End If
                    HJERRW(147, OUTCNT) = Val(dbReader("tb1_J0017") + dbReader("tb1_J0027") + dbReader("tb1_J0037") + dbReader("tb1_J0047") + dbReader("tb1_J0057") + dbReader("tb1_J0137") + dbReader("tb1_J0147") + dbReader("tb1_J0167") + dbReader("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(227, OUTCNT) = Val(Q0002 - J2023 + 0).ToString("#,0")
                    ' The 300–887 variant also uses at least, not equal, here against Q0002 minus
                    ' J2023.
                    If dbReader("tb1_J0017") + dbReader("tb1_J0027") + dbReader("tb1_J0037") + dbReader("tb1_J0047") + dbReader("tb1_J0057") + dbReader("tb1_J0137") + dbReader("tb1_J0147") + dbReader("tb1_J0167") + dbReader("tb1_J0177") + 0 >= Q0002 - J2023 + 0 Then
                        HJERRW(307, OUTCNT) = "○"

                    Else
                        HJERRW(307, OUTCNT) = "×"

                    End If
                    If dbReader("tb1_HCD") >= 1 And dbReader("tb1_HCD") <= 299 Then
                        HJERRW(68, OUTCNT) = "EJ71163"

                    Else
                        HJERRW(68, OUTCNT) = ""

                    End If
                    ' The reported side sums the J00x2 columns of groups 7 to 11 and is checked
                    ' for equality against Q0003.
                    HJERRW(148, OUTCNT) = Val(dbReader("tb1_J0072") + dbReader("tb1_J0082") + dbReader("tb1_J0092") + dbReader("tb1_J0102") + dbReader("tb1_J0112") + 0).ToString("#,0")
                    ' Q0003 comes from ws(43). A missing tb3 row leaves it at 0, so any non-zero
                    ' reported sum gives ×.
                    HJERRW(228, OUTCNT) = Val(Q0003 + 0).ToString("#,0")
                    If dbReader("tb1_J0072") + dbReader("tb1_J0082") + dbReader("tb1_J0092") + dbReader("tb1_J0102") + dbReader("tb1_J0112") + 0 = Q0003 + 0 Then
                        HJERRW(308, OUTCNT) = "○"

                    Else
                        HJERRW(308, OUTCNT) = "×"

                    End If
                    If dbReader("tb1_HCD") >= 300 And dbReader("tb1_HCD") <= 887 Then
                        HJERRW(69, OUTCNT) = "EJ71164"

                    Else
                        HJERRW(69, OUTCNT) = ""

                    End If
                    HJERRW(149, OUTCNT) = Val(dbReader("tb1_J0072") + dbReader("tb1_J0082") + dbReader("tb1_J0092") + dbReader("tb1_J0102") + dbReader("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(229, OUTCNT) = Val(Q0003 - J3023 + 0).ToString("#,0")
                    If dbReader("tb1_J0072") + dbReader("tb1_J0082") + dbReader("tb1_J0092") + dbReader("tb1_J0102") + dbReader("tb1_J0112") + 0 = Q0003 - J3023 + 0 Then
                        HJERRW(309, OUTCNT) = "○"

                    Else
                        HJERRW(309, OUTCNT) = "×"

                    End If
                    If dbReader("tb1_HCD") >= 1 And dbReader("tb1_HCD") <= 299 Then
                        HJERRW(70, OUTCNT) = "EJ71165"

                    Else
                        HJERRW(70, OUTCNT) = ""

                    End If
                    ' Only J0132 and J0142 are summed here, checked against Q0004 or, for insurers
                    ' 300–887, Q0004 minus J4023.
                    HJERRW(150, OUTCNT) = Val(dbReader("tb1_J0132") + dbReader("tb1_J0142") + 0).ToString("#,0")
                    ' Example: J0132 = 300 and J0142 = 200 against Q0004 = 500 give ○.
                    HJERRW(230, OUTCNT) = Val(Q0004 + 0).ToString("#,0")
                    If dbReader("tb1_J0132") + dbReader("tb1_J0142") + 0 = Q0004 + 0 Then
                        HJERRW(310, OUTCNT) = "○"

                    Else
                        HJERRW(310, OUTCNT) = "×"

                    End If
                    If dbReader("tb1_HCD") >= 300 And dbReader("tb1_HCD") <= 887 Then
                        HJERRW(71, OUTCNT) = "EJ71166"

                    Else
                        HJERRW(71, OUTCNT) = ""

                    End If
                    HJERRW(151, OUTCNT) = Val(dbReader("tb1_J0132") + dbReader("tb1_J0142") + 0).ToString("#,0")
                    ' For insurers 1–299 this column still holds a value, an expected value and a
                    ' mark, though its code is blank.
                    HJERRW(231, OUTCNT) = Val(Q0004 - J4023 + 0).ToString("#,0")
                    If dbReader("tb1_J0132") + dbReader("tb1_J0142") + 0 = Q0004 - J4023 + 0 Then
                        HJERRW(311, OUTCNT) = "○"

                    Else
                        HJERRW(311, OUTCNT) = "×"

                    End If
                    ' A zero denominator leaves this code blank. The ratio was set to 0 above, so
                    ' the mark below is still △.
                    If dbReader("tb1_J0011") <> 0 Then
                        HJERRW(72, OUTCNT) = "EJ71167"

                    Else
                        HJERRW(72, OUTCNT) = ""

                    End If
                    ' Ratios are shown with two decimals, matching the rounding applied when they
                    ' were computed.
                    HJERRW(152, OUTCNT) = Val(J1012 + 0).ToString("#,0.00")
                    ' Row 232 holds the band as fixed text, not as numbers, so nothing reads it
                    ' back for the comparison.
                    HJERRW(232, OUTCNT) = "0.60 ～ 0.79"
                    ' The accepted band is 0.60 up to but not including 0.80, shown as "0.60 ～
                    ' 0.79". Because the ratio was rounded first, 799/1000 = 0.799 becomes 0.80
                    ' and is marked △.
                    If J1012 + 0 >= 0.6 And J1012 + 0 < 0.8 Then
                        HJERRW(312, OUTCNT) = "○"

                    Else
                        HJERRW(312, OUTCNT) = "△"

                    End If
                    If dbReader("tb1_J0021") <> 0 Then
                        HJERRW(73, OUTCNT) = "EJ71168"

                    Else
                        HJERRW(73, OUTCNT) = ""

                    End If
                    HJERRW(153, OUTCNT) = Val(J1022 + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.60 ～ 0.79"
                    ' Example: J0022 = 650 and J0021 = 1000 give 0.65 and ○. 500 / 1000 gives 0.50
                    ' and △.
                    If J1022 + 0 >= 0.6 And J1022 + 0 < 0.8 Then
                        HJERRW(313, OUTCNT) = "○"

                    Else
                        HJERRW(313, OUTCNT) = "△"

                    End If
                    If dbReader("tb1_J0031") <> 0 Then
                        HJERRW(74, OUTCNT) = "EJ71169"

                    Else
                        HJERRW(74, OUTCNT) = ""

                    End If
                    HJERRW(154, OUTCNT) = Val(J1032 + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.60 ～ 0.79"
                    If J1032 + 0 >= 0.6 And J1032 + 0 < 0.8 Then
                        HJERRW(314, OUTCNT) = "○"

                    Else
                        HJERRW(314, OUTCNT) = "△"

                    End If
                    If dbReader("tb1_J0041") <> 0 Then
                        HJERRW(75, OUTCNT) = "EJ71170"

                    Else
                        HJERRW(75, OUTCNT) = ""

                    End If
                    HJERRW(155, OUTCNT) = Val(J1062 + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.60 ～ 0.79"
                    If J1062 + 0 >= 0.6 And J1062 + 0 < 0.8 Then
                        HJERRW(315, OUTCNT) = "○"

                    Else
                        HJERRW(315, OUTCNT) = "△"

                    End If
                    If dbReader("tb1_J0051") <> 0 Then
                        HJERRW(76, OUTCNT) = "EJ71171"

                    Else
                        HJERRW(76, OUTCNT) = ""

                    End If
                    HJERRW(156, OUTCNT) = Val(J1082 + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.60 ～ 0.79"
                    If J1082 + 0 >= 0.6 And J1082 + 0 < 0.8 Then
                        HJERRW(316, OUTCNT) = "○"

                    Else
                        HJERRW(316, OUTCNT) = "△"

                    End If
                    ' Codes EJ71172 to EJ71176 have no check in this form. All four rows of each,
                    ' 77–81, 157–161, 237–241 and 317–321, are set to empty strings instead of
                    ' being left as Nothing.
                    HJERRW(77, OUTCNT) = ""
                    HJERRW(157, OUTCNT) = ""
                    HJERRW(237, OUTCNT) = ""
                    HJERRW(317, OUTCNT) = ""
                    HJERRW(78, OUTCNT) = ""
                    HJERRW(158, OUTCNT) = ""
                    HJERRW(238, OUTCNT) = ""
                    HJERRW(318, OUTCNT) = ""
                    HJERRW(79, OUTCNT) = ""
                    HJERRW(159, OUTCNT) = ""
                    HJERRW(239, OUTCNT) = ""
                    HJERRW(319, OUTCNT) = ""
                    HJERRW(80, OUTCNT) = ""
                    HJERRW(160, OUTCNT) = ""

                    HJERRW(240, OUTCNT) = ""
                    HJERRW(320, OUTCNT) = ""

                    HJERRW(81, OUTCNT) = ""
                    HJERRW(161, OUTCNT) = ""
                    HJERRW(241, OUTCNT) = ""
                    HJERRW(321, OUTCNT) = ""
                    ' EJ71177 to EJ71180 apply the same ratio band to the tb1 J013x, J014x, J016x
                    ' and J017x groups, with a blank code when the denominator is zero.
                    If dbReader("tb1_J0131") <> 0 Then
                        ' EJ71177 sits at row 82, so n − 5 = 77 still matches the code's last two
                        ' digits after the empty block.
                        HJERRW(82, OUTCNT) = "EJ71177"

                    Else
                        HJERRW(82, OUTCNT) = ""

                    End If
                    HJERRW(162, OUTCNT) = Val(J2012 + 0).ToString("#,0.00")
                    HJERRW(242, OUTCNT) = "0.60 ～ 0.79"
                    ' J2012 is J0132 / J0131, computed at the start of the row.
                    If J2012 + 0 >= 0.6 And J2012 + 0 < 0.8 Then
                        HJERRW(322, OUTCNT) = "○"

                    Else
                        HJERRW(322, OUTCNT) = "△"

                    End If
                    If dbReader("tb1_J0141") <> 0 Then
                        HJERRW(83, OUTCNT) = "EJ71178"

                    Else
                        HJERRW(83, OUTCNT) = ""

                    End If
                    HJERRW(163, OUTCNT) = Val(J2022 + 0).ToString("#,0.00")
                    HJERRW(243, OUTCNT) = "0.60 ～ 0.79"
                    If J2022 + 0 >= 0.6 And J2022 + 0 < 0.8 Then
                        HJERRW(323, OUTCNT) = "○"

                    Else
                        HJERRW(323, OUTCNT) = "△"

                    End If
                    If dbReader("tb1_J0161") <> 0 Then
                        HJERRW(84, OUTCNT) = "EJ71179"

                    Else
                        HJERRW(84, OUTCNT) = ""

                    End If
                    HJERRW(164, OUTCNT) = Val(J2032 + 0).ToString("#,0.00")
                    HJERRW(244, OUTCNT) = "0.60 ～ 0.79"
                    If J2032 + 0 >= 0.6 And J2032 + 0 < 0.8 Then
                        HJERRW(324, OUTCNT) = "○"

                    Else
                        HJERRW(324, OUTCNT) = "△"

                    End If
                    If dbReader("tb1_J0171") <> 0 Then
                        ' EJ71180 at row 85 is the last code row. Its mark at row 325 is the
                        ' highest row this method writes.
                        HJERRW(85, OUTCNT) = "EJ71180"

                    Else
                        HJERRW(85, OUTCNT) = ""

                    End If
                    HJERRW(165, OUTCNT) = Val(J2062 + 0).ToString("#,0.00")
                    HJERRW(245, OUTCNT) = "0.60 ～ 0.79"
                    ' After this last mark the loop returns to Read, and the next row gets its own
                    ' new column.
                    If J2062 + 0 >= 0.6 And J2062 + 0 < 0.8 Then
                        HJERRW(325, OUTCNT) = "○"

                    Else
                        HJERRW(325, OUTCNT) = "△"

                    End If

                End While
            End If
            ' The reader is closed as soon as all rows are read.
            dbReader.Dispose()
            ' Clearing the reference keeps the Finally block from disposing the reader a second
            ' time after a normal run.
            dbReader = Nothing

        Catch ex As Exception
            ' Any failure, from the query, a missing alias or a failed conversion, is rethrown
            ' with the method name prefixed and the original exception kept as the inner
            ' exception. Columns already appended to HJERRW remain.
            Throw New Exception("J07011CHK " & ex.Message, ex)
        Finally
            ' Reached when an exception left the reader open, so it is still released.
            If dbReader Is Nothing = False Then
                ' Finally runs before the rethrown exception leaves the method, so the reader is
                ' closed before the caller sees the failure.
                dbReader.Dispose()
            End If
        End Try

        ' Returns True whenever no exception occurred, whether or not any row matched or any check
        ' failed. Results are read from HJERRW, not from this value.
        Return True

    End Function

End Class
