' Turns each record of an ODBC query into display text for one row of a fixed 36-row grid. For row
' 1 only, it also fills a block of extra totals and a pair of update stamps. Gamen_Set handles one
' record per call and needs the reader already positioned on a record; the record's tb1_DIV value
' picks the row, and that row's controls carry the same number as a two-digit suffix. Every value
' is null-checked and then shaped by its kind: text as stored, amounts with digit grouping, rates
' with four decimals, and one row 1 value with eight. The shared gupdchk array is filled from row
' 1 and copied into the session at the end of every call.
Imports System.Data.Odbc

Partial Public Class J070321F画

    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面項目設定処理
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' Fills the controls of exactly one screen row, chosen by tb1_DIV, from the record the
        ' reader is on. It is called once per record. The number is tested against 1 through 36 in
        ' separate If blocks rather than ElseIf, so tb1_DIV is read again for each test. Because
        ' the numbers are distinct, at most one block runs, and the order of the blocks carries no
        ' meaning. Controls of rows whose number never arrives keep whatever text they already
        ' had, because this method clears nothing. The tb1_ and tb2_ names are columns of the
        ' reader's result, so the query has to return every one of them under exactly these names.
        If Rd("tb1_DIV") = 1 Then
            ' IIf is an ordinary function, so both branches are evaluated before the choice is
            ' made, and String.Format runs even when the column is DBNull. DBNull has no numeric
            ' formatting, so String.Format falls back to its ToString, which gives empty text
            ' rather than an exception; that result is then discarded in favour of "0". The "00"
            ' pattern pads the row number to two digits, e.g. 1 becomes "01", which matches the
            ' two-digit suffix on every control of the row.
            DIV01.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            ' Text columns fall back to an empty string, not "0", and are shown as stored without
            ' formatting. IIf returns Object, so the value reaches Text through Visual Basic's
            ' implicit conversion to String.
            J000101.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            ' Like J0001, this column passes through unformatted and falls back to an empty
            ' string.
            J001001.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' Amounts use a custom pattern whose commas switch on digit grouping and whose final 0
            ' forces at least one digit. For example, 1234567 becomes "1,234,567", 0 becomes "0"
            ' and -1500 becomes "-1,500". The pattern has no decimal places, so fractions are
            ' rounded to a whole number: 1234.6 shows as "1,235". No format provider is passed, so
            ' the current culture supplies the group separator. A null amount shows "0", the same
            ' text as a stored zero.
            J001101.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            ' J0012 uses the same pattern as J0011: 9876543 becomes "9,876,543" and 999 stays
            ' "999", because a separator appears only once a group of three digits is complete.
            ' The twelve placeholders do not cap the width, since a custom pattern prints every
            ' integer digit; 1234567890123 becomes "1,234,567,890,123".
            J001201.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            ' The pattern only shapes numeric values. If the driver returned this column as text,
            ' String.Format would show the text as stored, because String takes no format string.
            ' The grouping therefore depends on the query returning a number type for every amount
            ' column.
            J001301.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            ' A negative amount keeps a leading minus before the grouped digits, so -25000 becomes
            ' "-25,000". The pattern has a single section, so negatives get no brackets or
            ' separate layout.
            J001401.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            ' An amount below one half, such as 0.4, rounds to "0". It then looks the same as a
            ' stored zero and as a null, so the text alone cannot tell those three cases apart.
            J001501.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            ' J0011 through J0016 form a run of six amounts that are handled identically. The rate
            ' J0017 interrupts the run, and J0018 and J0019 continue it with the same pattern.
            J001601.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' Rates keep exactly four decimals and round anything beyond that: 12.5 becomes
            ' "12.5000" and 0.123456 becomes "0.1235". This pattern has no grouping, so 1234.5
            ' shows as "1234.5000" without a separator. A null rate shows a bare "0", while a
            ' stored zero shows "0.0000", so parsing this text back has to accept both shapes.
            J001701.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            ' From here the block returns to the amount pattern. The order of these assignments
            ' has no effect, since each control depends only on its own column of the current
            ' record.
            J001801.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' J0019 is the last tb1 column read for row 1, and the blocks for rows 2 to 36 also
            ' end with it. Every display value after this line comes from tb2 columns of the same
            ' record.
            J001901.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
            ' The tb2 columns are read only in this row 1 block; rows 2 to 36 show tb1 columns
            ' alone. This value keeps eight decimals, e.g. 0.05 becomes "0.05000000" and
            ' 0.123456789 becomes "0.12345679". A null shows a bare "0" here as well, not
            ' "0.00000000".
            J0151.Text = IIf(Not IsDBNull(Rd("tb2_J0151")), String.Format("{0:0.00000000}", Rd("tb2_J0151")), "0")
            ' The tb2 amounts share the tb1 amount pattern and the "0" fallback. Each control is
            ' named after its column without the tb2_ prefix, e.g. tb2_J1501 goes to J1501.
            J1501.Text = IIf(Not IsDBNull(Rd("tb2_J1501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1501")), "0")
            ' Like every tb2 control, J1502 has no row suffix because only one copy exists. It
            ' changes only when a record numbered 1 is read, so a result with no row 1 record
            ' leaves all these controls showing their previous text.
            J1502.Text = IIf(Not IsDBNull(Rd("tb2_J1502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1502")), "0")
            J1503.Text = IIf(Not IsDBNull(Rd("tb2_J1503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1503")), "0")
            ' A tb2_J1503 of 0 shows "0" in J1503, the same text a null gives, because the
            ' pattern's last placeholder forces one digit.
            J1504.Text = IIf(Not IsDBNull(Rd("tb2_J1504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1504")), "0")
            J1505.Text = IIf(Not IsDBNull(Rd("tb2_J1505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1505")), "0")
            J1506.Text = IIf(Not IsDBNull(Rd("tb2_J1506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1506")), "0")
            ' Each tb2 line names its column and its control directly, with no loop or index
            ' arithmetic. A single line can be moved, retyped or removed without affecting its
            ' neighbours.
            J1508.Text = IIf(Not IsDBNull(Rd("tb2_J1508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1508")), "0")
            J1509.Text = IIf(Not IsDBNull(Rd("tb2_J1509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1509")), "0")
            ' The J25 group starts here with the same pattern and "0" fallback. A stored 2500000
            ' in tb2_J2501 shows "2,500,000" in J2501.
            J2501.Text = IIf(Not IsDBNull(Rd("tb2_J2501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2501")), "0")
            J2502.Text = IIf(Not IsDBNull(Rd("tb2_J2502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2502")), "0")
            ' J2503 receives tb2_J2503 only; no tb2 value is copied into the numbered rows or
            ' combined with any tb1 value.
            J2503.Text = IIf(Not IsDBNull(Rd("tb2_J2503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2503")), "0")
            J2504.Text = IIf(Not IsDBNull(Rd("tb2_J2504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2504")), "0")
            J2505.Text = IIf(Not IsDBNull(Rd("tb2_J2505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2505")), "0")
            J2506.Text = IIf(Not IsDBNull(Rd("tb2_J2506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2506")), "0")
            ' A null in tb2_J2508 shows "0" in J2508, the same text as a stored zero. Code that
            ' reads these controls back cannot tell a missing tb2 value from a zero.
            J2508.Text = IIf(Not IsDBNull(Rd("tb2_J2508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2508")), "0")
            J2509.Text = IIf(Not IsDBNull(Rd("tb2_J2509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2509")), "0")
            ' The J35 group begins. This block sets 30 tb2 amounts in all, J1501 through J4509, in
            ' addition to the eight-decimal J0151.
            J3501.Text = IIf(Not IsDBNull(Rd("tb2_J3501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3501")), "0")
            J3502.Text = IIf(Not IsDBNull(Rd("tb2_J3502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3502")), "0")
            J3503.Text = IIf(Not IsDBNull(Rd("tb2_J3503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3503")), "0")
            ' A value of 123456 in tb2_J3504 shows "123,456" in J3504.
            J3504.Text = IIf(Not IsDBNull(Rd("tb2_J3504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3504")), "0")
            J3505.Text = IIf(Not IsDBNull(Rd("tb2_J3505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3505")), "0")
            ' J3508 takes the grouped pattern like its neighbours. A fractional tb2 value such as
            ' 7200.75 is rounded to "7,201" here.
            J3508.Text = IIf(Not IsDBNull(Rd("tb2_J3508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3508")), "0")
            J3509.Text = IIf(Not IsDBNull(Rd("tb2_J3509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3509")), "0")
            ' The J45 group is the last set of tb2 amounts, and its controls follow the same
            ' naming rule, so tb2_J4501 lands in J4501.
            J4501.Text = IIf(Not IsDBNull(Rd("tb2_J4501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4501")), "0")
            J4502.Text = IIf(Not IsDBNull(Rd("tb2_J4502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4502")), "0")
            J4503.Text = IIf(Not IsDBNull(Rd("tb2_J4503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4503")), "0")
            ' J4504 follows the same rule. A null gives "0" rather than the blank that the two tb1
            ' text columns show.
            J4504.Text = IIf(Not IsDBNull(Rd("tb2_J4504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4504")), "0")
            J4505.Text = IIf(Not IsDBNull(Rd("tb2_J4505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4505")), "0")
            J4508.Text = IIf(Not IsDBNull(Rd("tb2_J4508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4508")), "0")
            ' J4509 is the final display value of row 1, and the stamps read next come from this
            ' same record. An exception while filling any control above stops the method before
            ' the stamps are captured and before the session write is reached.
            J4509.Text = IIf(Not IsDBNull(Rd("tb2_J4509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4509")), "0")
            '更新チェック用
            gupdchk(0) = ""
            ' Update stamps are captured only from row 1, the only block that reads tb1_UPDCHK and
            ' tb2_UPDCHK. Slot 0 is blanked, slot 1 takes the tb1 stamp and slot 2 the tb2 stamp,
            ' so anything comparing them later has to keep that slot order. Unlike the display
            ' fields, the stamps have no IsDBNull fallback, so a null stamp is not replaced by a
            ' default. Once all the blocks have run, gupdchk is put into Session("UpdChk") on
            ' every call, including calls for rows 2 to 36, which leave gupdchk untouched here.
            ' The session therefore holds the row 1 stamps only as long as nothing else has
            ' changed gupdchk since row 1 was read.
            gupdchk(1) = Rd("tb1_UPDCHK")
            ' Both stamps come from the same record, so they describe the tb1 and tb2 data shown
            ' in row 1 at the moment it was read.
            gupdchk(2) = Rd("tb2_UPDCHK")
        End If
        ' From row 2 onward, each block repeats the row 1 tb1 mapping with the two-digit row
        ' number as the control suffix. For example, tb1_J0011 goes to J001102 here and to J001136
        ' in row 36. A change to any column's pattern or fallback has to be made in all 36 blocks
        ' to keep the rows consistent.
        If Rd("tb1_DIV") = 2 Then
            ' Only a record whose tb1_DIV equals 2 reaches this block, so DIV02 shows "02". The
            ' padding comes from the pattern, while the control name itself is written into the
            ' code rather than built from the number.
            DIV02.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            ' Text columns are not trimmed, so trailing spaces from a fixed-width column appear in
            ' J000102 as stored. An empty stored string shows the same blank as a null.
            J000102.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            ' Row 2's second text column behaves like the first: a stored "ABC" shows "ABC", and a
            ' null shows blank.
            J001002.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            ' Row 2 amounts follow row 1 exactly, so 1000 becomes "1,000" in J001102 and a null
            ' becomes "0".
            J001102.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            ' J001202 through J001602 share the grouped pattern, so 250000 shows "250,000".
            J001202.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001302.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001402.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001502.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            ' J001602 closes the six-amount run in row 2. J001702, right after it, holds the row's
            ' only rate.
            J001602.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' The rate's leading # marks are optional digits and do not limit the integer part.
            ' For example, 3 becomes "3.0000", 12345.6 becomes "12345.6000" and -1.25 becomes
            ' "-1.2500".
            J001702.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            ' J001802 and J001902 finish row 2 with the amount pattern, so 70000 shows "70,000".
            J001802.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' Row 2 now has all twelve of its controls set: DIV, two text columns, eight amounts
            ' and one rate. Each later block sets the same twelve with its own suffix, which makes
            ' 432 tb1 controls across the 36 rows.
            J001902.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Rd returns an Object, so this test is a comparison made by Visual Basic at run time. A
        ' DIV stored as the decimal 3.0 still equals 3 and selects row 3.
        If Rd("tb1_DIV") = 3 Then
            DIV03.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000103.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            J001003.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001103.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001203.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001303.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001403.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001503.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001603.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001703.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001803.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001903.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Because the tests are separate If statements, a row 4 record still goes through 32 more
        ' tests, 5 through 36, after this block runs. All of them are false, so no other row
        ' changes.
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
            J001704.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001804.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001904.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Rows are chosen by number, not by the order in which records arrive. A record for row 5
        ' lands here whether it is read first or last.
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
        ' DIV 6 formats as "06", and every control in this block ends in 06. Renaming a control
        ' means editing its line here, because the names are fixed in code.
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
        ' J001007 gets the J0010 text as stored, or blank when null. The amount controls beside it
        ' in row 7 show "0" when null, so a blank and a zero in the same row come from different
        ' fallbacks.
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
        ' If two records both carry tb1_DIV 8, the second call overwrites all twelve controls of
        ' row 8. The last record read for a given number is the one shown.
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
        ' Row 9 is the last single-digit row, and its suffix "09" depends on the zero padding.
        ' From row 10 on, the number and the suffix have the same digits.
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
        ' For DIV 10 the "00" pattern adds no padding, so DIV10 shows "10".
        If Rd("tb1_DIV") = 10 Then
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
        ' A control name joins the column and the row. J001111 is column J0011 in row 11, and
        ' J000111 is column J0001 in row 11.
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
        ' A row 12 amount of 1999.6 shows "2,000", because the amount pattern has no decimal
        ' places and rounds to a whole number.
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
        ' With a row 13 record whose J0011 is null, J001113 shows "0" while J000113 still shows
        ' its text. The fallback depends on the column kind and is the same in every row.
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
        ' A row 14 rate of 0.00004 rounds to "0.0000", the same text as a stored zero, while a
        ' null rate shows the bare "0".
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
        ' A rate of 2.71828 in row 15 shows "2.7183" in J001715, rounded at the fourth decimal.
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
        ' Amounts under a thousand get no separator, so 999 in row 16 shows "999" and 1000 shows
        ' "1,000".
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
        ' If the query omits a column such as tb1_J0013, the read raises an exception partway
        ' through this block. The earlier row 17 controls stay changed, and the later ones, the
        ' session write and the return are all skipped.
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
        ' Each row's controls must exist as members of this page class under exactly these names
        ' for the block to compile. For row 18 that means DIV18 and the eleven J controls ending
        ' in 18.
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
        ' A fraction in an amount is rounded rather than cut off, so 12345.78 in row 19 shows
        ' "12,346".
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
        ' Row 20 goes through the same twelve assignments. None of them depends on another row's
        ' values, so rows can be filled in any order.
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
        ' A rate of 150 in row 21 shows "150.0000", because the pattern writes four decimals for
        ' every non-null value.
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
        ' Nothing checks the length of the text columns, so a long J0001 value for row 22 goes
        ' into J000122 in full.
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
        ' An amount of 12345678901 in row 23 shows "12,345,678,901" in its control, with a
        ' separator after every third digit from the right.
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
        ' A stored zero amount in row 24 shows "0", because the last placeholder of the pattern is
        ' a 0, which forces one digit even for zero.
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
        ' The DIV control for row 25 shows the formatted number "25". It echoes the value that
        ' selected this block rather than reading any separate column.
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
        ' An amount of exactly one million in row 26 shows "1,000,000". Every group of three
        ' digits gets a separator, not just the first.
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
        ' Negative rates keep their sign, so -0.5 in row 27 shows "-0.5000".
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
        ' J001828 is column J0018 in row 28. In every block the two-digit row number follows the
        ' four-digit column part, so it forms the last two characters of each J control's name.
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
        ' For row 29, an empty J0010 and a null J0010 both show blank in J001029, so the display
        ' cannot tell them apart.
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
        ' Row 30 is handled like every other row. This block is reached only after the tests for
        ' rows 1 to 29 have run and failed.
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
        ' An amount of 5 in row 31 shows "5". The optional # marks print nothing for absent
        ' digits, and only the final 0 forces a digit.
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
        ' J001732 shows the row 32 rate with exactly four decimals, so 0.1 becomes "0.1000". Text
        ' read back from it carries trailing zeros that are not significant.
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
        ' Within the row 33 block, each data column is fetched from the reader twice, once for the
        ' null test and once for the value, because IIf evaluates both of its branches.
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
        ' For row 34, a J0018 of 45000 shows "45,000" and a J0019 of 0 shows "0".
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
        ' A rate of 88.88888 in row 35 rounds to "88.8889" in J001735, and a rate of 5 shows
        ' "5.0000".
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
        ' Row 36 is the highest number handled. A record numbered above 36 or below 1 fills no
        ' controls.
        If Rd("tb1_DIV") = 36 Then
            ' DIV36 shows "36", the highest suffix in the grid, formatted by the same pattern as
            ' every other row's DIV control.
            DIV36.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000136.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")
            ' J001036 shows J0010 for row 36 as stored, with no pattern applied.
            J001036.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")
            J001136.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001236.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001336.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001436.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001536.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001636.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' A row 36 rate of 0.123 shows "0.1230" in J001736, padded to four decimals.
            J001736.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001836.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' J001936 is the last control set for row 36; an amount of 3000000 shows "3,000,000"
            ' here. After it, gupdchk is copied to the session and the method returns.
            J001936.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If

        '更新チェック用
        Session("UpdChk") = gupdchk

        ' Always returns True, since no path here returns False. A caller cannot use the result to
        ' detect a row number outside 1 to 36. Failures such as a column name missing from the
        ' result surface as exceptions from the reader, not as False.
        Return True
    End Function
End Class
