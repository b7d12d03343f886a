' Fills this page's controls from one joined result row, choosing the set of controls by the row's
' tb1_DIV value, which runs from 1 to 36. Every division shows the same tb1_ columns in controls
' ending with its own two-digit number. Only division 1 also shows the tb2_ figures and records
' the two update-check values in gupdchk. Gamen_Set reads the current row of Rd and never moves
' the reader, so the caller places it on a row before each call and calls again for each further
' row. gupdchk is the state carried between calls, and each call copies it into the session under
' "UpdChk" so that it outlives the request.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Imports TALBETRA.Db
Imports System.Web
Partial Public Class J07024F画
    Inherits System.Web.UI.Page


    '*** 画面データセット 
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean

        ' Each division has its own If rather than an ElseIf chain, so tb1_DIV is read and
        ' compared up to 36 times per call. At most one block runs, because a row holds a single
        ' value. The test is late-bound on the Object the reader returns, so 1 or 1.0 matches this
        ' block while 1.5 matches none. This comparison, like the Object values assigned to Text
        ' below, compiles only with Option Strict Off.
        If Rd("tb1_DIV") = 1 Then


            ' Inside this block tb1_DIV is already known to equal 1, and the "00" format pads it
            ' to two digits, so the box shows "01".
            DIV01.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            ' The name and code are shown as read, with no formatting. A null gives an empty box
            ' rather than "0", unlike the numeric fields.
            J000101.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            ' A non-null value goes into Text through a late-bound conversion from Object. A
            ' column that is not text, such as a number or a date, would therefore appear in the
            ' current culture's default form, with none of the formatting the amount fields get.
            J001001.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            ' Whole-number amounts with group separators: 1234567 shows "1,234,567", 0 shows "0",
            ' and -1500 shows "-1,500". Fractions are rounded to a whole number, so 1234.6 becomes
            ' "1,235". Digits beyond the twelve placeholders are still shown, so 1234567890123
            ' shows "1,234,567,890,123". The separator character comes from the current culture. A
            ' null also shows "0", so an empty amount and a stored zero look the same. IIf is an
            ' ordinary function, so both result arguments are evaluated before the choice is made.
            ' On a null column the format call still runs, and its result is discarded.
            J001101.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            ' Each of these assignments reads its column twice, once for the null test and once
            ' for the value. It therefore relies on the reader allowing repeat reads of a column,
            ' which does not hold when the reader was opened with sequential access. With this
            ' format, 987654.4 shows "987,654".
            J001201.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            ' A value with few digits gets no padding or separators: 7 shows "7", since a #
            ' placeholder prints nothing where the number has no digit.
            J001301.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            ' Separators follow the digit count, so 999 shows "999" and 1000 shows "1,000". A
            ' comma appears only once a full group of three digits lies to its right.
            J001401.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            ' 0.4 shows "0" because the final placeholder is 0, which always prints a digit, while
            ' the # placeholders before it print nothing for a zero.
            J001501.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            ' A numeric format applies only to a value that can be formatted. If the reader handed
            ' back a string here, String.Format would show the text unchanged, with no separators
            ' added.
            J001601.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' Four decimals with no group separator: 12.5 shows "12.5000", 1234.5 shows
            ' "1234.5000", and 0.12346 shows "0.1235". A null shows "0" while a stored zero shows
            ' "0.0000", so here the two can be told apart, unlike the amount fields.
            J001701.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            ' The order of these lines does not affect the result. Each reads its own column and
            ' writes its own control, and nothing carries from one line to the next.
            J001801.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' tb1_J0019 is the last tb1 field. Every division block below fills the same eleven
            ' tb1 fields, plus its DIV label, in this same order, so comparing a block with this
            ' one shows quickly whether a column was skipped.
            J001901.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
            ' Fixed eight decimals: 0.5 shows "0.50000000" and 0.123456789 shows "0.12345679". A
            ' null shows "0", which differs from a stored zero ("0.00000000"). This is the only
            ' tb2 field shown with decimals.
            J0151.Text = IIf(IsDBNull(Rd("tb2_J0151")) = False, String.Format("{0:0.00000000}", Rd("tb2_J0151")), "0")
            ' From here to the check values, every field comes from a tb2_ column and is filled
            ' only from the division 1 row. All of them use the same whole-number format as the
            ' tb1 amounts, so a null and a zero both show "0".
            J1501.Text = IIf(IsDBNull(Rd("tb2_J1501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1501")), "0")
            ' The J15 and J25 groups use the suffixes 01 to 06, 08 and 09, eight fields each. The
            ' J35 and J45 groups have no 06 field and fill seven each. Each control takes the tb2_
            ' column with the same name.
            J1502.Text = IIf(IsDBNull(Rd("tb2_J1502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1502")), "0")
            ' The format string is written out again on every line rather than shared. Changing
            ' how tb2 amounts are shown means editing each line of the group.
            J1503.Text = IIf(IsDBNull(Rd("tb2_J1503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1503")), "0")
            J1504.Text = IIf(IsDBNull(Rd("tb2_J1504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1504")), "0")
            J1505.Text = IIf(IsDBNull(Rd("tb2_J1505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1505")), "0")
            ' A row of any other division skips this whole block, so these tb2 controls keep
            ' whatever text they already had until a DIV 1 row arrives.
            J1506.Text = IIf(IsDBNull(Rd("tb2_J1506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1506")), "0")
            J1508.Text = IIf(IsDBNull(Rd("tb2_J1508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1508")), "0")
            J1509.Text = IIf(IsDBNull(Rd("tb2_J1509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1509")), "0")
            ' The J25 group starts here and mirrors the J15 suffixes one for one. A tb2_J2501 of
            ' 45000 shows "45,000".
            J2501.Text = IIf(IsDBNull(Rd("tb2_J2501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2501")), "0")
            J2502.Text = IIf(IsDBNull(Rd("tb2_J2502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2502")), "0")
            ' A tb2_J2503 of 3000000 shows "3,000,000", and 3000000.7 would show "3,000,001",
            ' since the fraction is rounded to a whole number.
            J2503.Text = IIf(IsDBNull(Rd("tb2_J2503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2503")), "0")
            J2504.Text = IIf(IsDBNull(Rd("tb2_J2504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2504")), "0")
            J2505.Text = IIf(IsDBNull(Rd("tb2_J2505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2505")), "0")
            J2506.Text = IIf(IsDBNull(Rd("tb2_J2506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2506")), "0")
            J2508.Text = IIf(IsDBNull(Rd("tb2_J2508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2508")), "0")
            J2509.Text = IIf(IsDBNull(Rd("tb2_J2509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2509")), "0")
            ' The J35 group starts here. With no J3506 line, it goes from J3505 straight to J3508.
            J3501.Text = IIf(IsDBNull(Rd("tb2_J3501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3501")), "0")
            J3502.Text = IIf(IsDBNull(Rd("tb2_J3502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3502")), "0")
            J3503.Text = IIf(IsDBNull(Rd("tb2_J3503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3503")), "0")
            J3504.Text = IIf(IsDBNull(Rd("tb2_J3504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3504")), "0")
            ' A tb2_J3505 of -75000 shows "-75,000". Negative values keep their sign under this
            ' format, with the minus ahead of the digits.
            J3505.Text = IIf(IsDBNull(Rd("tb2_J3505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3505")), "0")
            J3508.Text = IIf(IsDBNull(Rd("tb2_J3508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3508")), "0")
            J3509.Text = IIf(IsDBNull(Rd("tb2_J3509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3509")), "0")
            ' The J45 group has the same seven suffixes as the J35 group and ends at J4509.
            J4501.Text = IIf(IsDBNull(Rd("tb2_J4501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4501")), "0")
            J4502.Text = IIf(IsDBNull(Rd("tb2_J4502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4502")), "0")
            J4503.Text = IIf(IsDBNull(Rd("tb2_J4503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4503")), "0")
            J4504.Text = IIf(IsDBNull(Rd("tb2_J4504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4504")), "0")
            J4505.Text = IIf(IsDBNull(Rd("tb2_J4505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4505")), "0")
            J4508.Text = IIf(IsDBNull(Rd("tb2_J4508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4508")), "0")
            ' This is the last display control of the block. After it, only the check slots are
            ' set.
            J4509.Text = IIf(IsDBNull(Rd("tb2_J4509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4509")), "0")
            ' Slot 0 is reset on every DIV 1 row, so only slots 1 and 2 carry values taken from
            ' the row.
            gupdchk(0) = ""
            ' Unlike the display fields, the two update-check columns have no null fallback and
            ' are stored exactly as read. Slot 1 always takes the tb1 value and slot 2 the tb2
            ' value. Any code that reads "UpdChk" from the session depends on this order.
            gupdchk(1) = Rd("tb1_UPDCHK")
            ' Slot 2 is written after slot 1. If reading tb2_UPDCHK throws, slot 1 already holds
            ' this row's tb1 value while slot 2 keeps its old one. The session write below is then
            ' skipped, because the exception leaves the method first.
            gupdchk(2) = Rd("tb2_UPDCHK")

        End If
        ' Divisions 2 to 36 fill only the twelve tb1 fields that division 1 also fills. They show
        ' no tb2 figures and leave the update-check values alone. Here DIV02 shows "02".
        If Rd("tb1_DIV") = 2 Then
            ' Only a row whose tb1_DIV equals 2 reaches this line, so the null branch of this IIf
            ' is never taken. The same holds for the DIV label in every other block.
            DIV02.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            ' The name and code for division 2 go to J000102 and J001002. From block to block,
            ' only the control suffix changes; the column names stay the same.
            J000102.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001002.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001102.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001202.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001302.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001402.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001502.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001602.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001702.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001802.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001902.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A row for division 3 is still tested against 1 and 2 before this block and against 4 to
        ' 36 after it. All of those tests are false, so only this block runs.
        If Rd("tb1_DIV") = 3 Then
            DIV03.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000103.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001003.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001103.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001203.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001303.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001403.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001503.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001603.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001703.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001803.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001903.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A row for division 4 changes only the twelve controls ending in 04. Text that an earlier
        ' row put into another division's controls stays as it was.
        If Rd("tb1_DIV") = 4 Then
            DIV04.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000104.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001004.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001104.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001204.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001304.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001404.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001504.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001604.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001704.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001804.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001904.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' When two rows with tb1_DIV 5 are passed in turn, the second overwrites every control
        ' here, so the screen shows only the later row.
        If Rd("tb1_DIV") = 5 Then
            DIV05.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000105.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001005.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001105.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001205.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001305.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001405.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001505.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001605.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001705.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001805.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001905.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Each control name is the field code followed by the division, so J001506 holds tb1_J0015
        ' for division 6. A new division would need controls named this way and a block of its
        ' own.
        If Rd("tb1_DIV") = 6 Then
            DIV06.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000106.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001006.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001106.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001206.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001306.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001406.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001506.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001606.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001706.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001806.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001906.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Here J001707 shows tb1_J0017 with four decimals, so 3 shows "3.0000", while every other
        ' numeric field in the block drops the fraction.
        If Rd("tb1_DIV") = 7 Then
            DIV07.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000107.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001007.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001107.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001207.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001307.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001407.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001507.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001607.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001707.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001807.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001907.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_DIV of 0 or below matches neither this block nor any other. Such a row leaves
        ' every control as it was and only reaches the session write.
        If Rd("tb1_DIV") = 8 Then
            DIV08.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000108.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001008.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001108.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001208.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001308.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001408.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001508.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001608.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001708.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001808.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001908.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' DIV09 is the last label that the "00" format pads, showing "09".
        If Rd("tb1_DIV") = 9 Then
            DIV09.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000109.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001009.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001109.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001209.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001309.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001409.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001509.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001609.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001709.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001809.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001909.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' This is the first division with two digits of its own, so the "00" format adds no
        ' padding and DIV10 shows "10".
        If Rd("tb1_DIV") = 10 Then
            DIV10.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000110.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001010.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001110.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001210.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001310.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001410.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001510.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001610.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001710.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001810.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001910.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' J001111 reads as field J0011 for division 11. The first six characters name the field
        ' and the last two name the division, even where the two look alike.
        If Rd("tb1_DIV") = 11 Then
            DIV11.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000111.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001011.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001111.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001211.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001311.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001411.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001511.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001611.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001711.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001811.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001911.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_J0016 of 2500.6 shows "2,501" in J001612, since the whole-number format rounds the
        ' fraction away.
        If Rd("tb1_DIV") = 12 Then
            DIV12.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000112.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001012.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001112.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001212.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001312.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001412.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001512.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001612.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001712.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001812.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001912.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' No block clears any control. A division for which no row is passed therefore keeps the
        ' text it already had.
        If Rd("tb1_DIV") = 13 Then
            DIV13.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000113.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001013.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001113.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001213.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001313.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001413.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001513.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001613.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001713.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001813.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001913.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_J0018 of -250 shows "-250" in J001814. A longer negative such as -12345 shows
        ' "-12,345", with the sign ahead of the digits.
        If Rd("tb1_DIV") = 14 Then
            DIV14.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000114.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001014.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001114.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001214.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001314.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001414.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001514.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001614.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001714.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001814.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001914.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Every block reads the same tb1_ column names and differs only in its target controls. A
        ' renamed column therefore has to be changed in all 36 blocks, and the DIV 1 block's tb2
        ' and check lines are a separate set.
        If Rd("tb1_DIV") = 15 Then
            DIV15.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000115.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001015.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001115.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001215.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001315.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001415.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001515.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001615.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001715.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001815.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001915.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_J0017 of 123.45678 shows "123.4568" in J001716, rounded to four decimals.
        If Rd("tb1_DIV") = 16 Then
            DIV16.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000116.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001016.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001116.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001216.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001316.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001416.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001516.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001616.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001716.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001816.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001916.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' The three leading placeholders of the J0017 format do not limit its length: 98765.4321
        ' shows "98765.4321" in J001717.
        If Rd("tb1_DIV") = 17 Then
            DIV17.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000117.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001017.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001117.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001217.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001317.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001417.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001517.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001617.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001717.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001817.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001917.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_J0019 of 5000000 shows "5,000,000" in J001918. It would show the same text in any
        ' other division, since each field has one format across all blocks.
        If Rd("tb1_DIV") = 18 Then
            DIV18.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000118.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001018.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001118.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001218.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001318.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001418.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001518.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001618.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001718.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001818.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001918.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' J000119 and J001019 take the name and code as read. A value stored with trailing spaces
        ' keeps them, since nothing here trims it.
        If Rd("tb1_DIV") = 19 Then
            DIV19.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000119.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001019.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001119.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001219.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001319.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001419.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001519.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001619.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001719.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001819.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001919.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' DIV20 shows "20". The label always repeats the block's own number, because the row's
        ' value is what chose the block.
        If Rd("tb1_DIV") = 20 Then
            DIV20.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000120.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001020.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001120.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001220.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001320.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001420.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001520.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001620.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001720.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001820.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001920.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_J0013 of 1234567.89 shows "1,234,568" in J001321.
        If Rd("tb1_DIV") = 21 Then
            DIV21.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000121.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001021.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001121.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001221.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001321.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001421.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001521.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001621.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001721.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001821.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001921.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_J0012 of 100 shows "100" in J001222, with no separator below a thousand.
        If Rd("tb1_DIV") = 22 Then
            DIV22.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000122.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001022.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001122.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001222.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001322.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001422.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001522.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001622.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001722.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001822.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001922.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_J0015 of 999999999999 shows "999,999,999,999" in J001523, which fills all twelve
        ' digit placeholders of the format.
        If Rd("tb1_DIV") = 23 Then
            DIV23.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000123.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001023.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001123.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001223.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001323.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001423.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001523.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001623.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001723.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001823.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001923.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_J0017 of 0.00004 shows "0.0000" in J001724, because it rounds to zero at four
        ' decimals. That text still differs from the "0" shown for a null.
        If Rd("tb1_DIV") = 24 Then
            DIV24.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000124.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001024.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001124.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001224.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001324.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001424.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001524.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001624.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001724.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001824.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001924.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_J0014 of 2000.49 shows "2,000" in J001425, since .49 rounds down.
        If Rd("tb1_DIV") = 25 Then
            DIV25.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000125.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001025.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001125.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001225.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001325.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001425.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001525.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001625.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001725.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001825.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001925.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Which division a row belongs to is decided only by tb1_DIV. The other columns play no
        ' part in choosing the block, so division 26 reads exactly the same columns as the rest.
        If Rd("tb1_DIV") = 26 Then
            DIV26.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000126.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001026.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001126.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001226.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001326.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001426.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001526.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001626.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001726.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001826.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001926.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_J0017 of 0.5 shows "0.5000" in J001727. The last placeholder before the point is a
        ' 0, so a zero always appears there.
        If Rd("tb1_DIV") = 27 Then
            DIV27.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000127.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001027.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001127.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001227.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001327.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001427.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001527.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001627.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001727.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001827.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001927.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_J0011 of 12345 shows "12,345" in J001128.
        If Rd("tb1_DIV") = 28 Then
            DIV28.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000128.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001028.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001128.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001228.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001328.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001428.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001528.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001628.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001728.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001828.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001928.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_J0012 of 2000000 shows "2,000,000" in J001229. Two separators appear once the
        ' value passes six digits.
        If Rd("tb1_DIV") = 29 Then
            DIV29.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000129.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001029.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001129.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001229.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001329.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001429.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001529.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001629.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001729.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001829.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001929.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 30 Then
            DIV30.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000130.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001030.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001130.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001230.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001330.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001430.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001530.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001630.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001730.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001830.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001930.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' A tb1_J0001 holding an empty string gives an empty J000131, the same as a null, so the
        ' screen cannot show which of the two was stored.
        If Rd("tb1_DIV") = 31 Then
            DIV31.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000131.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001031.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001131.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001231.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001331.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001431.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001531.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001631.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001731.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001831.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001931.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 32 Then
            DIV32.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000132.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001032.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001132.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001232.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001332.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001432.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001532.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001632.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001732.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001832.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001932.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 33 Then
            DIV33.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000133.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001033.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001133.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001233.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001333.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001433.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001533.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001633.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001733.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001833.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001933.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' The eleven data controls of division 34 take their values in the same column order as
        ' division 1. A change to one block's field list therefore has a counterpart in every
        ' other block.
        If Rd("tb1_DIV") = 34 Then
            DIV34.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000134.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001034.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001134.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001234.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001334.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001434.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001534.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001634.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001734.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001834.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001934.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 35 Then
            DIV35.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000135.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001035.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001135.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001235.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001335.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001435.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001535.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001635.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001735.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001835.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001935.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' This is the last division that has controls. A tb1_DIV of 37 or more falls through every
        ' block and only reaches the session write below.
        If Rd("tb1_DIV") = 36 Then
            ' Here the label shows "36", the highest value that any block accepts.
            DIV36.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000136.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001036.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001136.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001236.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001336.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001436.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001536.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001636.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001736.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001836.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' This is the last control that any block sets. Whatever the division, execution moves
            ' on next to the session write.
            J001936.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If

        ' This runs on every call, not only for division 1. For rows of divisions 2 to 36, and for
        ' rows that match no block, gupdchk is stored again with whatever it already held. So only
        ' a DIV 1 row changes the check values kept in the session. After a run of rows, "UpdChk"
        ' holds the values of the most recent DIV 1 row. If no such row came through, it holds
        ' whatever gupdchk held before.
        Session("UpdChk") = gupdchk

        ' True is returned whenever the method finishes, even when no block matched. Failures such
        ' as a missing column or a null tb1_DIV surface as exceptions, not as False.
        Return True
    End Function

End Class
