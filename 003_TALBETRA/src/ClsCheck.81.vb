' Compares one form's figures for each insurer with summary tables and records a pass, mismatch or
' warning mark for each check. One SQL statement joins the form table tb1 with four summary tables
' on year, prefecture and insurer, and the class-level values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, with the g選択 mode, decide which rows come back, so those values must be set before
' the call. For each row, the summary columns pass through a string buffer that turns NULLs into
' zero, tb2 and tb3 values are paired into reference totals, and nine per-item ratios are worked
' out from the form's own fields. The results then go into a new column of the shared HJERRW array
' at index OUTCNT. That column uses fixed slots for the check code, the form value, the comparison
' value and the mark. Option Explicit On means every variable used here must be declared.
Option Explicit On
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsCheck

    ''' <summary>
    ''' Runs the form 8-2 (part 1) checks for the fiscal year gﾈﾝﾄﾞ and the prefecture
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, adding one column per matching insurer to HJERRW and advancing OUTCNT. It
    ''' returns True once all rows are written, and any failure is rethrown rather than returned as
    ''' False. With no matching rows it still returns True and leaves HJERRW and OUTCNT untouched.
    ''' </summary>
    Public Function J08021CHK(ByVal g選択 As Integer) As Boolean
        ' Declared outside the Try and set to Nothing so that Finally can tell whether a reader
        ' was ever opened. If ExecuteSql2 throws, the variable is still Nothing and the Dispose in
        ' Finally is skipped.
        Dim SqlServerReader As OdbcDataReader = Nothing
        ' The query text is built up in this string and passed whole to ExecuteSql2. Each added
        ' fragment starts with a space or a comma so that the pieces join into valid SQL.
        Dim SqlCmd As String = ""
        'SQL作成
        SqlCmd = "SELECT "
        ' Every selected column is aliased with its table prefix. Several names exist in more than
        ' one table, such as J0151 in tb1 and tb2 and J1501 in tb2 and tb3, and the reader is read
        ' by name, so without the prefix one value would hide the other. NENDO is copied to slot 0
        ' of the result column.
        SqlCmd &= " tb1.NENDO As tb1_NENDO"
        ' TUKI is not part of any check. It is only carried into the result column as the month.
        SqlCmd &= ", tb1.TUKI As tb1_TUKI"
        ' TCD and HCD are copied to slots 2 and 3. Together with NENDO they are also the join key
        ' for every summary table.
        SqlCmd &= ", tb1.TCD As tb1_TCD"
        SqlCmd &= ", tb1.HCD As tb1_HCD"
        ' J0001 feeds only check 1-1, against tb2's J0151, and is the one form value shown with
        ' eight decimals.
        SqlCmd &= ", tb1.J0001 As tb1_J0001"
        ' J0011 is the divisor of ratio 9A. It must also be at least J0017 in check 11-1, and it
        ' decides whether check 24-1's code is written.
        SqlCmd &= ", tb1.J0011 As tb1_J0011"
        ' J0012 is the numerator of ratio 9A and one of the seven fields in the check 21-1 total.
        SqlCmd &= ", tb1.J0012 As tb1_J0012"
        ' J0013 is only sign-checked, in check 10-1.
        SqlCmd &= ", tb1.J0013 As tb1_J0013"
        ' J0017 is the lower bound for J0011 in check 11-1 and one of the nine fields summed in
        ' check 21-2.
        SqlCmd &= ", tb1.J0017 As tb1_J0017"
        ' Besides check 1-2, J0021 is the divisor of ratio 9B, the upper side of check 11-2 and
        ' the code condition of check 24-2.
        SqlCmd &= ", tb1.J0021 As tb1_J0021"
        ' Besides check 2-1, J0022 is the numerator of ratio 9B and part of the check 21-1 total.
        SqlCmd &= ", tb1.J0022 As tb1_J0022"
        ' Besides check 2-2, J0023 is sign-checked in check 10-2.
        SqlCmd &= ", tb1.J0023 As tb1_J0023"
        SqlCmd &= ", tb1.J0025 As tb1_J0025"
        SqlCmd &= ", tb1.J0026 As tb1_J0026"
        ' Besides check 5-1, J0027 is the lower bound for J0021 in check 11-2 and part of the
        ' check 21-2 total.
        SqlCmd &= ", tb1.J0027 As tb1_J0027"
        SqlCmd &= ", tb1.J0028 As tb1_J0028"
        SqlCmd &= ", tb1.J0029 As tb1_J0029"
        ' J0031 has no equality check. It is the divisor of ratio 9C and must be at least J0037 in
        ' check 11-3.
        SqlCmd &= ", tb1.J0031 As tb1_J0031"
        ' J0032 is the numerator of ratio 9C and part of the check 21-1 total.
        SqlCmd &= ", tb1.J0032 As tb1_J0032"
        ' J0033 is only sign-checked, in check 10-3.
        SqlCmd &= ", tb1.J0033 As tb1_J0033"
        ' J0037 is the lower bound for J0031 in check 11-3 and part of the check 21-2 total.
        SqlCmd &= ", tb1.J0037 As tb1_J0037"
        ' Besides check 6-1, J0041 is the divisor of ratio 9D and must be at least J0047 in check
        ' 11-4.
        SqlCmd &= ", tb1.J0041 As tb1_J0041"
        ' Besides check 6-2, J0042 is the numerator of ratio 9D and part of the check 21-1 total.
        SqlCmd &= ", tb1.J0042 As tb1_J0042"
        ' Besides check 6-3, J0043 is sign-checked in check 10-4.
        SqlCmd &= ", tb1.J0043 As tb1_J0043"
        SqlCmd &= ", tb1.J0045 As tb1_J0045"
        SqlCmd &= ", tb1.J0046 As tb1_J0046"
        ' Besides check 9-1, J0047 is the lower bound for J0041 in check 11-4 and part of the
        ' check 21-2 total.
        SqlCmd &= ", tb1.J0047 As tb1_J0047"
        SqlCmd &= ", tb1.J0048 As tb1_J0048"
        SqlCmd &= ", tb1.J0049 As tb1_J0049"
        ' J0051 has no equality check. It is the divisor of ratio 9E and must be at least J0057 in
        ' check 11-5.
        SqlCmd &= ", tb1.J0051 As tb1_J0051"
        ' J0052 is the numerator of ratio 9E and part of the check 21-1 total.
        SqlCmd &= ", tb1.J0052 As tb1_J0052"
        ' J0053 is only sign-checked, in check 10-5.
        SqlCmd &= ", tb1.J0053 As tb1_J0053"
        ' J0057 is the lower bound for J0051 in check 11-5 and part of the check 21-2 total.
        SqlCmd &= ", tb1.J0057 As tb1_J0057"
        ' J0061, J0121, J0151 and J0181 are added together for check 18-1, and the sum must equal
        ' J0191.
        SqlCmd &= ", tb1.J0061 As tb1_J0061"
        ' J0062, J0122, J0152 and J0182 are added together for check 18-2, and the sum must equal
        ' J0192.
        SqlCmd &= ", tb1.J0062 As tb1_J0062"
        ' J0071 must be greater than J0072 in check 17-1, and both must be non-zero for that
        ' check's code to be written.
        SqlCmd &= ", tb1.J0071 As tb1_J0071"
        ' Besides check 17-1, J0072 is one of the five fields in the check 22 total.
        SqlCmd &= ", tb1.J0072 As tb1_J0072"
        ' Besides check 12-1, J0081 must be greater than J0082 in check 17-2.
        SqlCmd &= ", tb1.J0081 As tb1_J0081"
        ' Besides checks 12-2 and 17-2, J0082 is part of the check 22 total.
        SqlCmd &= ", tb1.J0082 As tb1_J0082"
        SqlCmd &= ", tb1.J0083 As tb1_J0083"
        SqlCmd &= ", tb1.J0085 As tb1_J0085"
        SqlCmd &= ", tb1.J0086 As tb1_J0086"
        SqlCmd &= ", tb1.J0088 As tb1_J0088"
        SqlCmd &= ", tb1.J0089 As tb1_J0089"
        ' J0091 and J0092 meet only in check 17-3. J0092 is also part of the check 22 total.
        SqlCmd &= ", tb1.J0091 As tb1_J0091"
        SqlCmd &= ", tb1.J0092 As tb1_J0092"
        ' Besides check 15-1, J0101 must be greater than J0102 in check 17-4.
        SqlCmd &= ", tb1.J0101 As tb1_J0101"
        ' Besides checks 15-2 and 17-4, J0102 is part of the check 22 total.
        SqlCmd &= ", tb1.J0102 As tb1_J0102"
        SqlCmd &= ", tb1.J0103 As tb1_J0103"
        SqlCmd &= ", tb1.J0105 As tb1_J0105"
        SqlCmd &= ", tb1.J0106 As tb1_J0106"
        SqlCmd &= ", tb1.J0108 As tb1_J0108"
        SqlCmd &= ", tb1.J0109 As tb1_J0109"
        ' J0111 must be greater than J0112 in check 17-5. J0112 is also part of the check 22
        ' total.
        SqlCmd &= ", tb1.J0111 As tb1_J0111"
        SqlCmd &= ", tb1.J0112 As tb1_J0112"
        SqlCmd &= ", tb1.J0121 As tb1_J0121"
        SqlCmd &= ", tb1.J0122 As tb1_J0122"
        ' J0131 is the divisor of ratio 9F and must be at least J0137 in check 20-1.
        SqlCmd &= ", tb1.J0131 As tb1_J0131"
        ' J0132 is the numerator of ratio 9F and, with J0142, makes up the check 23 total.
        SqlCmd &= ", tb1.J0132 As tb1_J0132"
        ' J0133 is only sign-checked, in check 19-1.
        SqlCmd &= ", tb1.J0133 As tb1_J0133"
        ' J0137 is the lower bound for J0131 in check 20-1 and part of the check 21-2 total.
        SqlCmd &= ", tb1.J0137 As tb1_J0137"
        ' J0141 is the divisor of ratio 9G and must be at least J0147 in check 20-2.
        SqlCmd &= ", tb1.J0141 As tb1_J0141"
        ' J0142 is the numerator of ratio 9G and the second field of the check 23 total.
        SqlCmd &= ", tb1.J0142 As tb1_J0142"
        ' J0143 is only sign-checked, in check 19-2.
        SqlCmd &= ", tb1.J0143 As tb1_J0143"
        ' J0147 is the lower bound for J0141 in check 20-2 and part of the check 21-2 total.
        SqlCmd &= ", tb1.J0147 As tb1_J0147"
        ' This is the form's own J0151, used only in the check 18-1 total. tb2's J0151 further
        ' down is a separate value.
        SqlCmd &= ", tb1.J0151 As tb1_J0151"
        SqlCmd &= ", tb1.J0152 As tb1_J0152"
        ' J0161 is the divisor of ratio 9Ha and must be at least J0167 in check 20-3.
        SqlCmd &= ", tb1.J0161 As tb1_J0161"
        ' J0162 is the numerator of ratio 9Ha and part of the check 21-1 total.
        SqlCmd &= ", tb1.J0162 As tb1_J0162"
        ' J0163 is only sign-checked, in check 19-3.
        SqlCmd &= ", tb1.J0163 As tb1_J0163"
        ' J0167 is the lower bound for J0161 in check 20-3 and part of the check 21-2 total.
        SqlCmd &= ", tb1.J0167 As tb1_J0167"
        ' J0171 is the divisor of ratio 9Hb and must be at least J0177 in check 20-4.
        SqlCmd &= ", tb1.J0171 As tb1_J0171"
        ' J0172 is the numerator of ratio 9Hb and part of the check 21-1 total.
        SqlCmd &= ", tb1.J0172 As tb1_J0172"
        ' J0173 is only sign-checked, in check 19-4.
        SqlCmd &= ", tb1.J0173 As tb1_J0173"
        ' J0177 is the lower bound for J0171 in check 20-4 and part of the check 21-2 total.
        SqlCmd &= ", tb1.J0177 As tb1_J0177"
        SqlCmd &= ", tb1.J0181 As tb1_J0181"
        SqlCmd &= ", tb1.J0182 As tb1_J0182"
        ' J0191 is compared with the four-field total in check 18-1 and is used nowhere else.
        SqlCmd &= ", tb1.J0191 As tb1_J0191"
        SqlCmd &= ", tb1.J0192 As tb1_J0192"
        ' tb2's J0151 goes to WKDATA(0) and is the reference for check 1-1.
        SqlCmd &= ", tb2.J0151 As tb2_J0151"
        ' J1501 to J1509, once added to their tb3 twins, are compared in checks 1-2 to 5-3 with
        ' the form fields J0021, J0022, J0023, J0025, J0026, J0027, J0028 and J0029, in that
        ' order.
        SqlCmd &= ", tb2.J1501 As tb2_J1501"
        SqlCmd &= ", tb2.J1502 As tb2_J1502"
        SqlCmd &= ", tb2.J1503 As tb2_J1503"
        SqlCmd &= ", tb2.J1504 As tb2_J1504"
        SqlCmd &= ", tb2.J1505 As tb2_J1505"
        SqlCmd &= ", tb2.J1506 As tb2_J1506"
        SqlCmd &= ", tb2.J1508 As tb2_J1508"
        SqlCmd &= ", tb2.J1509 As tb2_J1509"
        ' J2501 to J2509 pair in order with J0041, J0042, J0043, J0045, J0046, J0047, J0048 and
        ' J0049 in checks 6, 8 and 9.
        SqlCmd &= ", tb2.J2501 As tb2_J2501"
        SqlCmd &= ", tb2.J2502 As tb2_J2502"
        SqlCmd &= ", tb2.J2503 As tb2_J2503"
        SqlCmd &= ", tb2.J2504 As tb2_J2504"
        SqlCmd &= ", tb2.J2505 As tb2_J2505"
        SqlCmd &= ", tb2.J2506 As tb2_J2506"
        SqlCmd &= ", tb2.J2508 As tb2_J2508"
        SqlCmd &= ", tb2.J2509 As tb2_J2509"
        ' J3501 to J3509 pair in order with J0081, J0082, J0083, J0085, J0086, J0088 and J0089 in
        ' checks 12 to 14. No J3506 is selected, so this group has seven columns.
        SqlCmd &= ", tb2.J3501 As tb2_J3501"
        SqlCmd &= ", tb2.J3502 As tb2_J3502"
        SqlCmd &= ", tb2.J3503 As tb2_J3503"
        SqlCmd &= ", tb2.J3504 As tb2_J3504"
        SqlCmd &= ", tb2.J3505 As tb2_J3505"
        SqlCmd &= ", tb2.J3508 As tb2_J3508"
        SqlCmd &= ", tb2.J3509 As tb2_J3509"
        ' J4501 to J4509 pair in order with J0101, J0102, J0103, J0105, J0106, J0108 and J0109 in
        ' checks 15 and 16.
        SqlCmd &= ", tb2.J4501 As tb2_J4501"
        SqlCmd &= ", tb2.J4502 As tb2_J4502"
        SqlCmd &= ", tb2.J4503 As tb2_J4503"
        SqlCmd &= ", tb2.J4504 As tb2_J4504"
        SqlCmd &= ", tb2.J4505 As tb2_J4505"
        SqlCmd &= ", tb2.J4508 As tb2_J4508"
        SqlCmd &= ", tb2.J4509 As tb2_J4509"
        ' tb3 repeats tb2's column set without J0151, which gives 30 columns, and each one is
        ' added to the tb2 column of the same name.
        SqlCmd &= ", tb3.J1501 As tb3_J1501"
        SqlCmd &= ", tb3.J1502 As tb3_J1502"
        SqlCmd &= ", tb3.J1503 As tb3_J1503"
        SqlCmd &= ", tb3.J1504 As tb3_J1504"
        SqlCmd &= ", tb3.J1505 As tb3_J1505"
        SqlCmd &= ", tb3.J1506 As tb3_J1506"
        SqlCmd &= ", tb3.J1508 As tb3_J1508"
        SqlCmd &= ", tb3.J1509 As tb3_J1509"
        SqlCmd &= ", tb3.J2501 As tb3_J2501"
        SqlCmd &= ", tb3.J2502 As tb3_J2502"
        SqlCmd &= ", tb3.J2503 As tb3_J2503"
        SqlCmd &= ", tb3.J2504 As tb3_J2504"
        SqlCmd &= ", tb3.J2505 As tb3_J2505"
        SqlCmd &= ", tb3.J2506 As tb3_J2506"
        SqlCmd &= ", tb3.J2508 As tb3_J2508"
        SqlCmd &= ", tb3.J2509 As tb3_J2509"
        SqlCmd &= ", tb3.J3501 As tb3_J3501"
        SqlCmd &= ", tb3.J3502 As tb3_J3502"
        SqlCmd &= ", tb3.J3503 As tb3_J3503"
        SqlCmd &= ", tb3.J3504 As tb3_J3504"
        SqlCmd &= ", tb3.J3505 As tb3_J3505"
        SqlCmd &= ", tb3.J3508 As tb3_J3508"
        SqlCmd &= ", tb3.J3509 As tb3_J3509"
        SqlCmd &= ", tb3.J4501 As tb3_J4501"
        SqlCmd &= ", tb3.J4502 As tb3_J4502"
        SqlCmd &= ", tb3.J4503 As tb3_J4503"
        SqlCmd &= ", tb3.J4504 As tb3_J4504"
        SqlCmd &= ", tb3.J4505 As tb3_J4505"
        SqlCmd &= ", tb3.J4508 As tb3_J4508"
        SqlCmd &= ", tb3.J4509 As tb3_J4509"
        ' In SQL a NULL operand makes the whole expression NULL. One missing tb4 column therefore
        ' turns the entire difference into zero below, not just that term. Example: J0313=1000,
        ' J0323=200, J3003=300, J3013=100 gives (1000−200)−(300−100) = 600.
        SqlCmd &= ", (tb4.J0313-tb4.J0323)-(tb4.J3003-tb4.J3013) As tb4_J0313W"
        ' Example: J0323=500, J0333=100, J3013=50 and J3023=30 give 600 − 80 = 520, which check 22
        ' compares with its five-field form total.
        SqlCmd &= ", (tb4.J0323+tb4.J0333)-(tb4.J3013+tb4.J3023) As tb4_J0323W"
        ' Example: J0363=300, J0383=200, J3053=40 and J3073=60 give 500 − 100 = 400, which is the
        ' value check 23 expects for J0132 + J0142.
        SqlCmd &= ", (tb4.J0363+tb4.J0383)-(tb4.J3053+tb4.J3073) As tb4_J0363W"
        ' J0699 is taken as stored and becomes the lower limit in check 21-2. A NULL here zeroes
        ' only this one value.
        SqlCmd &= ", tb4.J0699 As tb4_J0699"
        ' The same NULL rule applies here: a single NULL among the nine tb5 columns makes the
        ' whole total read as zero.
        SqlCmd &= ", tb5.J0017+tb5.J0027+tb5.J0037+tb5.J0047+tb5.J0057+tb5.J0137+tb5.J0147+tb5.J0167+tb5.J0177 As tb5_J0017W"
        ' tb1 drives the query. Every output row, and so every result column, is one tb1 row that
        ' passed the filter.
        SqlCmd &= " FROM JISY0912 As tb1 "
        ' Every other table is LEFT JOINed, so a form row is still checked when a summary row is
        ' missing. Those columns then arrive as NULL and are read as zero below. The joins match
        ' on NENDO, TCD and HCD only, not TUKI. Each joined table must therefore hold one row per
        ' key, or the form row repeats and adds a duplicate result column.
        SqlCmd &= " LEFT JOIN JISY09F22 As tb2"
        ' The ON clause needs all three keys. Dropping any one of them would join rows from other
        ' years, prefectures or insurers onto this row.
        SqlCmd &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' tb3 is joined on the same three keys as tb2, so both halves of each reference sum belong
        ' to the same year, prefecture and insurer. If only one of the two matched, the sum is
        ' just that table's value.
        SqlCmd &= " LEFT JOIN JISY09F22B As tb3"
        SqlCmd &= " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        ' tb4 supplies the derived differences for checks 21-1, 22 and 23, and the limit J0699 for
        ' check 21-2.
        SqlCmd &= " LEFT JOIN JISKT222 As tb4"
        SqlCmd &= " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        ' tb5 supplies only the nine-field total that is added into the form side of check 21-2.
        SqlCmd &= " LEFT JOIN JISY0912A As tb5"
        SqlCmd &= " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
        ' The filter relies on SQL precedence: AND binds tighter than OR, so it reads (HCD =
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND g選択 = 0) OR (保険者マスタ.SEL = 1 AND g選択 = 1). With g選択 = 0 only the one
        ' insurer is checked. With 1, every insurer whose master row has SEL = 1 is checked. Any
        ' other value matches no rows. The HCD range 300–887 applies in both modes, so an insurer
        ' outside it is never checked, even when chosen directly. The fiscal year is quoted, with
        ' any embedded quote doubled. The prefecture and insurer numbers go in unquoted, as
        ' numbers. The subquery must yield at most one master row per TCD and HCD.
        SqlCmd &= " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 "

        ' The result stays False while the query and loop run. It becomes True only after the Try
        ' block ends without an exception.
        J08021CHK = False

        ' The Try spans the query and the whole row loop, so a failure on any row stops the run
        ' for every row after it.
        Try

            'SQL実行
            SqlServerReader = dbj.ExecuteSql2(SqlCmd)

            'データが有った場合
            If SqlServerReader.HasRows Then

                ' Each pass writes one complete result column before reading the next row. If an
                ' exception hits mid-row after the resize, the columns already written and OUTCNT
                ' stay as they are, and the current column may be only partly filled.
                While SqlServerReader.Read()
                    ' The reader value is converted to Date here, so NENDO must hold a value that
                    ' converts to a date. A NULL or other value raises an exception that ends the
                    ' run through the Catch.
                    Dim db1_NENDO As Date = SqlServerReader.Item("tb1_NENDO")
                    '変数設定
                    Dim WKDATA(65) As String
                    ' These Decimals have no initializer, and VB keeps such a loop-local's value
                    ' from the previous pass. Each one is assigned on every pass below, which
                    ' stops one insurer's results reaching the next.
                    Dim J08021CHK9A As Decimal
                    ' J08021CHK9B to J08021CHK9Hb hold the ratios for checks 24-2, 24-3 and 25-1
                    ' to 25-6, in the order they are declared.
                    Dim J08021CHK9B As Decimal
                    Dim J08021CHK9C As Decimal
                    Dim J08021CHK9D As Decimal
                    Dim J08021CHK9E As Decimal
                    Dim J08021CHK9F As Decimal
                    Dim J08021CHK9G As Decimal
                    Dim J08021CHK9Ha As Decimal
                    Dim J08021CHK9Hb As Decimal
                    ' Filled from WKDATA(0) alone and compared with the form's J0001 in check 1-1.
                    Dim J0151 As Decimal '支払基金
                    ' This Decimal and the ones after it, up to J4509, each hold the sum of the
                    ' tb2 and tb3 columns of the same name, taken from WKDATA slots k and k+30.
                    Dim J1501 As Decimal '国民健康保険団体連合会
                    Dim J1502 As Decimal '全国健康保険協会○○支部
                    Dim J1503 As Decimal '健康保険組合
                    Dim J1504 As Decimal '共済組合
                    Dim J1505 As Decimal '後期高齢者医療広域連合
                    Dim J1506 As Decimal '関係団体
                    Dim J1508 As Decimal 'その他
                    Dim J1509 As Decimal '縁故者分
                    Dim J2501 As Decimal '当　月　繰　越
                    Dim J2502 As Decimal '次　月　繰　越
                    Dim J2503 As Decimal '翌月以降繰越
                    Dim J2504 As Decimal '返還金額
                    Dim J2505 As Decimal '返還年月
                    Dim J2506 As Decimal '返　還　事　由
                    Dim J2508 As Decimal '時　　　　効
                    Dim J2509 As Decimal '放 棄 債 権 額
                    Dim J3501 As Decimal '当　月　繰　越
                    Dim J3502 As Decimal '次　月　繰　越
                    Dim J3503 As Decimal '翌月以降繰越
                    Dim J3504 As Decimal '返還金額
                    Dim J3505 As Decimal '返還年月
                    Dim J3508 As Decimal '時　　　　効
                    Dim J3509 As Decimal '放 棄 債 権 額
                    Dim J4501 As Decimal '当　月　繰　越
                    Dim J4502 As Decimal '次　月　繰　越
                    Dim J4503 As Decimal '翌月以降繰越
                    Dim J4504 As Decimal '返還金額
                    Dim J4505 As Decimal '返還年月
                    Dim J4508 As Decimal '時　　　　効
                    Dim J4509 As Decimal '放 棄 債 権 額
                    ' The tb4 difference for check 21-1, read from WKDATA(61).
                    Dim J0313W As Decimal
                    ' The lower limit for check 21-2, read from WKDATA(62).
                    Dim J0699 As Decimal
                    Dim J0323W As Decimal
                    ' The tb4 difference for check 23, read from WKDATA(65). The tb5 total in
                    ' WKDATA(63) has no Decimal of its own, and check 21-2 adds that string
                    ' directly.
                    Dim J0363W As Decimal

                    ' Every slot starts as "0", so a NULL from an unmatched LEFT JOIN counts as
                    ' zero in the Val conversions and comparisons. The array is allocated anew for
                    ' each row, so values from the previous insurer never carry over.
                    For i As Integer = 0 To 65
                        ' The loop bound must match the Dim bound of WKDATA. If slots are added,
                        ' both numbers have to grow together.
                        WKDATA(i) = "0"
                    Next

                    ' HasRows was already true to enter the loop, so these reads run for every
                    ' row.
                    If SqlServerReader.HasRows Then
                        ' The NULL test comes first because a DBNull cannot be stored into a
                        ' String slot. A value that is present is stored as text, and Val reads it
                        ' back as a number later.
                        If Not IsDBNull(SqlServerReader.Item("tb2_J0151")) Then
                            WKDATA(0) = SqlServerReader.Item("tb2_J0151")
                        End If
                        ' tb2's J1501 to J1509 go to slots 1 to 8, in select-list order.
                        If Not IsDBNull(SqlServerReader.Item("tb2_J1501")) Then
                            WKDATA(1) = SqlServerReader.Item("tb2_J1501")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J1502")) Then
                            WKDATA(2) = SqlServerReader.Item("tb2_J1502")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J1503")) Then
                            WKDATA(3) = SqlServerReader.Item("tb2_J1503")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J1504")) Then
                            WKDATA(4) = SqlServerReader.Item("tb2_J1504")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J1505")) Then
                            WKDATA(5) = SqlServerReader.Item("tb2_J1505")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J1506")) Then
                            WKDATA(6) = SqlServerReader.Item("tb2_J1506")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J1508")) Then
                            WKDATA(7) = SqlServerReader.Item("tb2_J1508")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J1509")) Then
                            WKDATA(8) = SqlServerReader.Item("tb2_J1509")
                        End If
                        ' tb2's J2501 to J2509 go to slots 9 to 16.
                        If Not IsDBNull(SqlServerReader.Item("tb2_J2501")) Then
                            WKDATA(9) = SqlServerReader.Item("tb2_J2501")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J2502")) Then
                            WKDATA(10) = SqlServerReader.Item("tb2_J2502")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J2503")) Then
                            WKDATA(11) = SqlServerReader.Item("tb2_J2503")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J2504")) Then
                            WKDATA(12) = SqlServerReader.Item("tb2_J2504")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J2505")) Then
                            WKDATA(13) = SqlServerReader.Item("tb2_J2505")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J2506")) Then
                            WKDATA(14) = SqlServerReader.Item("tb2_J2506")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J2508")) Then
                            WKDATA(15) = SqlServerReader.Item("tb2_J2508")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J2509")) Then
                            WKDATA(16) = SqlServerReader.Item("tb2_J2509")
                        End If
                        ' tb2's J3501 to J3509 go to slots 17 to 23.
                        If Not IsDBNull(SqlServerReader.Item("tb2_J3501")) Then
                            WKDATA(17) = SqlServerReader.Item("tb2_J3501")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J3502")) Then
                            WKDATA(18) = SqlServerReader.Item("tb2_J3502")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J3503")) Then
                            WKDATA(19) = SqlServerReader.Item("tb2_J3503")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J3504")) Then
                            WKDATA(20) = SqlServerReader.Item("tb2_J3504")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J3505")) Then
                            WKDATA(21) = SqlServerReader.Item("tb2_J3505")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J3508")) Then
                            WKDATA(22) = SqlServerReader.Item("tb2_J3508")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J3509")) Then
                            WKDATA(23) = SqlServerReader.Item("tb2_J3509")
                        End If
                        ' tb2's J4501 to J4509 go to slots 24 to 30.
                        If Not IsDBNull(SqlServerReader.Item("tb2_J4501")) Then
                            WKDATA(24) = SqlServerReader.Item("tb2_J4501")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J4502")) Then
                            WKDATA(25) = SqlServerReader.Item("tb2_J4502")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J4503")) Then
                            WKDATA(26) = SqlServerReader.Item("tb2_J4503")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J4504")) Then
                            WKDATA(27) = SqlServerReader.Item("tb2_J4504")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J4505")) Then
                            WKDATA(28) = SqlServerReader.Item("tb2_J4505")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J4508")) Then
                            WKDATA(29) = SqlServerReader.Item("tb2_J4508")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb2_J4509")) Then
                            WKDATA(30) = SqlServerReader.Item("tb2_J4509")
                        End If
                        ' tb3 starts at slot 31, so tb3's copy of a column always sits 30 slots
                        ' after tb2's. Example: J1501 is in slots 1 and 31, and J4509 is in slots
                        ' 30 and 60.
                        If Not IsDBNull(SqlServerReader.Item("tb3_J1501")) Then
                            WKDATA(31) = SqlServerReader.Item("tb3_J1501")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J1502")) Then
                            WKDATA(32) = SqlServerReader.Item("tb3_J1502")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J1503")) Then
                            WKDATA(33) = SqlServerReader.Item("tb3_J1503")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J1504")) Then
                            WKDATA(34) = SqlServerReader.Item("tb3_J1504")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J1505")) Then
                            WKDATA(35) = SqlServerReader.Item("tb3_J1505")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J1506")) Then
                            WKDATA(36) = SqlServerReader.Item("tb3_J1506")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J1508")) Then
                            WKDATA(37) = SqlServerReader.Item("tb3_J1508")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J1509")) Then
                            WKDATA(38) = SqlServerReader.Item("tb3_J1509")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J2501")) Then
                            WKDATA(39) = SqlServerReader.Item("tb3_J2501")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J2502")) Then
                            WKDATA(40) = SqlServerReader.Item("tb3_J2502")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J2503")) Then
                            WKDATA(41) = SqlServerReader.Item("tb3_J2503")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J2504")) Then
                            WKDATA(42) = SqlServerReader.Item("tb3_J2504")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J2505")) Then
                            WKDATA(43) = SqlServerReader.Item("tb3_J2505")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J2506")) Then
                            WKDATA(44) = SqlServerReader.Item("tb3_J2506")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J2508")) Then
                            WKDATA(45) = SqlServerReader.Item("tb3_J2508")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J2509")) Then
                            WKDATA(46) = SqlServerReader.Item("tb3_J2509")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J3501")) Then
                            WKDATA(47) = SqlServerReader.Item("tb3_J3501")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J3502")) Then
                            WKDATA(48) = SqlServerReader.Item("tb3_J3502")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J3503")) Then
                            WKDATA(49) = SqlServerReader.Item("tb3_J3503")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J3504")) Then
                            WKDATA(50) = SqlServerReader.Item("tb3_J3504")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J3505")) Then
                            WKDATA(51) = SqlServerReader.Item("tb3_J3505")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J3508")) Then
                            WKDATA(52) = SqlServerReader.Item("tb3_J3508")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J3509")) Then
                            WKDATA(53) = SqlServerReader.Item("tb3_J3509")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J4501")) Then
                            WKDATA(54) = SqlServerReader.Item("tb3_J4501")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J4502")) Then
                            WKDATA(55) = SqlServerReader.Item("tb3_J4502")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J4503")) Then
                            WKDATA(56) = SqlServerReader.Item("tb3_J4503")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J4504")) Then
                            WKDATA(57) = SqlServerReader.Item("tb3_J4504")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J4505")) Then
                            WKDATA(58) = SqlServerReader.Item("tb3_J4505")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J4508")) Then
                            WKDATA(59) = SqlServerReader.Item("tb3_J4508")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb3_J4509")) Then
                            WKDATA(60) = SqlServerReader.Item("tb3_J4509")
                        End If
                        ' Slots 61 to 65 do not follow the select-list order. J0313W is 61, J0699
                        ' is 62, the tb5 total is 63, J0323W is 64 and J0363W is 65, so the index
                        ' decides which variable gets each value.
                        If Not IsDBNull(SqlServerReader.Item("tb4_J0313W")) Then
                            WKDATA(61) = SqlServerReader.Item("tb4_J0313W")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb4_J0699")) Then
                            WKDATA(62) = SqlServerReader.Item("tb4_J0699")
                        End If
                        ' The tb5 total is the only value in this block that is never copied into
                        ' a Decimal. Check 21-2 reads slot 63 as text.
                        If Not IsDBNull(SqlServerReader.Item("tb5_J0017W")) Then
                            WKDATA(63) = SqlServerReader.Item("tb5_J0017W")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb4_J0323W")) Then
                            WKDATA(64) = SqlServerReader.Item("tb4_J0323W")
                        End If
                        If Not IsDBNull(SqlServerReader.Item("tb4_J0363W")) Then
                            WKDATA(65) = SqlServerReader.Item("tb4_J0363W")
                        End If
                    End If

                    '1.国保診療報酬明細一覧表_療養の給付費等 (J0012)／(J0011)
                    If SqlServerReader.Item("tb1_J0011") <> 0 Then
                        ' This is a per-item average, rounded to two decimals with banker's
                        ' rounding. The division of the two Object values is done in Double before
                        ' CDec. Example: 179/200 = 0.895 rounds to 0.90 and fails the 0.70–0.89
                        ' range of check 24-1, while 177/200 = 0.885 rounds to 0.88 and passes. A
                        ' zero count gives 0 instead of a division error.
                        J08021CHK9A = Math.Round(CDec(SqlServerReader.Item("tb1_J0012") / SqlServerReader.Item("tb1_J0011")), 2, MidpointRounding.ToEven)
                    Else
                        J08021CHK9A = 0
                    End If
                    '2.国保診療報酬明細一覧表_療養費 (J0022)／(J0021)
                    If SqlServerReader.Item("tb1_J0021") <> 0 Then
                        ' Example: J0022=150 and J0021=200 give 0.75, which lies inside the range
                        ' for check 24-2.
                        J08021CHK9B = Math.Round(CDec(SqlServerReader.Item("tb1_J0022") / SqlServerReader.Item("tb1_J0021")), 2, MidpointRounding.ToEven)
                    Else
                        J08021CHK9B = 0
                    End If
                    '3.(J0032)／(J0031)
                    If SqlServerReader.Item("tb1_J0031") <> 0 Then
                        ' Example: J0032=180 and J0031=200 give 0.90, which reaches the upper
                        ' limit, so check 24-3 shows △.
                        J08021CHK9C = Math.Round(CDec(SqlServerReader.Item("tb1_J0032") / SqlServerReader.Item("tb1_J0031")), 2, MidpointRounding.ToEven)
                    Else
                        J08021CHK9C = 0
                    End If
                    '4.(J0042)／(J0041)
                    If SqlServerReader.Item("tb1_J0041") <> 0 Then
                        ' Example: J0042=140 and J0041=200 give 0.70, the lowest value that passes
                        ' check 25-1.
                        J08021CHK9D = Math.Round(CDec(SqlServerReader.Item("tb1_J0042") / SqlServerReader.Item("tb1_J0041")), 2, MidpointRounding.ToEven)
                    Else
                        J08021CHK9D = 0
                    End If
                    '5.(J0052)／(J0051)
                    If SqlServerReader.Item("tb1_J0051") <> 0 Then
                        J08021CHK9E = Math.Round(CDec(SqlServerReader.Item("tb1_J0052") / SqlServerReader.Item("tb1_J0051")), 2, MidpointRounding.ToEven)
                    Else
                        J08021CHK9E = 0
                    End If
                    '6.(J0132)／(J0131)
                    If SqlServerReader.Item("tb1_J0131") <> 0 Then
                        ' Example: J0132=85 and J0131=100 give 0.85, so check 25-3 passes.
                        J08021CHK9F = Math.Round(CDec(SqlServerReader.Item("tb1_J0132") / SqlServerReader.Item("tb1_J0131")), 2, MidpointRounding.ToEven)
                    Else
                        J08021CHK9F = 0
                    End If
                    '7.(J0142)／(J0141)
                    If SqlServerReader.Item("tb1_J0141") <> 0 Then
                        ' Example: J0142=8949 and J0141=10000 give 0.8949, which rounds to 0.89
                        ' and passes, because rounding happens before the range test.
                        J08021CHK9G = Math.Round(CDec(SqlServerReader.Item("tb1_J0142") / SqlServerReader.Item("tb1_J0141")), 2, MidpointRounding.ToEven)
                    Else
                        J08021CHK9G = 0
                    End If
                    '8.(J0162)／(J0161)
                    If SqlServerReader.Item("tb1_J0161") <> 0 Then
                        ' Example: J0162=69 and J0161=100 give 0.69, just below the range, so
                        ' check 25-5 shows △.
                        J08021CHK9Ha = Math.Round(CDec(SqlServerReader.Item("tb1_J0162") / SqlServerReader.Item("tb1_J0161")), 2, MidpointRounding.ToEven)
                    Else
                        J08021CHK9Ha = 0
                    End If
                    '9.(J0172)／(J0171)
                    If SqlServerReader.Item("tb1_J0171") <> 0 Then
                        ' Example: J0172=0 with a non-zero J0171 gives 0. Check 25-6 then shows △,
                        ' while its code slot still holds EJ82171.
                        J08021CHK9Hb = Math.Round(CDec(SqlServerReader.Item("tb1_J0172") / SqlServerReader.Item("tb1_J0171")), 2, MidpointRounding.ToEven)
                    Else
                        J08021CHK9Hb = 0
                    End If

                    ' J0151 comes from tb2 alone, because tb3 has no such column.
                    J0151 = Val(WKDATA(0))
                    ' tb2 and tb3 carry the same column set, and each reference value is their
                    ' sum. Example: tb2 J1501=120 and tb3 J1501=30 give J1501=150, which must
                    ' equal the form's J0021 for check 1-2 to pass.
                    J1501 = Val(WKDATA(1)) + Val(WKDATA(31))
                    J1502 = Val(WKDATA(2)) + Val(WKDATA(32))
                    J1503 = Val(WKDATA(3)) + Val(WKDATA(33))
                    J1504 = Val(WKDATA(4)) + Val(WKDATA(34))
                    J1505 = Val(WKDATA(5)) + Val(WKDATA(35))
                    J1506 = Val(WKDATA(6)) + Val(WKDATA(36))
                    J1508 = Val(WKDATA(7)) + Val(WKDATA(37))
                    J1509 = Val(WKDATA(8)) + Val(WKDATA(38))
                    J2501 = Val(WKDATA(9)) + Val(WKDATA(39))
                    J2502 = Val(WKDATA(10)) + Val(WKDATA(40))
                    J2503 = Val(WKDATA(11)) + Val(WKDATA(41))
                    J2504 = Val(WKDATA(12)) + Val(WKDATA(42))
                    J2505 = Val(WKDATA(13)) + Val(WKDATA(43))
                    J2506 = Val(WKDATA(14)) + Val(WKDATA(44))
                    J2508 = Val(WKDATA(15)) + Val(WKDATA(45))
                    J2509 = Val(WKDATA(16)) + Val(WKDATA(46))
                    J3501 = Val(WKDATA(17)) + Val(WKDATA(47))
                    J3502 = Val(WKDATA(18)) + Val(WKDATA(48))
                    J3503 = Val(WKDATA(19)) + Val(WKDATA(49))
                    J3504 = Val(WKDATA(20)) + Val(WKDATA(50))
                    J3505 = Val(WKDATA(21)) + Val(WKDATA(51))
                    J3508 = Val(WKDATA(22)) + Val(WKDATA(52))
                    J3509 = Val(WKDATA(23)) + Val(WKDATA(53))
                    J4501 = Val(WKDATA(24)) + Val(WKDATA(54))
                    J4502 = Val(WKDATA(25)) + Val(WKDATA(55))
                    J4503 = Val(WKDATA(26)) + Val(WKDATA(56))
                    J4504 = Val(WKDATA(27)) + Val(WKDATA(57))
                    J4505 = Val(WKDATA(28)) + Val(WKDATA(58))
                    J4508 = Val(WKDATA(29)) + Val(WKDATA(59))
                    J4509 = Val(WKDATA(30)) + Val(WKDATA(60))
                    ' These four values come from a single table each and are not added to
                    ' anything. Val returns a number that is stored here as a Decimal.
                    J0313W = Val(WKDATA(61))
                    J0699 = Val(WKDATA(62))
                    J0323W = Val(WKDATA(64))
                    J0363W = Val(WKDATA(65))

                    ' Each insurer row gets one result column. OUTCNT advances first, so this row
                    ' is written at the new index. ReDim Preserve may only change the last
                    ' dimension, so the first bound must stay 400 wherever HJERRW is resized.
                    OUTCNT += 1
                    ' Earlier columns survive the resize, and the new column starts at its
                    ' default, so any slot this pass does not write keeps that default. The
                    ' highest slot written here is 319.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Slots 0–5 of a column hold year, month, prefecture, insurer, layout type and
                    ' form name. A check whose code sits in slot n keeps the form value in n+80,
                    ' the comparison value in n+160 and the mark in n+240. Example: check 1-1 uses
                    ' slots 6, 86, 166 and 246.
                    HJERRW(0, OUTCNT) = SqlServerReader.Item("tb1_NENDO") '年度
                    ' TUKI is the only tb1 column tested for NULL before use. A month that is
                    ' present is stored as the reader returns it.
                    If Not IsDBNull(SqlServerReader.Item("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = SqlServerReader.Item("tb1_TUKI") '月
                    Else
                        ' A NULL month is stored as an empty string, so the month slot always
                        ' holds a value.
                        HJERRW(1, OUTCNT) = ""
                    End If
                    ' The key columns are copied as the reader returns them, with no formatting.
                    HJERRW(2, OUTCNT) = SqlServerReader.Item("tb1_TCD") '都道府県番号 
                    HJERRW(3, OUTCNT) = SqlServerReader.Item("tb1_HCD") '保険者番号 
                    ' Every column written here carries layout type 655 and this form name
                    ' alongside the insurer key.
                    HJERRW(4, OUTCNT) = "655"                           'ファイルレイアウト種別 
                    HJERRW(5, OUTCNT) = "様式第８－２（その１）"        '様式名

                    ' Check codes rise with the slot. Up to slot 65, the last two digits of the
                    ' code are the slot minus 5, so slot 6 carries 01 and slot 65 carries 60.
                    HJERRW(6, OUTCNT) = "EJ82101"   'チェック№1-1
                    ' Check 1-1 shows eight decimals and the others show whole numbers with
                    ' separators. Formatting only affects display; the comparisons use the
                    ' unformatted values.
                    HJERRW(86, OUTCNT) = Val(SqlServerReader.Item("tb1_J0001") + 0).ToString("#,0.00000000")
                    ' The tb2-only value is shown with the same eight decimals as the form value,
                    ' so both sides of check 1-1 line up.
                    HJERRW(166, OUTCNT) = Val(J0151).ToString("#,0.00000000")                                     '支払基金
                    ' Marks: ○ is a pass. × is a mismatch on an equality or total check. △ is a
                    ' warning from a sign, range or ordering check.
                    HJERRW(246, OUTCNT) = If((SqlServerReader.Item("tb1_J0001") + 0) = J0151, "○", "×") 'チェック

                    ' tb1 values are used straight from the reader. A NULL in any of them cannot
                    ' be added to 0 or compared, so it raises an exception that ends the run
                    ' through the Catch.
                    HJERRW(7, OUTCNT) = "EJ82102"   'チェック№1-2
                    ' Only the shown values are rounded to whole numbers by the #,0 format. If the
                    ' values carry fractions, both sides can show the same figure and still give
                    ' ×.
                    HJERRW(87, OUTCNT) = Val(SqlServerReader.Item("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(J1501).ToString("#,0")
                    HJERRW(247, OUTCNT) = If((SqlServerReader.Item("tb1_J0021") + 0) = J1501, "○", "×") 'チェック

                    HJERRW(8, OUTCNT) = "EJ82103"   'チェック№2-1
                    HJERRW(88, OUTCNT) = Val(SqlServerReader.Item("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(J1502).ToString("#,0")
                    HJERRW(248, OUTCNT) = If((SqlServerReader.Item("tb1_J0022") + 0) = J1502, "○", "×")

                    HJERRW(9, OUTCNT) = "EJ82104"   'チェック№2-2
                    HJERRW(89, OUTCNT) = Val(SqlServerReader.Item("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(J1503).ToString("#,0")
                    HJERRW(249, OUTCNT) = If((SqlServerReader.Item("tb1_J0023") + 0) = J1503, "○", "×")

                    'チェック№3は削除されたため
                    HJERRW(10, OUTCNT) = ""   'チェック№3-1
                    ' All four slots of the removed check are blanked rather than dropped, so the
                    ' later checks keep their fixed slot positions.
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""

                    ' Slot 11 carries EJ82106. Because blank slot 10 keeps its place in the code
                    ' sequence, EJ82105 never appears.
                    HJERRW(11, OUTCNT) = "EJ82106"   'チェック№4-1
                    HJERRW(91, OUTCNT) = Val(SqlServerReader.Item("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(J1504).ToString("#,0")
                    HJERRW(251, OUTCNT) = If((SqlServerReader.Item("tb1_J0025") + 0) = J1504, "○", "×")

                    HJERRW(12, OUTCNT) = "EJ82107"   'チェック№4-2
                    HJERRW(92, OUTCNT) = Val(SqlServerReader.Item("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(J1505).ToString("#,0")
                    HJERRW(252, OUTCNT) = If((SqlServerReader.Item("tb1_J0026") + 0) = J1505, "○", "×")

                    HJERRW(13, OUTCNT) = "EJ82108"   'チェック№5-1
                    HJERRW(93, OUTCNT) = Val(SqlServerReader.Item("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(J1506).ToString("#,0")
                    HJERRW(253, OUTCNT) = If((SqlServerReader.Item("tb1_J0027") + 0) = J1506, "○", "×")

                    HJERRW(14, OUTCNT) = "EJ82109"   'チェック№5-2
                    HJERRW(94, OUTCNT) = Val(SqlServerReader.Item("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(J1508).ToString("#,0")
                    HJERRW(254, OUTCNT) = If((SqlServerReader.Item("tb1_J0028") + 0) = J1508, "○", "×")

                    HJERRW(15, OUTCNT) = "EJ82110"   'チェック№5-3
                    HJERRW(95, OUTCNT) = Val(SqlServerReader.Item("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(J1509).ToString("#,0")
                    HJERRW(255, OUTCNT) = If((SqlServerReader.Item("tb1_J0029") + 0) = J1509, "○", "×")

                    HJERRW(16, OUTCNT) = "EJ82111"   'チェック№6-1
                    HJERRW(96, OUTCNT) = Val(SqlServerReader.Item("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(J2501).ToString("#,0")
                    HJERRW(256, OUTCNT) = If((SqlServerReader.Item("tb1_J0041") + 0) = J2501, "○", "×") 'チェック

                    HJERRW(17, OUTCNT) = "EJ82112"   'チェック№6-2
                    HJERRW(97, OUTCNT) = Val(SqlServerReader.Item("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(J2502).ToString("#,0")
                    HJERRW(257, OUTCNT) = If((SqlServerReader.Item("tb1_J0042") + 0) = J2502, "○", "×") 'チェック

                    HJERRW(18, OUTCNT) = "EJ82113"   'チェック№6-3
                    HJERRW(98, OUTCNT) = Val(SqlServerReader.Item("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(J2503).ToString("#,0")
                    HJERRW(258, OUTCNT) = If((SqlServerReader.Item("tb1_J0043") + 0) = J2503, "○", "×") 'チェック

                    'チェック№7は削除されたため
                    HJERRW(19, OUTCNT) = ""   'チェック№7-1
                    ' As with check 3, the blanked slots hold the positions of the checks that
                    ' follow.
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""

                    ' Slot 20 carries EJ82115, so EJ82114, which would belong to blank slot 19,
                    ' never appears.
                    HJERRW(20, OUTCNT) = "EJ82115"   'チェック№8-1
                    HJERRW(100, OUTCNT) = Val(SqlServerReader.Item("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(J2504).ToString("#,0")
                    HJERRW(260, OUTCNT) = If((SqlServerReader.Item("tb1_J0045") + 0) = J2504, "○", "×")

                    HJERRW(21, OUTCNT) = "EJ82116"   'チェック№8-2
                    HJERRW(101, OUTCNT) = Val(SqlServerReader.Item("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(J2505).ToString("#,0")
                    HJERRW(261, OUTCNT) = If((SqlServerReader.Item("tb1_J0046") + 0) = J2505, "○", "×")

                    HJERRW(22, OUTCNT) = "EJ82117"   'チェック№9-1
                    HJERRW(102, OUTCNT) = Val(SqlServerReader.Item("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(J2506).ToString("#,0")
                    HJERRW(262, OUTCNT) = If((SqlServerReader.Item("tb1_J0047") + 0) = J2506, "○", "×")

                    HJERRW(23, OUTCNT) = "EJ82118"   'チェック№9-2
                    HJERRW(103, OUTCNT) = Val(SqlServerReader.Item("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(J2508).ToString("#,0")
                    HJERRW(263, OUTCNT) = If((SqlServerReader.Item("tb1_J0048") + 0) = J2508, "○", "×")

                    HJERRW(24, OUTCNT) = "EJ82119"   'チェック№9-3
                    HJERRW(104, OUTCNT) = Val(SqlServerReader.Item("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(J2509).ToString("#,0")
                    HJERRW(264, OUTCNT) = If((SqlServerReader.Item("tb1_J0049") + 0) = J2509, "○", "×")

                    HJERRW(25, OUTCNT) = "EJ82120"   'チェック№10-1
                    HJERRW(105, OUTCNT) = Val(SqlServerReader.Item("tb1_J0013") + 0).ToString("#,0")
                    ' The comparison slot holds a formatted literal 0, so the report shows the
                    ' value the sign test is measured against.
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    ' Sign checks compare against a fixed 0. A negative value gives △ rather than
                    ' ×, so it is reported as a warning.
                    HJERRW(265, OUTCNT) = If((SqlServerReader.Item("tb1_J0013") + 0) >= 0, "○", "△")

                    ' J0023 is also the form value of check 2-2, so one field can give a × there
                    ' and a △ here.
                    HJERRW(26, OUTCNT) = "EJ82121"   'チェック№10-2
                    HJERRW(106, OUTCNT) = Val(SqlServerReader.Item("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If((SqlServerReader.Item("tb1_J0023") + 0) >= 0, "○", "△")

                    HJERRW(27, OUTCNT) = "EJ82122"   'チェック№10-3
                    HJERRW(107, OUTCNT) = Val(SqlServerReader.Item("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If((SqlServerReader.Item("tb1_J0033") + 0) >= 0, "○", "△")

                    ' J0043 is also the form value of check 6-3.
                    HJERRW(28, OUTCNT) = "EJ82123"   'チェック№10-4
                    HJERRW(108, OUTCNT) = Val(SqlServerReader.Item("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If((SqlServerReader.Item("tb1_J0043") + 0) >= 0, "○", "△")

                    HJERRW(29, OUTCNT) = "EJ82124"   'チェック№10-5
                    HJERRW(109, OUTCNT) = Val(SqlServerReader.Item("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If((SqlServerReader.Item("tb1_J0053") + 0) >= 0, "○", "△")

                    ' Both sides of check 11 are form fields, so no summary table affects it.
                    HJERRW(30, OUTCNT) = "EJ82125"   'チェック№11-1
                    HJERRW(110, OUTCNT) = Val(SqlServerReader.Item("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(SqlServerReader.Item("tb1_J0017") + 0).ToString("#,0")
                    ' Check 11 requires J0011 to be at least J0017. Equal values pass; a smaller
                    ' J0011 gives △.
                    HJERRW(270, OUTCNT) = If((SqlServerReader.Item("tb1_J0011") + 0) >= (SqlServerReader.Item("tb1_J0017") + 0), "○", "△")

                    HJERRW(31, OUTCNT) = "EJ82126"   'チェック№11-2
                    HJERRW(111, OUTCNT) = Val(SqlServerReader.Item("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(SqlServerReader.Item("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If((SqlServerReader.Item("tb1_J0021") + 0) >= (SqlServerReader.Item("tb1_J0027") + 0), "○", "△")

                    HJERRW(32, OUTCNT) = "EJ82127"   'チェック№11-3
                    HJERRW(112, OUTCNT) = Val(SqlServerReader.Item("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(SqlServerReader.Item("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If((SqlServerReader.Item("tb1_J0031") + 0) >= (SqlServerReader.Item("tb1_J0037") + 0), "○", "△")

                    HJERRW(33, OUTCNT) = "EJ82128"   'チェック№11-4
                    HJERRW(113, OUTCNT) = Val(SqlServerReader.Item("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(SqlServerReader.Item("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If((SqlServerReader.Item("tb1_J0041") + 0) >= (SqlServerReader.Item("tb1_J0047") + 0), "○", "△")

                    HJERRW(34, OUTCNT) = "EJ82129"   'チェック№11-5
                    HJERRW(114, OUTCNT) = Val(SqlServerReader.Item("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(SqlServerReader.Item("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If((SqlServerReader.Item("tb1_J0051") + 0) >= (SqlServerReader.Item("tb1_J0057") + 0), "○", "△")

                    ' Checks 12 to 16 follow the pattern of checks 1 to 9 and compare form fields
                    ' J0081 to J0109 with the J35xx and J45xx sums.
                    HJERRW(35, OUTCNT) = "EJ82130"   'チェック№12-1
                    HJERRW(115, OUTCNT) = Val(SqlServerReader.Item("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(J3501).ToString("#,0")
                    HJERRW(275, OUTCNT) = If((SqlServerReader.Item("tb1_J0081") + 0) = J3501, "○", "×")

                    HJERRW(36, OUTCNT) = "EJ82131"   'チェック№12-2
                    HJERRW(116, OUTCNT) = Val(SqlServerReader.Item("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(J3502).ToString("#,0")
                    HJERRW(276, OUTCNT) = If((SqlServerReader.Item("tb1_J0082") + 0) = J3502, "○", "×")

                    HJERRW(37, OUTCNT) = "EJ82132"   'チェック№13-1
                    HJERRW(117, OUTCNT) = Val(SqlServerReader.Item("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(J3503).ToString("#,0")
                    HJERRW(277, OUTCNT) = If((SqlServerReader.Item("tb1_J0083") + 0) = J3503, "○", "×")

                    HJERRW(38, OUTCNT) = "EJ82133"   'チェック№14-1
                    HJERRW(118, OUTCNT) = Val(SqlServerReader.Item("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(J3504).ToString("#,0")
                    HJERRW(278, OUTCNT) = If((SqlServerReader.Item("tb1_J0085") + 0) = J3504, "○", "×")

                    HJERRW(39, OUTCNT) = "EJ82134"   'チェック№14-2
                    HJERRW(119, OUTCNT) = Val(SqlServerReader.Item("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(J3505).ToString("#,0")
                    HJERRW(279, OUTCNT) = If((SqlServerReader.Item("tb1_J0086") + 0) = J3505, "○", "×")

                    HJERRW(40, OUTCNT) = "EJ82135"   'チェック№14-3
                    HJERRW(120, OUTCNT) = Val(SqlServerReader.Item("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(J3508).ToString("#,0")
                    HJERRW(280, OUTCNT) = If((SqlServerReader.Item("tb1_J0088") + 0) = J3508, "○", "×")

                    HJERRW(41, OUTCNT) = "EJ82136"   'チェック№14-4
                    HJERRW(121, OUTCNT) = Val(SqlServerReader.Item("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(J3509).ToString("#,0")
                    HJERRW(281, OUTCNT) = If((SqlServerReader.Item("tb1_J0089") + 0) = J3509, "○", "×")

                    HJERRW(42, OUTCNT) = "EJ82137"   'チェック№15-1
                    HJERRW(122, OUTCNT) = Val(SqlServerReader.Item("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(J4501).ToString("#,0")
                    HJERRW(282, OUTCNT) = If((SqlServerReader.Item("tb1_J0101") + 0) = J4501, "○", "×")

                    HJERRW(43, OUTCNT) = "EJ82138"   'チェック№15-2
                    HJERRW(123, OUTCNT) = Val(SqlServerReader.Item("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(J4502).ToString("#,0")
                    HJERRW(283, OUTCNT) = If((SqlServerReader.Item("tb1_J0102") + 0) = J4502, "○", "×")

                    HJERRW(44, OUTCNT) = "EJ82139"   'チェック№15-3
                    HJERRW(124, OUTCNT) = Val(SqlServerReader.Item("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(J4503).ToString("#,0")
                    HJERRW(284, OUTCNT) = If((SqlServerReader.Item("tb1_J0103") + 0) = J4503, "○", "×")

                    HJERRW(45, OUTCNT) = "EJ82140"   'チェック№16-1
                    HJERRW(125, OUTCNT) = Val(SqlServerReader.Item("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(J4504).ToString("#,0")
                    HJERRW(285, OUTCNT) = If((SqlServerReader.Item("tb1_J0105") + 0) = J4504, "○", "×")

                    HJERRW(46, OUTCNT) = "EJ82141"   'チェック№16-2
                    HJERRW(126, OUTCNT) = Val(SqlServerReader.Item("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(J4505).ToString("#,0")
                    HJERRW(286, OUTCNT) = If((SqlServerReader.Item("tb1_J0106") + 0) = J4505, "○", "×")

                    HJERRW(47, OUTCNT) = "EJ82142"   'チェック№16-3
                    HJERRW(127, OUTCNT) = Val(SqlServerReader.Item("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(J4508).ToString("#,0")
                    HJERRW(287, OUTCNT) = If((SqlServerReader.Item("tb1_J0108") + 0) = J4508, "○", "×")

                    HJERRW(48, OUTCNT) = "EJ82143"   'チェック№16-4
                    HJERRW(128, OUTCNT) = Val(SqlServerReader.Item("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(J4509).ToString("#,0")
                    HJERRW(288, OUTCNT) = If((SqlServerReader.Item("tb1_J0109") + 0) = J4509, "○", "×")

                    ' The code is set only when both values are non-zero, but the mark is written
                    ' either way. With either value zero the code slot is blank. The mark needs a
                    ' strictly greater first value, so equal values give △.
                    HJERRW(49, OUTCNT) = If(((SqlServerReader.Item("tb1_J0071") + 0) <> 0) And ((SqlServerReader.Item("tb1_J0072") + 0) <> 0), "EJ82144", "") 'チェック№17-1
                    ' Both values are shown even when the code slot is blank. Example: J0071=6 and
                    ' J0072=5 give ○, 5 and 5 give △, and 0 and 5 leave the code blank and give △.
                    HJERRW(129, OUTCNT) = Val(SqlServerReader.Item("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(SqlServerReader.Item("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(289, OUTCNT) = If((SqlServerReader.Item("tb1_J0071") + 0) > (SqlServerReader.Item("tb1_J0072") + 0), "○", "△")

                    ' J0081 and J0082 also appear in checks 12-1 and 12-2, so this pair is checked
                    ' both against tb2 and tb3 and against each other.
                    HJERRW(50, OUTCNT) = If(((SqlServerReader.Item("tb1_J0081") + 0) <> 0) And ((SqlServerReader.Item("tb1_J0082") + 0) <> 0), "EJ82145", "") 'チェック№17-2
                    HJERRW(130, OUTCNT) = Val(SqlServerReader.Item("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(SqlServerReader.Item("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If((SqlServerReader.Item("tb1_J0081") + 0) > (SqlServerReader.Item("tb1_J0082") + 0), "○", "△") 'チェック

                    HJERRW(51, OUTCNT) = If(((SqlServerReader.Item("tb1_J0091") + 0) <> 0) And ((SqlServerReader.Item("tb1_J0092") + 0) <> 0), "EJ82146", "") 'チェック№17-3
                    HJERRW(131, OUTCNT) = Val(SqlServerReader.Item("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(SqlServerReader.Item("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If((SqlServerReader.Item("tb1_J0091") + 0) > (SqlServerReader.Item("tb1_J0092") + 0), "○", "△")

                    ' J0101 and J0102 likewise also appear in checks 15-1 and 15-2.
                    HJERRW(52, OUTCNT) = If(((SqlServerReader.Item("tb1_J0101") + 0) <> 0) And ((SqlServerReader.Item("tb1_J0102") + 0) <> 0), "EJ82147", "") 'チェック№17-4
                    HJERRW(132, OUTCNT) = Val(SqlServerReader.Item("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(SqlServerReader.Item("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If((SqlServerReader.Item("tb1_J0101") + 0) > (SqlServerReader.Item("tb1_J0102") + 0), "○", "△")

                    HJERRW(53, OUTCNT) = If(((SqlServerReader.Item("tb1_J0111") + 0) <> 0) And ((SqlServerReader.Item("tb1_J0112") + 0) <> 0), "EJ82148", "") 'チェック№17-5
                    HJERRW(133, OUTCNT) = Val(SqlServerReader.Item("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(SqlServerReader.Item("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If((SqlServerReader.Item("tb1_J0111") + 0) > (SqlServerReader.Item("tb1_J0112") + 0), "○", "△") 'チェック

                    ' Check 18-1 is an exact total, so a difference of a single unit gives ×.
                    HJERRW(54, OUTCNT) = "EJ82149"   'チェック№18-1
                    HJERRW(134, OUTCNT) = Val(SqlServerReader.Item("tb1_J0191") + 0).ToString("#,0")
                    ' The reference is the sum of four form fields. Example: J0061=10, J0121=20,
                    ' J0151=5 and J0181=0 sum to 35, so J0191 must be 35 for ○.
                    HJERRW(214, OUTCNT) = Val(SqlServerReader.Item("tb1_J0061") + SqlServerReader.Item("tb1_J0121") + SqlServerReader.Item("tb1_J0151") + SqlServerReader.Item("tb1_J0181") + 0).ToString("#,0")
                    ' The total is written twice, once in the display slot above and once here for
                    ' the mark. Both lists must name the same four fields, or the shown total and
                    ' the mark disagree.
                    HJERRW(294, OUTCNT) = If((SqlServerReader.Item("tb1_J0191") + 0) = (SqlServerReader.Item("tb1_J0061") + SqlServerReader.Item("tb1_J0121") + SqlServerReader.Item("tb1_J0151") + SqlServerReader.Item("tb1_J0181") + 0), "○", "×")

                    HJERRW(55, OUTCNT) = "EJ82150"   'チェック№18-2
                    HJERRW(135, OUTCNT) = Val(SqlServerReader.Item("tb1_J0192") + 0).ToString("#,0")
                    ' Same rule as check 18-1, applied to the second field of each of the four
                    ' groups.
                    HJERRW(215, OUTCNT) = Val(SqlServerReader.Item("tb1_J0062") + SqlServerReader.Item("tb1_J0122") + SqlServerReader.Item("tb1_J0152") + SqlServerReader.Item("tb1_J0182") + 0).ToString("#,0")
                    ' As in check 18-1, the display total above and this comparison total are
                    ' separate expressions and must list the same fields.
                    HJERRW(295, OUTCNT) = If((SqlServerReader.Item("tb1_J0192") + 0) = (SqlServerReader.Item("tb1_J0062") + SqlServerReader.Item("tb1_J0122") + SqlServerReader.Item("tb1_J0152") + SqlServerReader.Item("tb1_J0182") + 0), "○", "×")

                    ' Checks 19-1 to 19-4 are sign checks like check 10, on J0133, J0143, J0163
                    ' and J0173.
                    HJERRW(56, OUTCNT) = "EJ82151"   'チェック№19-1
                    HJERRW(136, OUTCNT) = Val(SqlServerReader.Item("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(296, OUTCNT) = If((SqlServerReader.Item("tb1_J0133") + 0) >= 0, "○", "△")

                    HJERRW(57, OUTCNT) = "EJ82152"   'チェック№19-2
                    HJERRW(137, OUTCNT) = Val(SqlServerReader.Item("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If((SqlServerReader.Item("tb1_J0143") + 0) >= 0, "○", "△")

                    HJERRW(58, OUTCNT) = "EJ82153"   'チェック№19-3
                    HJERRW(138, OUTCNT) = Val(SqlServerReader.Item("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If((SqlServerReader.Item("tb1_J0163") + 0) >= 0, "○", "△")

                    HJERRW(59, OUTCNT) = "EJ82154"   'チェック№19-4
                    HJERRW(139, OUTCNT) = Val(SqlServerReader.Item("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If((SqlServerReader.Item("tb1_J0173") + 0) >= 0, "○", "△")

                    ' Checks 20-1 to 20-4 work like check 11. Each count must be at least its
                    ' partner, and equal values pass.
                    HJERRW(60, OUTCNT) = "EJ82155"   'チェック№20-1
                    HJERRW(140, OUTCNT) = Val(SqlServerReader.Item("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(SqlServerReader.Item("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = If((SqlServerReader.Item("tb1_J0131") + 0) >= (SqlServerReader.Item("tb1_J0137") + 0), "○", "△") 'チェック

                    HJERRW(61, OUTCNT) = "EJ82156"   'チェック№20-2
                    HJERRW(141, OUTCNT) = Val(SqlServerReader.Item("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(SqlServerReader.Item("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If((SqlServerReader.Item("tb1_J0141") + 0) >= (SqlServerReader.Item("tb1_J0147") + 0), "○", "△") 'チェック

                    HJERRW(62, OUTCNT) = "EJ82157"   'チェック№20-3
                    HJERRW(142, OUTCNT) = Val(SqlServerReader.Item("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(SqlServerReader.Item("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If((SqlServerReader.Item("tb1_J0161") + 0) >= (SqlServerReader.Item("tb1_J0167") + 0), "○", "△") 'チェック

                    HJERRW(63, OUTCNT) = "EJ82158"   'チェック№20-4
                    HJERRW(143, OUTCNT) = Val(SqlServerReader.Item("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(SqlServerReader.Item("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If((SqlServerReader.Item("tb1_J0171") + 0) >= (SqlServerReader.Item("tb1_J0177") + 0), "○", "△") 'チェック

                    HJERRW(64, OUTCNT) = "EJ82159"   'チェック№21-1
                    ' The form's total of seven fields is compared with tb4's derived J0313W. If
                    ' no tb4 row matched, J0313W is 0, and the check passes only when this total
                    ' is also 0.
                    HJERRW(144, OUTCNT) = Val(SqlServerReader.Item("tb1_J0012") + SqlServerReader.Item("tb1_J0022") + SqlServerReader.Item("tb1_J0032") + SqlServerReader.Item("tb1_J0042") + SqlServerReader.Item("tb1_J0052") + SqlServerReader.Item("tb1_J0162") + SqlServerReader.Item("tb1_J0172") + 0).ToString("#,0")
                    ' J0313W goes through the same + 0 and #,0 formatting as the form side.
                    HJERRW(224, OUTCNT) = Val(J0313W + 0).ToString("#,0")
                    ' The seven-field total appears here and in the display slot above, and both
                    ' lists must stay the same.
                    HJERRW(304, OUTCNT) = If((SqlServerReader.Item("tb1_J0012") + SqlServerReader.Item("tb1_J0022") + SqlServerReader.Item("tb1_J0032") + SqlServerReader.Item("tb1_J0042") + SqlServerReader.Item("tb1_J0052") + SqlServerReader.Item("tb1_J0162") + SqlServerReader.Item("tb1_J0172") + 0) = (J0313W + 0), "○", "×")

                    HJERRW(65, OUTCNT) = "EJ82160"   'チェック№21-2
                    ' The tb5 total enters from WKDATA(63), which holds "0" when tb5 had no match.
                    ' The check passes when the combined total is at least J0699, so only a
                    ' shortfall gives ×.
                    HJERRW(145, OUTCNT) = Val(SqlServerReader.Item("tb1_J0017") + SqlServerReader.Item("tb1_J0027") + SqlServerReader.Item("tb1_J0037") + SqlServerReader.Item("tb1_J0047") + SqlServerReader.Item("tb1_J0057") + SqlServerReader.Item("tb1_J0137") + SqlServerReader.Item("tb1_J0147") + SqlServerReader.Item("tb1_J0167") + SqlServerReader.Item("tb1_J0177") + WKDATA(63) + 0).ToString("#,0")
                    ' Example: nine form fields adding up to 900, plus a tb5 total of 100, give
                    ' 1000. With J0699=1000 the mark is ○, and with J0699=1001 it is ×.
                    HJERRW(225, OUTCNT) = Val(J0699 + 0).ToString("#,0")
                    'チェック
                    HJERRW(305, OUTCNT) = If((SqlServerReader.Item("tb1_J0017") + SqlServerReader.Item("tb1_J0027") + SqlServerReader.Item("tb1_J0037") + SqlServerReader.Item("tb1_J0047") + SqlServerReader.Item("tb1_J0057") + SqlServerReader.Item("tb1_J0137") + SqlServerReader.Item("tb1_J0147") + SqlServerReader.Item("tb1_J0167") + SqlServerReader.Item("tb1_J0177") + WKDATA(63) + 0) >= (J0699 + 0), "○", "×")

                    ' Check 22 jumps to slot 69. Slots 66–68 and their +80, +160 and +240
                    ' counterparts are not written here.
                    HJERRW(69, OUTCNT) = "EJ82161"   'チェック№22
                    ' Check 22 compares five form fields with J0323W = (J0323+J0333)−(J3013+J3023)
                    ' from tb4.
                    HJERRW(149, OUTCNT) = Val(SqlServerReader.Item("tb1_J0072") + SqlServerReader.Item("tb1_J0082") + SqlServerReader.Item("tb1_J0092") + SqlServerReader.Item("tb1_J0102") + SqlServerReader.Item("tb1_J0112") + 0).ToString("#,0")
                    ' Example: five form fields of 100, 200, 0, 50 and 150 total 500, and the mark
                    ' is ○ only if J0323W is also 500.
                    HJERRW(229, OUTCNT) = Val(J0323W + 0).ToString("#,0")
                    ' This comparison repeats the five-field list from the display slot, so both
                    ' must change together.
                    HJERRW(309, OUTCNT) = If((SqlServerReader.Item("tb1_J0072") + SqlServerReader.Item("tb1_J0082") + SqlServerReader.Item("tb1_J0092") + SqlServerReader.Item("tb1_J0102") + SqlServerReader.Item("tb1_J0112") + 0) = (J0323W + 0), "○", "×")

                    ' From slot 69 onward, the last two digits of the code are the slot minus 8.
                    ' Example: slot 70 carries 62 and slot 79 carries 71.
                    HJERRW(70, OUTCNT) = "EJ82162"   'チェック№23
                    ' Check 23 compares J0132 + J0142 with J0363W = (J0363+J0383)−(J3053+J3073)
                    ' from tb4.
                    HJERRW(150, OUTCNT) = Val(SqlServerReader.Item("tb1_J0132") + SqlServerReader.Item("tb1_J0142") + 0).ToString("#,0")
                    ' Example: J0132=300 and J0142=100 total 400, so with the tb4 figures that
                    ' give 400 the mark is ○.
                    HJERRW(230, OUTCNT) = Val(J0363W + 0).ToString("#,0")
                    HJERRW(310, OUTCNT) = If((SqlServerReader.Item("tb1_J0132") + SqlServerReader.Item("tb1_J0142") + 0) = (J0363W + 0), "○", "×")

                    ' As with check 17, the code slot is blank when the count is zero. The ratio
                    ' is then 0, so the mark is still written, as △.
                    HJERRW(71, OUTCNT) = If((SqlServerReader.Item("tb1_J0011") <> 0), "EJ82163", "")  'チェック№24-1
                    ' The ratio is shown with two decimals, which matches the rounding applied
                    ' when it was worked out.
                    HJERRW(151, OUTCNT) = Val(J08021CHK9A + 0).ToString("#,0.00")
                    ' The comparison slot here holds a range label as text rather than a number,
                    ' unlike the checks before it.
                    HJERRW(231, OUTCNT) = "0.70 ～ 0.89"                                                          '目安
                    ' The range test is >= 0.7 and < 0.9 on the value already rounded to two
                    ' decimals, which matches the label 0.70 ～ 0.89.
                    HJERRW(311, OUTCNT) = If((J08021CHK9A + 0 >= 0.7) And (J08021CHK9A + 0 < 0.9), "○", "△")         'チェック

                    ' Checks 24-2 to 25-6 repeat check 24-1, each using its own ratio and its own
                    ' count field as the code condition.
                    HJERRW(72, OUTCNT) = If((SqlServerReader.Item("tb1_J0021") <> 0), "EJ82164", "")  'チェック№24-2
                    HJERRW(152, OUTCNT) = Val(J08021CHK9B + 0).ToString("#,0.00")
                    HJERRW(232, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(312, OUTCNT) = If((J08021CHK9B + 0 >= 0.7) And (J08021CHK9B + 0 < 0.9), "○", "△")         'チェック

                    HJERRW(73, OUTCNT) = If((SqlServerReader.Item("tb1_J0031") <> 0), "EJ82165", "")  'チェック№24-3
                    HJERRW(153, OUTCNT) = Val(J08021CHK9C + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(313, OUTCNT) = If((J08021CHK9C + 0 >= 0.7) And (J08021CHK9C + 0 < 0.9), "○", "△")         'チェック

                    HJERRW(74, OUTCNT) = If((SqlServerReader.Item("tb1_J0041") <> 0), "EJ82166", "")  'チェック№25-1
                    HJERRW(154, OUTCNT) = Val(J08021CHK9D + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(314, OUTCNT) = If((J08021CHK9D + 0 >= 0.7) And (J08021CHK9D + 0 < 0.9), "○", "△")         'チェック

                    HJERRW(75, OUTCNT) = If((SqlServerReader.Item("tb1_J0051") <> 0), "EJ82167", "")  'チェック№25-2
                    HJERRW(155, OUTCNT) = Val(J08021CHK9E + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(315, OUTCNT) = If((J08021CHK9E + 0 >= 0.7) And (J08021CHK9E + 0 < 0.9), "○", "△")         'チェック

                    HJERRW(76, OUTCNT) = If((SqlServerReader.Item("tb1_J0131") <> 0), "EJ82168", "")  'チェック№25-3
                    HJERRW(156, OUTCNT) = Val(J08021CHK9F + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(316, OUTCNT) = If((J08021CHK9F + 0 >= 0.7) And (J08021CHK9F + 0 < 0.9), "○", "△")         'チェック

                    HJERRW(77, OUTCNT) = If((SqlServerReader.Item("tb1_J0141") <> 0), "EJ82169", "")  'チェック№25-4
                    HJERRW(157, OUTCNT) = Val(J08021CHK9G + 0).ToString("#,0.00")
                    HJERRW(237, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(317, OUTCNT) = If((J08021CHK9G + 0 >= 0.7) And (J08021CHK9G + 0 < 0.9), "○", "△")         'チェック

                    HJERRW(78, OUTCNT) = If((SqlServerReader.Item("tb1_J0161") <> 0), "EJ82170", "")  'チェック№25-5
                    HJERRW(158, OUTCNT) = Val(J08021CHK9Ha + 0).ToString("#,0.00")
                    HJERRW(238, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(318, OUTCNT) = If((J08021CHK9Ha + 0 >= 0.7) And (J08021CHK9Ha + 0 < 0.9), "○", "△")         'チェック

                    HJERRW(79, OUTCNT) = If((SqlServerReader.Item("tb1_J0171") <> 0), "EJ82171", "")  'チェック№25-6
                    HJERRW(159, OUTCNT) = Val(J08021CHK9Hb + 0).ToString("#,0.00")
                    HJERRW(239, OUTCNT) = "0.70 ～ 0.89"
                    ' This is the last slot written for the row. The next pass of the loop starts
                    ' a fresh column.
                    HJERRW(319, OUTCNT) = If((J08021CHK9Hb + 0 >= 0.7) And (J08021CHK9Hb + 0 < 0.9), "○", "△")         'チェック
                End While

            End If


            'データセットクローズ
            SqlServerReader.Dispose()
            ' Clearing the reference after Dispose stops Finally from disposing it a second time
            ' on the normal path. When an exception occurs, Finally still closes the reader.
            SqlServerReader = Nothing

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J08021CHK " & ex.Message, ex)
        Finally
            ' The reader is still set here only when an exception skipped the normal Dispose and
            ' reset above.
            If Not SqlServerReader Is Nothing Then
                SqlServerReader.Dispose()
            End If
        End Try

        ' This line runs only when the Try block finished without an exception, because the Catch
        ' always throws.
        J08021CHK = True

    End Function

End Class
