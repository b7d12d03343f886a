' Copies one ODBC result row at a time into the text controls of a Web Forms page, using the row's
' tb1_DIV number to pick which controls are written. Gamen_Set reads the row the reader is already
' positioned on and tests tb1_DIV against each constant from 1 to 36. It writes twelve tb1_ values
' into the controls whose names end in that number as a two-digit suffix. A DIV 1 row also fills
' the unsuffixed tb2_ summary controls and stores the two row-version markers in guPdChk. On every
' call, whatever guPdChk holds at the end is written to Session("UpdChk"), so the last call
' decides what the session keeps. Gamen_Set never calls Read or Close on the reader, so advancing
' and closing it stay with the caller.
Imports System.Data.Odbc
Partial Public Class J07036F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copies the row Rd is positioned on into the page's controls. The row's tb1_DIV value picks
    ''' which controls are filled: those whose names end in the two-digit DIV number, for example
    ''' DIV07 and J001107 for DIV 7. Rd must already be on a row, since reading a column with no
    ''' current row throws. A missing column name also throws rather than returning False.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' Each DIV test is a separate If, not ElseIf. Because the constants 1 to 36 are distinct,
        ' at most one block runs per row. Only this DIV 1 block reads the tb2_ columns and the row
        ' version markers.
        If Rd("tb1_DIV") = 1 Then
            ' Inside this block tb1_DIV has just compared equal to 1, so it cannot be DBNull here
            ' and the "0" fallback is never reached. "{0:00}" pads to two digits, so 1 shows as
            ' "01". The same holds for the DIVnn line in every block below.
            Me.DIV01.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")              '再発
            ' J0001 and J0010 are shown as stored, with no number format. They fall back to an
            ' empty string rather than "0", so a null code leaves the field blank. Assigning the
            ' Object result of IIf straight to Text relies on the late-bound conversion that
            ' Option Strict Off allows.
            Me.J000101.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                           '管理
            ' J0010 takes the same late-bound path as J0001: whatever type the driver returns is
            ' turned into text with no trimming or number format. Padding that a fixed-width
            ' column carries stays visible. A numeric value appears without group separators,
            ' unlike the J0011 figures that follow, so 1234567 shows as "1234567" here but as
            ' "1,234,567" in J001101.
            Me.J001001.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                           '学校・企業コード
            ' IIf is an ordinary function, so both arguments are evaluated and String.Format runs
            ' even when the column is DBNull. Formatting DBNull produces an empty string rather
            ' than an error, and the fallback is what gets kept. "###,###,###,##0" groups
            ' thousands with the current culture's separator and always keeps at least one digit:
            ' 1234567 gives "1,234,567" and 0 gives "0". A value longer than twelve digits still
            ' prints in full. A fractional value loses its decimals, so 12.4 shows as "12". A null
            ' column shows "0", the same as a stored zero.
            Me.J001101.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")                           '①就職
            ' J0012 to J0016, J0018 and J0019 all use the same whole-number format as J0011. J0017
            ' is the only tb1_ figure formatted differently.
            Me.J001201.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            ' Traced: a stored 25000 becomes "25,000". A stored -300 becomes "-300", because the
            ' pattern has a single section and a negative value simply gets a minus sign in front.
            Me.J001301.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            ' A separator appears only when a digit falls to its left: 999 stays "999" and 1000
            ' becomes "1,000".
            Me.J001401.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            ' The pattern ends in a single zero placeholder and has no decimal part. A stored 0.4
            ' therefore rounds to "0" and looks the same on screen as a stored zero or a null.
            Me.J001501.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            ' The group separator comes from the current thread's culture, and nothing in this
            ' function sets that culture. Under a culture that groups with a period or a space,
            ' the same 1234 appears as "1.234" or "1 234" rather than "1,234".
            Me.J001601.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' "##0.0000" always gives four decimal places and no group separator: 0.5 shows as
            ' "0.5000" and 12.34567 rounds to "12.3457". A null value shows a bare "0", not
            ' "0.0000", so the two cases can be told apart on screen.
            Me.J001701.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            ' J0018 goes back to the whole-number pattern after the four-decimal J0017. A
            ' fractional value loses its decimals here: 7.6 shows as "8".
            Me.J001801.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' Rounding to a whole number happens before grouping, so 1234567.9 shows as
            ' "1,234,568".
            Me.J001901.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            ' J0151 uses eight fixed decimals, so 0.125 shows as "0.12500000" and 1 shows as
            ' "1.00000000". As with J0017, a null shows a bare "0".
            Me.J0151.Text = IIf(Not IsDBNull(Rd("tb2_J0151")), String.Format("{0:0.00000000}", Rd("tb2_J0151")), "0")                               '学校
            ' The tb2_ controls carry no DIV suffix because only the DIV 1 row fills them. If no
            ' DIV 1 row reaches this function, they are never set here. Counts use the same
            ' thousands format as the tb1_ counts, with "0" for null.
            Me.J1501.Text = IIf(Not IsDBNull(Rd("tb2_J1501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1501")), "0")
            ' A data reader has one column list for all of its rows. The query behind Rd must
            ' therefore return every tb2_ column named in this block, even though only DIV 1 rows
            ' read them. A tb2_ column missing from that list makes the indexer throw here, after
            ' the tb1_ controls above have already been written.
            Me.J1502.Text = IIf(Not IsDBNull(Rd("tb2_J1502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1502")), "0")
            Me.J1503.Text = IIf(Not IsDBNull(Rd("tb2_J1503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1503")), "0")
            Me.J1504.Text = IIf(Not IsDBNull(Rd("tb2_J1504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1504")), "0")
            ' Traced: tb2_J1505 = 40 gives "40", and 40000 gives "40,000".
            Me.J1505.Text = IIf(Not IsDBNull(Rd("tb2_J1505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1505")), "0")
            Me.J1506.Text = IIf(Not IsDBNull(Rd("tb2_J1506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1506")), "0")

            Me.J1508.Text = IIf(Not IsDBNull(Rd("tb2_J1508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1508")), "0")
            Me.J1509.Text = IIf(Not IsDBNull(Rd("tb2_J1509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1509")), "0")

            ' This group reads the same column numbers as the J15xx group above: 01 to 06, then 08
            ' and 09. A control added to one group needs a matching column name in the reader's
            ' result.
            Me.J2501.Text = IIf(Not IsDBNull(Rd("tb2_J2501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2501")), "0")                               '民間
            ' Each J25xx control reads the tb2_ column with the same name, so the control ID and
            ' the column name are kept in step by hand. Renaming the control alone stops the page
            ' from compiling. Renaming only the column makes the lookup throw at run time.
            Me.J2502.Text = IIf(Not IsDBNull(Rd("tb2_J2502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2502")), "0")
            Me.J2503.Text = IIf(Not IsDBNull(Rd("tb2_J2503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2503")), "0")
            Me.J2504.Text = IIf(Not IsDBNull(Rd("tb2_J2504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2504")), "0")
            Me.J2505.Text = IIf(Not IsDBNull(Rd("tb2_J2505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2505")), "0")
            Me.J2506.Text = IIf(Not IsDBNull(Rd("tb2_J2506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2506")), "0")

            Me.J2508.Text = IIf(Not IsDBNull(Rd("tb2_J2508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2508")), "0")
            Me.J2509.Text = IIf(Not IsDBNull(Rd("tb2_J2509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2509")), "0")

            ' This group and the J45xx group read 01 to 05, then 08 and 09. Neither reads an 06
            ' column, unlike the two groups above.
            Me.J3501.Text = IIf(Not IsDBNull(Rd("tb2_J3501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3501")), "0")                               '国公立
            ' Traced for J3502: 0 and null both show "0", and 1001 shows "1,001".
            Me.J3502.Text = IIf(Not IsDBNull(Rd("tb2_J3502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3502")), "0")
            Me.J3503.Text = IIf(Not IsDBNull(Rd("tb2_J3503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3503")), "0")
            Me.J3504.Text = IIf(Not IsDBNull(Rd("tb2_J3504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3504")), "0")
            Me.J3505.Text = IIf(Not IsDBNull(Rd("tb2_J3505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3505")), "0")

            Me.J3508.Text = IIf(Not IsDBNull(Rd("tb2_J3508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3508")), "0")
            Me.J3509.Text = IIf(Not IsDBNull(Rd("tb2_J3509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3509")), "0")

            ' Like the three groups before it, the J45xx figures are written only when the
            ' matching row has DIV 1. A result with no DIV 1 row leaves them with whatever Text
            ' they already had.
            Me.J4501.Text = IIf(Not IsDBNull(Rd("tb2_J4501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4501")), "0")                               '外国人
            Me.J4502.Text = IIf(Not IsDBNull(Rd("tb2_J4502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4502")), "0")
            Me.J4503.Text = IIf(Not IsDBNull(Rd("tb2_J4503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4503")), "0")
            Me.J4504.Text = IIf(Not IsDBNull(Rd("tb2_J4504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4504")), "0")
            Me.J4505.Text = IIf(Not IsDBNull(Rd("tb2_J4505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4505")), "0")

            ' The column numbers jump from 05 to 08 here, so any control numbered 06 or 07 for
            ' this group needs its own line and a matching column in the query.
            Me.J4508.Text = IIf(Not IsDBNull(Rd("tb2_J4508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4508")), "0")
            Me.J4509.Text = IIf(Not IsDBNull(Rd("tb2_J4509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4509")), "0")

            '更新チェック用
            guPdChk(0) = ""
            ' Slot 0 is set to an empty string, slot 1 takes tb1_UPDCHK and slot 2 takes
            ' tb2_UPDCHK, in that order. Session("UpdChk") is written from this same variable at
            ' the end of the function, so anything comparing markers from the session must use
            ' these positions. Unlike the display fields, these two reads have no IsDBNull
            ' fallback.
            guPdChk(1) = Rd("tb1_UPDCHK")
            ' The tb2_ marker is taken only from the DIV 1 row, as are all tb2_ values on this
            ' page.
            guPdChk(2) = Rd("tb2_UPDCHK")
        End If

        ' Blocks for DIV 2 to 36 fill only the tb1_ fields for their own suffix. They leave the
        ' tb2_ controls and the update markers as the DIV 1 block left them.
        If Rd("tb1_DIV") = 2 Then
            ' The control suffix must equal the DIV number, here 02. Adding a category means
            ' adding a full set: DIVnn, J0001nn, J0010nn and J0011nn to J0019nn, plus a block like
            ' this one.
            Me.DIV02.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            ' The DIV 2 controls follow the same rules as DIV 1 for J0001: a null gives an empty
            ' field rather than "0", and the value is shown without any number format.
            Me.J000102.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001002.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            ' Traced: tb1_J0011 = 2048 on a DIV 2 row gives J001102 "2,048" and leaves J001101
            ' untouched.
            Me.J001102.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001202.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001302.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001402.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001502.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001602.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' Every block formats J0017 as a four-decimal rate and the other J00xx figures as
            ' whole numbers. A change to one block's format has to be repeated in all 36 to keep
            ' the categories consistent.
            Me.J001702.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            ' J0018 and J0019 close each block. With them, every block writes twelve controls:
            ' DIVnn, J0001nn, J0010nn and the nine figures J0011nn to J0019nn.
            Me.J001802.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001902.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If


        ' From here on, each block differs only in the DIV constant it tests and the two-digit
        ' suffix of the controls it writes to. The field list and formats are identical to the DIV
        ' 2 block.
        If Rd("tb1_DIV") = 3 Then             '内定
            ' For a DIV 3 row, String.Format("{0:00}", 3) gives "03". That matches the suffix of
            ' the control it is written to, so the shown number and the control name agree.
            Me.DIV03.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000103.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001003.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001103.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001203.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001303.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001403.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001503.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001603.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001703.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001803.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001903.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If

        ' Each test reads tb1_DIV again through the indexer, which is a lookup by column name. One
        ' call therefore reads the column 36 times in the tests alone, plus once more inside the
        ' block that matches.
        If Rd("tb1_DIV") = 4 Then             '主定
            Me.DIV04.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000104.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001004.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001104.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001204.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001304.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001404.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001504.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001604.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001704.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001804.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001904.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' The test compares the column's Object value with an Integer through late binding. A
        ' stored 5 of any numeric type, such as a decimal 5.0, compares equal. A value such as 5.5
        ' matches no constant, so the row fills nothing.
        If Rd("tb1_DIV") = 5 Then             '素浪人
            Me.DIV05.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000105.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001005.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001105.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001205.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001305.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001405.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001505.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001605.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001705.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001805.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001905.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If


        ' A DIV column returned as text is also compared as a number, because Visual Basic
        ' converts a string to Double when comparing it with a numeric value. Both "6" and "06"
        ' reach this block.
        If Rd("tb1_DIV") = 6 Then             '家庭教師
            Me.DIV06.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000106.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001006.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001106.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001206.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001306.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001406.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001506.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001606.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001706.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001806.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001906.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If


        ' Worked row: DIV 7 with tb1_J0011 = 48 and tb1_J0017 = 0.625 gives DIV07 "07", J001107
        ' "48" and J001707 "0.6250". Every control with a different suffix keeps its current text.
        If Rd("tb1_DIV") = 7 Then             '院進学
            Me.DIV07.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000107.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001007.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001107.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001207.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001307.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001407.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001507.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001607.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001707.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001807.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001907.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If

        ' A call changes only the twelve controls with the row's own suffix, here 08. Controls
        ' filled by earlier calls for other DIV numbers keep their text, so successive rows with
        ' different DIV values build up side by side on the page.
        If Rd("tb1_DIV") = 8 Then             '草食
            Me.DIV08.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000108.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001008.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001108.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001208.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001308.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001408.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001508.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001608.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001708.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001808.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001908.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If
        ' When two DIV 9 rows are passed in turn, the second call overwrites all twelve suffix-09
        ' controls. Nothing from the first row is added in or kept.
        If Rd("tb1_DIV") = 9 Then             '夜間
            Me.DIV09.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000109.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001009.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001109.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001209.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001309.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001409.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001509.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001609.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001709.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001809.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001909.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' Two-digit padding only changes the numbers 1 to 9. From DIV 10 upward the shown number
        ' equals the plain value, so this control gets "10".
        If Rd("tb1_DIV") = 10 Then             '通信
            Me.DIV10.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000110.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001010.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001110.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001210.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001310.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001410.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001510.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001610.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001710.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001810.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001910.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' Once this block has run, the tests for 12 to 36 are still evaluated and all fail.
        ' Nothing leaves the function early, so the same number of tests runs on every call,
        ' whichever block matched.
        If Rd("tb1_DIV") = 11 Then             '留学
            Me.DIV11.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000111.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001011.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001111.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001211.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001311.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001411.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001511.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001611.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001711.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001811.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001911.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' Each name such as J001112 is the column number 0011 followed by the suffix 12. Each
        ' Me.J0011nn reference must match a control field declared on the page, or the class does
        ' not compile.
        If Rd("tb1_DIV") = 12 Then             '在職人
            Me.DIV12.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000112.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001012.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001112.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001212.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001312.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001412.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001512.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001612.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001712.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001812.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001912.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' Worked row: tb1_J0012 = 1500000 gives J001213 "1,500,000". A null tb1_J0001 leaves
        ' J000113 empty, while a null tb1_J0012 gives "0".
        If Rd("tb1_DIV") = 13 Then             '不足
            Me.DIV13.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000113.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001013.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001113.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001213.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001313.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001413.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001513.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001613.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001713.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001813.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001913.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' A null J0001 or J0010 writes an empty string rather than skipping the assignment. Text
        ' left in J000114 or J001014 by an earlier call is cleared, not kept.
        If Rd("tb1_DIV") = 14 Then             '未定
            Me.DIV14.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000114.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001014.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001114.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001214.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001314.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001414.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001514.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001614.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001714.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001814.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001914.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' Worked value for J0017: 0.98766 rounds at the fourth decimal to "0.9877", and 100 shows
        ' as "100.0000".
        If Rd("tb1_DIV") = 15 Then             '留年
            Me.DIV15.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000115.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001015.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001115.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001215.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001315.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001415.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001515.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001615.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001715.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001815.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001915.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If


        ' J0017 has no group separator in its pattern. A rate of 1234.5 shows as "1234.5000",
        ' while the counts beside it are grouped.
        If Rd("tb1_DIV") = 16 Then             '在学
            Me.DIV16.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000116.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001016.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001116.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001216.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001316.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001416.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001516.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001616.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001716.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001816.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001916.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If
        ' The Session assignment and the return come after all the tests. A DIV 17 row therefore
        ' still writes Session("UpdChk") again, using guPdChk as it stands.
        If Rd("tb1_DIV") = 17 Then             '不明
            Me.DIV17.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000117.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001017.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001117.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001217.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001317.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001417.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001517.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001617.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001717.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001817.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001917.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If


        ' If a column named in this block is missing from the reader, the indexer throws partway
        ' through the block. The controls already assigned in the block keep their new text, and
        ' the Session write and the return are never reached.
        If Rd("tb1_DIV") = 18 Then             '退学
            Me.DIV18.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000118.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001018.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001118.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001218.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001318.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001418.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001518.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001618.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001718.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001818.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001918.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' Worked row: tb1_J0015 = 12 and tb1_J0016 = 0 give J001519 "12" and J001619 "0". For
        ' J0016 the "0" comes from the format itself, not from the null fallback.
        If Rd("tb1_DIV") = 19 Then             '辞退
            Me.DIV19.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000119.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001019.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001119.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001219.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001319.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001419.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001519.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001619.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001719.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001819.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001919.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If


        ' The controls receive formatted strings such as "1,234" or "0.5000", not raw numbers.
        ' Code that later reads these Text values back as numbers will see the separators and the
        ' fixed decimals.
        If Rd("tb1_DIV") = 20 Then             '推薦
            Me.DIV20.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000120.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001020.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001120.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001220.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001320.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001420.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001520.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001620.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001720.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001820.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001920.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' Each statement in a block reads its own column and writes its own control, so their
        ' order does not change the finished page. Order matters only when a read throws, since
        ' statements before the failing one have already taken effect.
        If Rd("tb1_DIV") = 21 Then             '指定校推薦
            Me.DIV21.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000121.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001021.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001121.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001221.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001321.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001421.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001521.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001621.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001721.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001821.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001921.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If


        ' Worked row: DIV 22 with every J column null gives DIV22 "22", empty J000122 and J001022,
        ' and "0" in the nine figure fields, J001722 included.
        If Rd("tb1_DIV") = 22 Then             '成継
            Me.DIV22.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000122.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001022.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001122.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001222.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001322.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001422.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001522.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001622.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001722.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001822.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001922.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' A negative rate keeps its sign in the four-decimal pattern: -0.25 shows as "-0.2500".
        If Rd("tb1_DIV") = 23 Then             '検学
            Me.DIV23.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000123.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001023.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001123.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001223.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001323.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001423.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001523.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001623.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001723.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001823.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001923.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If
        ' Traced: a count of 1000000000 shows as "1,000,000,000", and each further group of three
        ' digits adds one more separator.
        If Rd("tb1_DIV") = 24 Then             '進学
            Me.DIV24.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000124.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001024.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001124.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001224.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001324.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001424.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001524.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001624.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001724.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001824.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001924.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' Inside this block the value just compared equal to 25, so DIV25 can only show "25". That
        ' holds even when it is stored as a decimal 25.0, since the "00" format prints no
        ' decimals.
        If Rd("tb1_DIV") = 25 Then             ' 就職
            Me.DIV25.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000125.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001025.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001125.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001225.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001325.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001425.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001525.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001625.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001725.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001825.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001925.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If
        ' All tests read the same column, so one row can never fill two suffixes. Showing figures
        ' under two DIV numbers needs two rows in the result, one for each number.
        If Rd("tb1_DIV") = 26 Then             ' 求人
            Me.DIV26.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000126.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001026.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001126.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001226.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001326.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001426.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001526.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001626.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001726.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001826.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001926.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' The function computes no totals, ratios or differences. Each figure shown in the DIV 27
        ' controls is a single stored column, formatted and copied as it is.
        If Rd("tb1_DIV") = 27 Then             '書類
            Me.DIV27.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000127.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001027.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001127.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001227.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001327.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001427.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001527.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001627.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001727.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001827.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001927.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If


        ' Blocks 27 and 28 write to different controls (suffixes 27 and 28) even though their
        ' labels match. Which one runs depends only on the stored DIV number.
        If Rd("tb1_DIV") = 28 Then             '書類
            Me.DIV28.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            ' As in the other blocks, J0001 is copied as it is: it is not passed to String.Format,
            ' so a numeric J0001 appears without grouping or padding.
            Me.J000128.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001028.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001128.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001228.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001328.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001428.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001528.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001628.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001728.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001828.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001928.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' The match is exact. A stored 29.0001 equals no constant from 1 to 36, so the row is
        ' passed over without an error and without any change to the page.
        If Rd("tb1_DIV") = 29 Then             '連絡
            Me.DIV29.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000129.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001029.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001129.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001229.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001329.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001429.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001529.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001629.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001729.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001829.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001929.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Traced: tb1_J0014 = 12345678 on a DIV 30 row gives J001430 "12,345,678".
        If Rd("tb1_DIV") = 30 Then             '保護
            Me.DIV30.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000130.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001030.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001130.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001230.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001330.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001430.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001530.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001630.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001730.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001830.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001930.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' Only the DIV 1 block writes guPdChk. A DIV 31 row leaves guPdChk(1) and guPdChk(2) as
        ' they were before the call, yet the Session write at the end still runs.
        If Rd("tb1_DIV") = 31 Then             '級その他
            Me.DIV31.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000131.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001031.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001131.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001231.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001331.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001431.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001531.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001631.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001731.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001831.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001931.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If
        ' DIV 32 fills the suffix-32 controls with the same formats as every other block, so a
        ' change to a format here has to be made in the other 35 blocks as well.
        If Rd("tb1_DIV") = 32 Then             '級指定無
            Me.DIV32.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000132.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001032.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001132.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001232.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001332.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001432.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001532.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001632.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001732.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001832.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001932.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        End If

        ' DIV 33 follows the same pattern as its neighbours and fills the controls suffixed 33.
        If Rd("tb1_DIV") = 33 Then
            ' DIV33 shows "33". Because the number already has two digits, the "00" format adds
            ' nothing here.
            Me.DIV33.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000133.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001033.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001133.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001233.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001333.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001433.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001533.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001633.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001733.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001833.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001933.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' DIV values below 1 never reach a block either: 0 and negative numbers match no constant,
        ' leave every control untouched and still return True.
        If Rd("tb1_DIV") = 34 Then             '仮決定
            Me.DIV34.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000134.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001034.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001134.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001234.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001334.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001434.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001534.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001634.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001734.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001834.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001934.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Worked row: tb1_J0018 = 5 and tb1_J0019 = null give J001835 "5" and J001935 "0".
        If Rd("tb1_DIV") = 35 Then             '途中
            Me.DIV35.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000135.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001035.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001135.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001235.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001335.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001435.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001535.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001635.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            Me.J001735.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001835.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            Me.J001935.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' 36 is the highest DIV handled. A row with any other DIV value matches no block, fills no
        ' control and still lets the function return True.
        If Rd("tb1_DIV") = 36 Then             '未決定
            ' DIV 36 has the highest suffix that has controls. Reaching this block means all 35
            ' earlier tests have already been evaluated and failed.
            Me.DIV36.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0")                              '再発
            Me.J000136.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "")                             '管理
            Me.J001036.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "")                             '学校・企業コード
            Me.J001136.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            Me.J001236.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            Me.J001336.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            Me.J001436.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            Me.J001536.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            Me.J001636.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' As in every block, J0017 uses four fixed decimals, so 0.1 shows as "0.1000", while a
            ' null shows a bare "0".
            Me.J001736.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            Me.J001836.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' This is the last control assignment in the function. After it, only the Session
            ' write and the return remain, and both run whether or not any block matched.
            Me.J001936.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Visual Basic names are case-insensitive, so gupdchk is the same variable as guPdChk in
        ' the DIV 1 block. This line runs on every call, not only for DIV 1. Within this function
        ' guPdChk changes only when a DIV 1 row is read, so the session holds whatever the
        ' variable contains at the time of the call.
        Session("UpdChk") = gupdchk

        ' The only return value is True. A caller cannot use it to tell whether any control was
        ' filled; for example, a row with DIV 40 also returns True.
        Return True

    End Function


End Class
