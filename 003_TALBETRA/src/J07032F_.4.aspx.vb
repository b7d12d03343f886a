' Copies one ODBC reader row onto a page's server labels, using the row's division number to pick
' which of 36 identical label sets receives its tb1_ fields. A caller positions the reader and
' calls Gamen_Set once per row. Several rows therefore fill several sets, and a later row with the
' same division replaces what an earlier one wrote. Only a division-1 row also fills one shared
' set of summary labels from tb2_ columns and refreshes the update-check array gupdchk. Each call
' that runs to its end stores gupdchk in session state under "UpdChk". The session value therefore
' reflects the latest division-1 row read so far, or what gupdchk held before if no such row has
' come yet.
Partial Public Class J07032F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copies one reader row onto the labels of the division named by its tb1_DIV column. The
    ''' reader must already sit on a row, because this method never advances it. A call writes only
    ''' that division's labels, plus the tb2 summary labels when the division is 1. Labels of every
    ''' other division keep whatever text they already had. Columns are read by name through late
    ''' binding, where Rd!name is Rd("name"). A renamed or missing column therefore fails at run
    ''' time, not at compile time.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As System.Data.Odbc.OdbcDataReader) As Boolean

        ' Each division test is a separate If, not an ElseIf, so all 36 comparisons run for every
        ' row. Because tb1_DIV holds a single value, at most one block fires. The comparison is
        ' late-bound on the column's object value, so the value is compared as a number against 1
        ' to 36.
        If Rd!tb1_DIV = 1 Then
            ' "{0:00}" pads to at least two digits, so 1 becomes "01" while 36 stays "36". The DIV
            ' label therefore always shows the same two-digit number used in its label IDs.
            DIV01.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            ' This is a text column. A non-null value is assigned as it comes, converted to a
            ' string by late binding. A null gives an empty string rather than the "0" used for
            ' numeric fields.
            J000101.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            ' IIf evaluates both of its arguments before choosing one. String.Format therefore
            ' also runs when the column is null, and its result is then discarded. The grouped
            ' pattern inserts the current culture's thousands separator and rounds to a whole
            ' number. With a comma separator, 1234567 becomes "1,234,567" and 1234.6 becomes
            ' "1,235". The final 0 placeholder makes a zero value show "0", and a null also gives
            ' "0", so zero and missing look alike.
            J001601.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            ' Like J0001, J0010 is shown without a format pattern and falls back to "" when null.
            J001001.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            ' J0011 to J0015, J0018 and J0019 all share the grouped whole-number pattern. A
            ' fractional value loses its decimals on screen, for example 2500.4 becomes "2,500".
            J001101.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            ' J0012 shares the grouped whole-number pattern. A negative amount keeps its minus
            ' sign in front of the grouped digits, so -1500 becomes "-1,500". The single-section
            ' pattern has no separate negative format, so only that sign sets negatives apart.
            J001201.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            ' The nine-digit-wide pattern does not cap the value. Grouping repeats for longer
            ' numbers, so a J0013 of 1234567890123 becomes "1,234,567,890,123" and no digits are
            ' dropped.
            J001301.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            ' String.Format applies the numeric pattern only to values that can format themselves
            ' with it. If the driver hands J0014 back as a string, the text passes through
            ' unchanged, so "1234567" would show without separators.
            J001401.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            ' A small positive fraction such as 0.4 rounds to "0" under this pattern. On screen it
            ' then looks the same as a stored zero and as a null J0015.
            J001501.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            ' This pattern has four fixed decimals and no grouping. 12.3 becomes "12.3000" and
            ' 1234.56789 becomes "1234.5679". A null shows a bare "0", not "0.0000", so a null and
            ' a real zero display differently.
            J001701.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            ' The group separator comes from the culture of the thread that runs the request. In a
            ' culture that groups with ".", a J0018 of 1234567 shows as "1.234.567", so the same
            ' data can look different on servers with different cultures.
            J001801.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            ' J0019 is the twelfth and last label of this block, counting DIV01. These twelve
            ' labels are the set that every other division block repeats with its own suffix.
            J001901.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")

            ' From here down the fields come from tb2_ columns, and only a division-1 row shows
            ' them. J0151 uses eight fixed decimals, so 0.5 becomes "0.50000000" and 0.123456789
            ' becomes "0.12345679". A null shows "0".
            J0151.Text = IIf(IsDBNull(Rd!tb2_J0151) = False, String.Format("{0:0.00000000}", Rd!tb2_J0151), "0")
            ' All remaining tb2 summary figures use the same whole-number grouped pattern as the
            ' tb1 amounts, with "0" for null. For example, 98765 becomes "98,765".
            J1506.Text = IIf(IsDBNull(Rd!tb2_J1506) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J1506), "0")
            ' The summary labels carry no division suffix, because only one set exists. Each
            ' division-1 row rewrites the whole set, so with several division-1 rows the last one
            ' read is what the page shows.
            J1501.Text = IIf(IsDBNull(Rd!tb2_J1501) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J1501), "0")
            ' The tb2_ columns are looked up by name at run time, even though only division-1 rows
            ' use them. If the query lacks one, the error appears only when a division-1 row
            ' arrives, and a result with no such row never touches these names.
            J1502.Text = IIf(IsDBNull(Rd!tb2_J1502) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J1502), "0")
            ' An exception partway through this block, such as from a missing column, leaves the
            ' labels set above it with the new row's text and those below it unchanged. Control
            ' then leaves the method, so neither gupdchk nor the session entry is updated for that
            ' row.
            J1503.Text = IIf(IsDBNull(Rd!tb2_J1503) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J1503), "0")
            J1504.Text = IIf(IsDBNull(Rd!tb2_J1504) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J1504), "0")
            J1505.Text = IIf(IsDBNull(Rd!tb2_J1505) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J1505), "0")
            ' The J15 group written here covers J1501 to J1506 plus J1508 and J1509. J1506 is
            ' filled before J1501, and that order has no effect, because each label is set on its
            ' own from its own column.
            J1508.Text = IIf(IsDBNull(Rd!tb2_J1508) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J1508), "0")
            J1509.Text = IIf(IsDBNull(Rd!tb2_J1509) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J1509), "0")
            ' The J25 group has the same shape, J2501 to J2506 plus J2508 and J2509, each filled
            ' from the tb2_ column of the same name.
            J2501.Text = IIf(IsDBNull(Rd!tb2_J2501) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J2501), "0")
            J2502.Text = IIf(IsDBNull(Rd!tb2_J2502) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J2502), "0")
            J2503.Text = IIf(IsDBNull(Rd!tb2_J2503) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J2503), "0")
            J2504.Text = IIf(IsDBNull(Rd!tb2_J2504) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J2504), "0")
            J2505.Text = IIf(IsDBNull(Rd!tb2_J2505) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J2505), "0")
            J2506.Text = IIf(IsDBNull(Rd!tb2_J2506) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J2506), "0")
            J2508.Text = IIf(IsDBNull(Rd!tb2_J2508) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J2508), "0")
            J2509.Text = IIf(IsDBNull(Rd!tb2_J2509) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J2509), "0")
            ' The J35 group starts with J3509 and then covers J3501 to J3505 and J3508. Again, the
            ' order of the assignments does not change the result.
            J3509.Text = IIf(IsDBNull(Rd!tb2_J3509) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J3509), "0")
            J3501.Text = IIf(IsDBNull(Rd!tb2_J3501) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J3501), "0")
            J3502.Text = IIf(IsDBNull(Rd!tb2_J3502) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J3502), "0")
            J3503.Text = IIf(IsDBNull(Rd!tb2_J3503) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J3503), "0")
            J3504.Text = IIf(IsDBNull(Rd!tb2_J3504) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J3504), "0")
            J3505.Text = IIf(IsDBNull(Rd!tb2_J3505) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J3505), "0")
            J3508.Text = IIf(IsDBNull(Rd!tb2_J3508) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J3508), "0")
            ' The J45 group covers J4501 to J4505 plus J4508 and J4509. All of them are grouped
            ' whole numbers with "0" for null.
            J4501.Text = IIf(IsDBNull(Rd!tb2_J4501) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J4501), "0")
            J4502.Text = IIf(IsDBNull(Rd!tb2_J4502) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J4502), "0")
            J4503.Text = IIf(IsDBNull(Rd!tb2_J4503) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J4503), "0")
            J4504.Text = IIf(IsDBNull(Rd!tb2_J4504) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J4504), "0")
            J4505.Text = IIf(IsDBNull(Rd!tb2_J4505) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J4505), "0")
            J4508.Text = IIf(IsDBNull(Rd!tb2_J4508) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J4508), "0")
            ' J4509 is the last summary label. Only after it do the update-check slots change, so
            ' a failure anywhere above leaves gupdchk as it was before this row.
            J4509.Text = IIf(IsDBNull(Rd!tb2_J4509) = False, String.Format("{0:###,###,###,##0}", Rd!tb2_J4509), "0")

            ' Only a division-1 row fills the update-check slots. Slot 0 is cleared, slot 1 takes
            ' tb1_UPDCHK and slot 2 takes tb2_UPDCHK. Rows of divisions 2 to 36 leave all three
            ' slots untouched.
            gupdchk(0) = ""
            ' These two slots keep the values read from the division-1 row. They stay in place
            ' until a later division-1 row overwrites them.
            gupdchk(1) = Rd!tb1_UPDCHK
            ' Unlike the label lines, neither update-check read is guarded by IsDBNull, so each
            ' slot receives whatever object the column returns. Both values come from the same
            ' row, which keeps slots 1 and 2 paired with each other.
            gupdchk(2) = Rd!tb2_UPDCHK
        End If
        ' Divisions 2 to 36 repeat the tb1 part of division 1 field for field, with formats and
        ' null defaults the same. Label IDs are the field code followed by the two-digit division
        ' number, so J0016 of division 7 is J001607. These blocks show no tb2 fields and do not
        ' touch the update-check slots. A new tb1 field has to be added to all 36 blocks. A new
        ' division needs its own block and its own set of labels.
        If Rd!tb1_DIV = 2 Then
            ' A division-2 row writes DIV02 as "02" here. Because each test is a separate If, it
            ' still goes on to the tests for 3 to 36, and all of them are false for that row.
            DIV02.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            ' J0001 is passed through as it comes, with no trimming or length limit, so any
            ' leading or trailing spaces in the stored text reach J000102 exactly as read.
            J000102.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001602.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001002.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001102.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001202.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001302.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001402.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001502.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            ' J0017 is the one tb1 figure shown without group separators. A value of 1234.5 shows
            ' as "1234.5000", while the grouped fields beside it show thousands with a separator,
            ' so one division's fields do not share a single number style.
            J001702.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001802.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001902.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' A Decimal 3.0 in tb1_DIV compares equal to 3 and lands here. A value of 3.5 equals no
        ' whole number from 1 to 36 and fills no block at all.
        If Rd!tb1_DIV = 3 Then
            DIV03.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000103.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            ' Worked example for division 3: a J0016 of 1000000 becomes "1,000,000" in J001603,
            ' and a J0016 of 999 becomes "999", since a separator appears only once there are more
            ' than three digits.
            J001603.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001003.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001103.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001203.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001303.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001403.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001503.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001703.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001803.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001903.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' If the driver returns tb1_DIV as the string "4", the late-bound comparison converts it
        ' to a number and this block still fires. DIV04 then shows "4" rather than "04", because
        ' the "00" pattern only pads numeric values and a string passes through String.Format
        ' unchanged.
        If Rd!tb1_DIV = 4 Then
            DIV04.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000104.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001604.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            ' J0010, like J0001, gets no pattern. A numeric value in this column would be turned
            ' into text by late-bound conversion without grouping, so 1234567 would show as
            ' "1234567".
            J001004.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001104.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001204.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001304.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001404.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001504.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001704.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001804.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001904.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' tb1_DIV is fetched through the reader's name lookup each time it is mentioned. A row of
        ' divisions 1 to 36 therefore reads it 38 times. That is once for each of the 36 tests and
        ' twice more inside the matching block, because IIf evaluates both the IsDBNull test and
        ' the String.Format call. A row outside that range reads it 36 times.
        If Rd!tb1_DIV = 5 Then
            DIV05.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000105.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001605.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001005.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001105.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001205.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001305.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001405.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001505.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001705.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001805.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001905.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' Two division-6 rows in one result overwrite each other label by label. All twelve labels
        ' of this set end up with the later row's values, so nothing is summed or kept from the
        ' earlier row.
        If Rd!tb1_DIV = 6 Then
            DIV06.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000106.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001606.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001006.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001106.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001206.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001306.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001406.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001506.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            ' For division 6, a J0017 of 0.05 shows "0.0500" and 7 shows "7.0000". The 0 before
            ' the point keeps a leading zero for fractions below one.
            J001706.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001806.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001906.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' Worked example for division 7 with J0016 45000, J0017 null and J0018 12. DIV07 shows
        ' "07", J001607 "45,000", J001707 "0" and J001807 "12".
        If Rd!tb1_DIV = 7 Then
            DIV07.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000107.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001607.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001007.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001107.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001207.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001307.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001407.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001507.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001707.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001807.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001907.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' For division 8, a null J0010 and a null J0011 give J001008 "" but J001108 "0". The two
        ' unformatted fields fall back to an empty string, while every formatted field falls back
        ' to "0".
        If Rd!tb1_DIV = 8 Then
            DIV08.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000108.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001608.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001008.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001108.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001208.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001308.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001408.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001508.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001708.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001808.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001908.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' Division 9 is the last single-digit division. Its DIV09 text still has two characters,
        ' "09", matching the two-digit suffix in every label ID of this block.
        If Rd!tb1_DIV = 9 Then
            DIV09.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000109.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001609.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001009.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001109.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001209.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001309.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001409.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001509.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001709.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001809.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001909.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' Division 10 is the first whose number needs no padding, so "{0:00}" leaves "10" as it
        ' is. From here on, the DIV text and the label suffix are simply the decimal number.
        If Rd!tb1_DIV = 10 Then
            DIV10.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000110.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001610.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001010.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001110.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001210.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001310.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001410.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001510.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001710.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001810.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001910.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' With a two-digit suffix, an ID such as J001111 reads as field J0011 of division 11. The
        ' field code is the first five characters and the division the last two, which keeps IDs
        ' from different blocks distinct.
        If Rd!tb1_DIV = 11 Then
            DIV11.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000111.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001611.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001011.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001111.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001211.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001311.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001411.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001511.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001711.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001811.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001911.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If


        ' Worked example for division 12: a J0018 of 1500000 gives J001812 "1,500,000", and a
        ' J0019 of -20 gives J001912 "-20", since no separator appears below four digits.
        If Rd!tb1_DIV = 12 Then
            DIV12.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000112.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001612.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001012.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001112.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001212.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001312.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001412.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001512.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            ' For division 12, a J0017 of 98765.4321 gives "98765.4321". The leading ##0 sets no
            ' upper bound and only ensures one digit before the point.
            J001712.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001812.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001912.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' Worked example for division 13: a J0013 of 5678.2 gives J001313 "5,678", and 5678.8
        ' gives "5,679". The shown figure can therefore differ from the stored one by up to half a
        ' unit.
        If Rd!tb1_DIV = 13 Then
            DIV13.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000113.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001613.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001013.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001113.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001213.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001313.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001413.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001513.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001713.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001813.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001913.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' For division 14, the same magnitude looks different in the two numeric styles. A J0015
        ' of 1000 gives J001514 "1,000", while a J0017 of 1000 gives J001714 "1000.0000".
        If Rd!tb1_DIV = 14 Then
            DIV14.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000114.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001614.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001014.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001114.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001214.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001314.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001414.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001514.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001714.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001814.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001914.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' For division 15, a null J0001 sets J000115 to "" and a null J0016 sets J001615 to "0".
        ' Every field in the block is assigned on each hit, so a label never keeps an earlier
        ' row's text when the new row has nulls.
        If Rd!tb1_DIV = 15 Then
            DIV15.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000115.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001615.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001015.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001115.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001215.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001315.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001415.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001515.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001715.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001815.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001915.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' Worked example for division 16: a J0011 of 12345678901 gives J001116 "12,345,678,901",
        ' with grouping repeated for every three digits.
        If Rd!tb1_DIV = 16 Then
            DIV16.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000116.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001616.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001016.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001116.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001216.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001316.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001416.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001516.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001716.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001816.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001916.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        If Rd!tb1_DIV = 17 Then
            DIV17.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000117.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001617.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001017.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001117.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001217.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001317.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001417.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001517.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001717.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001817.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001917.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        ' For division 18, a J0012 of 0.49 shows "0" in J001218, while a J0017 of 0.49 shows
        ' "0.4900" in J001718. Only the four-decimal field keeps the fraction.
        If Rd!tb1_DIV = 18 Then
            DIV18.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000118.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001618.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001018.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001118.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001218.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001318.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001418.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001518.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001718.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001818.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001918.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If

        If Rd!tb1_DIV = 19 Then
            DIV19.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000119.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001619.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001019.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001119.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001219.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001319.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001419.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001519.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001719.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001819.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001919.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        If Rd!tb1_DIV = 20 Then
            DIV20.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000120.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001620.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001020.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001120.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001220.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001320.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001420.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001520.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001720.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001820.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001920.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        ' Each block is reached only through its own test, so editing one block's labels or
        ' formats has no effect on any other division. Only the two-digit suffix in its label IDs
        ' ties a block to its number.
        If Rd!tb1_DIV = 21 Then
            DIV21.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000121.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001621.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001021.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001121.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001221.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001321.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001421.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001521.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001721.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001821.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001921.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        If Rd!tb1_DIV = 22 Then
            DIV22.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000122.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001622.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001022.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001122.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001222.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001322.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001422.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001522.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001722.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001822.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001922.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        If Rd!tb1_DIV = 23 Then
            DIV23.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000123.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001623.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001023.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001123.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001223.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001323.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001423.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001523.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001723.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001823.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001923.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        If Rd!tb1_DIV = 24 Then
            DIV24.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000124.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001624.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001024.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001124.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001224.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001324.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001424.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001524.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001724.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001824.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001924.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        ' For division 25, a negative J0017 keeps its sign and all four decimals, so -1.5 shows as
        ' "-1.5000" in J001725.
        If Rd!tb1_DIV = 25 Then
            DIV25.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000125.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001625.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001025.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001125.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001225.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001325.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001425.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001525.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001725.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001825.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001925.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        If Rd!tb1_DIV = 26 Then
            DIV26.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000126.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001626.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001026.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001126.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001226.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001326.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001426.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001526.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001726.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001826.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001926.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        If Rd!tb1_DIV = 27 Then
            DIV27.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000127.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001627.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001027.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001127.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001227.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001327.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001427.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001527.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001727.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001827.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001927.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        If Rd!tb1_DIV = 28 Then
            DIV28.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000128.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001628.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001028.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001128.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001228.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001328.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001428.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001528.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001728.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001828.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001928.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        ' This block reads the same twelve tb1_ columns as every other block, and only the target
        ' labels differ. Renaming a column therefore means changing it in all 36 blocks, not just
        ' here.
        If Rd!tb1_DIV = 29 Then
            DIV29.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000129.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001629.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001029.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001129.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001229.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001329.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001429.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001529.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001729.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001829.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001929.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        If Rd!tb1_DIV = 30 Then
            DIV30.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000130.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001630.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001030.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001130.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001230.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001330.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001430.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001530.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001730.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001830.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001930.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        If Rd!tb1_DIV = 31 Then
            DIV31.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000131.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001631.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001031.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001131.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001231.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001331.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001431.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001531.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001731.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001831.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001931.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        If Rd!tb1_DIV = 32 Then
            DIV32.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000132.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001632.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001032.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001132.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001232.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001332.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001432.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001532.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001732.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001832.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001932.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        ' Worked example for division 33 with J0014 750 and J0019 2048. J001433 shows "750" and
        ' J001933 shows "2,048".
        If Rd!tb1_DIV = 33 Then
            DIV33.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000133.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001633.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001033.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001133.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001233.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001333.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001433.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001533.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001733.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001833.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001933.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        If Rd!tb1_DIV = 34 Then
            DIV34.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000134.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001634.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001034.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001134.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001234.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001334.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001434.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001534.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001734.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001834.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001934.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        ' Division 35 is the second to last block. A row of this division still goes on to the
        ' division-36 test before reaching the session store.
        If Rd!tb1_DIV = 35 Then
            DIV35.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000135.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001635.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001035.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001135.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001235.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001335.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001435.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001535.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            J001735.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001835.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            J001935.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        ' Division 36 is the last block. A tb1_DIV of 0, 37 or higher matches none of these tests,
        ' and such a row changes no label.
        If Rd!tb1_DIV = 36 Then
            ' DIV36 shows "36", the highest number any DIV label can receive from this method.
            DIV36.Text = IIf(IsDBNull(Rd!tb1_DIV) = False, String.Format("{0:00}", Rd!tb1_DIV), "0")
            J000136.Text = IIf(IsDBNull(Rd!tb1_J0001) = False, Rd!tb1_J0001, "")
            J001636.Text = IIf(IsDBNull(Rd!tb1_J0016) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0016), "0")
            J001036.Text = IIf(IsDBNull(Rd!tb1_J0010) = False, Rd!tb1_J0010, "")
            J001136.Text = IIf(IsDBNull(Rd!tb1_J0011) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0011), "0")
            J001236.Text = IIf(IsDBNull(Rd!tb1_J0012) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0012), "0")
            J001336.Text = IIf(IsDBNull(Rd!tb1_J0013) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0013), "0")
            J001436.Text = IIf(IsDBNull(Rd!tb1_J0014) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0014), "0")
            J001536.Text = IIf(IsDBNull(Rd!tb1_J0015) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0015), "0")
            ' For division 36, J0017 follows the same four-decimal pattern as in every other
            ' block. A null still shows a bare "0" in J001736.
            J001736.Text = IIf(IsDBNull(Rd!tb1_J0017) = False, String.Format("{0:##0.0000}", Rd!tb1_J0017), "0")
            J001836.Text = IIf(IsDBNull(Rd!tb1_J0018) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0018), "0")
            ' After this last assignment, nothing in the method depends on which block fired. The
            ' session store and the return value that follow are the same for every division.
            J001936.Text = IIf(IsDBNull(Rd!tb1_J0019) = False, String.Format("{0:###,###,###,##0}", Rd!tb1_J0019), "0")
        End If
        ' This line runs for every row, whatever its division, so the session always receives
        ' gupdchk as it stands at this point. For a row that is not division 1, that is whatever
        ' earlier code or an earlier division-1 row left in it. A tb1_DIV outside 1 to 36 matches
        ' no block above, so no label changes, yet this store still happens.
        Session("UpdChk") = gupdchk
        ' Every path ends here, so the result is always True. Callers cannot tell from it whether
        ' any label was filled.
        Return True
    End Function

End Class
