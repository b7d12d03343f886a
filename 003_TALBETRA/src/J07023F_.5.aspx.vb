' Fills a web page's division grid and summary totals from rows of an ODBC query. Each row carries
' tb1 columns for one division and tb2 columns for the totals, and Gamen_Set handles the reader's
' current row on each call. Each value becomes text through one of a few fixed patterns: raw text
' for J0001 and J0010, grouped whole numbers for amounts, four decimals for J0017 and eight for
' J0151, each with its own fallback for NULL. The page-level gupdchk array and the session entry
' UpdChk are the shared state: the DIV 1 row writes the tb1 and tb2 row versions into slots 1 and
' 2, and every call then puts gupdchk into the session. Because the DIV 1 row indexes gupdchk from
' 0 to 2, it must already have at least three slots before that row is passed in, and the reader
' must be positioned on a row, since every lookup reads its current values.
Imports System.Data.Odbc

Partial Public Class J07023F画
    Inherits System.Web.UI.Page

    '*******************************************************
    '　機能：画面展開
    '　引数：Rd
    '　戻値：True
    '*******************************************************
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean

        ' Each call handles one reader row. tb1_DIV picks which of the 36 numbered control sets
        ' the row fills: DIV n writes to the controls ending in the two-digit n, so DIV 5 fills
        ' DIV05, J000105, J001005 to J001905 and 割合区分05. The tests are separate Ifs, so all 36 are
        ' checked for every row, but at most one can match. A row whose DIV is outside 1 to 36
        ' fills nothing and only reaches the session store at the end. Only the DIV 1 row also
        ' fills the tb2 summary fields and the update-check values.
        If Rd("tb1_DIV") = 1 Then
            ' Inside this branch tb1_DIV equals 1, so the guard always passes and the "00" pattern
            ' pads it to "01". The same holds for every DIV label below: 7 shows "07", 36 shows
            ' "36".
            DIV01.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            割合区分01.Text = cm.割合区分表示(Rd("tb1_J0001"))
            ' J0010 is shown as stored, with no number format. A NULL gives an empty box, unlike
            ' the amount fields, which fall back to "0".
            J001001.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' The ###,###,###,##0 pattern groups thousands and keeps at least one digit: 1234567
            ' shows "1,234,567", 0 shows "0", -5000 shows "-5,000". Any fraction is rounded off,
            ' so 1234.6 shows "1,235". The group mark comes from the current culture, not from the
            ' literal comma. IIf evaluates both arms, but String.Format on a DBNull gives an empty
            ' string rather than failing, so the guard only decides what is shown.
            J001101.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            ' J0012 uses the same grouped pattern as J0011, so a stored 987654.32 is rounded to a
            ' whole number and shows "987,654".
            J001201.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            ' Digits beyond the placeholders in the pattern are still printed, so a J0013 of
            ' 4500000000 shows "4,500,000,000" rather than being cut short.
            J001301.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            ' J0001 is shown as stored here. The same raw value also feeds 割合区分表示 for the label
            ' set at the top of this block, and there a NULL is passed on as DBNull instead of
            ' being replaced by "".
            J000101.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            ' The grouping only takes effect when the driver returns J0014 as a number.
            ' String.Format prints a text value unchanged, so a text column would appear as
            ' stored, without group marks.
            J001401.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            ' Midpoints round away from zero in these custom patterns, so a J0015 of 2.5 shows "3"
            ' and -2.5 shows "-3".
            J001501.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            ' Each line looks up its column by name twice, once for the NULL test and once for the
            ' value. Both read the current row, so the test and the shown value always belong
            ' together.
            J001601.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' J0017 keeps exactly four decimals and no grouping: 3.14159 shows "3.1416", 12.5
            ' shows "12.5000", 1234.5 shows "1234.5000". A NULL shows plain "0", not "0.0000", so
            ' a NULL and a stored zero look different on screen.
            J001701.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            ' A J0018 of 1000.49 rounds down and shows "1,000", while 1000.5 rounds up to "1,001".
            J001801.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' Looking up a column name the reader does not return, for example after tb1_J0019 is
            ' renamed in the query, raises an exception here. The method then stops before the tb2
            ' fields and gupdchk are set.
            J001901.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            ' From here on the tb2 columns fill the summary fields. This happens only for the DIV
            ' 1 row, so tb2 values on any other row are never read. J0151 keeps eight decimals:
            ' 0.0125 shows "0.01250000", and any digit past the eighth is rounded away. A NULL
            ' shows plain "0".
            J0151.Text = IIf(Not IsDBNull(Rd("tb2_J0151")), String.Format("{0:0.00000000}", Rd("tb2_J0151")), "0")
            ' The J15xx, J25xx, J35xx and J45xx totals use the same grouped integer pattern as the
            ' division amounts: 250000 shows "250,000", and a NULL shows "0".
            J1501.Text = IIf(Not IsDBNull(Rd("tb2_J1501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1501")), "0")
            ' J1502 reads tb2_J1502 from this same DIV 1 row. A stored 75000.4 shows "75,000",
            ' because the pattern keeps no decimal places.
            J1502.Text = IIf(Not IsDBNull(Rd("tb2_J1502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1502")), "0")
            ' When no row with DIV 1 is read, none of these tb2 lines run, and J1501 to J4509 keep
            ' whatever text they held before Gamen_Set was called.
            J1503.Text = IIf(Not IsDBNull(Rd("tb2_J1503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1503")), "0")
            ' A negative total such as -98765 shows "-98,765". The sign is placed before the
            ' digits and the grouping applies to the digits only.
            J1504.Text = IIf(Not IsDBNull(Rd("tb2_J1504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1504")), "0")
            ' With no decimal places in the pattern, 0.5 rounds up to "1" and 0.49 rounds down to
            ' "0". A small nonzero total can therefore show the same text as a NULL one.
            J1505.Text = IIf(Not IsDBNull(Rd("tb2_J1505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1505")), "0")
            ' J1506 is the last control before the gap in this group. A stored 3600 shows "3,600".
            J1506.Text = IIf(Not IsDBNull(Rd("tb2_J1506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1506")), "0")
            ' No J1507 control is filled here. The J15 group runs from 01 to 06 and then jumps to
            ' 08 and 09, so this method never reads a tb2_J1507 column.
            J1508.Text = IIf(Not IsDBNull(Rd("tb2_J1508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1508")), "0")
            ' J1509 ends the J15 group. A stored 100000000 shows "100,000,000", in three full
            ' groups.
            J1509.Text = IIf(Not IsDBNull(Rd("tb2_J1509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1509")), "0")
            ' The J25 group starts here and has the same eight members as the J15 group: 01 to 06,
            ' then 08 and 09.
            J2501.Text = IIf(Not IsDBNull(Rd("tb2_J2501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2501")), "0")
            ' A J2502 of 2000.75 rounds up and shows "2,001".
            J2502.Text = IIf(Not IsDBNull(Rd("tb2_J2502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2502")), "0")
            ' Each summary line stands alone, so a NULL in tb2_J2503 yields "0" here without
            ' affecting any neighbouring total.
            J2503.Text = IIf(Not IsDBNull(Rd("tb2_J2503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2503")), "0")
            ' A stored 65432109 shows "65,432,109".
            J2504.Text = IIf(Not IsDBNull(Rd("tb2_J2504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2504")), "0")
            ' J2505 follows the same grouped whole-number rule, so 1999999.6 rounds up to
            ' "2,000,000" and gains a digit group.
            J2505.Text = IIf(Not IsDBNull(Rd("tb2_J2505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2505")), "0")
            ' J2506 exists in the J25 group, unlike the J35 and J45 groups below, which go
            ' straight from 05 to 08.
            J2506.Text = IIf(Not IsDBNull(Rd("tb2_J2506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2506")), "0")
            ' As in the J15 group there is no 07 control, so J2508 comes directly after J2506.
            J2508.Text = IIf(Not IsDBNull(Rd("tb2_J2508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2508")), "0")
            ' A negative J2509 of -1000 shows "-1,000".
            J2509.Text = IIf(Not IsDBNull(Rd("tb2_J2509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2509")), "0")
            ' The J35 group begins. A total under a thousand, such as 880, shows "880" with no
            ' group mark.
            J3501.Text = IIf(Not IsDBNull(Rd("tb2_J3501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3501")), "0")
            ' J3502 reads tb2_J3502, and a stored 4321.2 shows "4,321".
            J3502.Text = IIf(Not IsDBNull(Rd("tb2_J3502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3502")), "0")
            ' A J3503 of 10000 shows "10,000". The mark falls before the last three digits,
            ' whatever the length.
            J3503.Text = IIf(Not IsDBNull(Rd("tb2_J3503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3503")), "0")
            J3504.Text = IIf(Not IsDBNull(Rd("tb2_J3504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3504")), "0")
            ' J3505 is the last of the consecutive members in this group. The next control filled
            ' is J3508.
            J3505.Text = IIf(Not IsDBNull(Rd("tb2_J3505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3505")), "0")
            ' J3508 follows J3505 directly. This group has seven members and reads neither
            ' tb2_J3506 nor tb2_J3507.
            J3508.Text = IIf(Not IsDBNull(Rd("tb2_J3508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3508")), "0")
            ' J3509 ends the J35 group. A stored 250000.5 rounds up and shows "250,001".
            J3509.Text = IIf(Not IsDBNull(Rd("tb2_J3509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3509")), "0")
            ' The J45 group mirrors the J35 group, with seven members: 01 to 05, then 08 and 09.
            J4501.Text = IIf(Not IsDBNull(Rd("tb2_J4501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4501")), "0")
            J4502.Text = IIf(Not IsDBNull(Rd("tb2_J4502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4502")), "0")
            ' A J4503 of 3000000 shows "3,000,000".
            J4503.Text = IIf(Not IsDBNull(Rd("tb2_J4503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4503")), "0")
            J4504.Text = IIf(Not IsDBNull(Rd("tb2_J4504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4504")), "0")
            ' J4505 is followed by J4508, so no tb2_J4506 or tb2_J4507 value is shown.
            J4505.Text = IIf(Not IsDBNull(Rd("tb2_J4505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4505")), "0")
            J4508.Text = IIf(Not IsDBNull(Rd("tb2_J4508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4508")), "0")
            ' J4509 is the last summary field. Together with J0151 that makes 31 tb2 values, all
            ' taken from the DIV 1 row.
            J4509.Text = IIf(Not IsDBNull(Rd("tb2_J4509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4509")), "0")

            ' Slot 0 is cleared, and slots 1 and 2 take the tb1 and tb2 row versions. Whatever
            ' reads Session("UpdChk") later finds tb1 at index 1 and tb2 at index 2, so this
            ' layout must be kept.
            gupdchk(0) = ""
            ' The row versions are kept from the moment the page is shown. A later update can then
            ' compare them with the stored rows and tell whether another change came in between.
            ' They are stored as read, without the display formatting used above.
            gupdchk(1) = Rd("tb1_UPDCHK")
            ' tb2_UPDCHK comes from the same DIV 1 row as the summary totals, so it belongs to the
            ' tb2 values shown above.
            gupdchk(2) = Rd("tb2_UPDCHK")
        End If


        ' Rows for DIV 2 to 36 fill only their own division fields. They never touch the tb2
        ' totals or gupdchk, which keep whatever the DIV 1 row set. Here the label is set after
        ' the amounts, while the DIV 1 block sets it first. Nothing in between reads it, so the
        ' order has no effect.
        If Rd("tb1_DIV") = 2 Then
            ' Always "02" here, for the same reason as DIV01.
            DIV02.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            ' No format is applied, so a numeric J0010 is turned into text by the default
            ' conversion. Under a culture with a period decimal mark, 1234.5 would appear as
            ' "1234.5", with no group mark.
            J001002.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' On the DIV 2 row, a J0011 of 15000 shows "15,000" in J001102, and the DIV 1 controls
            ' keep the text they already had.
            J001102.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001202.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001302.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            ' J000102 shows tb1_J0001 untouched. 割合区分02, set at the end of this block, gets
            ' whatever cm.割合区分表示 returns for the same value.
            J000102.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001402.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001502.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            ' A J0016 of 300.5 on the DIV 2 row rounds up and shows "301".
            J001602.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' J0017 is the only four-decimal field in each division block, and the same
            ' NULL-versus-zero difference as in DIV 1 applies.
            J001702.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            ' A negative J0018 of -45000.4 shows "-45,000".
            J001802.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' This block writes thirteen controls, all ending in 02, and nothing outside them, so
            ' a DIV 2 row cannot change another division's figures.
            J001902.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分02.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 3 fills the controls ending 03. For example, a row with J0011 of 48000 shows
        ' "48,000" in J001103.
        If Rd("tb1_DIV") = 3 Then
            DIV03.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            ' J001003 gets J0010 with no padding or trimming. Any spaces the value carries stay in
            ' the text.
            J001003.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001103.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001203.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001303.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000103.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001403.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001503.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001603.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A J0017 of 1.23456 rounds to four places and shows "1.2346" in J001703.
            J001703.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001803.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' A J0019 of 62500 shows "62,500" in J001903.
            J001903.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分03.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 4 writes J000104 and 割合区分04 from the same tb1_J0001 value, once raw and once through
        ' 割合区分表示.
        If Rd("tb1_DIV") = 4 Then
            DIV04.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001004.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 1500000 shows "1,500,000" in J001104.
            J001104.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001204.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001304.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000104.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001404.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001504.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001604.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A J0017 of 0.5 is padded with zeros to "0.5000", and one of 123.45678 rounds to
            ' "123.4568".
            J001704.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001804.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' J001904 takes J0019 from the DIV 4 row only. The same column on rows of other
            ' divisions goes to their own controls.
            J001904.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分04.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 5: as in every division block, a NULL J0010 or J0001 leaves an empty box, while a
        ' NULL amount shows "0".
        If Rd("tb1_DIV") = 5 Then
            DIV05.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001005.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' J001105 and the other amounts for DIV 5 depend only on the DIV 5 row. If no such row
            ' is read, they keep whatever text they held before.
            J001105.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001205.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001305.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000105.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001405.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001505.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001605.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A negative rate such as -0.125 keeps its sign and shows "-0.1250".
            J001705.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001805.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001905.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分05.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 6 fills the controls ending 06, and its label DIV06 shows "06".
        If Rd("tb1_DIV") = 6 Then
            DIV06.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001006.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 8080 shows "8,080" in J001106.
            J001106.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001206.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001306.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000106.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001406.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001506.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001606.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' The ##0 part keeps at least one integer digit, so a rate of 0.25 shows "0.2500"
            ' rather than ".2500".
            J001706.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001806.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001906.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分06.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 7 fills the controls ending 07. A rate of 0.08 in J0017 shows as "0.0800" in
        ' J001707.
        If Rd("tb1_DIV") = 7 Then
            DIV07.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            ' IIf returns an Object here, and it is turned into text only when it is assigned to
            ' J001007.Text.
            J001007.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001107.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001207.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001307.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000107.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            ' A J0014 of 27000.5 rounds up and shows "27,001".
            J001407.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001507.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001607.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001707.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001807.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001907.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分07.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 8: the amounts J001108 to J001908, apart from the rate in J001708, use the grouped
        ' integer pattern.
        If Rd("tb1_DIV") = 8 Then
            DIV08.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            ' J001008 is left empty when J0010 is NULL, so an empty box in this column can mean
            ' either an empty stored value or a NULL.
            J001008.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001108.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001208.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001308.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000108.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001408.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001508.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001608.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A tiny rate of 0.00006 rounds up at the fourth place and shows "0.0001".
            J001708.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001808.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' A J0019 of -3 shows "-3", since the pattern needs no group mark below a thousand.
            J001908.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分08.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 9 fills the controls ending 09, and its label shows "09", not "9".
        If Rd("tb1_DIV") = 9 Then
            DIV09.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001009.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 1000000 shows "1,000,000" in J001109.
            J001109.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001209.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001309.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000109.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001409.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001509.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001609.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A J0017 of 9.99999 rounds up across every place and shows "10.0000".
            J001709.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001809.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001909.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分09.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 10 is the first two-digit division, so the "00" pattern adds no padding and DIV10
        ' shows "10".
        If Rd("tb1_DIV") = 10 Then
            DIV10.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001010.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 20000.49 rounds down and shows "20,000".
            J001110.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001210.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001310.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000110.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001410.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001510.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001610.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A whole-number rate of 7 is padded to "7.0000" in J001710.
            J001710.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001810.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001910.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分10.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 11 fills the controls ending 11. An amount of 7000000 shows "7,000,000".
        If Rd("tb1_DIV") = 11 Then
            DIV11.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001011.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 7000000.5 rounds up and shows "7,000,001".
            J001111.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001211.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            ' A J0013 of 30303.3 shows "30,303".
            J001311.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000111.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001411.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001511.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001611.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A J0017 of 0.3333333 is cut down to four places by rounding and shows "0.3333".
            J001711.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001811.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001911.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分11.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 12 fills the controls ending 12. A NULL J0014 shows "0" in J001412.
        If Rd("tb1_DIV") = 12 Then
            DIV12.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001012.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 123 shows "123". The group marks in the pattern only appear once there
            ' are more than three digits.
            J001112.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001212.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001312.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000112.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001412.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001512.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001612.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 0.99996 rounds up and shows "1.0000".
            J001712.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001812.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001912.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分12.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 13 fills the controls ending 13. A fractional amount such as 999.5 is rounded before
        ' display, not truncated.
        If Rd("tb1_DIV") = 13 Then
            DIV13.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001013.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001113.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            ' A J0012 of 6000 shows "6,000".
            J001213.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001313.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000113.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001413.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001513.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001613.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A negative rate of -2.71828 shows "-2.7183".
            J001713.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001813.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001913.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分13.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 14 fills the controls ending 14, and 割合区分14 gets its text from 割合区分表示 with the raw
        ' tb1_J0001.
        If Rd("tb1_DIV") = 14 Then
            DIV14.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001014.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 2200000.2 shows "2,200,000".
            J001114.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001214.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001314.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000114.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001414.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001514.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001614.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A J0017 of 45.6 is padded to "45.6000" in J001714.
            J001714.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001814.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001914.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分14.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 15 fills the controls ending 15. A rate of 0.123456 in J0017 shows "0.1235".
        If Rd("tb1_DIV") = 15 Then
            DIV15.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            ' J001015 shows J0010 as stored. On this row only the amount fields and the rate pass
            ' through a number pattern.
            J001015.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001115.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001215.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001315.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000115.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001415.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001515.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            ' A J0016 of 5005 shows "5,005".
            J001615.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001715.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001815.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001915.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分15.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 16 fills the controls ending 16. Negative amounts keep their sign, so -1200 shows
        ' "-1,200".
        If Rd("tb1_DIV") = 16 Then
            DIV16.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001016.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A stored 0 in J0011 shows "0", because the final 0 in the pattern forces one digit.
            J001116.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001216.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001316.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000116.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001416.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001516.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001616.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A J0017 of 0.0001 shows "0.0001", the smallest nonzero value the four-place pattern
            ' can display.
            J001716.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001816.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001916.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分16.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 17 fills the controls ending 17. J001017 shows J0010 as stored, with no number
        ' format.
        If Rd("tb1_DIV") = 17 Then
            DIV17.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001017.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 314159.26 rounds down and shows "314,159".
            J001117.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001217.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001317.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000117.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001417.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001517.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001617.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of -12.34567 shows "-12.3457".
            J001717.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001817.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001917.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分17.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 18 fills the controls ending 18. A rate of exactly zero shows "0.0000", while a NULL
        ' rate shows "0".
        If Rd("tb1_DIV") = 18 Then
            DIV18.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001018.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 84000 shows "84,000" in J001118.
            J001118.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001218.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001318.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            ' J000118 takes tb1_J0001 as read, so a text value keeps its exact characters, leading
            ' zeros included.
            J000118.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001418.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001518.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001618.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001718.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001818.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001918.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分18.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 19 fills the controls ending 19. An amount of 0 shows "0", the same as a NULL.
        If Rd("tb1_DIV") = 19 Then
            DIV19.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001019.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 19000 shows "19,000" in J001119.
            J001119.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001219.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001319.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000119.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001419.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001519.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001619.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 99.99999 rounds up and shows "100.0000".
            J001719.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001819.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001919.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分19.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 20 fills the controls ending 20. The grouping mark follows the current culture.
        If Rd("tb1_DIV") = 20 Then
            DIV20.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001020.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 640000 shows "640,000" in J001120.
            J001120.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001220.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001320.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000120.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001420.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001520.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001620.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A J0017 of 0.015 is padded to "0.0150".
            J001720.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001820.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001920.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分20.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 21 fills the controls ending 21. A row for this division leaves the tb2 totals as
        ' the DIV 1 row set them.
        If Rd("tb1_DIV") = 21 Then
            DIV21.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001021.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 11111.5 rounds up and shows "11,112".
            J001121.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001221.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001321.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000121.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001421.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001521.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001621.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 0.07 shows "0.0700" in J001721.
            J001721.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001821.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001921.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分21.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 22 fills the controls ending 22. An amount of 12345678901 shows "12,345,678,901".
        If Rd("tb1_DIV") = 22 Then
            DIV22.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001022.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 900 shows "900", with no group mark.
            J001122.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001222.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001322.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000122.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001422.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001522.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001622.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 3.3 is padded to "3.3000".
            J001722.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001822.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001922.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分22.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 23 fills the controls ending 23. J000123 shows tb1_J0001 raw, and 割合区分23 shows its
        ' translated label.
        If Rd("tb1_DIV") = 23 Then
            DIV23.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001023.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 5000000.4 rounds down and shows "5,000,000".
            J001123.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001223.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001323.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000123.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001423.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001523.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001623.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 0.12344 rounds down and shows "0.1234".
            J001723.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001823.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001923.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分23.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 24 fills the controls ending 24. The DIV label always shows "24" here.
        If Rd("tb1_DIV") = 24 Then
            DIV24.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001024.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of -250 keeps its sign and shows "-250".
            J001124.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001224.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001324.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000124.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001424.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001524.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001624.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 10.12345 shows "10.1235" only because the digit after the fourth place is
            ' 5 or more. 10.12344 would show "10.1234".
            J001724.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001824.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001924.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分24.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 25 fills the controls ending 25. A rate of 100 shows "100.0000".
        If Rd("tb1_DIV") = 25 Then
            DIV25.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001025.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 42000 shows "42,000" in J001125.
            J001125.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001225.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001325.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000125.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001425.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001525.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001625.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 0.2 is padded to "0.2000".
            J001725.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001825.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001925.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分25.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 26 fills the controls ending 26. A NULL J0010 leaves J001026 empty rather than "0".
        If Rd("tb1_DIV") = 26 Then
            DIV26.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001026.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 1234 shows "1,234" in J001126.
            J001126.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001226.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001326.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000126.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001426.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001526.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001626.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 8.88888 rounds up and shows "8.8889".
            J001726.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001826.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001926.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分26.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 27 fills the controls ending 27. An amount of 500 shows "500", with no group mark
        ' below a thousand.
        If Rd("tb1_DIV") = 27 Then
            DIV27.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001027.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 7777777 shows "7,777,777".
            J001127.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001227.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001327.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000127.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001427.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001527.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001627.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 1.1 shows "1.1000" in J001727.
            J001727.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001827.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001927.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分27.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 28 fills the controls ending 28. If the same division appears in two rows, the later
        ' row overwrites the earlier one's text.
        If Rd("tb1_DIV") = 28 Then
            DIV28.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001028.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 36000.6 rounds up and shows "36,001".
            J001128.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001228.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001328.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000128.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001428.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001528.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001628.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 0.04999 rounds up and shows "0.0500".
            J001728.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001828.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001928.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分28.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 29 fills the controls ending 29. The tb2 columns on this row are not read.
        If Rd("tb1_DIV") = 29 Then
            DIV29.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001029.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 290000 shows "290,000" in J001129.
            J001129.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001229.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001329.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000129.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001429.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001529.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001629.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 6.25 is padded to "6.2500".
            J001729.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001829.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001929.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分29.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 30 fills the controls ending 30. A rate of 2.5 shows "2.5000".
        If Rd("tb1_DIV") = 30 Then
            DIV30.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001030.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 30000000 shows "30,000,000".
            J001130.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001230.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001330.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000130.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001430.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001530.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001630.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 0.333 is padded to "0.3330".
            J001730.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001830.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001930.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分30.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 31 fills the controls ending 31. An amount of 1000 shows "1,000".
        If Rd("tb1_DIV") = 31 Then
            DIV31.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001031.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 31.4 rounds down and shows "31".
            J001131.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001231.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001331.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000131.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001431.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001531.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001631.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 5.55555 rounds up and shows "5.5556".
            J001731.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001831.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001931.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分31.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 32 fills the controls ending 32. A NULL J0019 shows "0" in J001932.
        If Rd("tb1_DIV") = 32 Then
            DIV32.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001032.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 320000 shows "320,000" in J001132.
            J001132.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001232.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001332.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000132.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001432.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001532.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001632.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 0.9 is padded to "0.9000".
            J001732.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001832.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001932.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分32.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 33 fills the controls ending 33. 割合区分33 receives tb1_J0001 as read, DBNull included.
        If Rd("tb1_DIV") = 33 Then
            DIV33.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001033.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 33333.3 rounds down and shows "33,333".
            J001133.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001233.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001333.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000133.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001433.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001533.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001633.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 0.06667 shows "0.0667".
            J001733.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001833.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001933.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分33.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 34 fills the controls ending 34. An amount of 3333333 shows "3,333,333".
        If Rd("tb1_DIV") = 34 Then
            DIV34.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001034.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 340 shows "340".
            J001134.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001234.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001334.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000134.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001434.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001534.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001634.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 14 is padded to "14.0000".
            J001734.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001834.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001934.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分34.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 35 fills the controls ending 35. A rate of 0.00004 shows "0.0000", the same as zero.
        If Rd("tb1_DIV") = 35 Then
            DIV35.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001035.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 350000.5 rounds up and shows "350,001".
            J001135.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001235.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001335.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000135.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001435.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001535.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001635.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 2.22224 rounds down and shows "2.2222".
            J001735.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001835.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001935.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分35.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' DIV 36 is the last value tested. A row with DIV 0, or 37 and above, matches no block and
        ' changes no field.
        If Rd("tb1_DIV") = 36 Then
            DIV36.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J001036.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' A J0011 of 3600 shows "3,600" in J001136.
            J001136.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001236.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001336.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

            J000136.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001436.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001536.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001636.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A rate of 0.36 is padded to "0.3600".
            J001736.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001836.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' J001936 is the last control this method writes for any division. After this block,
            ' only the session store of gupdchk and the return value follow.
            J001936.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            割合区分36.Text = cm.割合区分表示(Rd("tb1_J0001"))
        End If

        ' This runs for every row, not just DIV 1, so the session entry is rewritten on each call.
        ' Rows of other divisions store gupdchk unchanged. That means the values from the DIV 1
        ' row, or whatever gupdchk held before if that row has not been read yet. A row matching
        ' no DIV still reaches this line.
        Session("UpdChk") = gupdchk

        ' No path returns False. Errors such as an unknown column name in Rd leave this method as
        ' exceptions, not as a False result.
        Gamen_Set = True
    End Function

End Class
