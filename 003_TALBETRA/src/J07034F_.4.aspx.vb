' Copies rows from an ODBC reader onto a fixed grid of 36 screen lines and a single summary panel,
' handling one row per call of Gamen_Set. The row's tb1_DIV value chooses the line, and that
' line's labels, whose names end in the two-digit line number, receive the row's tb1 figures. Only
' the row with tb1_DIV 1 also fills the tb2 summary labels and records the tb1 and tb2 row version
' stamps in the page-level gupdchk array. After each row the array is written to
' Session("UpdChk"), so a caller that advances the reader and calls once per row leaves the
' session holding the stamps as they stand after the last row. Labels are never cleared here, so a
' line that receives no row keeps its previous text.
Imports TALBETRA.Util
Imports System.Web.UI
Partial Public Class J07034F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面にデータを設定します
    ''' </summary>
    ''' <param name="Rd"></param>
    ''' <returns></returns>
    Private Function Gamen_Set(ByVal Rd As System.Data.Odbc.OdbcDataReader) As Boolean
        ' Fills one numbered screen line from the reader's current row, one row per call. The
        ' reader must already be positioned on a row, because reading a column from an
        ' OdbcDataReader with no current row throws. Every column named here must be in the select
        ' list, because looking up an absent name throws IndexOutOfRangeException. That includes
        ' the tb2 columns, even though only the DIV 1 row reads them.
        If Rd("tb1_DIV") = 1 Then
            ' Two-digit format, so a tb1_DIV of 1 shows as 01, 7 as 07 and 36 as 36. A null would
            ' show as a single 0, not 00.
            DIV01.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            ' The slip date has no format string. It is turned into text by the implicit
            ' conversion to String, so its appearance follows the column's type and the current
            ' culture. A null gives an empty label rather than the 0 the amount labels use.
            J000101.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            ' Same rule as the slip date: text as returned, and an empty label when null.
            J001001.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            ' Whole-number format with grouping. Under a culture that groups with commas, 1234567
            ' shows as 1,234,567 and -1234 as -1,234. Fractions are rounded off, so 1234.6 shows
            ' as 1,235. Digits beyond the twelve placeholders still print, so large amounts are
            ' not cut short. A null shows as 0, the same text as a stored zero, so the two cannot
            ' be told apart on screen. The same format and null rule apply to every amount label
            ' in this method.
            J001101.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")    '製品部門
            ' IIf evaluates both arms before it chooses one, so String.Format runs here even when
            ' the column is null, and only then is "0" picked. Anything placed in the true arm
            ' must therefore tolerate DBNull. This applies to every IIf in the method.
            J001201.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")    '麺部門
            J001301.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")    '生地部門
            ' The final 0 in the pattern is what makes a stored zero print as 0. With only #
            ' placeholders, String.Format would return an empty string for zero, and the label
            ' would look blank instead of showing a zero.
            J001401.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")    '素材部門
            ' A negative amount keeps its sign ahead of the grouped digits, so -2500000 shows as
            ' -2,500,000 under a comma-grouping culture. The pattern has no separate section for
            ' negative values, so they get no other marking.
            J001501.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")    '仕掛品
            ' The numeric pattern only takes effect when the driver returns a numeric type. If a
            ' column came back as text, String.Format would print that text unchanged, with no
            ' grouping and no rounding.
            J001601.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")    '期間費用
            ' Four decimal places and no grouping, so 1234.5 shows as 1234.5000 and 0.12346 as
            ' 0.1235. The 0 before the point gives 0.2500 for 0.25, not .2500. A null shows as a
            ' plain 0, which differs from a stored zero (0.0000). The same holds for this column
            ' on every line.
            J001701.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")           '日数
            ' Columns are fetched by name, not by position, so their order in the query does not
            ' matter to this method. Only the names, including the tb1_ and tb2_ prefixes, have to
            ' match exactly.
            J001801.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")    '後補充
            ' Each Rd(...) call looks the column up by name again, and every column here is read
            ' at least twice, once for the null test and once for the value. The reader must
            ' therefore allow the same column of the current row to be read more than once.
            J001901.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")    '減数計

            ' Eight decimal places with no thousands separator. For example, 30 shows as
            ' 30.00000000, and one thirtieth as 0.03333333. A null shows as a plain 0, so null and
            ' a stored zero (0.00000000) look different on screen.
            J0151.Text = IIf(IsDBNull(Rd("tb2_J0151")) = False, String.Format("{0:0.00000000}", Rd("tb2_J0151")), "0")      '月日数
            ' From here to the end of the block, the values come from tb2 columns and are filled
            ' only from the DIV 1 row. tb2 values on any other row are never read. These labels
            ' carry no line suffix, since the summary appears once, on the first line.
            J1501.Text = IIf(IsDBNull(Rd("tb2_J1501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1501")), "0")   '前月期末残高
            ' The tb2 labels are only written while a DIV 1 row is being handled. If none of the
            ' rows passed in has tb1_DIV 1, every summary label keeps whatever text it held before
            ' the first call.
            J1502.Text = IIf(IsDBNull(Rd("tb2_J1502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1502")), "0")   '今月仕入高
            ' The summary values do not depend on where their row falls in the result. Whichever
            ' row carries tb1_DIV 1 supplies them, even if the query returns that row after rows
            ' for other lines.
            J1503.Text = IIf(IsDBNull(Rd("tb2_J1503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1503")), "0")   '今月賃金
            ' A null in one tb2 column does not affect its neighbours. Each label falls back to 0
            ' on its own, so the summary can show real figures and fallback zeros side by side.
            J1504.Text = IIf(IsDBNull(Rd("tb2_J1504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1504")), "0")   '今月経費
            ' The tb2 amounts use the same whole-number grouping as the tb1 amounts, so 987654.4
            ' shows as 987,654 and no fractional part of these figures ever appears in the
            ' summary.
            J1505.Text = IIf(IsDBNull(Rd("tb2_J1505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1505")), "0")   '中間合計
            ' This group is numbered 01 to 06, then 08 and 09, giving eight labels. A figure to be
            ' shown under a number outside that list needs its own assignment here with a matching
            ' label and tb2 column.
            J1506.Text = IIf(IsDBNull(Rd("tb2_J1506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1506")), "0")   '_期末残高
            J1508.Text = IIf(IsDBNull(Rd("tb2_J1508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1508")), "0")   '中間仕掛品
            J1509.Text = IIf(IsDBNull(Rd("tb2_J1509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1509")), "0")   '小計
            ' The 25xx, 35xx and 45xx groups reuse the headings of the 15xx group, but each label
            ' reads only the column with its own number. Copying a line between groups therefore
            ' means changing both the label name and the column name.
            J2501.Text = IIf(IsDBNull(Rd("tb2_J2501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2501")), "0")   '今月賃金
            ' Within this group the headings sit two positions further along than in the 15xx
            ' group. J2501 carries the heading that J1503 has, J2506 the one J1509 has, so a
            ' label's number alone does not tell which figure it shows.
            J2502.Text = IIf(IsDBNull(Rd("tb2_J2502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2502")), "0")   '今月経費
            J2503.Text = IIf(IsDBNull(Rd("tb2_J2503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2503")), "0")   '中間合計
            J2504.Text = IIf(IsDBNull(Rd("tb2_J2504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2504")), "0")   '_期末残高
            J2505.Text = IIf(IsDBNull(Rd("tb2_J2505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2505")), "0")   '中間仕掛品
            J2506.Text = IIf(IsDBNull(Rd("tb2_J2506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2506")), "0")   '小計
            J2508.Text = IIf(IsDBNull(Rd("tb2_J2508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2508")), "0")   '原価計
            ' This figure uses the same whole-number pattern as the amounts around it, so a stored
            ' 12.6 shows as 13 and 0.4 shows as 0.
            J2509.Text = IIf(IsDBNull(Rd("tb2_J2509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2509")), "0")   '片月率
            ' The 35xx group has no 06 label. It runs 01 to 05 and then 08 and 09, so it fills
            ' seven labels where the 25xx group fills eight.
            J3501.Text = IIf(IsDBNull(Rd("tb2_J3501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3501")), "0")   '今月賃金
            J3502.Text = IIf(IsDBNull(Rd("tb2_J3502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3502")), "0")   '今月経費
            J3503.Text = IIf(IsDBNull(Rd("tb2_J3503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3503")), "0")   '中間合計
            J3504.Text = IIf(IsDBNull(Rd("tb2_J3504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3504")), "0")   '_期末残高
            J3505.Text = IIf(IsDBNull(Rd("tb2_J3505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3505")), "0")   '中間仕掛品
            J3508.Text = IIf(IsDBNull(Rd("tb2_J3508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3508")), "0")   '原価計
            J3509.Text = IIf(IsDBNull(Rd("tb2_J3509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3509")), "0")   '片月率
            ' The 45xx group repeats the 35xx layout exactly: the same seven numbers and the same
            ' headings, with each label reading only the tb2 column of its own number.
            J4501.Text = IIf(IsDBNull(Rd("tb2_J4501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4501")), "0")   '今月賃金
            J4502.Text = IIf(IsDBNull(Rd("tb2_J4502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4502")), "0")   '今月経費
            J4503.Text = IIf(IsDBNull(Rd("tb2_J4503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4503")), "0")   '中間合計
            J4504.Text = IIf(IsDBNull(Rd("tb2_J4504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4504")), "0")   '_期末残高
            J4505.Text = IIf(IsDBNull(Rd("tb2_J4505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4505")), "0")   '中間仕掛品
            J4508.Text = IIf(IsDBNull(Rd("tb2_J4508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4508")), "0")   '原価計
            ' J4509 is the last summary label. Counting J0151, a DIV 1 row writes 31 labels from
            ' tb2 columns in addition to its 12 tb1 labels.
            J4509.Text = IIf(IsDBNull(Rd("tb2_J4509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4509")), "0")   '片月率

            ' The layout of the stamp array is fixed here. Slot 0 is set to an empty string on
            ' each DIV 1 row. Slot 1 holds the tb1 row version stamp and slot 2 the tb2 stamp. Any
            ' code that reads Session("UpdChk") to check for concurrent updates has to use the
            ' same index order.
            gupdchk(0) = ""
            ' The stamp is stored as the raw object from the reader with no null check, so a null
            ' stamp column puts DBNull into slot 1 instead of an empty string. gupdchk must
            ' already have at least three slots, or these writes throw IndexOutOfRangeException.
            gupdchk(1) = Rd("tb1_UPDCHK")                                              'UPDCHK
            ' The tb2 stamp is taken from the same DIV 1 row as the summary figures above, so the
            ' stamp matches the tb2 values that row put on screen.
            gupdchk(2) = Rd("tb2_UPDCHK")                                              'UPDCHK
        End If

        ' The line tests are separate If statements, not ElseIf, so after a match the remaining
        ' comparisons still run and each one reads tb1_DIV again. Only one can succeed for a given
        ' row, because each tests a different whole number.
        If Rd("tb1_DIV") = 2 Then
            ' Every label in this block ends in 02, matching the value tested above. When a block
            ' is edited, the suffix on all twelve labels must change together with the tested
            ' value. Otherwise part of the row lands on another screen line.
            DIV02.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000102.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            ' No trimming is applied to this text, so any padding or surrounding spaces the driver
            ' returns stay in the label as they are.
            J001002.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001102.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")    '製品部門
            ' Each label shows only its own row's column. No figure is added up across lines here,
            ' so any total shown elsewhere on the page is not derived from these labels by this
            ' method.
            J001202.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")    '麺部門
            J001302.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")    '生地部門
            ' The pattern pads nothing on the left, so the text widths of two lines match only
            ' when their values have the same number of digits: 5 shows as 5 and 50000 as 50,000.
            J001402.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")    '素材部門
            J001502.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")    '仕掛品
            J001602.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")    '期間費用
            ' The leading # placeholders set no upper limit on the digits, so 1000 shows as
            ' 1000.0000 and 25 as 25.0000. There is no grouping, even above a thousand.
            J001702.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")           '日数
            J001802.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")    '後補充
            J001902.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")    '減数計
        End If

        ' The comparison with the number is late-bound, so a tb1_DIV read as a decimal 3.0 matches
        ' this line in the same way as an integer 3.
        If Rd("tb1_DIV") = 3 Then
            DIV03.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            ' If the column comes back as a Date, VB's conversion to String leaves out the time
            ' when it is exactly midnight, so only the date part reaches the label in that case.
            J000103.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001003.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001103.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")    '製品部門
            J001203.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")    '麺部門
            J001303.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")    '生地部門
            J001403.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")    '素材部門
            J001503.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")    '仕掛品
            J001603.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")    '期間費用
            ' A negative value keeps its sign and all four decimals, so -0.5 shows as -0.5000. The
            ' 0 before the point still applies, so it is not shown as -.5000.
            J001703.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")           '日数
            J001803.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")    '後補充
            J001903.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")    '減数計
        End If

        ' A text value such as "04" also matches here, because the late-bound comparison turns the
        ' string into a number before comparing it with 4.
        If Rd("tb1_DIV") = 4 Then
            DIV04.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000104.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001004.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001104.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")    '製品部門
            J001204.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")    '麺部門
            J001304.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")    '生地部門
            J001404.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")    '素材部門
            J001504.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")    '仕掛品
            J001604.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")    '期間費用
            J001704.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")           '日数
            J001804.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")    '後補充
            J001904.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")    '減数計
        End If

        ' A fractional tb1_DIV such as 4.5 or 5.2 equals none of the whole numbers tested, so such
        ' a row is passed over without error, just like one above 36.
        If Rd("tb1_DIV") = 5 Then
            DIV05.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000105.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001005.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001105.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001205.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001305.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001405.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001505.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001605.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001705.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001805.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001905.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        ' A tb1_DIV of zero or below also matches no line. Only the values 1 to 36 place a row on
        ' screen.
        If Rd("tb1_DIV") = 6 Then
            DIV06.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000106.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001006.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001106.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001206.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001306.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001406.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001506.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001606.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001706.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001806.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001906.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        ' If two rows share tb1_DIV 7, both are written to this same line and the later row's
        ' values replace the earlier ones. Nothing here detects the repeat.
        If Rd("tb1_DIV") = 7 Then
            DIV07.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000107.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001007.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001107.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001207.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001307.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001407.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001507.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001607.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001707.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001807.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001907.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 8 Then
            DIV08.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000108.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001008.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001108.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001208.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001308.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001408.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001508.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001608.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001708.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001808.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001908.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 9 Then
            DIV09.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000109.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001009.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001109.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001209.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001309.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001409.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001509.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001609.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001709.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001809.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001909.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 10 Then
            DIV10.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000110.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001010.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001110.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001210.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001310.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001410.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001510.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001610.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001710.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001810.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001910.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        ' tb1_DIV is fetched once for this test and twice more inside the block, because the DIV
        ' label also reads it, once for its null test and once for its value.
        If Rd("tb1_DIV") = 11 Then
            DIV11.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000111.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001011.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001111.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001211.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001311.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001411.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001511.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001611.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001711.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001811.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001911.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        ' Grouping follows the current culture. Under a culture that groups with periods, 1234567
        ' shows as 1.234.567, and the same row can look different to users with different culture
        ' settings.
        If Rd("tb1_DIV") = 12 Then
            DIV12.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000112.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001012.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001112.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001212.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001312.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001412.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001512.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001612.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            ' The decimal separator also follows the current culture, so 1.25 shows as 1,2500
            ' under a culture that uses a comma as its decimal mark.
            J001712.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001812.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001912.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 13 Then
            DIV13.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000113.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001013.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001113.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001213.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001313.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001413.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001513.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001613.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001713.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001813.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001913.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 14 Then
            DIV14.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000114.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001014.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001114.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001214.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001314.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001414.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001514.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001614.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001714.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001814.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001914.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        ' Line numbers map one to one onto label suffixes. Nothing sorts or renumbers rows, so a
        ' gap in the DIV values, for example no row with 15, leaves that line as it was.
        If Rd("tb1_DIV") = 15 Then
            DIV15.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000115.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001015.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001115.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001215.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001315.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001415.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001515.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001615.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001715.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001815.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001915.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        ' For the amount columns, evaluating both IIf arms on a null value does not throw, because
        ' String.Format prints DBNull as an empty string before "0" is chosen. A replacement
        ' expression in that arm would need the same behaviour.
        If Rd("tb1_DIV") = 16 Then
            DIV16.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000116.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001016.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001116.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001216.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001316.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001416.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001516.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001616.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001716.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001816.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001916.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 17 Then
            DIV17.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000117.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001017.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            ' Each amount on a line is formatted on its own. Nothing here checks that the
            ' department amounts on a line agree with any other figure on that line.
            J001117.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001217.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001317.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001417.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001517.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001617.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001717.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001817.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001917.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 18 Then
            DIV18.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000118.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001018.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001118.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001218.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001318.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001418.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001518.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001618.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001718.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001818.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001918.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 19 Then
            DIV19.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000119.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001019.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001119.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001219.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001319.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001419.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001519.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001619.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001719.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001819.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001919.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 20 Then
            DIV20.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000120.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001020.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001120.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001220.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001320.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001420.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001520.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001620.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            ' J0017 is the only tb1 figure shown with decimals. Under the whole-number pattern
            ' used by its neighbours, a stored 2.75 would show as 3.
            J001720.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001820.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001920.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 21 Then
            DIV21.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000121.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001021.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001121.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001221.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001321.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001421.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001521.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001621.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001721.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001821.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001921.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 22 Then
            DIV22.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000122.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001022.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001122.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001222.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001322.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001422.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001522.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001622.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001722.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001822.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001922.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 23 Then
            DIV23.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000123.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001023.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001123.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001223.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001323.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001423.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001523.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001623.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001723.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001823.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001923.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 24 Then
            DIV24.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000124.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001024.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001124.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001224.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001324.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001424.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001524.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001624.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001724.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001824.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001924.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        ' The blocks are ordered by line number, but since exactly one test can succeed for a row,
        ' their order has no effect on the result.
        If Rd("tb1_DIV") = 25 Then
            DIV25.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000125.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001025.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001125.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001225.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001325.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001425.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001525.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001625.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001725.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001825.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001925.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 26 Then
            DIV26.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000126.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001026.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001126.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001226.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001326.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001426.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001526.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001626.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001726.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001826.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001926.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 27 Then
            DIV27.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000127.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001027.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001127.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001227.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001327.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001427.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001527.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001627.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001727.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001827.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001927.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 28 Then
            DIV28.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000128.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001028.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001128.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001228.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001328.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001428.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001528.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001628.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001728.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001828.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001928.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 29 Then
            DIV29.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000129.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001029.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001129.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001229.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001329.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001429.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001529.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001629.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001729.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001829.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001929.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 30 Then
            DIV30.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000130.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001030.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001130.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001230.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001330.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001430.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001530.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001630.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001730.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001830.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001930.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 31 Then
            DIV31.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000131.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001031.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001131.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001231.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001331.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001431.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001531.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001631.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001731.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001831.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001931.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 32 Then
            DIV32.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000132.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001032.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001132.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001232.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001332.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001432.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001532.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001632.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001732.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001832.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001932.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 33 Then
            DIV33.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000133.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001033.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001133.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001233.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001333.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001433.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001533.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001633.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001733.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001833.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001933.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 34 Then
            DIV34.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000134.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001034.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001134.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001234.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001334.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001434.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001534.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001634.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001734.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001834.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001934.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        If Rd("tb1_DIV") = 35 Then
            DIV35.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000135.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001035.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001135.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001235.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001335.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001435.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001535.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001635.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001735.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001835.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001935.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If

        ' 36 is the highest line handled. A row with a larger tb1_DIV is dropped without error,
        ' and the session write and the True result still follow.
        If Rd("tb1_DIV") = 36 Then
            ' DIV36 is the last line-number label. Showing more lines would need labels with
            ' suffix 37 and up and a block testing each new number.
            DIV36.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")                  'NO
            J000136.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")      '伝票日付
            J001036.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")      '納品先
            J001136.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")   '製品部門
            J001236.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '麺部門
            J001336.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '生地部門
            J001436.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")  '素材部門
            J001536.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '仕掛品
            J001636.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '期間費用
            J001736.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")         '日数
            J001836.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '後補充
            J001936.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '減数計
        End If
        ' This runs on every call, whether one of the blocks matched or none did, so the session
        ' always receives gupdchk as it stands after this row. Rows other than DIV 1 do not touch
        ' gupdchk, so what is stored is whatever it held before this call. If no DIV 1 row has
        ' been seen, that is a value this method never set. The write has to stay after the
        ' blocks. Placed above them, it would store the array before row 1's stamps are put in.
        Session("UpdChk") = gupdchk

        ' Returns True on every path that does not throw. A row whose tb1_DIV matched no line also
        ' returns True, so the result cannot signal that a row was skipped.
        Return True
    End Function

End Class
