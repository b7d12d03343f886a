' Shows up to 36 division rows from an ODBC query, plus one shared block of extra figures, on a
' web page. The caller positions an OdbcDataReader on a row and passes it to Gamen_Set once per
' row. Gamen_Set uses the row's tb1_DIV value to choose the controls whose names end in that
' two-digit number. It then writes each column as a padded label, plain text, a grouped whole
' number or a fixed-decimal figure. The division 1 row also fills the unsuffixed tb2_ controls and
' records two change-check values in the page's gupdchk array. After every row that array is
' stored in session state under UpdChk, where it stays for later requests in the same session.
Imports System.Data.Odbc
Imports System.Net.Mail   'メール用に追加
Partial Public Class J070221F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills the display row whose two-digit suffix matches the division number in the current
    ''' reader row, formatting amounts for display. The reader must already be positioned on a row
    ''' and must expose every tb1_ column used below. Whenever a DIV 1 row can arrive, it must also
    ''' expose the tb2_ columns and both UPDCHK columns, which are read only for that row. One call
    ''' handles one row, so the caller invokes it once per row read. A repeated division number
    ''' overwrites the fields written for the earlier row with the same number. A division outside 1
    ''' to 36 matches no block and leaves every display field untouched, but the session entry is
    ''' still written.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' These are 36 separate If tests rather than ElseIf or Select Case, so every test runs for
        ' every row, and each one reads tb1_DIV from the reader again. At most one test can match,
        ' because the compared values all differ. The comparison goes through Object, so the
        ' column value is converted at run time to compare with the integer literal. Each block
        ' writes controls named with the same two-digit suffix as its division. Adding a division
        ' therefore means adding both the controls on the page and a matching block here.
        If Rd("tb1_DIV") = 1 Then
            ' Pads the division number to two digits for display, so 1 shows as "01", 9 as "09"
            ' and 12 as "12".
            DIV01.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            ' Copied as text without numeric formatting. A null becomes an empty string rather
            ' than "0", so a missing text value shows blank while a missing amount shows zero. IIf
            ' returns Object, so the value is converted to a string when it is assigned to Text.
            J000101.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            ' Like J0001, this has a blank fallback and no numeric pattern, so the column's own
            ' string form is what reaches the screen.
            J001001.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' IIf is an ordinary function, not a short-circuit operator, so both the String.Format
            ' call and the "0" fallback are evaluated before the IsDBNull test picks one. The
            ' format call therefore runs on the column value even when it is DBNull, and the test
            ' only decides which result is kept. The custom pattern "###,###,###,##0" groups
            ' thousands with the current thread culture's separator and shows no decimals. For
            ' example, 1234567 becomes "1,234,567" and 0 becomes "0", because the final 0
            ' placeholder forces one digit. A fraction is rounded to a whole number, so 1234.4
            ' shows as "1,234", and -5000 keeps its sign as "-5,000". Values with more digits than
            ' the pattern still print in full, with grouping continued to the left.
            J001101.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            ' Uses the same grouped pattern as J0011. If the column arrives as text rather than as
            ' a number, the pattern has no effect, because a String argument ignores the format
            ' string. The stored text is then shown as it stands, so "1234567" stays ungrouped.
            J001201.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            ' Rounds to the nearest whole number instead of cutting off the fraction. So 999.6
            ' becomes "1,000" and gains a separator that the stored integer part 999 would not
            ' show.
            J001301.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            ' Under a culture whose group separator is a period, such as de-DE, the value 1234567
            ' shows as "1.234.567". The screen text therefore depends on the server thread's
            ' culture and not only on the stored number.
            J001401.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            ' A stored zero and a null both show "0" in this grouped column, so the two cannot be
            ' told apart on screen. This differs from J0017, where a zero shows four decimals.
            J001501.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            ' Values below one thousand get no separator: 999 shows "999", while 1000 shows
            ' "1,000".
            J001601.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' Four fixed decimals with at least one integer digit and no thousands grouping. For
            ' example, 12.5 becomes "12.5000", 3 becomes "3.0000", 0.25 becomes "0.2500" and
            ' 12345.6 becomes "12345.6000". A null shows as "0", not "0.0000", so a missing value
            ' and a stored zero look different in this column. This pattern is repeated in all 36
            ' blocks.
            J001701.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            ' After the four-decimal J0017 field, J0018 and J0019 return to the grouped
            ' whole-number pattern, e.g. 5000000 becomes "5,000,000".
            J001801.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' Closes the tb1_ fields for this row. The block writes twelve controls in all: the
            ' division label, the two text fields J0001 and J0010, and the nine formatted amounts
            ' J0011 to J0019.
            J001901.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
            ' The tb2_ fields fill one shared set of controls with no division suffix. They are
            ' written only while the DIV 1 row is handled, and rows for other divisions never
            ' change them. The format gives eight fixed decimals: 0.125 becomes "0.12500000" and 2
            ' becomes "2.00000000". A null shows as "0", not as eight zeros.
            J0151.Text = IIf(Not IsDBNull(Rd("tb2_J0151")), String.Format("{0:0.00000000}", Rd("tb2_J0151")), "0")
            ' Same grouped whole-number pattern as the tb1_ amounts, e.g. 98765 becomes "98,765".
            ' Each of the four tb2_ groups (15xx, 25xx, 35xx, 45xx) reads the suffixes 01 to 06,
            ' 08 and 09. Each group fills controls of the same name, so a column added to a group
            ' needs both a control and a line here.
            J1501.Text = IIf(Not IsDBNull(Rd("tb2_J1501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1501")), "0")
            ' Follows the same null and rounding rules as J1501. A null gives "0", and a value
            ' such as 4200.8 is rounded to "4,201".
            J1502.Text = IIf(Not IsDBNull(Rd("tb2_J1502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1502")), "0")
            J1503.Text = IIf(Not IsDBNull(Rd("tb2_J1503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1503")), "0")
            J1504.Text = IIf(Not IsDBNull(Rd("tb2_J1504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1504")), "0")
            J1505.Text = IIf(Not IsDBNull(Rd("tb2_J1505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1505")), "0")
            ' Ends the run from 1501 to 1506. The next line skips to J1508, so this method fills
            ' no J1507 control, and no tb2_ group here reads a 07 column.
            J1506.Text = IIf(Not IsDBNull(Rd("tb2_J1506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1506")), "0")
            J1508.Text = IIf(Not IsDBNull(Rd("tb2_J1508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1508")), "0")
            J1509.Text = IIf(Not IsDBNull(Rd("tb2_J1509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1509")), "0")
            ' The 25xx group starts here. It matches the 15xx group field for field, reading 01 to
            ' 06, 08 and 09 into controls named like the columns without the tb2_ prefix.
            J2501.Text = IIf(Not IsDBNull(Rd("tb2_J2501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2501")), "0")
            J2502.Text = IIf(Not IsDBNull(Rd("tb2_J2502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2502")), "0")
            J2503.Text = IIf(Not IsDBNull(Rd("tb2_J2503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2503")), "0")
            J2504.Text = IIf(Not IsDBNull(Rd("tb2_J2504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2504")), "0")
            J2505.Text = IIf(Not IsDBNull(Rd("tb2_J2505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2505")), "0")
            J2506.Text = IIf(Not IsDBNull(Rd("tb2_J2506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2506")), "0")
            J2508.Text = IIf(Not IsDBNull(Rd("tb2_J2508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2508")), "0")
            J2509.Text = IIf(Not IsDBNull(Rd("tb2_J2509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2509")), "0")
            ' The 35xx group reads only 01 to 05, 08 and 09. There is no line for J3506, so unlike
            ' the 15xx and 25xx groups it fills seven controls rather than eight.
            J3501.Text = IIf(Not IsDBNull(Rd("tb2_J3501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3501")), "0")
            J3502.Text = IIf(Not IsDBNull(Rd("tb2_J3502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3502")), "0")
            J3503.Text = IIf(Not IsDBNull(Rd("tb2_J3503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3503")), "0")
            J3504.Text = IIf(Not IsDBNull(Rd("tb2_J3504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3504")), "0")
            J3505.Text = IIf(Not IsDBNull(Rd("tb2_J3505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3505")), "0")
            J3508.Text = IIf(Not IsDBNull(Rd("tb2_J3508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3508")), "0")
            J3509.Text = IIf(Not IsDBNull(Rd("tb2_J3509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3509")), "0")
            ' The 45xx group has the same shape as 35xx: 01 to 05, 08 and 09, with no 4506 line.
            ' Across the four groups that makes 30 grouped tb2_ amounts, plus J0151 with its eight
            ' decimals.
            J4501.Text = IIf(Not IsDBNull(Rd("tb2_J4501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4501")), "0")
            J4502.Text = IIf(Not IsDBNull(Rd("tb2_J4502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4502")), "0")
            J4503.Text = IIf(Not IsDBNull(Rd("tb2_J4503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4503")), "0")
            J4504.Text = IIf(Not IsDBNull(Rd("tb2_J4504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4504")), "0")
            J4505.Text = IIf(Not IsDBNull(Rd("tb2_J4505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4505")), "0")
            J4508.Text = IIf(Not IsDBNull(Rd("tb2_J4508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4508")), "0")
            ' The last tb2_ display read. Every tb2_ read comes before the check values below, so
            ' a tb2_ column missing from the reader makes a read fail here. The method then leaves
            ' before gupdchk or the session entry is written.
            J4509.Text = IIf(Not IsDBNull(Rd("tb2_J4509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4509")), "0")

            ' The change-check values are captured only while the DIV 1 row is handled. Both the
            ' tb1_ and tb2_ check values come from that single reader row, so a later update
            ' compares against what the DIV 1 read returned, not against any other division's row.
            ' Slot 0 is set to an empty string here and slots 1 and 2 take the two check values,
            ' so gupdchk needs at least three elements.
            gupdchk(0) = ""
            ' Read without an IsDBNull test, unlike every display field in this method, so
            ' whatever the column holds is assigned as it stands.
            gupdchk(1) = Rd("tb1_UPDCHK")
            ' Comes from the tb2_ columns of the same reader row. The DIV 1 block is the only
            ' place in this method that reads any tb2_ column.
            gupdchk(2) = Rd("tb2_UPDCHK")

        End If
        ' Divisions 2 to 36 fill only their own row of tb1_ fields, and the tb2_ fields and the
        ' change-check values come solely from division 1. Every block uses the same field order
        ' and the same formats as the division 1 block. A format change made in one block must be
        ' repeated in all 36 to keep the columns consistent on screen.
        If Rd("tb1_DIV") = 2 Then
            ' Shows "02" for this block, because the padding pattern is the same as in every other
            ' block.
            DIV02.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            ' A numeric column value assigned here goes through the default conversion to String,
            ' without the grouped pattern. For example, 1234567 appears as "1234567", not
            ' "1,234,567".
            J000102.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            ' Like J000102, a null gives a blank control, not "0". Any text the column holds is
            ' shown exactly, including leading or trailing spaces.
            J001002.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' J0011 from the division 2 row goes to J001102, while the same column from the
            ' division 1 row went to J001101. The receiving control depends only on tb1_DIV, so
            ' the order in which rows arrive does not change where a value lands.
            J001102.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001202.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001302.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001402.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001502.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001602.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' The four-decimal pattern rounds at the fifth decimal: 1.23456 becomes "1.2346" and
            ' 0.00004 becomes "0.0000". That text still differs from the plain "0" that a null
            ' produces.
            J001702.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001802.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' The division 2 block ends here, and nothing in it writes gupdchk.
            J001902.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If
        ' Division 3 block. With a numeric column the test compares by value, so a fractional
        ' division such as 3.5 equals neither 3 nor 4, and no block runs for that row.
        If Rd("tb1_DIV") = 3 Then
            ' The block is entered only after tb1_DIV equalled 3, so the column cannot be DBNull
            ' here. The IsDBNull test therefore always keeps the formatted "03", and the "0"
            ' fallback is never used in this line.
            DIV03.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000103.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001003.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001103.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001203.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001303.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001403.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001503.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001603.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A division 3 row with a J0017 of 7.125 shows "7.1250" in J001703.
            J001703.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001803.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001903.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If

        ' A row with tb1_DIV 4 fails the three tests for 1 to 3 and enters this block. It still
        ' runs the 32 tests for 5 to 36, each reading the column again, before reaching the
        ' session write.
        If Rd("tb1_DIV") = 4 Then
            DIV04.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000104.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001004.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001104.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001204.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001304.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001404.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001504.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001604.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A null J0017 in the division 4 row shows "0" in J001704. The J0017 controls of every
            ' other division keep what their own rows wrote.
            J001704.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001804.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001904.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If
        ' Division 5 block. Its controls end in 05, so a J0011 of 250000 in this row shows as
        ' "250,000" in J001105 and in no other control.
        If Rd("tb1_DIV") = 5 Then
            DIV05.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000105.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001005.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001105.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001205.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001305.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001405.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001505.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001605.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001705.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001805.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001905.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If
        ' Division 6 block. If two rows both carry division 6, with J0011 of 100 and then 200,
        ' J001106 ends as "200", because the later row writes the same control.
        If Rd("tb1_DIV") = 6 Then
            DIV06.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000106.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001006.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001106.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001206.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001306.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001406.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001506.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001606.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001706.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001806.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001906.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If

        ' Division 7 block. As in every block from 2 on, nothing here touches gupdchk. A division
        ' 7 row changes the session entry only by writing the unchanged array again.
        If Rd("tb1_DIV") = 7 Then
            DIV07.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000107.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001007.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001107.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001207.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001307.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001407.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001507.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001607.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001707.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001807.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001907.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 8 block. A row with a J0017 of 0.5 and a J0018 of 1500 shows "0.5000" in
        ' J001708 and "1,500" in J001808.
        If Rd("tb1_DIV") = 8 Then
            DIV08.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000108.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001008.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001108.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001208.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001308.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001408.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001508.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001608.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001708.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001808.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001908.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 9 block. A J0019 of 12345678901 shows "12,345,678,901" in J001909, because the
        ' pattern groups every three digits from the right.
        If Rd("tb1_DIV") = 9 Then
            DIV09.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000109.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001009.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001109.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001209.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001309.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001409.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001509.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001609.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001709.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001809.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001909.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' The first two-digit division. The "00" pattern leaves 10 to 36 unchanged, so only
        ' divisions 1 to 9 gain a leading zero.
        If Rd("tb1_DIV") = 10 Then
            ' Division 10 block. A row with a null J0001 and a J0010 of "X" leaves J000110 blank
            ' and shows "X" in J001010.
            DIV10.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000110.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001010.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001110.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001210.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001310.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001410.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001510.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001610.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001710.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001810.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001910.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 11 block. A division 11 row changes only these twelve controls. The unsuffixed
        ' tb2_ controls keep what the division 1 row wrote, whatever order the rows arrive in.
        If Rd("tb1_DIV") = 11 Then
            DIV11.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000111.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001011.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001111.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001211.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001311.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001411.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001511.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001611.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001711.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001811.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001911.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 12 block. A J0013 of 1234.7 is rounded up and shows "1,235" in J001312.
        If Rd("tb1_DIV") = 12 Then
            DIV12.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000112.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001012.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001112.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001212.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001312.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001412.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001512.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001612.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001712.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001812.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001912.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 13 block. A J0017 of 100 shows "100.0000" in J001713. Values of 1000 or more
        ' print every integer digit with no separators, as in "1000.0000".
        If Rd("tb1_DIV") = 13 Then
            DIV13.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000113.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001013.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001113.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001213.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001313.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001413.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001513.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001613.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001713.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001813.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001913.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 14 block. When J0015 is 0 in this row, J001514 shows "0", the same text a null
        ' would give.
        If Rd("tb1_DIV") = 14 Then
            DIV14.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000114.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001014.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001114.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001214.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001314.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001414.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001514.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001614.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001714.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001814.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001914.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 15 block. Under a culture that uses a comma as its decimal separator, a J0017
        ' of 2.5 shows "2,5000" in J001715, because the period in the pattern stands for the
        ' culture's decimal separator.
        If Rd("tb1_DIV") = 15 Then
            DIV15.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000115.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001015.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001115.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001215.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001315.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001415.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001515.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001615.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001715.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001815.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001915.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 16 block. A J0018 of 3000000 shows "3,000,000" in J001816, and a J0019 of 45
        ' shows "45" in J001916.
        If Rd("tb1_DIV") = 16 Then
            DIV16.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000116.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001016.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001116.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001216.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001316.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001416.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001516.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001616.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001716.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001816.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001916.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 17 block. IIf evaluates all its arguments, so each tb1_ column named here is
        ' read even when it is null. Every one of these columns must therefore be present in the
        ' reader, or the read fails.
        If Rd("tb1_DIV") = 17 Then
            DIV17.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000117.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001017.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001117.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001217.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001317.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001417.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001517.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001617.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001717.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001817.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001917.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 18 block. A J0014 of 0.3 rounds to "0" in J001418, so a small nonzero amount
        ' looks the same as zero or null.
        If Rd("tb1_DIV") = 18 Then
            DIV18.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000118.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001018.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001118.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001218.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001318.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001418.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001518.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001618.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001718.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001818.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001918.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 19 block. With a J0011 of 1000000 and a J0012 of 999, J001119 shows "1,000,000"
        ' and J001219 shows "999".
        If Rd("tb1_DIV") = 19 Then
            DIV19.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000119.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001019.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001119.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001219.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001319.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001419.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001519.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001619.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001719.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001819.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001919.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 20 block. A division 20 row reaches it only after 19 failed comparisons, each
        ' reading tb1_DIV again, and 16 more comparisons follow it.
        If Rd("tb1_DIV") = 20 Then
            DIV20.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000120.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001020.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001120.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001220.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001320.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001420.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001520.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001620.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001720.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001820.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001920.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If
        ' Division 21 block. A text J0001 of "abc" and a null J0010 give "abc" in J000121 and a
        ' blank J001021, while a null J0011 gives "0" in J001121.
        If Rd("tb1_DIV") = 21 Then
            DIV21.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000121.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001021.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001121.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001221.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001321.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001421.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001521.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001621.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001721.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001821.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001921.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 22 block. A J0016 of 75000.49 rounds down and shows "75,000" in J001622.
        If Rd("tb1_DIV") = 22 Then
            DIV22.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000122.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001022.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001122.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001222.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001322.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001422.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001522.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001622.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001722.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001822.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001922.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 23 block. A J0017 of 0.1 shows "0.1000" in J001723, because the single 0 before
        ' the decimal point forces a leading zero.
        If Rd("tb1_DIV") = 23 Then
            DIV23.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000123.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001023.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001123.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001223.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001323.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001423.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001523.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001623.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001723.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001823.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001923.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 24 block. A division 24 row leaves the controls of divisions 1 to 23 and 25 to
        ' 36 as they were, so a page can show some rows filled and others untouched.
        If Rd("tb1_DIV") = 24 Then
            DIV24.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000124.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001024.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001124.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001224.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001324.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001424.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001524.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001624.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001724.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001824.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001924.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 25 block. A J0018 of 1000 and a J0019 of 10000 show "1,000" and "10,000" in
        ' J001825 and J001925.
        If Rd("tb1_DIV") = 25 Then
            DIV25.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000125.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001025.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001125.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001225.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001325.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001425.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001525.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001625.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001725.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001825.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001925.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 26 block. A J0011 of -250 shows "-250" in J001126, with no separator, because
        ' the value has fewer than four digits.
        If Rd("tb1_DIV") = 26 Then
            DIV26.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000126.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001026.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001126.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001226.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001326.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001426.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001526.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001626.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001726.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001826.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001926.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 27 block. A J0017 of 12.34567 rounds at the fifth decimal and shows "12.3457"
        ' in J001727.
        If Rd("tb1_DIV") = 27 Then
            DIV27.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000127.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001027.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001127.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001227.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001327.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001427.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001527.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001627.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001727.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001827.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001927.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If
        ' Division 28 block. A null J0012 shows "0" in J001228, and a J0013 of 42 shows "42" in
        ' J001328, so both look like whole numbers on screen.
        If Rd("tb1_DIV") = 28 Then
            DIV28.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000128.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001028.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001128.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001228.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001328.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001428.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001528.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001628.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001728.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001828.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001928.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If
        ' Division 29 block. A J0014 of 9999999.6 rounds up to "10,000,000" in J001429, adding a
        ' digit and a separator.
        If Rd("tb1_DIV") = 29 Then
            DIV29.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000129.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001029.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001129.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001229.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001329.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001429.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001529.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001629.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001729.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001829.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001929.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 30 block. With a numeric column a tb1_DIV of 30.0 compares equal to 30, so this
        ' block runs and DIV30 shows "30".
        If Rd("tb1_DIV") = 30 Then
            DIV30.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000130.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001030.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001130.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001230.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001330.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001430.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001530.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001630.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001730.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001830.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001930.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 31 block. A J0015 of 500 and a J0016 of 5000 show "500" and "5,000" in J001531
        ' and J001631.
        If Rd("tb1_DIV") = 31 Then
            DIV31.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000131.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001031.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001131.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001231.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001331.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001431.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001531.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001631.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001731.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001831.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001931.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 32 block. A J0001 holding an empty string and one holding null both leave
        ' J000132 blank, so the two cases look alike on screen.
        If Rd("tb1_DIV") = 32 Then
            DIV32.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000132.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001032.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001132.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001232.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001332.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001432.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001532.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001632.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001732.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001832.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001932.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 33 block. A J0017 of 3 shows "3.0000" in J001733, while a null shows "0", so
        ' the two differ in length as well as value.
        If Rd("tb1_DIV") = 33 Then
            DIV33.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000133.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001033.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001133.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001233.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001333.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001433.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001533.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001633.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001733.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001833.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001933.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If
        ' Division 34 block. A J0018 of 123456789012 fills all twelve digit places and shows
        ' "123,456,789,012" in J001834.
        If Rd("tb1_DIV") = 34 Then
            DIV34.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000134.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001034.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001134.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001234.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001334.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001434.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001534.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001634.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001734.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001834.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001934.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Division 35 block. A J0019 of 0.49 rounds down and shows "0" in J001935.
        If Rd("tb1_DIV") = 35 Then
            DIV35.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000135.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001035.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001135.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001235.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001335.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001435.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001535.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001635.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001735.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001835.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001935.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' The highest division that has display controls. A tb1_DIV of 0, a negative value, or 37
        ' and above falls through all 36 tests and appears in no row.
        If Rd("tb1_DIV") = 36 Then
            ' The label shows "36", which the padding leaves unchanged because it already has two
            ' digits.
            DIV36.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000136.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001036.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001136.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001236.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001336.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001436.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001536.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001636.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001736.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001836.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' The last display write for any division. After it the method writes the session
            ' entry, whether or not any block matched this row.
            J001936.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If

        ' This runs on every call, not only for the DIV 1 row, so the session entry is written
        ' again for each row read, with whatever gupdchk holds at that moment. If no DIV 1 row is
        ' read during a pass, the entry is written with the values gupdchk already held before
        ' that pass.
        Session("UpdChk") = gupdchk

        ' Always returns True, because no path in this method returns False. The result does not
        ' tell the caller whether any division block matched, or whether the row was shown at all.
        Return True

    End Function

End Class
