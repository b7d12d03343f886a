' Copies the reader's current row into this page's controls. The row's section number in tb1_DIV
' selects which of 36 sets of controls is filled, and each set is named by a column code plus the
' two-digit section. Only a section 1 row also fills the summary block from the tb2_ columns and
' captures two update stamps into gupdchk. Gamen_Set neither advances nor closes the reader, so
' the caller must position it on a row with a successful Read before each call, once per row.
' Every call, whatever its section, ends by storing gupdchk under the session key UpdChk and
' returning True.
Imports System.Data.Odbc

Partial Public Class J07043F画
    Inherits System.Web.UI.Page

    '''----------------------------------------------------------------------
    ''' Gamen_Set
    ''' * <summary>
    ''' * 設定処理
    ''' * </summary>
    ''' * <param name="Rd">DBデータリーダー</param>
    ''' * <returns>True</returns>
    ''' * <remarks></remarks>
    '''----------------------------------------------------------------------
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' tb1_DIV is compared late-bound on the raw column value, so it must not be null. DBNull
        ' cannot be compared with an Integer, and the call throws before any control is written.
        If Rd.Item("tb1_DIV") = 1 Then
            ' Pads the section to two digits, so 1 shows as "01" and 36 as "36".
            DIV01.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            ' IIf is an ordinary function, not a short-circuit operator, so both the true and the
            ' false argument are evaluated before the test is applied. Anything put in either
            ' branch runs even when the column is null and must cope with a DBNull argument.
            J000101.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            ' Control names are the column code followed by the two-digit section, so J0010 of
            ' section 1 goes to J001001. A column added to the query needs a control and a line in
            ' each of the 36 blocks.
            J001001.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            ' The pattern adds group separators and drops every decimal, rounding the fraction.
            ' For example, 1234567 shows as "1,234,567", 1234.56 as "1,235", 0 as "0" and -1500 as
            ' "-1,500". Separator characters follow the current culture, since no format provider
            ' is passed.
            J001101.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            ' J0012 to J0016, J0018 and J0019 use the same whole-number pattern. A fractional
            ' value loses its decimals on screen, so 99.9 shows as "100".
            J001201.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            ' J0013 rounds its fraction away from zero, so 2.5 shows as "3" and -2.5 as "-3", not
            ' the "2" that Math.Round gives by default for 2.5. The text on screen can therefore
            ' differ from the stored value by up to half a unit.
            J001301.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' Digits beyond the eleven placeholders are not cut off, because the grouping keeps
            ' repeating in threes. For example, 12345678901234 in J0014 shows as
            ' "12,345,678,901,234".
            J001401.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            ' The formatted text carries group separators, so J001501.Text is display text and not
            ' the stored number. Code that reads it back as a number has to accept input such as
            ' "1,234".
            J001501.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            ' The custom pattern applies only when the driver returns a numeric type such as
            ' Integer, Decimal or Double. If J0016 came back as a string, String.Format would
            ' ignore the pattern and write the text unchanged.
            J001601.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' J0017 keeps four decimals and has no group separator: 3.14159 shows as "3.1416",
            ' 12.5 as "12.5000" and 12345.6 as "12345.6000". A null shows as a bare "0", not
            ' "0.0000", so a null and a stored zero look different on screen.
            J001701.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            ' Each Rd.Item call looks the column up by name again. The null test and the formatted
            ' read of J0018 are two separate lookups of the same field on the current row.
            J001801.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' A column name absent from the result set makes Rd.Item throw. The lines run top to
            ' bottom, so controls written before the failing line keep this row's values and the
            ' later ones keep whatever they held.
            J001901.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")

            ' The tb2_ columns are read only from the section 1 row. The same columns on the rows
            ' of sections 2 to 36 are never looked at, so the summary block reflects the section 1
            ' row alone.
            J0151.Text = IIf(Not IsDBNull(Rd.Item("tb2_J0151")), String.Format("{0:0.00000000}", Rd.Item("tb2_J0151")), "0")
            ' The J15, J25, J35 and J45 groups use the same grouped whole-number pattern as the
            ' section lines, with "0" for a null column.
            J1501.Text = IIf(Not IsDBNull(Rd.Item("tb2_J1501")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1501")), "0")
            ' The tb2_ columns are needed in the result set only when a section 1 row is read. A
            ' query without them gets through every other section and fails on the section 1 row.
            J1502.Text = IIf(Not IsDBNull(Rd.Item("tb2_J1502")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1502")), "0")
            ' Summary controls carry no section suffix. J1503 holds tb2_J1503 directly, so the
            ' page has one copy of each summary value, not one per section.
            J1503.Text = IIf(Not IsDBNull(Rd.Item("tb2_J1503")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1503")), "0")
            J1504.Text = IIf(Not IsDBNull(Rd.Item("tb2_J1504")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1504")), "0")
            ' If two rows both carry section 1, the second overwrites every summary control, and
            ' the stamps in gupdchk then come from the second row as well.
            J1505.Text = IIf(Not IsDBNull(Rd.Item("tb2_J1505")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1505")), "0")
            ' J0151 above uses a fixed eight-decimal pattern with no grouping, so 0.123456789
            ' shows as "0.12345679" and 12345.5 as "12345.50000000".
            J1506.Text = IIf(Not IsDBNull(Rd.Item("tb2_J1506")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1506")), "0")
            J1508.Text = IIf(Not IsDBNull(Rd.Item("tb2_J1508")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1508")), "0")
            J1509.Text = IIf(Not IsDBNull(Rd.Item("tb2_J1509")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1509")), "0")
            ' J2501 of 987654321 shows as "987,654,321". A fraction is rounded away as in the
            ' section lines, so 0.5 shows as "1".
            J2501.Text = IIf(Not IsDBNull(Rd.Item("tb2_J2501")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2501")), "0")
            J2502.Text = IIf(Not IsDBNull(Rd.Item("tb2_J2502")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2502")), "0")
            J2503.Text = IIf(Not IsDBNull(Rd.Item("tb2_J2503")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2503")), "0")
            J2504.Text = IIf(Not IsDBNull(Rd.Item("tb2_J2504")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2504")), "0")
            J2505.Text = IIf(Not IsDBNull(Rd.Item("tb2_J2505")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2505")), "0")
            J2506.Text = IIf(Not IsDBNull(Rd.Item("tb2_J2506")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2506")), "0")
            J2508.Text = IIf(Not IsDBNull(Rd.Item("tb2_J2508")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2508")), "0")
            J2509.Text = IIf(Not IsDBNull(Rd.Item("tb2_J2509")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2509")), "0")
            ' The J15 and J25 groups each read eight items and the J35 and J45 groups seven each,
            ' so 30 grouped summary controls are filled in all.
            J3501.Text = IIf(Not IsDBNull(Rd.Item("tb2_J3501")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3501")), "0")
            J3502.Text = IIf(Not IsDBNull(Rd.Item("tb2_J3502")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3502")), "0")
            J3503.Text = IIf(Not IsDBNull(Rd.Item("tb2_J3503")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3503")), "0")
            J3504.Text = IIf(Not IsDBNull(Rd.Item("tb2_J3504")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3504")), "0")
            J3505.Text = IIf(Not IsDBNull(Rd.Item("tb2_J3505")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3505")), "0")
            J3508.Text = IIf(Not IsDBNull(Rd.Item("tb2_J3508")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3508")), "0")
            J3509.Text = IIf(Not IsDBNull(Rd.Item("tb2_J3509")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3509")), "0")
            ' With the J45 group this block writes 43 controls: the 12 section controls, J0151 and
            ' the 30 grouped summary controls. Every other section writes 12.
            J4501.Text = IIf(Not IsDBNull(Rd.Item("tb2_J4501")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4501")), "0")
            J4502.Text = IIf(Not IsDBNull(Rd.Item("tb2_J4502")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4502")), "0")
            J4503.Text = IIf(Not IsDBNull(Rd.Item("tb2_J4503")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4503")), "0")
            ' A section 1 row costs 124 column lookups: 36 for the section tests, 24 for its
            ' section lines, 62 for the 31 summary lines and 2 for the stamps.
            J4504.Text = IIf(Not IsDBNull(Rd.Item("tb2_J4504")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4504")), "0")
            J4505.Text = IIf(Not IsDBNull(Rd.Item("tb2_J4505")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4505")), "0")
            J4508.Text = IIf(Not IsDBNull(Rd.Item("tb2_J4508")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4508")), "0")
            ' The stamps are read only after the whole summary block. If any tb2_ read above
            ' throws, gupdchk keeps its earlier contents, and the session line at the end is not
            ' reached for this row.
            J4509.Text = IIf(Not IsDBNull(Rd.Item("tb2_J4509")), String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4509")), "0")

            ' Slot 0 is reset to an empty string on each section 1 row, so no value left from an
            ' earlier load reaches the session copy written at the end.
            gupdchk(0) = ""
            ' The stamps are stored exactly as read, with no DBNull substitution. Index 1 holds
            ' tb1_UPDCHK and index 2 holds tb2_UPDCHK, both taken from the same section 1 row.
            gupdchk(1) = Rd.Item("tb1_UPDCHK")
            ' Index 2 is the highest slot written, so gupdchk needs at least three elements. With
            ' fewer, this line throws after all 43 controls of the section 1 block are already
            ' filled.
            gupdchk(2) = Rd.Item("tb2_UPDCHK")
        End If

        ' Section 2 fills only the controls whose names end in 02. The summary block and gupdchk
        ' are left alone here, since only section 1 sets them.
        If Rd.Item("tb1_DIV") = 2 Then
            ' DIV02 is filled from the same column the section test used, so it changes only when
            ' a row for section 2 arrives. A numeric 2 shows as "02".
            DIV02.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            ' J0001 is written without a format. A text value appears exactly as returned, spaces
            ' included, and a number goes through the runtime's string conversion, so 1234.5 shows
            ' as "1234.5" with no grouping.
            J000102.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            ' A null J0010 shows as an empty string, while a null in any numeric column below
            ' shows "0".
            J001002.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001102.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001202.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001302.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001402.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001502.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001602.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' J001702 rounds to four places away from zero, so 0.00005 shows as "0.0001" and
            ' 2.71828 as "2.7183".
            J001702.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001802.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001902.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 3 writes only the controls ending in 03, such as J001103 for J0011. No other
        ' section's controls are touched by its row.
        If Rd.Item("tb1_DIV") = 3 Then
            ' If tb1_DIV came back as text, the late-bound test converts it to a number, so "3"
            ' and "03" both match this block. "{0:00}" does nothing to a string, though, so DIV03
            ' shows the text as stored.
            DIV03.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            ' Every assignment here relies on Option Strict being off. IIf returns Object and Text
            ' takes a String, so the conversion happens at run time and can only fail then.
            J000103.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001003.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001103.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001203.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001303.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001403.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001503.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001603.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' J001703 of -2.5 shows as "-2.5000". The single-section pattern puts the culture's
            ' minus sign in front and keeps four decimals.
            J001703.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001803.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001903.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 4: a second row carrying 4 overwrites these controls field by field, the later
        ' row winning, with no error raised.
        If Rd.Item("tb1_DIV") = 4 Then
            ' The blocks are separate If statements rather than ElseIf, so after a section 4 row
            ' is handled, the 32 tests for sections 5 to 36 still run, each reading tb1_DIV again.
            ' None of them can match.
            DIV04.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000104.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001004.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001104.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001204.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001304.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001404.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            ' Each line costs two lookups of its column, one for the null test and one for the
            ' value. A section 4 row therefore makes 24 lookups in this block, on top of the 36
            ' section tests.
            J001504.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001604.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001704.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001804.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001904.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 5 fills the controls ending in 05. Like every section after 1, it neither reads
        ' the tb2_ columns nor changes gupdchk.
        If Rd.Item("tb1_DIV") = 5 Then
            ' The test is numeric, so a tb1_DIV of 5.0 held as Double matches this block. A value
            ' of 5.5 matches no block and leaves every control unchanged.
            DIV05.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000105.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001005.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001105.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001205.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001305.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' J001405 of 100000 shows as "100,000", and 999.5 shows as "1,000" because rounding
            ' carries into a new digit group.
            J001405.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001505.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001605.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001705.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001805.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001905.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 6 writes the controls ending in 06, for example J001706 for J0017, shown with
        ' four decimals as in section 1.
        If Rd.Item("tb1_DIV") = 6 Then
            ' A tb1_DIV of 0 or any negative number matches none of the 36 blocks, so such a row
            ' only rewrites the session entry.
            DIV06.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000106.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001006.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            ' J001106 of 7 shows as "7". The leading # placeholders print nothing for absent
            ' digits, and only the final 0 forces a digit.
            J001106.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001206.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001306.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001406.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001506.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001606.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001706.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001806.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001906.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 7 fills the controls ending in 07. Null numeric columns show "0", and a null
        ' J0001 or J0010 shows empty, as in section 1.
        If Rd.Item("tb1_DIV") = 7 Then
            ' A section whose row never arrives is not touched, so its controls keep whatever Text
            ' they held before this load.
            DIV07.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000107.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001007.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001107.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001207.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001307.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001407.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001507.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001607.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' J001707 of 1234.56789 shows as "1234.5679". The pattern has no group separator, so
            ' even large J0017 values print without separators.
            J001707.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001807.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001907.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 8 writes the controls ending in 08. Each control named here must exist on the
        ' page, or this block does not compile.
        If Rd.Item("tb1_DIV") = 8 Then
            ' DIV08 shows "08", which matches the suffix of every control this block writes.
            DIV08.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000108.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001008.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            ' Under a culture whose group separator is a period, J001108 of 1234567 shows as
            ' "1.234.567", because String.Format uses the current culture.
            J001108.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001208.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001308.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001408.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001508.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001608.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001708.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001808.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001908.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 9 uses the suffix 09 with its leading zero, matching the two-digit text written
        ' to DIV09.
        If Rd.Item("tb1_DIV") = 9 Then
            ' For a numeric section number the "00" pattern adds a leading zero only below 10, so
            ' DIV09 gets "09" while DIV10 to DIV36 get their two digits unchanged.
            DIV09.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000109.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001009.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001109.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001209.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001309.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001409.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001509.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001609.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Under a culture with a comma as decimal separator, J001709 of 3.5 shows as "3,5000".
            J001709.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001809.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001909.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 10 fills the controls ending in 10. From here on the suffix needs no padding,
        ' but DIV10 still gets a two-digit string.
        If Rd.Item("tb1_DIV") = 10 Then
            DIV10.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            ' Unlike the numeric lines, J0001 and J0010 never pass through String.Format. A
            ' numeric value placed here gets no grouping and no fixed number of decimals.
            J000110.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001010.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001110.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001210.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001310.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' For a null J0014, String.Format receives DBNull.Value and does not throw. DBNull has
            ' no format support and prints as an empty string, which IIf discards in favour of
            ' "0".
            J001410.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001510.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001610.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001710.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001810.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001910.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 11 writes the controls ending in 11, for example J001911 for J0019.
        If Rd.Item("tb1_DIV") = 11 Then
            ' A value of 11 matches only this block. Each test compares against a different
            ' constant, so no single row can fill two sections.
            DIV11.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000111.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001011.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001111.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001211.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001311.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001411.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            ' J001511 of 0 shows "0", not an empty string, because the final 0 placeholder always
            ' prints a digit.
            J001511.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001611.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001711.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001811.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001911.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 12 fills the controls ending in 12. A later row with section 12 replaces every
        ' value set here.
        If Rd.Item("tb1_DIV") = 12 Then
            ' A tb1_DIV that cannot be read as a number, such as the text "abc", makes the first
            ' section test throw, so no control on the page changes for that row.
            DIV12.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000112.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001012.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001112.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001212.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001312.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' J001412 of 1000000 shows as "1,000,000", and 1000000.4 shows the same after
            ' rounding.
            J001412.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001512.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001612.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001712.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001812.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001912.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 13 writes the controls ending in 13, with the same formats and null fallbacks as
        ' section 1.
        If Rd.Item("tb1_DIV") = 13 Then
            ' The 36 blocks differ only in the tested number and the control suffix. A change to
            ' one column's format, such as the J0017 pattern, has to be repeated in all 36 blocks
            ' to stay consistent.
            DIV13.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000113.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001013.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001113.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001213.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001313.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001413.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001513.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001613.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' J001713 of 0.25 shows as "0.2500". The 0 before the point keeps the leading zero for
            ' values below one.
            J001713.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001813.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001913.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 14 fills the controls ending in 14. J0011 is grouped here too, so 50000 shows as
        ' "50,000".
        If Rd.Item("tb1_DIV") = 14 Then
            DIV14.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            ' An empty string stored in J0001 and a null J0001 both show as empty here, so the
            ' screen cannot tell them apart.
            J000114.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001014.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001114.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001214.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001314.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001414.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001514.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            ' J001614 of -9876543.21 shows as "-9,876,543". The fraction is rounded off and the
            ' sign stays in front of the grouped digits.
            J001614.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001714.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001814.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001914.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 15 writes the controls ending in 15. Its row's tb2_ columns, if present, are
        ' ignored.
        If Rd.Item("tb1_DIV") = 15 Then
            ' Rows for sections 1 to 15 alone fill 15 × 12 = 180 section controls. Those of
            ' sections 16 to 36 keep their earlier text.
            DIV15.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000115.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001015.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001115.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001215.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001315.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001415.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001515.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001615.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' J001715 of 0.12346 shows as "0.1235", and a value with fewer decimals is padded, so
            ' 7.1 shows as "7.1000".
            J001715.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001815.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001915.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 16 fills the controls ending in 16. J0017 shows four decimals, so 0.5 appears as
        ' "0.5000".
        If Rd.Item("tb1_DIV") = 16 Then
            DIV16.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            ' A numeric J0001 of zero shows as "0", because only a null takes the empty-string
            ' branch.
            J000116.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001016.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001116.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001216.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001316.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001416.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            ' J001516 of 0.4 shows as "0", so a small positive value and a null look the same on
            ' screen.
            J001516.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001616.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001716.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001816.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001916.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 17 writes the controls ending in 17, for example J001017 for J0010, shown
        ' unformatted.
        If Rd.Item("tb1_DIV") = 17 Then
            ' Every section reads the same twelve columns, so each row type must carry tb1_DIV,
            ' J0001, J0010 and J0011 to J0019, or this block throws at the first absent one.
            DIV17.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000117.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001017.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001117.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001217.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001317.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001417.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            ' J001517 of 12345.678 shows as "12,346". The rounding of .678 carries into the units
            ' digit.
            J001517.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001617.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001717.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001817.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001917.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 18 fills the controls ending in 18. A null J0018 shows "0" while 0 itself also
        ' shows "0".
        If Rd.Item("tb1_DIV") = 18 Then
            ' DIV18 shows "18". The two-digit text for sections 10 to 36 equals the section number
            ' as written.
            DIV18.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000118.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001018.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001118.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001218.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001318.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' J001418 of 1000.5 shows as "1,001", and 1000.49 shows as "1,000".
            J001418.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001518.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001618.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001718.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001818.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001918.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 19 writes the controls ending in 19. Rows for sections may arrive in any order,
        ' since each block depends only on the row's own number.
        If Rd.Item("tb1_DIV") = 19 Then
            ' Each block depends only on the current row's own section number, with no state kept
            ' between calls apart from the controls themselves and gupdchk.
            DIV19.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000119.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001019.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001119.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001219.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001319.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001419.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            ' J001519 of 250 shows as "250". No separator is added below four digits.
            J001519.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001619.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001719.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001819.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001919.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 20 fills the controls ending in 20, such as J001520 for J0015.
        If Rd.Item("tb1_DIV") = 20 Then
            ' DIV20 and the eleven data controls change together only when tb1_DIV equals 20. A
            ' later failure in this block can still leave some of them unwritten.
            DIV20.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000120.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001020.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001120.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001220.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001320.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001420.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001520.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            ' J001620 of 4294967296 shows as "4,294,967,296". Any integral type the driver returns
            ' is grouped the same way.
            J001620.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001720.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001820.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001920.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 21 writes the controls ending in 21. Nothing here touches gupdchk or the session
        ' entry other than the final write.
        If Rd.Item("tb1_DIV") = 21 Then
            ' The session entry is rewritten after every row, so a load of 36 rows writes it 36
            ' times, and the last write is what remains.
            DIV21.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000121.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001021.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001121.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001221.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001321.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001421.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001521.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001621.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' J001721 of 999 shows as "999.0000". The ## placeholders before the point print no
            ' padding for shorter values, so 9 shows as "9.0000".
            J001721.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001821.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001921.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 22 fills the controls ending in 22, for example J001422 for J0014.
        If Rd.Item("tb1_DIV") = 22 Then
            ' DIV22 shows "22". The block runs once per matching row, and rows for other sections
            ' pass it after a single failed test.
            DIV22.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000122.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001022.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001122.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001222.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001322.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' J001422 of 55555.5 shows as "55,556".
            J001422.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001522.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001622.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001722.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001822.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001922.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 23 writes the controls ending in 23. Values with fractions lose them except in
        ' J0017.
        If Rd.Item("tb1_DIV") = 23 Then
            ' Section 23 has no special handling: its block is the same twelve assignments with
            ' suffix 23.
            DIV23.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000123.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001023.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001123.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001223.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001323.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' J001423 of -0.6 shows as "-1", since rounding away from zero applies to negatives
            ' too.
            J001423.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001523.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001623.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001723.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001823.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001923.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 24 fills the controls ending in 24. A duplicate row for 24 overwrites these
        ' without warning.
        If Rd.Item("tb1_DIV") = 24 Then
            ' DIV24 and the section's controls are replaced in full by a later row for 24. No
            ' merge of old and new values takes place.
            DIV24.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000124.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001024.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001124.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001224.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001324.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001424.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            ' J001524 of 2000000000 shows as "2,000,000,000", which fills three separator
            ' positions of the pattern.
            J001524.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001624.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001724.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001824.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001924.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 25 writes the controls ending in 25, for example J001325 for J0013.
        If Rd.Item("tb1_DIV") = 25 Then
            ' A row for section 25 does not read any tb2_ column, so a null or absent summary
            ' field is harmless on this row.
            DIV25.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000125.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001025.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001125.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001225.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001325.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001425.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001525.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001625.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' J001725 of 1.23456 shows as "1.2346", with the fifth decimal rounded into the
            ' fourth.
            J001725.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001825.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001925.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 26 fills the controls ending in 26, with the same null fallbacks as section 1.
        If Rd.Item("tb1_DIV") = 26 Then
            ' DIV26 shows "26". As in every block, the null fallbacks are "0" for the section and
            ' numeric columns and "" for J0001 and J0010.
            DIV26.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000126.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001026.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001126.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001226.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001326.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' J001426 of 3000.5 shows as "3,001".
            J001426.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001526.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001626.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001726.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001826.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001926.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 27 writes the controls ending in 27. J0016 is grouped, so 1000 shows as "1,000".
        If Rd.Item("tb1_DIV") = 27 Then
            ' The controls written here are DIV27, J000127, J001027 and J001127 to J001927, twelve
            ' in all.
            DIV27.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000127.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001027.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001127.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001227.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001327.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' J001427 of 12 shows as "12", and 12.4 shows the same after rounding.
            J001427.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001527.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001627.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001727.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001827.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001927.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 28 fills the controls ending in 28, for example J001228 for J0012.
        If Rd.Item("tb1_DIV") = 28 Then
            ' A duplicate row for section 28 costs another 24 lookups in this block and replaces
            ' every value set by the first.
            DIV28.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000128.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001028.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001128.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001228.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001328.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001428.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            ' J001528 of 65536 shows as "65,536".
            J001528.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001628.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001728.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001828.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001928.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 29 writes the controls ending in 29. Its tb2_ columns are not read.
        If Rd.Item("tb1_DIV") = 29 Then
            ' Section 29 leaves gupdchk untouched, so the session entry written after this row
            ' still carries the stamps from the last section 1 row.
            DIV29.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000129.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001029.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001129.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001229.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001329.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001429.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001529.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001629.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' J001729 of 42 shows as "42.0000", and 0.0001 shows as "0.0001".
            J001729.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001829.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001929.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 30 fills the controls ending in 30. J0017 of 100 shows as "100.0000".
        If Rd.Item("tb1_DIV") = 30 Then
            ' DIV30 shows "30". A later row for section 30 rewrites this text with the same value.
            DIV30.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000130.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001030.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001130.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001230.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001330.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' J001430 of 8888888.8 shows as "8,888,889".
            J001430.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001530.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001630.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001730.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001830.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001930.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 31 writes the controls ending in 31, for example J000131 for J0001.
        If Rd.Item("tb1_DIV") = 31 Then
            ' J000131 shows the raw J0001 value. A DateTime or other non-text value would appear
            ' through the runtime's default string conversion.
            DIV31.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000131.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001031.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001131.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001231.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001331.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' J001431 of 1500.5 shows as "1,501", and -1500.5 as "-1,501".
            J001431.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001531.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001631.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001731.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001831.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001931.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 32 fills the controls ending in 32, with the same formats as section 1.
        If Rd.Item("tb1_DIV") = 32 Then
            ' Sections 32 to 36 follow the same layout. Adding a section 37 would need a new block
            ' and twelve new controls, since 37 currently matches nothing.
            DIV32.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000132.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001032.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001132.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001232.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001332.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001432.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            ' J001532 of 10 shows as "10". Separators appear only from four digits up.
            J001532.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001632.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001732.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001832.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001932.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 33 writes the controls ending in 33. A later row with 33 replaces these values.
        If Rd.Item("tb1_DIV") = 33 Then
            ' DIV33 shows "33". The block neither advances the reader nor checks any other row.
            DIV33.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000133.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001033.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001133.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001233.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001333.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001433.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            ' J001533 of 123456789012 shows as "123,456,789,012".
            J001533.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001633.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001733.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001833.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001933.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 34 fills the controls ending in 34, for example J001834 for J0018.
        If Rd.Item("tb1_DIV") = 34 Then
            ' Section 34 fills twelve controls, the same as every section except 1, which fills
            ' 43.
            DIV34.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000134.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001034.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001134.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001234.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001334.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001434.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001534.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001634.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' J001734 of 0.99999 shows as "1.0000", because rounding at the fourth place carries
            ' into the units.
            J001734.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001834.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001934.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 35 writes the controls ending in 35, with null numeric columns shown as "0".
        If Rd.Item("tb1_DIV") = 35 Then
            ' DIV35 shows "35". A row with this section passes 34 failed tests before this one and
            ' one more after it.
            DIV35.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000135.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001035.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001135.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001235.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001335.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001435.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            ' J001535 of 2.5 shows as "3", and 3.5 shows as "4".
            J001535.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001635.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001735.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001835.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001935.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' Section 36 is the highest number handled. Any larger value falls through every block and
        ' changes nothing on screen.
        If Rd.Item("tb1_DIV") = 36 Then
            ' DIV36 shows "36". Across all sections the page holds 36 × 12 = 432 section controls
            ' besides the 31 summary controls.
            DIV36.Text = IIf(Not IsDBNull(Rd.Item("tb1_DIV")), String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")
            J000136.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), Rd.Item("tb1_J0001"), "")
            J001036.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0010")), Rd.Item("tb1_J0010"), "")
            J001136.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001236.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001336.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001436.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001536.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001636.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' J001736 of 123.45678 shows as "123.4568". This is the last section line, after which
            ' only the session write and the return remain.
            J001736.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0017")), String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001836.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001936.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If

        ' This runs on every call, whatever the section, so the session entry is rewritten once
        ' per row. When no section 1 row has been read, it receives whatever gupdchk already held.
        Session("UpdChk") = gupdchk  '更新チェック用

        ' The result is always True. A bad row shows up only as an exception from one of the reads
        ' or conversions above, never as a False return.
        Return True
    End Function

End Class
