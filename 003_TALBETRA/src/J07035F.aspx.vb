' Fills a fixed grid of up to 36 display rows, plus one set of tb2 totals, from an ODBC data
' reader. Each call to Gamen_Set reads the reader's current row. It uses the tb1_DIV value to pick
' the row of controls whose two-digit suffix matches, then writes formatted text into that row's
' DIV and J-prefixed controls. Only a reader row with tb1_DIV 1 also fills the tb2 figures and
' refreshes the page's gupdchk array, which every call then writes to Session("UpdChk"). The
' caller has to advance the reader with Read before each call, and calls once per reader row to
' fill the grid.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc

Partial Public Class J07035F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills one display row from the current reader row. The row filled is the one whose two-digit
    ''' control suffix equals tb1_DIV, so DIV 7 writes DIV07 and J000107 through J001907. A tb1_DIV
    ''' outside 1 to 36 writes no control, but the session store at the end still runs. Each If
    ''' below is tested on every call rather than chained with ElseIf; since all compare the same
    ''' value, at most one block runs. Every field goes through IIf, which evaluates both branches
    ''' before choosing, so the reader lookup and format call run even for a null column, and that
    ''' result is then discarded. Numeric fields fall back to "0" on null, text fields to an empty
    ''' string.
    ''' </summary>
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean
        '**********************************************************************
        '処 理 名:画面項目貨物属性出荷先へ設定処理
        '関 数 名:Gamen_Set
        '引    数:RD : データリーダー
        '戻 り 値:True  : 正常終了
        '         :False : 異常終了
        '処理説明:画面項目貨物属性出荷先へ設定処理
        '**********************************************************************

        'ＤＩＶ
        If Rd.Item("tb1_DIV") = 1 Then
            '区分
            DIV01.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            ' J0001 and J0010 are shown as read, with no format, and a null becomes an empty
            ' string rather than "0". This is unlike every numeric field in the row.
            J000101.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            ' J0010 goes into the control without Trim or any pattern, so any padding or spacing
            ' the driver returns stays in the text. Only a null is replaced, and then by an empty
            ' string, so this control never shows the "0" the amount fields fall back to.
            J001001.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            ' Whole-number format with group separators. 1234567 shows as "1,234,567", 1234567.6
            ' rounds to "1,234,568", and 0 shows as "0". That is the same text as the null
            ' fallback, so a zero and a missing value look alike. The separator and rounding
            ' follow the current culture because no format provider is passed.
            J001101.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            ' J0012 uses the same grouped pattern as J0011. 2345.6 becomes "2,346" and -1234.7
            ' becomes "-1,235". The rounding changes only the text; the value the reader holds is
            ' not touched, and nothing is written back.
            J001201.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            ' For J0013, a value under 1000 gets no separator, so 812 shows as "812". The #
            ' placeholders add nothing when there are no digits left to place, and the last 0
            ' keeps one digit for a zero.
            J001301.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' If J0014 comes back as a string rather than a number, String.Format ignores the
            ' numeric pattern because String is not formattable. The text then appears as read,
            ' with no grouping and no rounding.
            J001401.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            ' When J0015 is null, IIf still calls String.Format with the DBNull value. DBNull is
            ' not formattable, so it goes through its ToString and gives an empty string, so the
            ' discarded branch raises no error before the "0" is chosen.
            J001501.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            ' J0016 shares the grouped pattern: 7 shows as "7" and 70000 as "70,000". A separator
            ' appears only once the rounded value has a fourth integer digit, counted from the
            ' right.
            J001601.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Four fixed decimals with no grouping. 12.3456789 shows as "12.3457" and 0.5 as
            ' "0.5000". A null shows as plain "0", so it can be told apart from a stored zero,
            ' which shows as "0.0000". Values of 1000 or more still print in full, because the
            ' leading # only suppresses zeros and never truncates.
            J001701.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            ' J0018 and J0019 return to the grouped whole-number format after the four-decimal
            ' J0017. Only J0017 differs within the tb1 set.
            J001801.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' J0019 closes the tb1 set for row 01, so 5000000.49 shows as "5,000,000". Every field
            ' from here to the end of the block reads a tb2 column from the same reader row
            ' instead of a tb1 column.
            J001901.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")

            ' Eight fixed decimals: 0.123456789 shows as "0.12345679" and 1 as "1.00000000". The
            ' null fallback "0" carries no decimals. This rate and the tb2 figures below are
            ' filled only from the DIV 1 row; rows 02 to 36 never touch them.
            J0151.Text = IIf(IsDBNull(Rd.Item("tb2_J0151")) = False, String.Format("{0:0.00000000}", Rd.Item("tb2_J0151")), "0")
            ' The tb2 totals use the same grouped whole-number format as the tb1 amounts, so any
            ' fraction is rounded for display only. The control text is therefore not the stored
            ' value and should not be parsed back as one.
            J1501.Text = IIf(IsDBNull(Rd.Item("tb2_J1501")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1501")), "0")
            ' J1502 repeats the J1501 pattern, so 43210.9 shows as "43,211". These tb2 lookups sit
            ' inside the DIV 1 block. A reader row with any other DIV value never has its tb2
            ' columns read, so those columns may hold anything on such rows.
            J1502.Text = IIf(IsDBNull(Rd.Item("tb2_J1502")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1502")), "0")
            ' The 15 group reads suffixes 01 to 06, then 08 and 09. Each line writes the control
            ' whose name ends in the same digits as its column, so tb2_J1503 goes to J1503.
            J1503.Text = IIf(IsDBNull(Rd.Item("tb2_J1503")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1503")), "0")
            ' J1504 example: 100 shows as "100" and 1000 as "1,000", the smallest whole value that
            ' gets a group separator under this pattern.
            J1504.Text = IIf(IsDBNull(Rd.Item("tb2_J1504")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1504")), "0")
            ' A null J1505 falls back to "0". On screen this looks the same as a stored 0 or a
            ' value under 0.5, such as 0.3, which also rounds to "0".
            J1505.Text = IIf(IsDBNull(Rd.Item("tb2_J1505")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1505")), "0")
            ' J1506 is the last of the consecutive suffixes in the 15 group. The next line goes
            ' straight to suffix 08, and each control is paired with the column of the same
            ' suffix.
            J1506.Text = IIf(IsDBNull(Rd.Item("tb2_J1506")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1506")), "0")
            ' J1508 example: 88888.8 shows as "88,889". Rounding can carry into a new group, so
            ' 999999.6 shows as "1,000,000".
            J1508.Text = IIf(IsDBNull(Rd.Item("tb2_J1508")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1508")), "0")
            ' J1509 ends the 15 group; 600.2 shows as "600". The 15 group fills eight controls in
            ' all.
            J1509.Text = IIf(IsDBNull(Rd.Item("tb2_J1509")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J1509")), "0")
            ' J2501 starts the 25 group, which has the same eight suffixes as the 15 group: 01 to
            ' 06, 08 and 09, each read from the tb2 column of the same name.
            J2501.Text = IIf(IsDBNull(Rd.Item("tb2_J2501")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2501")), "0")
            J2502.Text = IIf(IsDBNull(Rd.Item("tb2_J2502")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2502")), "0")
            ' For J2503, a negative such as -250 keeps its sign and shows as "-250". The pattern
            ' has one section only, so negatives use the same digits with a leading minus.
            J2503.Text = IIf(IsDBNull(Rd.Item("tb2_J2503")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2503")), "0")
            J2504.Text = IIf(IsDBNull(Rd.Item("tb2_J2504")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2504")), "0")
            ' J2505 example: 1234567890 shows as "1,234,567,890". That fills all four groups of
            ' the pattern, and larger values still print every digit.
            J2505.Text = IIf(IsDBNull(Rd.Item("tb2_J2505")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2505")), "0")
            J2506.Text = IIf(IsDBNull(Rd.Item("tb2_J2506")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2506")), "0")
            ' J2508 follows J2506 directly, in the same layout as the 15 group, so the controls
            ' and columns stay paired by suffix.
            J2508.Text = IIf(IsDBNull(Rd.Item("tb2_J2508")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2508")), "0")
            J2509.Text = IIf(IsDBNull(Rd.Item("tb2_J2509")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J2509")), "0")
            ' J3501 starts the 35 group, which reads seven fields: 01 to 05, then 08 and 09. That
            ' is one fewer than the 15 and 25 groups, since no suffix 06 is read here.
            J3501.Text = IIf(IsDBNull(Rd.Item("tb2_J3501")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3501")), "0")
            J3502.Text = IIf(IsDBNull(Rd.Item("tb2_J3502")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3502")), "0")
            J3503.Text = IIf(IsDBNull(Rd.Item("tb2_J3503")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3503")), "0")
            ' J3504 example: 9.99 shows as "10". A value just under a whole number rounds up into
            ' the next digit count.
            J3504.Text = IIf(IsDBNull(Rd.Item("tb2_J3504")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3504")), "0")
            J3505.Text = IIf(IsDBNull(Rd.Item("tb2_J3505")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3505")), "0")
            ' J3508 follows J3505 directly. No tb2 column with suffix 06 or 07 is read for the 35
            ' group, so the display for this group has seven figures.
            J3508.Text = IIf(IsDBNull(Rd.Item("tb2_J3508")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3508")), "0")
            J3509.Text = IIf(IsDBNull(Rd.Item("tb2_J3509")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J3509")), "0")
            ' J4501 starts the 45 group, laid out like the 35 group with seven fields: 01 to 05,
            ' 08 and 09, all in the grouped whole-number pattern.
            J4501.Text = IIf(IsDBNull(Rd.Item("tb2_J4501")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4501")), "0")
            J4502.Text = IIf(IsDBNull(Rd.Item("tb2_J4502")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4502")), "0")
            J4503.Text = IIf(IsDBNull(Rd.Item("tb2_J4503")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4503")), "0")
            ' J4504 example: 0.51 shows as "1". A small positive fraction therefore becomes a
            ' visible 1, while 0.49 would show as "0".
            J4504.Text = IIf(IsDBNull(Rd.Item("tb2_J4504")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4504")), "0")
            J4505.Text = IIf(IsDBNull(Rd.Item("tb2_J4505")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4505")), "0")
            ' J4508 and J4509 are the last display writes in the DIV 1 block. The update-check
            ' values set after them come from the same reader row.
            J4508.Text = IIf(IsDBNull(Rd.Item("tb2_J4508")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4508")), "0")
            ' J4509 example: 45000.1 shows as "45,000". Across the four groups this block fills
            ' thirty tb2 amount controls (8 + 8 + 7 + 7), all with the same grouped pattern.
            J4509.Text = IIf(IsDBNull(Rd.Item("tb2_J4509")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb2_J4509")), "0")
            '更新チェック
            gupdchk(0) = ""
            ' The update-check values are set only while the DIV 1 row is read. Rows for other
            ' divisions leave gupdchk as it was, yet the whole array is written to
            ' Session("UpdChk") at the end of every call. Slot 0 is cleared, slot 1 takes
            ' tb1_UPDCHK and slot 2 takes tb2_UPDCHK, stored as read, without the null fallback
            ' the display fields use.
            gupdchk(1) = Rd.Item("tb1_UPDCHK")
            ' tb2_UPDCHK comes from the same reader row as the tb2 figures shown above, so the
            ' stored value belongs to the totals now on screen.
            gupdchk(2) = Rd.Item("tb2_UPDCHK")
        End If
        ' Row 02 takes only tb1 fields. The tb2 columns on this row are not read, and gupdchk
        ' keeps whatever the DIV 1 row set, if that row was read earlier.
        If Rd.Item("tb1_DIV") = 2 Then
            '区分
            DIV02.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            ' Row 02 starts with J0001, copied as the column value, with an empty string for null.
            ' No number pattern applies, so a value such as "AB-12" stays exactly as read.
            J000102.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001002.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            ' Row 02's J0011 gets the same grouped whole-number pattern as row 01, so 2500.75
            ' shows as "2,501". Each row from 02 to 36 repeats the row 01 tb1 formats field for
            ' field.
            J001102.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001202.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001302.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001402.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001502.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001602.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 02's J0017 keeps four decimals: 2.71828 shows as "2.7183". This pattern has no
            ' group separator, so 12345.6789 shows as "12345.6789" with no comma.
            J001702.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001802.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 02 ends with J0019; 150.2 shows as "150". After this block, the remaining If
            ' tests still run for this reader row, even though none of them can match.
            J001902.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 03 follows the row 02 pattern with suffix 03. Control names are fixed per row, so a
        ' new division would need its own block and its own set of controls.
        If Rd.Item("tb1_DIV") = 3 Then
            '区分
            DIV03.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            ' Row 03's J0001 replaces whatever text J000103 held before, on each call whose
            ' tb1_DIV is 3. Nothing clears the control when no such row arrives.
            J000103.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001003.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001103.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001203.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001303.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' Row 03's J0014 example: 77777.7 shows as "77,778". The rounding to a whole number
            ' happens inside String.Format, before the text reaches the control.
            J001403.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001503.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001603.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 03's J0017 of 45 shows as "45.0000" and -1.5 as "-1.5000". The pattern fixes
            ' four decimals and keeps the sign, since it has no separate negative section.
            J001703.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001803.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001903.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 04: a J0011 value of 98765.4 shows as "98,765", as in every row.
        If Rd.Item("tb1_DIV") = 4 Then
            '区分
            DIV04.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            ' Row 04 writes its J0001 text to J000104. Every row reads the same tb1 column names,
            ' so the control suffix chosen by tb1_DIV is what keeps the rows apart.
            J000104.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001004.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001104.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001204.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001304.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001404.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001504.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            ' Row 04's J0016 example: 100000 shows as "100,000", with the group separator taken
            ' from the current culture.
            J001604.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 04's J0017 example: 0.0001 shows as "0.0001", the smallest nonzero step this
            ' pattern can display. Anything under 0.00005 shows as "0.0000".
            J001704.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001804.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001904.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 05: a J0017 of 3.14159 shows as "3.1416", rounded at the fourth decimal.
        If Rd.Item("tb1_DIV") = 5 Then
            '区分
            DIV05.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            ' Row 05's J0001 null gives an empty J000105 rather than "0", the same fallback as
            ' J0010, and unlike the nine numeric fields of the row.
            J000105.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001005.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001105.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            ' Row 05's J0012 example: 6000 shows as "6,000". 6000.4 would show the same text,
            ' since the fraction is rounded away.
            J001205.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001305.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001405.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001505.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001605.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001705.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            ' Row 05's J0018 example: -75.2 shows as "-75". Rounding is applied to the magnitude
            ' and the minus sign is kept.
            J001805.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001905.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 06: a null J0014 shows as "0", while a null J0010 shows as an empty string.
        If Rd.Item("tb1_DIV") = 6 Then
            '区分
            DIV06.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000106.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001006.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001106.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            ' Row 06's J0012 example: 314159.26 shows as "314,159". The separator is inserted
            ' every three digits counted from the units place.
            J001206.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001306.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001406.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001506.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001606.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 06's J0017 takes its decimal mark from the current culture because no format
            ' provider is passed. Under a culture that uses a comma as the decimal mark, 1.25
            ' shows as "1,2500".
            J001706.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001806.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 06's J0019 example: 40 shows as "40". With fewer than four digits, the #
            ' placeholders and group commas of the pattern produce no output.
            J001906.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 07: the DIV control is formatted with {0:00}, so 7 becomes "07" in DIV07.
        If Rd.Item("tb1_DIV") = 7 Then
            '区分
            DIV07.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            ' Row 07 reads the same eleven tb1 columns as every other row. Only the control suffix
            ' 07 differs, so copying this block for a new row means changing the control names and
            ' the compared number.
            J000107.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001007.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001107.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001207.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001307.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' Row 07's J0014 example: 12000.6 shows as "12,001". The rounded whole number, not the
            ' stored fraction, decides where the separator goes.
            J001407.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001507.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001607.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 07's J0017 example: 0.875 shows as "0.8750". The trailing 0 is forced by the
            ' pattern's four 0 placeholders after the point.
            J001707.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001807.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001907.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 08: negative amounts keep their sign under the grouped format, so -4500 shows as
        ' "-4,500".
        If Rd.Item("tb1_DIV") = 8 Then
            '区分
            DIV08.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            ' Row 08's J0001 goes through IIf, which returns Object. The Text assignment then
            ' converts that Object to String at run time, relying on late binding rather than an
            ' explicit conversion.
            J000108.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001008.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001108.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001208.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            ' Row 08's J0013 example: 808080 shows as "808,080".
            J001308.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001408.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001508.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001608.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 08's J0017 example: -0.25 shows as "-0.2500". The leading ## placeholders print
            ' nothing, and the single 0 before the point keeps the "0".
            J001708.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001808.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001908.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 09 is the last single-digit division that {0:00} pads, giving "09".
        If Rd.Item("tb1_DIV") = 9 Then
            '区分
            DIV09.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000109.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001009.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            ' Row 09's J0011 example: 9 shows as "9". The single 0 at the end of the pattern
            ' guarantees one digit and adds no padding.
            J001109.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001209.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001309.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001409.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001509.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001609.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 09's J0017 example: 9.87654 shows as "9.8765", rounded at the fourth decimal
            ' because the fifth digit is 4.
            J001709.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001809.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 09's J0019 example: 19999.9 shows as "20,000". Rounding can change every
            ' displayed digit and the width of the text.
            J001909.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 10 already has two digits, so {0:00} adds no padding and DIV10 shows "10".
        If Rd.Item("tb1_DIV") = 10 Then
            '区分
            DIV10.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            ' Row 10's control names end in 10, in the same way that row 01's end in 01. The
            ' matching DIV10 text needs no padding.
            J000110.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001010.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001110.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001210.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            ' Row 10's J0013 example: 10010 shows as "10,010". Zeros inside the number are kept,
            ' because only leading positions use # placeholders.
            J001310.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001410.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001510.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001610.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 10's J0017 example: 10 shows as "10.0000". A whole number is still given four
            ' decimal places.
            J001710.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001810.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001910.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 11: a J0017 of 0.00004 rounds to "0.0000" and shows the same as a stored zero. A
        ' null still shows "0".
        If Rd.Item("tb1_DIV") = 11 Then
            '区分
            DIV11.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000111.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            ' Row 11's J0010 null gives an empty J001011 and never "0". A maintainer checking for
            ' missing data must test the text and numeric controls differently.
            J001011.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001111.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001211.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            ' Row 11's J0013 example: 1100.1 shows as "1,100".
            J001311.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001411.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001511.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001611.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001711.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            ' Row 11's J0018 example: 11111111 shows as "11,111,111", using three of the pattern's
            ' four groups.
            J001811.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001911.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 12: a J0012 of 1000000000 shows as "1,000,000,000". Larger values still group,
        ' because extra digits are placed before the first group.
        If Rd.Item("tb1_DIV") = 12 Then
            '区分
            DIV12.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000112.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001012.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            ' Row 12's J0011 example: -12000 shows as "-12,000". The minus sign comes before the
            ' first digit group.
            J001112.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001212.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001312.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001412.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001512.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001612.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 12's J0017 example: 1.2 shows as "1.2000".
            J001712.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001812.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 12's J0019 example: 0.6 shows as "1". A positive fraction of 0.5 or more reaches
            ' the screen as a whole unit.
            J001912.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 13: the match is a late-bound comparison of the column value with an Integer, so a
        ' decimal 13 read from the database also selects this block.
        If Rd.Item("tb1_DIV") = 13 Then
            '区分
            DIV13.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            ' Row 13 was matched by one of thirty-six separate If tests. Each test reads tb1_DIV
            ' from the reader again, so every call reads that column thirty-six times in the
            ' conditions alone.
            J000113.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001013.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001113.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001213.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001313.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001413.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            ' Row 13's J0015 example: 1313.13 shows as "1,313".
            J001513.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001613.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 13's J0017 example: 13.131313 shows as "13.1313". The digits beyond the fourth
            ' decimal are dropped by rounding, not shown.
            J001713.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001813.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001913.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 14 fills the same eleven tb1 fields as every row from 02 on: DIV, two text fields,
        ' seven grouped amounts and one four-decimal rate.
        If Rd.Item("tb1_DIV") = 14 Then
            '区分
            DIV14.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000114.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001014.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001114.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            ' Row 14's J0012 example: 140000 shows as "140,000".
            J001214.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001314.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001414.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001514.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001614.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 14's J0017 example: 0.14 shows as "0.1400". Compare this with a null J0017,
            ' which shows as plain "0" with no decimals.
            J001714.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001814.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 14's J0019 example: -1.2 shows as "-1". A negative fraction rounds toward the
            ' nearer whole number and keeps its sign.
            J001914.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 15: a J0016 of 999.5 rounds to "1,000". The displayed figure can therefore gain a
        ' group separator that the stored value lacks.
        If Rd.Item("tb1_DIV") = 15 Then
            '区分
            DIV15.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000115.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001015.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            ' Row 15's J0011 example: 15.9 shows as "16".
            J001115.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001215.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001315.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001415.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001515.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001615.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 15's J0017 example: 1.55556 shows as "1.5556", because the fifth decimal is
            ' above five.
            J001715.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001815.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 15's J0019 example: 1500 shows as "1,500".
            J001915.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 16: each field reads its column twice, once for the null test and once for the
        ' value, so the column must be present even when it holds null.
        If Rd.Item("tb1_DIV") = 16 Then
            '区分
            DIV16.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000116.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001016.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001116.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001216.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001316.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' Row 16's J0014 example: 16.4 shows as "16". The .4 is lost on screen, though the
            ' reader value keeps it.
            J001416.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001516.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001616.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 16's J0017 example: 0.016 shows as "0.0160".
            J001716.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001816.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 16's J0019 example: 1600000 shows as "1,600,000".
            J001916.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 17: a J0018 of 0.4 rounds to "0", the same text as a null or a stored zero.
        If Rd.Item("tb1_DIV") = 17 Then
            '区分
            DIV17.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            ' Row 17's J0001 null gives an empty J000117, so a blank cell here means a null
            ' column, not a zero.
            J000117.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001017.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001117.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001217.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001317.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' Row 17's J0014 example: 17171 shows as "17,171".
            J001417.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001517.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001617.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 17's J0017 example: 1.7 shows as "1.7000".
            J001717.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001817.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001917.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 18: J0001 is assigned without conversion, so a numeric value in that column is shown
        ' in its default text form.
        If Rd.Item("tb1_DIV") = 18 Then
            '区分
            DIV18.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000118.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001018.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001118.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            ' Row 18's J0012 example: 180.8 shows as "181".
            J001218.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001318.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001418.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001518.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001618.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 18's J0017 example: 18.18181 shows as "18.1818".
            J001718.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001818.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 18's J0019 example: -18000 shows as "-18,000".
            J001918.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 19: a J0017 of 100 shows as "100.0000". The four decimals are always printed, even
        ' for whole values.
        If Rd.Item("tb1_DIV") = 19 Then
            '区分
            DIV19.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000119.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            ' Row 19's J0010 is copied as read into J001019, with an empty string for null, under
            ' the same rule as the J0010 field of every other row.
            J001019.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001119.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001219.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001319.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            ' Row 19's J0014 example: 1919.4 shows as "1,919".
            J001419.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001519.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001619.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001719.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001819.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 19's J0019 example: 19 shows as "19".
            J001919.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 20: a J0013 of 20000 shows as "20,000". The null test runs before formatting only in
        ' the choice of result, not in the order of work, since IIf has already evaluated both.
        If Rd.Item("tb1_DIV") = 20 Then
            '区分
            DIV20.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000120.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001020.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            ' Row 20's J0011 example: 2020202 shows as "2,020,202".
            J001120.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001220.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001320.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001420.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001520.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001620.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 20's J0017 example: 2.02 shows as "2.0200".
            J001720.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001820.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 20's J0019 example: 0.2 shows as "0". This is the same text as a null, so a
            ' small value and a missing one cannot be told apart here.
            J001920.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 21: this row can only be filled by a reader row whose tb1_DIV is 21. Two rows with
        ' that value would leave the later one's figures on screen.
        If Rd.Item("tb1_DIV") = 21 Then
            '区分
            DIV21.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000121.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001021.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001121.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            ' Row 21's J0012 example: 21000.9 shows as "21,001".
            J001221.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001321.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001421.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001521.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001621.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 21's J0017 example: 0.2121212 shows as "0.2121".
            J001721.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001821.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 21's J0019 example: 210 shows as "210".
            J001921.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 22: a J0015 of 5 shows as "5", because the final 0 in the pattern forces only the
        ' units digit.
        If Rd.Item("tb1_DIV") = 22 Then
            '区分
            DIV22.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000122.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            ' Row 22's J0010 null gives an empty string in J001022, while a null amount in the
            ' same row gives "0".
            J001022.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001122.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001222.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001322.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001422.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001522.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001622.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 22's J0017 example: 22.22229 shows as "22.2223", because the fifth decimal, 9,
            ' rounds the fourth up.
            J001722.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001822.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 22's J0019 example: 2200000.6 shows as "2,200,001".
            J001922.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 23: these controls keep any text from before this call if no reader row with tb1_DIV
        ' 23 arrives.
        If Rd.Item("tb1_DIV") = 23 Then
            '区分
            DIV23.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000123.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001023.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            ' Row 23's J0011 example: 2323 shows as "2,323".
            J001123.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001223.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001323.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001423.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001523.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001623.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 23's J0017 example: -2.3 shows as "-2.3000".
            J001723.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001823.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 23's J0019 example: 23.7 shows as "24".
            J001923.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 24: a J0019 of 123456789012 shows as "123,456,789,012". A twelfth digit still fits,
        ' since the pattern never cuts digits.
        If Rd.Item("tb1_DIV") = 24 Then
            '区分
            DIV24.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000124.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001024.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001124.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            ' Row 24's J0012 example: 240240 shows as "240,240".
            J001224.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001324.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001424.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001524.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001624.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 24's J0017 example: 0.24 shows as "0.2400". A stored zero here would show as
            ' "0.0000", which can be told apart from the null fallback "0".
            J001724.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001824.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001924.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 25: J0010 null gives "", J0011 null gives "0". The two fallbacks differ on purpose
        ' by field kind throughout.
        If Rd.Item("tb1_DIV") = 25 Then
            '区分
            DIV25.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000125.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001025.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001125.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001225.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            ' Row 25's J0013 example: 25000000 shows as "25,000,000".
            J001325.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001425.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001525.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001625.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 25's J0017 example: 2.5 shows as "2.5000".
            J001725.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001825.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 25's J0019 example: 2.6 shows as "3".
            J001925.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 26: a J0017 of 7.77775 is rounded by the runtime at the fourth decimal and may show
        ' as "7.7778" or "7.7777" depending on how the value is stored. Compare stored values, not
        ' display text.
        If Rd.Item("tb1_DIV") = 26 Then
            '区分
            DIV26.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000126.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001026.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            ' Row 26's J0011 example: 26262.6 shows as "26,263".
            J001126.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001226.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001326.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001426.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001526.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001626.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001726.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            ' Row 26's J0018 example: 260 shows as "260".
            J001826.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001926.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 27: the suffix 27 appears on every control in this block. A copy for another
        ' division must change all twelve names together.
        If Rd.Item("tb1_DIV") = 27 Then
            '区分
            DIV27.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000127.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001027.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            ' Row 27's J0011 example: -27.7 shows as "-28". The minus sign is kept, and the
            ' magnitude rounds up.
            J001127.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001227.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001327.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001427.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001527.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001627.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 27's J0017 example: 0.0027 shows as "0.0027". Four decimals are enough to show
            ' this value without loss.
            J001727.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001827.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 27's J0019 example: 2700 shows as "2,700".
            J001927.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 28: a J0014 of 1500000 shows as "1,500,000".
        If Rd.Item("tb1_DIV") = 28 Then
            '区分
            DIV28.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000128.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001028.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001128.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            ' Row 28's J0012 example: 28.1 shows as "28".
            J001228.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001328.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001428.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001528.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001628.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 28's J0017 example: 28.28282 shows as "28.2828".
            J001728.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001828.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 28's J0019 example: 280000 shows as "280,000".
            J001928.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 29: the DIV text is the two-digit value itself, so the control matches the suffix of
        ' the other controls in this row.
        If Rd.Item("tb1_DIV") = 29 Then
            '区分
            DIV29.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000129.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001029.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            ' Row 29's J0011 example: 2929292.9 shows as "2,929,293". The rounding carries only
            ' into the units digit here.
            J001129.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001229.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001329.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001429.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001529.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001629.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 29's J0017 example: 2.9 shows as "2.9000".
            J001729.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001829.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 29's J0019 example: -290 shows as "-290".
            J001929.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 30: a J0012 of 30.49 rounds down to "30" and 30.5 rounds up to "31", so the
        ' displayed amounts need not add up to a displayed total.
        If Rd.Item("tb1_DIV") = 30 Then
            '区分
            DIV30.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000130.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001030.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001130.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001230.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            ' Row 30's J0013 example: 3000 shows as "3,000".
            J001330.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001430.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001530.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001630.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 30's J0017 example: 0.30003 shows as "0.3000". The stored extra digits are not
            ' visible on screen.
            J001730.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001830.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001930.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 31: a null in any amount here leaves "0" and raises no error, so the row is filled
        ' completely even when a column holds null.
        If Rd.Item("tb1_DIV") = 31 Then
            '区分
            DIV31.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000131.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            ' Row 31's J0010 null gives an empty J001031.
            J001031.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001131.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001231.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001331.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001431.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001531.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001631.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 31's J0017 example: 3.1 shows as "3.1000".
            J001731.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001831.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 31's J0019 example: 31313.8 shows as "31,314".
            J001931.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 32: a J0016 of 2048 shows as "2,048".
        If Rd.Item("tb1_DIV") = 32 Then
            '区分
            DIV32.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000132.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001032.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            ' Row 32's J0011 example: 32.2 shows as "32".
            J001132.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001232.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001332.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001432.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001532.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001632.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 32's J0017 example: 3.2 shows as "3.2000".
            J001732.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001832.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 32's J0019 example: 3200000 shows as "3,200,000".
            J001932.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 33: a J0017 of 0.12345 shows as "0.1235" after rounding.
        If Rd.Item("tb1_DIV") = 33 Then
            '区分
            DIV33.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000133.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001033.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001133.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            ' Row 33's J0012 example: 33333.3 shows as "33,333".
            J001233.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001333.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001433.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001533.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001633.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            J001733.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001833.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 33's J0019 example: 330 shows as "330".
            J001933.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 34: a J0011 of -0.4 rounds to zero before display.
        If Rd.Item("tb1_DIV") = 34 Then
            '区分
            DIV34.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000134.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001034.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001134.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            ' Row 34's J0012 example: 34000 shows as "34,000".
            J001234.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001334.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001434.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001534.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001634.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 34's J0017 example: 34.34346 shows as "34.3435", because the fifth decimal, 6,
            ' rounds the fourth up.
            J001734.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001834.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            J001934.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 35: this block writes the same columns as row 34 and differs only in control suffix.
        If Rd.Item("tb1_DIV") = 35 Then
            '区分
            DIV35.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            J000135.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001035.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001135.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            ' Row 35's J0012 example: 3.7 shows as "4".
            J001235.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001335.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001435.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001535.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001635.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 35's J0017 example: 0.35 shows as "0.3500".
            J001735.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001835.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 35's J0019 example: 35350 shows as "35,350".
            J001935.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        ' Row 36 is the highest division with controls; a tb1_DIV of 37 or more matches no block.
        If Rd.Item("tb1_DIV") = 36 Then
            '区分
            DIV36.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:00}", Rd.Item("tb1_DIV")), "0")

            ' Row 36 is written only by a reader row whose tb1_DIV is 36. The same eleven tb1
            ' columns that feed every other row here feed the controls ending in 36.
            J000136.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, Rd.Item("tb1_J0001"), "")
            J001036.Text = IIf(IsDBNull(Rd.Item("tb1_J0010")) = False, Rd.Item("tb1_J0010"), "")
            J001136.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
            J001236.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
            J001336.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
            J001436.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
            J001536.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
            J001636.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
            ' Row 36's J0017 example: 36.6 shows as "36.6000".
            J001736.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd.Item("tb1_J0017")), "0")
            J001836.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
            ' Row 36's J0019 is the last control write in the function. The session store after
            ' this block runs on every call, whether or not any block matched.
            J001936.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")
        End If
        '更新チェック
        Session("UpdChk") = gupdchk
        ' Always returns True; no path here returns False. A missing column name or a failed
        ' conversion raises an exception instead, which skips the session store. Controls already
        ' written before that point keep their new text.
        Return True
    End Function

End Class
