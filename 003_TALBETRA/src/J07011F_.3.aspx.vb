' Validates and normalises the amount text boxes of one input screen. Gamen_Check walks 300 boxes
' in a fixed order: 30 rows of six for suffixes 01 to 30, then 30 rows of four for suffixes 31 to
' 60. Each box goes through the same steps: its text is narrowed to half-width, tested with
' Decimal.TryParse, and then either replaced by 0 or rewritten in comma-grouped form. Two locals,
' bFirstErr and setFocusTextBox, carry state across all blocks so that the first failing box in
' check order is remembered. After the last box, one message and one focus call report any failure
' and the function returns False; otherwise it returns True.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class J07011F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面チェック処理
    ''' </summary>
    ''' <returns>チェック結果</returns>
    ''' <remarks>画面チェック処理</remarks>
    Private Function Gamen_Check() As Boolean

        ' Checks and rewrites every amount box on the screen, then returns True only if every box
        ' held a number. The result starts as False so that the error path's Exit Function returns
        ' False. Boxes are rewritten even when the check fails, so the page always shows the
        ' cleaned-up values: numbers get thousands separators and non-numbers become 0.
        Gamen_Check = False

        '入力項目のチェック
        Dim bFirstErr As Boolean = False
        ' Remembers the first failing box in check order. It is assigned in the same step that
        ' sets bFirstErr to True, so it is never Nothing when the error path calls Focus on it.
        Dim setFocusTextBox As System.Web.UI.WebControls.TextBox = Nothing

        ' 8 is VbStrConv.Narrow, which turns full-width characters into half-width ones. For
        ' example, "１２３４" becomes "1234" and a full-width comma becomes ",". This must run before
        ' Decimal.TryParse and Decimal.Parse so that those calls see half-width digits. The narrowed text
        ' is written back into the box.
        J001101.Text = StrConv(J001101.Text, 8)

        ' An empty box fails this test because Decimal.TryParse("") is False. A blank amount therefore
        ' counts as an error and blocks the save, just like text. Text that this method already
        ' formatted, such as "1,234,567", passes. That lets the check run again on a later
        ' postback without flagging its own output.
        If Not Decimal.TryParse(J001101.Text, Nothing) Then
            ' Under Option Strict Off the Integer 0 is converted to the string "0". The user's
            ' entry is replaced, so the screen no longer shows what was typed. The user sees 0 in
            ' the box that gets focus.
            J001101.Text = 0
            ' Only the first failure in check order is recorded for focus. Later failures are
            ' still reset to 0, but they don't move the focus. The loop-free layout means the
            ' check order is simply the order of these blocks in the source.
            If bFirstErr = False Then
                ' Setting the flag here closes the guard for every later box. None of the 299
                ' boxes after J001101 can then replace it as the focus target.
                bFirstErr = True
                ' This box gets focus if it fails, because it is the first box checked.
                setFocusTextBox = J001101
            End If
        Else
            ' The pattern groups digits in threes and has no decimal places, so any fraction is
            ' rounded away from the displayed text. For example, "1234567" becomes "1,234,567" and
            ' "1234.4" becomes "1,234". "0" stays "0" because of the final 0 placeholder, and
            ' "-5000" becomes "-5,000". Digits beyond the twelve placeholders are still shown and
            ' grouped. Both the parse and the format use the current culture, so the separator
            ' written here is the one Decimal.Parse accepts on the next pass.
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        End If
        ' Within one suffix the boxes are checked in the order J0011, J0012, J0161, J0014, J0015,
        ' J0016. A failure here gets focus only if J001101 passed.
        J001201.Text = StrConv(J001201.Text, 8)

        ' J001201 is box 2 of 300. An entry such as "1e3" fails here, because Decimal.TryParse
        ' with its default number style accepts no exponent, so the box becomes "0".
        If Not Decimal.TryParse(J001201.Text, Nothing) Then
            ' After this write the box holds "0". On a later call that passes and is formatted as
            ' "0", so resubmitting without an edit no longer fails on this box.
            J001201.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001201
            End If
        Else
            ' Same formatting as above. The result must stay parseable by Decimal.Parse, because
            ' this text is checked again on the next save.
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        End If
        ' The J0161 boxes exist only for suffixes 01 to 30. From suffix 31 on, each row skips this
        ' step.
        J016101.Text = StrConv(J016101.Text, 8)

        ' A failure here is reported only if both J001101 and J001201 passed. The box is still
        ' reset to "0" either way.
        If Not Decimal.TryParse(J016101.Text, Nothing) Then
            ' J016101 is box 3. When the test fails, this assignment discards the narrowed text as
            ' well as the typed text.
            J016101.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016101
            End If
        Else
            ' "999.6" is written as "1,000", because the fraction is rounded before the digits are
            ' grouped. The shown value can therefore differ from what was typed by up to half a
            ' unit.
            J016101.Text = String.Format("{0:###,###,###,##0}", CDec(J016101.Text))
        End If
        ' Each box repeats the same narrow, test, then reset-or-format steps. Any box added to the
        ' screen needs its own block, placed where it should rank in the focus order.
        J001401.Text = StrConv(J001401.Text, 8)

        ' J001401 is box 4. TryParse allows leading and trailing white space, so " 250 " passes
        ' and is rewritten as "250" without the spaces.
        If Not Decimal.TryParse(J001401.Text, Nothing) Then
            J001401.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001401
            End If
        Else
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        End If
        ' J001501 is box 5 of 300. A failure here gets focus only if boxes 1 to 4 all passed.
        J001501.Text = StrConv(J001501.Text, 8)

        ' A lone "-" or "." fails TryParse because no digit goes with it, so the box is reset to
        ' "0".
        If Not Decimal.TryParse(J001501.Text, Nothing) Then
            J001501.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001501
            End If
        Else
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        End If
        ' J0016 is the last box checked for each suffix from 01 to 30.
        J001601.Text = StrConv(J001601.Text, 8)

        ' J001601 is box 6 and closes suffix 01. It is still reset on failure even when an earlier
        ' box already holds the focus target.
        If Not Decimal.TryParse(J001601.Text, Nothing) Then
            J001601.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001601
            End If
        Else
            ' Negative amounts keep their sign through the format, so "-1234" becomes "-1,234".
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        End If
        ' Suffix 02 is checked only after all six boxes of suffix 01. A bad box here gets focus
        ' only when every suffix-01 box passed. Every later suffix follows this same rule.
        J001102.Text = StrConv(J001102.Text, 8)

        ' The same empty-is-an-error rule applies here: a blank box is set to "0" and counts as a
        ' failure.
        If Not Decimal.TryParse(J001102.Text, Nothing) Then
            ' J001102 is box 7, that is 6 × 2 − 5. For a six-box suffix s, the J0011s box sits at
            ' position 6s − 5 in the focus order.
            J001102.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001102
            End If
        Else
            ' Formatting an already formatted value gives the same text back. For example,
            ' "12,000" parses to 12000 and is written back as "12,000".
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        End If
        ' J001202 is box 8. Text that is already half-width comes out of StrConv unchanged, so
        ' this step only matters for full-width input.
        J001202.Text = StrConv(J001202.Text, 8)

        If Not Decimal.TryParse(J001202.Text, Nothing) Then
            J001202.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001202
            End If
        Else
            ' A value longer than the twelve placeholders is still written in full. For example,
            ' "123456789012345" becomes "123,456,789,012,345".
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        End If
        ' This is the J0161 box for suffix 02. It is checked between J001202 and J001402, so it
        ' ranks ahead of both of those for focus.
        J016102.Text = StrConv(J016102.Text, 8)

        If Not Decimal.TryParse(J016102.Text, Nothing) Then
            J016102.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016102
            End If
        Else
            J016102.Text = String.Format("{0:###,###,###,##0}", CDec(J016102.Text))
        End If
        ' J001402 is box 10. A full-width minus followed by full-width digits, "－３００", narrows to
        ' "-300" and is accepted.
        J001402.Text = StrConv(J001402.Text, 8)

        If Not Decimal.TryParse(J001402.Text, Nothing) Then
            J001402.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001402
            End If
        Else
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        End If
        ' J001502 is box 11. A 30-digit entry is larger than Decimal.MaxValue, so TryParse returns
        ' False without throwing and the box is reset to "0".
        J001502.Text = StrConv(J001502.Text, 8)

        If Not Decimal.TryParse(J001502.Text, Nothing) Then
            J001502.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001502
            End If
        Else
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        End If
        ' J001602 is box 12 and the last of suffix 02. The next block starts suffix 03 at box 13.
        J001602.Text = StrConv(J001602.Text, 8)

        ' Currency symbols and parentheses are not part of TryParse's default number style.
        ' "(500)" therefore fails here and is replaced by "0".
        If Not Decimal.TryParse(J001602.Text, Nothing) Then
            J001602.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001602
            End If
        Else
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        End If
        ' Suffix 03 starts at box 13 (6 × 3 − 5). A failure here gets focus only when all twelve
        ' boxes of suffixes 01 and 02 passed.
        J001103.Text = StrConv(J001103.Text, 8)

        If Not Decimal.TryParse(J001103.Text, Nothing) Then
            J001103.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001103
            End If
        Else
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        End If
        J001203.Text = StrConv(J001203.Text, 8)

        ' The default style allows a trailing sign. "500-" therefore passes, parses to -500 and is
        ' written back as "-500".
        If Not Decimal.TryParse(J001203.Text, Nothing) Then
            J001203.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001203
            End If
        Else
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        End If
        J016103.Text = StrConv(J016103.Text, 8)

        If Not Decimal.TryParse(J016103.Text, Nothing) Then
            J016103.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016103
            End If
        Else
            ' J016103 is box 15. "0.4" rounds to "0" here, so a small fraction is shown as zero
            ' even though it passed the check.
            J016103.Text = String.Format("{0:###,###,###,##0}", CDec(J016103.Text))
        End If
        J001403.Text = StrConv(J001403.Text, 8)

        If Not Decimal.TryParse(J001403.Text, Nothing) Then
            J001403.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001403
            End If
        Else
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        End If
        J001503.Text = StrConv(J001503.Text, 8)

        If Not Decimal.TryParse(J001503.Text, Nothing) Then
            J001503.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001503
            End If
        Else
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        End If
        J001603.Text = StrConv(J001603.Text, 8)

        ' J001603 is box 18, the last of suffix 03. The guard below is already False if any of
        ' boxes 1 to 17 failed.
        If Not Decimal.TryParse(J001603.Text, Nothing) Then
            J001603.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001603
            End If
        Else
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        End If
        ' Suffix 04 begins at box 19. The narrowed text replaces the typed text before the test,
        ' so a box that passes does not go on showing full-width digits.
        J001104.Text = StrConv(J001104.Text, 8)

        If Not Decimal.TryParse(J001104.Text, Nothing) Then
            J001104.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001104
            End If
        Else
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        End If
        J001204.Text = StrConv(J001204.Text, 8)

        If Not Decimal.TryParse(J001204.Text, Nothing) Then
            J001204.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001204
            End If
        Else
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        End If
        J016104.Text = StrConv(J016104.Text, 8)

        ' J016104 is box 21. A full-width comma between digits, "１，０００", narrows to "1,000".
        ' TryParse accepts that, and the box is rewritten as "1,000".
        If Not Decimal.TryParse(J016104.Text, Nothing) Then
            J016104.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016104
            End If
        Else
            J016104.Text = String.Format("{0:###,###,###,##0}", CDec(J016104.Text))
        End If
        J001404.Text = StrConv(J001404.Text, 8)

        If Not Decimal.TryParse(J001404.Text, Nothing) Then
            J001404.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001404
            End If
        Else
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        End If
        J001504.Text = StrConv(J001504.Text, 8)

        If Not Decimal.TryParse(J001504.Text, Nothing) Then
            J001504.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001504
            End If
        Else
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        End If
        J001604.Text = StrConv(J001604.Text, 8)

        ' J001604 is box 24, that is 6 × 4. In the six-box rows the J0016 box falls on each
        ' multiple of six.
        If Not Decimal.TryParse(J001604.Text, Nothing) Then
            J001604.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001604
            End If
        Else
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        End If
        ' Box 25 starts suffix 05. An early bad box does not shorten the work: each later box is
        ' still narrowed, tested and rewritten.
        J001105.Text = StrConv(J001105.Text, 8)

        If Not Decimal.TryParse(J001105.Text, Nothing) Then
            J001105.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001105
            End If
        Else
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        End If
        J001205.Text = StrConv(J001205.Text, 8)

        If Not Decimal.TryParse(J001205.Text, Nothing) Then
            J001205.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001205
            End If
        Else
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        End If
        J016105.Text = StrConv(J016105.Text, 8)

        ' J016105 is box 27. Text with two decimal points, such as "1.2.3", fails TryParse and
        ' becomes "0".
        If Not Decimal.TryParse(J016105.Text, Nothing) Then
            J016105.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016105
            End If
        Else
            J016105.Text = String.Format("{0:###,###,###,##0}", CDec(J016105.Text))
        End If
        J001405.Text = StrConv(J001405.Text, 8)

        If Not Decimal.TryParse(J001405.Text, Nothing) Then
            J001405.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001405
            End If
        Else
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        End If
        J001505.Text = StrConv(J001505.Text, 8)

        If Not Decimal.TryParse(J001505.Text, Nothing) Then
            J001505.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001505
            End If
        Else
            ' "2500.7" passed the check but is shown as "2,501", because the format has no decimal
            ' places.
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        End If
        J001605.Text = StrConv(J001605.Text, 8)

        If Not Decimal.TryParse(J001605.Text, Nothing) Then
            J001605.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001605
            End If
        Else
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        End If
        ' Suffix 06 opens at box 31 (6 × 6 − 5). If this is the first failure, it outranks the 269
        ' boxes still to come.
        J001106.Text = StrConv(J001106.Text, 8)

        If Not Decimal.TryParse(J001106.Text, Nothing) Then
            J001106.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001106
            End If
        Else
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        End If
        J001206.Text = StrConv(J001206.Text, 8)

        If Not Decimal.TryParse(J001206.Text, Nothing) Then
            J001206.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001206
            End If
        Else
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        End If
        J016106.Text = StrConv(J016106.Text, 8)

        If Not Decimal.TryParse(J016106.Text, Nothing) Then
            J016106.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016106
            End If
        Else
            J016106.Text = String.Format("{0:###,###,###,##0}", CDec(J016106.Text))
        End If
        J001406.Text = StrConv(J001406.Text, 8)

        ' J001406 is box 34. The reset stores "0" rather than an empty string, so the box will
        ' pass on the next call.
        If Not Decimal.TryParse(J001406.Text, Nothing) Then
            J001406.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001406
            End If
        Else
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        End If
        J001506.Text = StrConv(J001506.Text, 8)

        If Not Decimal.TryParse(J001506.Text, Nothing) Then
            J001506.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001506
            End If
        Else
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        End If
        J001606.Text = StrConv(J001606.Text, 8)

        ' J001606 is box 36. When this block ends, 36 of the 180 six-box positions have been
        ' checked.
        If Not Decimal.TryParse(J001606.Text, Nothing) Then
            J001606.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001606
            End If
        Else
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        End If
        ' Box 37 starts suffix 07. The two locals are the only state carried from block to block;
        ' nothing else in the method records which boxes failed.
        J001107.Text = StrConv(J001107.Text, 8)

        If Not Decimal.TryParse(J001107.Text, Nothing) Then
            J001107.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001107
            End If
        Else
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        End If
        J001207.Text = StrConv(J001207.Text, 8)

        If Not Decimal.TryParse(J001207.Text, Nothing) Then
            J001207.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001207
            End If
        Else
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        End If
        J016107.Text = StrConv(J016107.Text, 8)

        ' J016107 is box 39. TryParse is used only as a test here: its parsed value is thrown
        ' away, and CDec parses the text again in the format step.
        If Not Decimal.TryParse(J016107.Text, Nothing) Then
            J016107.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016107
            End If
        Else
            J016107.Text = String.Format("{0:###,###,###,##0}", CDec(J016107.Text))
        End If
        J001407.Text = StrConv(J001407.Text, 8)

        If Not Decimal.TryParse(J001407.Text, Nothing) Then
            J001407.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001407
            End If
        Else
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        End If
        J001507.Text = StrConv(J001507.Text, 8)

        If Not Decimal.TryParse(J001507.Text, Nothing) Then
            J001507.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001507
            End If
        Else
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        End If
        J001607.Text = StrConv(J001607.Text, 8)

        ' J001607 is box 42 and closes suffix 07. A failure here becomes the focus target only if
        ' boxes 1 to 41 passed.
        If Not Decimal.TryParse(J001607.Text, Nothing) Then
            J001607.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001607
            End If
        Else
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        End If
        ' Suffix 08 starts at box 43, the first of the six boxes at positions 43 to 48.
        J001108.Text = StrConv(J001108.Text, 8)

        If Not Decimal.TryParse(J001108.Text, Nothing) Then
            J001108.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001108
            End If
        Else
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        End If
        J001208.Text = StrConv(J001208.Text, 8)

        If Not Decimal.TryParse(J001208.Text, Nothing) Then
            J001208.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001208
            End If
        Else
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        End If
        J016108.Text = StrConv(J016108.Text, 8)

        ' J016108 is box 45. Full-width digits with a full-width period, "１２．７", narrow to "12.7",
        ' pass, and are shown as "13" after rounding.
        If Not Decimal.TryParse(J016108.Text, Nothing) Then
            J016108.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016108
            End If
        Else
            J016108.Text = String.Format("{0:###,###,###,##0}", CDec(J016108.Text))
        End If
        J001408.Text = StrConv(J001408.Text, 8)

        If Not Decimal.TryParse(J001408.Text, Nothing) Then
            J001408.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001408
            End If
        Else
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        End If
        J001508.Text = StrConv(J001508.Text, 8)

        If Not Decimal.TryParse(J001508.Text, Nothing) Then
            J001508.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001508
            End If
        Else
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        End If
        J001608.Text = StrConv(J001608.Text, 8)

        ' J001608 is box 48. If this box is the only failure, it becomes the focus target and the
        ' function returns False, even though the other 299 boxes are valid.
        If Not Decimal.TryParse(J001608.Text, Nothing) Then
            J001608.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001608
            End If
        Else
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        End If
        ' Box 49 starts suffix 09. A six-box suffix s fills positions 6s − 5 to 6s, which here
        ' means 49 to 54.
        J001109.Text = StrConv(J001109.Text, 8)

        If Not Decimal.TryParse(J001109.Text, Nothing) Then
            J001109.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001109
            End If
        Else
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        End If
        J001209.Text = StrConv(J001209.Text, 8)

        If Not Decimal.TryParse(J001209.Text, Nothing) Then
            J001209.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001209
            End If
        Else
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        End If
        J016109.Text = StrConv(J016109.Text, 8)

        If Not Decimal.TryParse(J016109.Text, Nothing) Then
            J016109.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016109
            End If
        Else
            J016109.Text = String.Format("{0:###,###,###,##0}", CDec(J016109.Text))
        End If
        J001409.Text = StrConv(J001409.Text, 8)

        ' J001409 is box 52. The guard tests the flag, not the box, so this block cannot tell
        ' whether an earlier failure came from the same row or from another one.
        If Not Decimal.TryParse(J001409.Text, Nothing) Then
            J001409.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001409
            End If
        Else
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        End If
        J001509.Text = StrConv(J001509.Text, 8)

        If Not Decimal.TryParse(J001509.Text, Nothing) Then
            J001509.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001509
            End If
        Else
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        End If
        J001609.Text = StrConv(J001609.Text, 8)

        If Not Decimal.TryParse(J001609.Text, Nothing) Then
            J001609.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001609
            End If
        Else
            ' Leading zeros are dropped by the format, so "0000120" passes and is rewritten as
            ' "120".
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        End If
        ' Suffix 10 starts at box 55 (6 × 10 − 5), and 245 boxes follow it.
        J001110.Text = StrConv(J001110.Text, 8)

        If Not Decimal.TryParse(J001110.Text, Nothing) Then
            J001110.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001110
            End If
        Else
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        End If
        J001210.Text = StrConv(J001210.Text, 8)

        If Not Decimal.TryParse(J001210.Text, Nothing) Then
            J001210.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001210
            End If
        Else
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        End If
        J016110.Text = StrConv(J016110.Text, 8)

        ' J016110 is box 57. A box reset to "0" here still counts as a failure for the return
        ' value, even though the text it now holds would pass.
        If Not Decimal.TryParse(J016110.Text, Nothing) Then
            J016110.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016110
            End If
        Else
            J016110.Text = String.Format("{0:###,###,###,##0}", CDec(J016110.Text))
        End If
        J001410.Text = StrConv(J001410.Text, 8)

        If Not Decimal.TryParse(J001410.Text, Nothing) Then
            J001410.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001410
            End If
        Else
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        End If
        J001510.Text = StrConv(J001510.Text, 8)

        If Not Decimal.TryParse(J001510.Text, Nothing) Then
            J001510.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001510
            End If
        Else
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        End If
        J001610.Text = StrConv(J001610.Text, 8)

        If Not Decimal.TryParse(J001610.Text, Nothing) Then
            J001610.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001610
            End If
        Else
            ' "+75" passes because a leading sign is allowed. The format drops the plus sign and
            ' writes "75".
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        End If
        ' Suffix 11 covers boxes 61 to 66. From here on, a failure sets the focus target only if
        ' the first 60 boxes all passed.
        J001111.Text = StrConv(J001111.Text, 8)

        If Not Decimal.TryParse(J001111.Text, Nothing) Then
            J001111.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001111
            End If
        Else
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        End If
        J001211.Text = StrConv(J001211.Text, 8)

        If Not Decimal.TryParse(J001211.Text, Nothing) Then
            J001211.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001211
            End If
        Else
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        End If
        J016111.Text = StrConv(J016111.Text, 8)

        If Not Decimal.TryParse(J016111.Text, Nothing) Then
            J016111.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016111
            End If
        Else
            J016111.Text = String.Format("{0:###,###,###,##0}", CDec(J016111.Text))
        End If
        J001411.Text = StrConv(J001411.Text, 8)

        ' J001411 is box 64. A letter mixed in with digits makes the test fail, so "12a" becomes
        ' "0".
        If Not Decimal.TryParse(J001411.Text, Nothing) Then
            J001411.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001411
            End If
        Else
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        End If
        J001511.Text = StrConv(J001511.Text, 8)

        If Not Decimal.TryParse(J001511.Text, Nothing) Then
            J001511.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001511
            End If
        Else
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        End If
        J001611.Text = StrConv(J001611.Text, 8)

        If Not Decimal.TryParse(J001611.Text, Nothing) Then
            J001611.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001611
            End If
        Else
            ' "1000000" becomes "1,000,000": the digits are grouped in threes counted from the
            ' right.
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        End If
        ' Box 67 starts suffix 12. Narrowing rewrites the text even when it will fail, but the
        ' reset then overwrites it with "0".
        J001112.Text = StrConv(J001112.Text, 8)

        If Not Decimal.TryParse(J001112.Text, Nothing) Then
            J001112.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001112
            End If
        Else
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        End If
        J001212.Text = StrConv(J001212.Text, 8)

        If Not Decimal.TryParse(J001212.Text, Nothing) Then
            J001212.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001212
            End If
        Else
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        End If
        J016112.Text = StrConv(J016112.Text, 8)

        ' J016112 is box 69. The J0161 box is third in its row, at position 6s − 3.
        If Not Decimal.TryParse(J016112.Text, Nothing) Then
            J016112.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016112
            End If
        Else
            J016112.Text = String.Format("{0:###,###,###,##0}", CDec(J016112.Text))
        End If
        J001412.Text = StrConv(J001412.Text, 8)

        If Not Decimal.TryParse(J001412.Text, Nothing) Then
            J001412.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001412
            End If
        Else
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        End If
        J001512.Text = StrConv(J001512.Text, 8)

        If Not Decimal.TryParse(J001512.Text, Nothing) Then
            J001512.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001512
            End If
        Else
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        End If
        J001612.Text = StrConv(J001612.Text, 8)

        ' J001612 is box 72. When this block ends, 12 rows of six have been tested.
        If Not Decimal.TryParse(J001612.Text, Nothing) Then
            J001612.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001612
            End If
        Else
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        End If
        ' Suffix 13 holds boxes 73 to 78.
        J001113.Text = StrConv(J001113.Text, 8)

        If Not Decimal.TryParse(J001113.Text, Nothing) Then
            J001113.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001113
            End If
        Else
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        End If
        J001213.Text = StrConv(J001213.Text, 8)

        ' J001213 is box 74. A user-typed "1,000" passes, because the default style allows group
        ' separators, and it comes back unchanged.
        If Not Decimal.TryParse(J001213.Text, Nothing) Then
            J001213.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001213
            End If
        Else
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        End If
        J016113.Text = StrConv(J016113.Text, 8)

        If Not Decimal.TryParse(J016113.Text, Nothing) Then
            J016113.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016113
            End If
        Else
            J016113.Text = String.Format("{0:###,###,###,##0}", CDec(J016113.Text))
        End If
        J001413.Text = StrConv(J001413.Text, 8)

        If Not Decimal.TryParse(J001413.Text, Nothing) Then
            J001413.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001413
            End If
        Else
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        End If
        J001513.Text = StrConv(J001513.Text, 8)

        ' J001513 is box 77. A failure here ranks behind boxes 73 to 76 of the same row but ahead
        ' of box 78.
        If Not Decimal.TryParse(J001513.Text, Nothing) Then
            J001513.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001513
            End If
        Else
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        End If
        J001613.Text = StrConv(J001613.Text, 8)

        If Not Decimal.TryParse(J001613.Text, Nothing) Then
            J001613.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001613
            End If
        Else
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        End If
        ' Box 79 opens suffix 14, and 221 boxes follow it.
        J001114.Text = StrConv(J001114.Text, 8)

        If Not Decimal.TryParse(J001114.Text, Nothing) Then
            J001114.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001114
            End If
        Else
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        End If
        J001214.Text = StrConv(J001214.Text, 8)

        If Not Decimal.TryParse(J001214.Text, Nothing) Then
            J001214.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001214
            End If
        Else
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        End If
        J016114.Text = StrConv(J016114.Text, 8)

        ' J016114 is box 81. Nothing in this method limits size or sign, so "-99999999" passes as
        ' easily as "1".
        If Not Decimal.TryParse(J016114.Text, Nothing) Then
            J016114.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016114
            End If
        Else
            J016114.Text = String.Format("{0:###,###,###,##0}", CDec(J016114.Text))
        End If
        J001414.Text = StrConv(J001414.Text, 8)

        If Not Decimal.TryParse(J001414.Text, Nothing) Then
            J001414.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001414
            End If
        Else
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        End If
        J001514.Text = StrConv(J001514.Text, 8)

        If Not Decimal.TryParse(J001514.Text, Nothing) Then
            J001514.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001514
            End If
        Else
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        End If
        J001614.Text = StrConv(J001614.Text, 8)

        ' J001614 is box 84, that is 6 × 14, and the last of its row.
        If Not Decimal.TryParse(J001614.Text, Nothing) Then
            J001614.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001614
            End If
        Else
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        End If
        ' Suffix 15 covers boxes 85 to 90.
        J001115.Text = StrConv(J001115.Text, 8)

        If Not Decimal.TryParse(J001115.Text, Nothing) Then
            J001115.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001115
            End If
        Else
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        End If
        J001215.Text = StrConv(J001215.Text, 8)

        If Not Decimal.TryParse(J001215.Text, Nothing) Then
            J001215.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001215
            End If
        Else
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        End If
        J016115.Text = StrConv(J016115.Text, 8)

        ' J016115 is box 87. A failing box is changed to "0" before the message appears, so the
        ' typed text cannot be read back from the screen.
        If Not Decimal.TryParse(J016115.Text, Nothing) Then
            J016115.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016115
            End If
        Else
            J016115.Text = String.Format("{0:###,###,###,##0}", CDec(J016115.Text))
        End If
        J001415.Text = StrConv(J001415.Text, 8)

        If Not Decimal.TryParse(J001415.Text, Nothing) Then
            J001415.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001415
            End If
        Else
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        End If
        J001515.Text = StrConv(J001515.Text, 8)

        If Not Decimal.TryParse(J001515.Text, Nothing) Then
            J001515.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001515
            End If
        Else
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        End If
        J001615.Text = StrConv(J001615.Text, 8)

        If Not Decimal.TryParse(J001615.Text, Nothing) Then
            J001615.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001615
            End If
        Else
            ' The fraction is rounded off in the displayed text, so "45.2" is written as "45".
            J001615.Text = String.Format("{0:###,###,###,##0}", CDec(J001615.Text))
        End If
        ' Box 91 starts suffix 16, and its J0016 box closes the row at position 96.
        J001116.Text = StrConv(J001116.Text, 8)

        If Not Decimal.TryParse(J001116.Text, Nothing) Then
            J001116.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001116
            End If
        Else
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        End If
        J001216.Text = StrConv(J001216.Text, 8)

        If Not Decimal.TryParse(J001216.Text, Nothing) Then
            J001216.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001216
            End If
        Else
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        End If
        J016116.Text = StrConv(J016116.Text, 8)

        If Not Decimal.TryParse(J016116.Text, Nothing) Then
            J016116.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016116
            End If
        Else
            J016116.Text = String.Format("{0:###,###,###,##0}", CDec(J016116.Text))
        End If
        J001416.Text = StrConv(J001416.Text, 8)

        ' J001416 is box 94. When this block starts, bFirstErr is True if any of boxes 1 to 93
        ' failed.
        If Not Decimal.TryParse(J001416.Text, Nothing) Then
            J001416.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001416
            End If
        Else
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        End If
        J001516.Text = StrConv(J001516.Text, 8)

        If Not Decimal.TryParse(J001516.Text, Nothing) Then
            J001516.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001516
            End If
        Else
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        End If
        J001616.Text = StrConv(J001616.Text, 8)

        If Not Decimal.TryParse(J001616.Text, Nothing) Then
            J001616.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001616
            End If
        Else
            ' "3,000.9" passes, since it has both a group separator and a decimal point, and is
            ' shown as "3,001".
            J001616.Text = String.Format("{0:###,###,###,##0}", CDec(J001616.Text))
        End If
        ' Suffix 17 spans boxes 97 to 102, the first row whose positions reach three digits.
        J001117.Text = StrConv(J001117.Text, 8)

        If Not Decimal.TryParse(J001117.Text, Nothing) Then
            J001117.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001117
            End If
        Else
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        End If
        J001217.Text = StrConv(J001217.Text, 8)

        If Not Decimal.TryParse(J001217.Text, Nothing) Then
            J001217.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001217
            End If
        Else
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        End If
        J016117.Text = StrConv(J016117.Text, 8)

        ' J016117 is box 99. The reset comes before the guard, so it runs whether or not this is
        ' the first failure.
        If Not Decimal.TryParse(J016117.Text, Nothing) Then
            J016117.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016117
            End If
        Else
            J016117.Text = String.Format("{0:###,###,###,##0}", CDec(J016117.Text))
        End If
        J001417.Text = StrConv(J001417.Text, 8)

        If Not Decimal.TryParse(J001417.Text, Nothing) Then
            J001417.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001417
            End If
        Else
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        End If
        J001517.Text = StrConv(J001517.Text, 8)

        If Not Decimal.TryParse(J001517.Text, Nothing) Then
            J001517.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001517
            End If
        Else
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        End If
        J001617.Text = StrConv(J001617.Text, 8)

        ' J001617 is box 102, and 198 boxes still follow.
        If Not Decimal.TryParse(J001617.Text, Nothing) Then
            J001617.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001617
            End If
        Else
            J001617.Text = String.Format("{0:###,###,###,##0}", CDec(J001617.Text))
        End If
        ' Box 103 starts suffix 18 (6 × 18 − 5).
        J001118.Text = StrConv(J001118.Text, 8)

        If Not Decimal.TryParse(J001118.Text, Nothing) Then
            J001118.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001118
            End If
        Else
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        End If
        J001218.Text = StrConv(J001218.Text, 8)

        If Not Decimal.TryParse(J001218.Text, Nothing) Then
            J001218.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001218
            End If
        Else
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        End If
        J016118.Text = StrConv(J016118.Text, 8)

        If Not Decimal.TryParse(J016118.Text, Nothing) Then
            J016118.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016118
            End If
        Else
            J016118.Text = String.Format("{0:###,###,###,##0}", CDec(J016118.Text))
        End If
        J001418.Text = StrConv(J001418.Text, 8)

        ' J001418 is box 106. A tab or line break at either end counts as white space for
        ' TryParse, so the number still passes.
        If Not Decimal.TryParse(J001418.Text, Nothing) Then
            J001418.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001418
            End If
        Else
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        End If
        J001518.Text = StrConv(J001518.Text, 8)

        If Not Decimal.TryParse(J001518.Text, Nothing) Then
            J001518.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001518
            End If
        Else
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        End If
        J001618.Text = StrConv(J001618.Text, 8)

        If Not Decimal.TryParse(J001618.Text, Nothing) Then
            J001618.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001618
            End If
        Else
            ' Rounding can move the whole number up, so "7.999" is written as "8".
            J001618.Text = String.Format("{0:###,###,###,##0}", CDec(J001618.Text))
        End If
        ' Suffix 19 spans boxes 109 to 114.
        J001119.Text = StrConv(J001119.Text, 8)

        If Not Decimal.TryParse(J001119.Text, Nothing) Then
            J001119.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001119
            End If
        Else
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        End If
        J001219.Text = StrConv(J001219.Text, 8)

        If Not Decimal.TryParse(J001219.Text, Nothing) Then
            J001219.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001219
            End If
        Else
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        End If
        J016119.Text = StrConv(J016119.Text, 8)

        ' J016119 is box 111. "12 34" fails because white space is allowed only at the ends, and
        ' the box becomes "0".
        If Not Decimal.TryParse(J016119.Text, Nothing) Then
            J016119.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016119
            End If
        Else
            J016119.Text = String.Format("{0:###,###,###,##0}", CDec(J016119.Text))
        End If
        J001419.Text = StrConv(J001419.Text, 8)

        If Not Decimal.TryParse(J001419.Text, Nothing) Then
            J001419.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001419
            End If
        Else
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        End If
        J001519.Text = StrConv(J001519.Text, 8)

        If Not Decimal.TryParse(J001519.Text, Nothing) Then
            J001519.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001519
            End If
        Else
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        End If
        J001619.Text = StrConv(J001619.Text, 8)

        ' J001619 is box 114, and 186 boxes remain.
        If Not Decimal.TryParse(J001619.Text, Nothing) Then
            J001619.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001619
            End If
        Else
            J001619.Text = String.Format("{0:###,###,###,##0}", CDec(J001619.Text))
        End If
        ' Box 115 starts suffix 20, the first box of the last third of the six-box rows.
        J001120.Text = StrConv(J001120.Text, 8)

        If Not Decimal.TryParse(J001120.Text, Nothing) Then
            J001120.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001120
            End If
        Else
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        End If
        J001220.Text = StrConv(J001220.Text, 8)

        If Not Decimal.TryParse(J001220.Text, Nothing) Then
            J001220.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001220
            End If
        Else
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        End If
        J016120.Text = StrConv(J016120.Text, 8)

        ' J016120 is box 117. Both the failure branch and the success branch write to the box, so
        ' the Text of each box is assigned on every call.
        If Not Decimal.TryParse(J016120.Text, Nothing) Then
            J016120.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016120
            End If
        Else
            J016120.Text = String.Format("{0:###,###,###,##0}", CDec(J016120.Text))
        End If
        J001420.Text = StrConv(J001420.Text, 8)

        If Not Decimal.TryParse(J001420.Text, Nothing) Then
            J001420.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001420
            End If
        Else
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        End If
        J001520.Text = StrConv(J001520.Text, 8)

        If Not Decimal.TryParse(J001520.Text, Nothing) Then
            J001520.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001520
            End If
        Else
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        End If
        J001620.Text = StrConv(J001620.Text, 8)

        If Not Decimal.TryParse(J001620.Text, Nothing) Then
            J001620.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001620
            End If
        Else
            ' "20000000" becomes "20,000,000".
            J001620.Text = String.Format("{0:###,###,###,##0}", CDec(J001620.Text))
        End If
        ' Suffix 21 covers boxes 121 to 126.
        J001121.Text = StrConv(J001121.Text, 8)

        If Not Decimal.TryParse(J001121.Text, Nothing) Then
            J001121.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001121
            End If
        Else
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        End If
        J001221.Text = StrConv(J001221.Text, 8)

        If Not Decimal.TryParse(J001221.Text, Nothing) Then
            J001221.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001221
            End If
        Else
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        End If
        J016121.Text = StrConv(J016121.Text, 8)

        ' J016121 is box 123. It is tested before J001421, so it outranks that box for focus.
        If Not Decimal.TryParse(J016121.Text, Nothing) Then
            J016121.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016121
            End If
        Else
            J016121.Text = String.Format("{0:###,###,###,##0}", CDec(J016121.Text))
        End If
        J001421.Text = StrConv(J001421.Text, 8)

        If Not Decimal.TryParse(J001421.Text, Nothing) Then
            J001421.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001421
            End If
        Else
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        End If
        J001521.Text = StrConv(J001521.Text, 8)

        If Not Decimal.TryParse(J001521.Text, Nothing) Then
            J001521.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001521
            End If
        Else
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        End If
        J001621.Text = StrConv(J001621.Text, 8)

        ' J001621 is box 126, that is 6 × 21.
        If Not Decimal.TryParse(J001621.Text, Nothing) Then
            J001621.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001621
            End If
        Else
            J001621.Text = String.Format("{0:###,###,###,##0}", CDec(J001621.Text))
        End If
        ' Box 127 starts suffix 22, and 173 boxes come after it.
        J001122.Text = StrConv(J001122.Text, 8)

        If Not Decimal.TryParse(J001122.Text, Nothing) Then
            J001122.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001122
            End If
        Else
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        End If
        J001222.Text = StrConv(J001222.Text, 8)

        If Not Decimal.TryParse(J001222.Text, Nothing) Then
            J001222.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001222
            End If
        Else
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        End If
        J016122.Text = StrConv(J016122.Text, 8)

        If Not Decimal.TryParse(J016122.Text, Nothing) Then
            J016122.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016122
            End If
        Else
            J016122.Text = String.Format("{0:###,###,###,##0}", CDec(J016122.Text))
        End If
        J001422.Text = StrConv(J001422.Text, 8)

        ' J001422 is box 130. A percent sign is not in the default number style, so "15%" fails
        ' and becomes "0".
        If Not Decimal.TryParse(J001422.Text, Nothing) Then
            J001422.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001422
            End If
        Else
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        End If
        J001522.Text = StrConv(J001522.Text, 8)

        If Not Decimal.TryParse(J001522.Text, Nothing) Then
            J001522.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001522
            End If
        Else
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        End If
        J001622.Text = StrConv(J001622.Text, 8)

        If Not Decimal.TryParse(J001622.Text, Nothing) Then
            J001622.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001622
            End If
        Else
            ' A trailing zero fraction is dropped, so "12.0" is written as "12".
            J001622.Text = String.Format("{0:###,###,###,##0}", CDec(J001622.Text))
        End If
        ' Suffix 23 covers boxes 133 to 138.
        J001123.Text = StrConv(J001123.Text, 8)

        If Not Decimal.TryParse(J001123.Text, Nothing) Then
            J001123.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001123
            End If
        Else
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        End If
        J001223.Text = StrConv(J001223.Text, 8)

        If Not Decimal.TryParse(J001223.Text, Nothing) Then
            J001223.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001223
            End If
        Else
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        End If
        J016123.Text = StrConv(J016123.Text, 8)

        ' J016123 is box 135. If this is the first failure, the user sees "0" here with focus on
        ' it. Other reset boxes further down also show "0", but without focus.
        If Not Decimal.TryParse(J016123.Text, Nothing) Then
            J016123.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016123
            End If
        Else
            J016123.Text = String.Format("{0:###,###,###,##0}", CDec(J016123.Text))
        End If
        J001423.Text = StrConv(J001423.Text, 8)

        If Not Decimal.TryParse(J001423.Text, Nothing) Then
            J001423.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001423
            End If
        Else
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        End If
        J001523.Text = StrConv(J001523.Text, 8)

        If Not Decimal.TryParse(J001523.Text, Nothing) Then
            J001523.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001523
            End If
        Else
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        End If
        J001623.Text = StrConv(J001623.Text, 8)

        ' J001623 is box 138, and 162 boxes remain.
        If Not Decimal.TryParse(J001623.Text, Nothing) Then
            J001623.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001623
            End If
        Else
            J001623.Text = String.Format("{0:###,###,###,##0}", CDec(J001623.Text))
        End If
        ' Box 139 starts suffix 24 (6 × 24 − 5).
        J001124.Text = StrConv(J001124.Text, 8)

        If Not Decimal.TryParse(J001124.Text, Nothing) Then
            J001124.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001124
            End If
        Else
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        End If
        J001224.Text = StrConv(J001224.Text, 8)

        If Not Decimal.TryParse(J001224.Text, Nothing) Then
            J001224.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001224
            End If
        Else
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        End If
        J016124.Text = StrConv(J016124.Text, 8)

        If Not Decimal.TryParse(J016124.Text, Nothing) Then
            J016124.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016124
            End If
        Else
            J016124.Text = String.Format("{0:###,###,###,##0}", CDec(J016124.Text))
        End If
        J001424.Text = StrConv(J001424.Text, 8)

        ' J001424 is box 142. TryParse reports bad text through its return value, so a bad entry
        ' here goes to the reset branch instead of raising an exception.
        If Not Decimal.TryParse(J001424.Text, Nothing) Then
            J001424.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001424
            End If
        Else
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        End If
        J001524.Text = StrConv(J001524.Text, 8)

        If Not Decimal.TryParse(J001524.Text, Nothing) Then
            J001524.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001524
            End If
        Else
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        End If
        J001624.Text = StrConv(J001624.Text, 8)

        If Not Decimal.TryParse(J001624.Text, Nothing) Then
            J001624.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001624
            End If
        Else
            ' "65535.1" is written as "65,535".
            J001624.Text = String.Format("{0:###,###,###,##0}", CDec(J001624.Text))
        End If
        ' Suffix 25 covers boxes 145 to 150; its last box marks the midpoint of all 300.
        J001125.Text = StrConv(J001125.Text, 8)

        If Not Decimal.TryParse(J001125.Text, Nothing) Then
            J001125.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001125
            End If
        Else
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        End If
        J001225.Text = StrConv(J001225.Text, 8)

        If Not Decimal.TryParse(J001225.Text, Nothing) Then
            J001225.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001225
            End If
        Else
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        End If
        J016125.Text = StrConv(J016125.Text, 8)

        ' J016125 is box 147. The guard compares bFirstErr with False explicitly, which behaves
        ' the same as Not bFirstErr.
        If Not Decimal.TryParse(J016125.Text, Nothing) Then
            J016125.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016125
            End If
        Else
            J016125.Text = String.Format("{0:###,###,###,##0}", CDec(J016125.Text))
        End If
        J001425.Text = StrConv(J001425.Text, 8)

        If Not Decimal.TryParse(J001425.Text, Nothing) Then
            J001425.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001425
            End If
        Else
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        End If
        J001525.Text = StrConv(J001525.Text, 8)

        If Not Decimal.TryParse(J001525.Text, Nothing) Then
            J001525.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001525
            End If
        Else
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        End If
        J001625.Text = StrConv(J001625.Text, 8)

        ' J001625 is box 150, exactly half of the 300 boxes.
        If Not Decimal.TryParse(J001625.Text, Nothing) Then
            J001625.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001625
            End If
        Else
            J001625.Text = String.Format("{0:###,###,###,##0}", CDec(J001625.Text))
        End If
        ' Box 151 starts suffix 26. The 149 boxes after it include all 120 four-box positions.
        J001126.Text = StrConv(J001126.Text, 8)

        If Not Decimal.TryParse(J001126.Text, Nothing) Then
            J001126.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001126
            End If
        Else
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        End If
        J001226.Text = StrConv(J001226.Text, 8)

        If Not Decimal.TryParse(J001226.Text, Nothing) Then
            J001226.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001226
            End If
        Else
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        End If
        J016126.Text = StrConv(J016126.Text, 8)

        ' J016126 is box 153. An entry that is already half-width and plain, such as "4500", still
        ' goes through each step and becomes "4,500".
        If Not Decimal.TryParse(J016126.Text, Nothing) Then
            J016126.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016126
            End If
        Else
            J016126.Text = String.Format("{0:###,###,###,##0}", CDec(J016126.Text))
        End If
        J001426.Text = StrConv(J001426.Text, 8)

        If Not Decimal.TryParse(J001426.Text, Nothing) Then
            J001426.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001426
            End If
        Else
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        End If
        J001526.Text = StrConv(J001526.Text, 8)

        If Not Decimal.TryParse(J001526.Text, Nothing) Then
            J001526.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001526
            End If
        Else
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        End If
        J001626.Text = StrConv(J001626.Text, 8)

        If Not Decimal.TryParse(J001626.Text, Nothing) Then
            J001626.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001626
            End If
        Else
            ' Negative fractions round to the nearest whole number too, so "-0.9" is written as
            ' "-1".
            J001626.Text = String.Format("{0:###,###,###,##0}", CDec(J001626.Text))
        End If
        ' Suffix 27 covers boxes 157 to 162.
        J001127.Text = StrConv(J001127.Text, 8)

        If Not Decimal.TryParse(J001127.Text, Nothing) Then
            J001127.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001127
            End If
        Else
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        End If
        J001227.Text = StrConv(J001227.Text, 8)

        If Not Decimal.TryParse(J001227.Text, Nothing) Then
            J001227.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001227
            End If
        Else
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        End If
        J016127.Text = StrConv(J016127.Text, 8)

        ' J016127 is box 159. This method reads and writes only the Text property of each box,
        ' apart from the one Focus call at the end.
        If Not Decimal.TryParse(J016127.Text, Nothing) Then
            J016127.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016127
            End If
        Else
            J016127.Text = String.Format("{0:###,###,###,##0}", CDec(J016127.Text))
        End If
        J001427.Text = StrConv(J001427.Text, 8)

        If Not Decimal.TryParse(J001427.Text, Nothing) Then
            J001427.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001427
            End If
        Else
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        End If
        J001527.Text = StrConv(J001527.Text, 8)

        If Not Decimal.TryParse(J001527.Text, Nothing) Then
            J001527.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001527
            End If
        Else
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        End If
        J001627.Text = StrConv(J001627.Text, 8)

        ' J001627 is box 162, and 138 boxes follow.
        If Not Decimal.TryParse(J001627.Text, Nothing) Then
            J001627.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001627
            End If
        Else
            J001627.Text = String.Format("{0:###,###,###,##0}", CDec(J001627.Text))
        End If
        ' Box 163 starts suffix 28 (6 × 28 − 5).
        J001128.Text = StrConv(J001128.Text, 8)

        If Not Decimal.TryParse(J001128.Text, Nothing) Then
            J001128.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001128
            End If
        Else
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        End If
        J001228.Text = StrConv(J001228.Text, 8)

        If Not Decimal.TryParse(J001228.Text, Nothing) Then
            J001228.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001228
            End If
        Else
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        End If
        J016128.Text = StrConv(J016128.Text, 8)

        ' J016128 is box 165, the third-to-last J0161 box in check order.
        If Not Decimal.TryParse(J016128.Text, Nothing) Then
            J016128.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016128
            End If
        Else
            J016128.Text = String.Format("{0:###,###,###,##0}", CDec(J016128.Text))
        End If
        J001428.Text = StrConv(J001428.Text, 8)

        If Not Decimal.TryParse(J001428.Text, Nothing) Then
            J001428.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001428
            End If
        Else
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        End If
        J001528.Text = StrConv(J001528.Text, 8)

        If Not Decimal.TryParse(J001528.Text, Nothing) Then
            J001528.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001528
            End If
        Else
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        End If
        J001628.Text = StrConv(J001628.Text, 8)

        If Not Decimal.TryParse(J001628.Text, Nothing) Then
            J001628.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001628
            End If
        Else
            ' "100.01" is written as "100".
            J001628.Text = String.Format("{0:###,###,###,##0}", CDec(J001628.Text))
        End If
        ' Suffix 29 covers boxes 169 to 174.
        J001129.Text = StrConv(J001129.Text, 8)

        If Not Decimal.TryParse(J001129.Text, Nothing) Then
            J001129.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001129
            End If
        Else
            J001129.Text = String.Format("{0:###,###,###,##0}", CDec(J001129.Text))
        End If
        J001229.Text = StrConv(J001229.Text, 8)

        If Not Decimal.TryParse(J001229.Text, Nothing) Then
            J001229.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001229
            End If
        Else
            J001229.Text = String.Format("{0:###,###,###,##0}", CDec(J001229.Text))
        End If
        J016129.Text = StrConv(J016129.Text, 8)

        If Not Decimal.TryParse(J016129.Text, Nothing) Then
            J016129.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016129
            End If
        Else
            J016129.Text = String.Format("{0:###,###,###,##0}", CDec(J016129.Text))
        End If
        J001429.Text = StrConv(J001429.Text, 8)

        ' J001429 is box 172. Even with failures both before and after it, only one box receives
        ' focus.
        If Not Decimal.TryParse(J001429.Text, Nothing) Then
            J001429.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001429
            End If
        Else
            J001429.Text = String.Format("{0:###,###,###,##0}", CDec(J001429.Text))
        End If
        J001529.Text = StrConv(J001529.Text, 8)

        If Not Decimal.TryParse(J001529.Text, Nothing) Then
            J001529.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001529
            End If
        Else
            J001529.Text = String.Format("{0:###,###,###,##0}", CDec(J001529.Text))
        End If
        J001629.Text = StrConv(J001629.Text, 8)

        If Not Decimal.TryParse(J001629.Text, Nothing) Then
            J001629.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001629
            End If
        Else
            ' "88888.8" becomes "88,889".
            J001629.Text = String.Format("{0:###,###,###,##0}", CDec(J001629.Text))
        End If
        ' Box 175 starts suffix 30, the last six-box row.
        J001130.Text = StrConv(J001130.Text, 8)

        If Not Decimal.TryParse(J001130.Text, Nothing) Then
            J001130.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001130
            End If
        Else
            J001130.Text = String.Format("{0:###,###,###,##0}", CDec(J001130.Text))
        End If
        J001230.Text = StrConv(J001230.Text, 8)

        If Not Decimal.TryParse(J001230.Text, Nothing) Then
            J001230.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001230
            End If
        Else
            J001230.Text = String.Format("{0:###,###,###,##0}", CDec(J001230.Text))
        End If
        ' J016130 is the last J0161 box. No J016131 to J016160 are checked.
        J016130.Text = StrConv(J016130.Text, 8)

        ' J016130 is box 177, that is 6 × 30 − 3.
        If Not Decimal.TryParse(J016130.Text, Nothing) Then
            J016130.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J016130
            End If
        Else
            J016130.Text = String.Format("{0:###,###,###,##0}", CDec(J016130.Text))
        End If
        J001430.Text = StrConv(J001430.Text, 8)

        If Not Decimal.TryParse(J001430.Text, Nothing) Then
            J001430.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001430
            End If
        Else
            J001430.Text = String.Format("{0:###,###,###,##0}", CDec(J001430.Text))
        End If
        J001530.Text = StrConv(J001530.Text, 8)

        ' J001530 is box 179. A failure here ranks ahead of only J001630 and the 120 four-box
        ' positions.
        If Not Decimal.TryParse(J001530.Text, Nothing) Then
            J001530.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001530
            End If
        Else
            J001530.Text = String.Format("{0:###,###,###,##0}", CDec(J001530.Text))
        End If
        ' J001630 is the last six-box row. After this, the J0016 column is also not checked for
        ' suffixes 31 to 60.
        J001630.Text = StrConv(J001630.Text, 8)

        ' J001630 is box 180, that is 6 × 30.
        If Not Decimal.TryParse(J001630.Text, Nothing) Then
            J001630.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001630
            End If
        Else
            J001630.Text = String.Format("{0:###,###,###,##0}", CDec(J001630.Text))
        End If
        ' From suffix 31 to 60 each row has four boxes, checked in the order J0011, J0012, J0014,
        ' J0015. A failure here gets focus only if all 180 boxes of suffixes 01 to 30 passed.
        J001131.Text = StrConv(J001131.Text, 8)

        ' J001131 is box 181. For the four-box suffixes s from 31 to 60, the J0011s box sits at
        ' position 4s + 57.
        If Not Decimal.TryParse(J001131.Text, Nothing) Then
            J001131.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001131
            End If
        Else
            J001131.Text = String.Format("{0:###,###,###,##0}", CDec(J001131.Text))
        End If
        ' J001231 is box 182, that is 4 × 31 + 58.
        J001231.Text = StrConv(J001231.Text, 8)

        If Not Decimal.TryParse(J001231.Text, Nothing) Then
            J001231.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001231
            End If
        Else
            J001231.Text = String.Format("{0:###,###,###,##0}", CDec(J001231.Text))
        End If
        ' Here J001431 follows J001231 directly, because suffix 31 has no J0161 box.
        J001431.Text = StrConv(J001431.Text, 8)

        ' J001431 is box 183, the third slot of a four-box row.
        If Not Decimal.TryParse(J001431.Text, Nothing) Then
            J001431.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001431
            End If
        Else
            J001431.Text = String.Format("{0:###,###,###,##0}", CDec(J001431.Text))
        End If
        ' J001531 is the last box for suffix 31. The next step moves on to suffix 32.
        J001531.Text = StrConv(J001531.Text, 8)

        ' J001531 is box 184, that is 4 × 31 + 60.
        If Not Decimal.TryParse(J001531.Text, Nothing) Then
            J001531.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001531
            End If
        Else
            J001531.Text = String.Format("{0:###,###,###,##0}", CDec(J001531.Text))
        End If
        ' Suffix 32 covers boxes 185 to 188.
        J001132.Text = StrConv(J001132.Text, 8)

        If Not Decimal.TryParse(J001132.Text, Nothing) Then
            J001132.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001132
            End If
        Else
            J001132.Text = String.Format("{0:###,###,###,##0}", CDec(J001132.Text))
        End If
        J001232.Text = StrConv(J001232.Text, 8)

        ' J001232 is box 186. Full-width letters such as "ＡＢＣ" narrow to "ABC", still fail, and
        ' are replaced by "0".
        If Not Decimal.TryParse(J001232.Text, Nothing) Then
            J001232.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001232
            End If
        Else
            J001232.Text = String.Format("{0:###,###,###,##0}", CDec(J001232.Text))
        End If
        J001432.Text = StrConv(J001432.Text, 8)

        If Not Decimal.TryParse(J001432.Text, Nothing) Then
            J001432.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001432
            End If
        Else
            ' "1,000.75" passes and is shown as "1,001".
            J001432.Text = String.Format("{0:###,###,###,##0}", CDec(J001432.Text))
        End If
        J001532.Text = StrConv(J001532.Text, 8)

        If Not Decimal.TryParse(J001532.Text, Nothing) Then
            J001532.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001532
            End If
        Else
            J001532.Text = String.Format("{0:###,###,###,##0}", CDec(J001532.Text))
        End If
        ' Suffix 33 starts at box 189 (4 × 33 + 57).
        J001133.Text = StrConv(J001133.Text, 8)

        If Not Decimal.TryParse(J001133.Text, Nothing) Then
            J001133.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001133
            End If
        Else
            J001133.Text = String.Format("{0:###,###,###,##0}", CDec(J001133.Text))
        End If
        J001233.Text = StrConv(J001233.Text, 8)

        If Not Decimal.TryParse(J001233.Text, Nothing) Then
            J001233.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001233
            End If
        Else
            J001233.Text = String.Format("{0:###,###,###,##0}", CDec(J001233.Text))
        End If
        J001433.Text = StrConv(J001433.Text, 8)

        ' J001433 is box 191. "0x10" fails, because hexadecimal prefixes are not part of the
        ' default number style.
        If Not Decimal.TryParse(J001433.Text, Nothing) Then
            J001433.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001433
            End If
        Else
            J001433.Text = String.Format("{0:###,###,###,##0}", CDec(J001433.Text))
        End If
        J001533.Text = StrConv(J001533.Text, 8)

        If Not Decimal.TryParse(J001533.Text, Nothing) Then
            J001533.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001533
            End If
        Else
            J001533.Text = String.Format("{0:###,###,###,##0}", CDec(J001533.Text))
        End If
        ' Suffix 34 covers boxes 193 to 196.
        J001134.Text = StrConv(J001134.Text, 8)

        If Not Decimal.TryParse(J001134.Text, Nothing) Then
            J001134.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001134
            End If
        Else
            J001134.Text = String.Format("{0:###,###,###,##0}", CDec(J001134.Text))
        End If
        J001234.Text = StrConv(J001234.Text, 8)

        ' J001234 is box 194. A single "," holds no digit, so it fails and the box becomes "0".
        If Not Decimal.TryParse(J001234.Text, Nothing) Then
            J001234.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001234
            End If
        Else
            J001234.Text = String.Format("{0:###,###,###,##0}", CDec(J001234.Text))
        End If
        J001434.Text = StrConv(J001434.Text, 8)

        If Not Decimal.TryParse(J001434.Text, Nothing) Then
            J001434.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001434
            End If
        Else
            ' "-2.6" passes and is written as "-3".
            J001434.Text = String.Format("{0:###,###,###,##0}", CDec(J001434.Text))
        End If
        J001534.Text = StrConv(J001534.Text, 8)

        If Not Decimal.TryParse(J001534.Text, Nothing) Then
            J001534.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001534
            End If
        Else
            J001534.Text = String.Format("{0:###,###,###,##0}", CDec(J001534.Text))
        End If
        ' Box 197 starts suffix 35, and 103 boxes remain after it.
        J001135.Text = StrConv(J001135.Text, 8)

        If Not Decimal.TryParse(J001135.Text, Nothing) Then
            J001135.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001135
            End If
        Else
            J001135.Text = String.Format("{0:###,###,###,##0}", CDec(J001135.Text))
        End If
        J001235.Text = StrConv(J001235.Text, 8)

        If Not Decimal.TryParse(J001235.Text, Nothing) Then
            J001235.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001235
            End If
        Else
            J001235.Text = String.Format("{0:###,###,###,##0}", CDec(J001235.Text))
        End If
        J001435.Text = StrConv(J001435.Text, 8)

        ' J001435 is box 199. The reset branch and the guard look the same in each block, so a
        ' failure here is handled exactly like one in box 1.
        If Not Decimal.TryParse(J001435.Text, Nothing) Then
            J001435.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001435
            End If
        Else
            J001435.Text = String.Format("{0:###,###,###,##0}", CDec(J001435.Text))
        End If
        J001535.Text = StrConv(J001535.Text, 8)

        If Not Decimal.TryParse(J001535.Text, Nothing) Then
            J001535.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001535
            End If
        Else
            J001535.Text = String.Format("{0:###,###,###,##0}", CDec(J001535.Text))
        End If
        ' Suffix 36 covers boxes 201 to 204.
        J001136.Text = StrConv(J001136.Text, 8)

        If Not Decimal.TryParse(J001136.Text, Nothing) Then
            J001136.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001136
            End If
        Else
            J001136.Text = String.Format("{0:###,###,###,##0}", CDec(J001136.Text))
        End If
        J001236.Text = StrConv(J001236.Text, 8)

        ' J001236 is box 202. "1_000" fails because underscores are not digit separators for
        ' TryParse.
        If Not Decimal.TryParse(J001236.Text, Nothing) Then
            J001236.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001236
            End If
        Else
            J001236.Text = String.Format("{0:###,###,###,##0}", CDec(J001236.Text))
        End If
        J001436.Text = StrConv(J001436.Text, 8)

        If Not Decimal.TryParse(J001436.Text, Nothing) Then
            J001436.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001436
            End If
        Else
            ' "0.0" passes and is written as "0" by the final placeholder.
            J001436.Text = String.Format("{0:###,###,###,##0}", CDec(J001436.Text))
        End If
        J001536.Text = StrConv(J001536.Text, 8)

        If Not Decimal.TryParse(J001536.Text, Nothing) Then
            J001536.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001536
            End If
        Else
            J001536.Text = String.Format("{0:###,###,###,##0}", CDec(J001536.Text))
        End If
        ' Box 205 starts suffix 37 (4 × 37 + 57).
        J001137.Text = StrConv(J001137.Text, 8)

        If Not Decimal.TryParse(J001137.Text, Nothing) Then
            J001137.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001137
            End If
        Else
            J001137.Text = String.Format("{0:###,###,###,##0}", CDec(J001137.Text))
        End If
        J001237.Text = StrConv(J001237.Text, 8)

        If Not Decimal.TryParse(J001237.Text, Nothing) Then
            J001237.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001237
            End If
        Else
            J001237.Text = String.Format("{0:###,###,###,##0}", CDec(J001237.Text))
        End If
        J001437.Text = StrConv(J001437.Text, 8)

        ' J001437 is box 207. A currency sign such as "$100" makes TryParse fail, and the box is
        ' reset to "0".
        If Not Decimal.TryParse(J001437.Text, Nothing) Then
            J001437.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001437
            End If
        Else
            J001437.Text = String.Format("{0:###,###,###,##0}", CDec(J001437.Text))
        End If
        J001537.Text = StrConv(J001537.Text, 8)

        If Not Decimal.TryParse(J001537.Text, Nothing) Then
            J001537.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001537
            End If
        Else
            J001537.Text = String.Format("{0:###,###,###,##0}", CDec(J001537.Text))
        End If
        ' Suffix 38 covers boxes 209 to 212.
        J001138.Text = StrConv(J001138.Text, 8)

        If Not Decimal.TryParse(J001138.Text, Nothing) Then
            J001138.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001138
            End If
        Else
            J001138.Text = String.Format("{0:###,###,###,##0}", CDec(J001138.Text))
        End If
        J001238.Text = StrConv(J001238.Text, 8)

        ' J001238 is box 210. If no earlier box failed, a failure here becomes the focus target
        ' and stays so for the remaining 90 boxes.
        If Not Decimal.TryParse(J001238.Text, Nothing) Then
            J001238.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001238
            End If
        Else
            J001238.Text = String.Format("{0:###,###,###,##0}", CDec(J001238.Text))
        End If
        J001438.Text = StrConv(J001438.Text, 8)

        If Not Decimal.TryParse(J001438.Text, Nothing) Then
            J001438.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001438
            End If
        Else
            ' "9999999999999" becomes "9,999,999,999,999".
            J001438.Text = String.Format("{0:###,###,###,##0}", CDec(J001438.Text))
        End If
        J001538.Text = StrConv(J001538.Text, 8)

        If Not Decimal.TryParse(J001538.Text, Nothing) Then
            J001538.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001538
            End If
        Else
            J001538.Text = String.Format("{0:###,###,###,##0}", CDec(J001538.Text))
        End If
        ' Box 213 starts suffix 39.
        J001139.Text = StrConv(J001139.Text, 8)

        If Not Decimal.TryParse(J001139.Text, Nothing) Then
            J001139.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001139
            End If
        Else
            J001139.Text = String.Format("{0:###,###,###,##0}", CDec(J001139.Text))
        End If
        J001239.Text = StrConv(J001239.Text, 8)

        If Not Decimal.TryParse(J001239.Text, Nothing) Then
            J001239.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001239
            End If
        Else
            J001239.Text = String.Format("{0:###,###,###,##0}", CDec(J001239.Text))
        End If
        J001439.Text = StrConv(J001439.Text, 8)

        ' J001439 is box 215. The test runs on the text exactly as narrowed, with no trimming step
        ' of its own besides what TryParse allows.
        If Not Decimal.TryParse(J001439.Text, Nothing) Then
            J001439.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001439
            End If
        Else
            J001439.Text = String.Format("{0:###,###,###,##0}", CDec(J001439.Text))
        End If
        J001539.Text = StrConv(J001539.Text, 8)

        If Not Decimal.TryParse(J001539.Text, Nothing) Then
            J001539.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001539
            End If
        Else
            J001539.Text = String.Format("{0:###,###,###,##0}", CDec(J001539.Text))
        End If
        ' Suffix 40 covers boxes 217 to 220.
        J001140.Text = StrConv(J001140.Text, 8)

        If Not Decimal.TryParse(J001140.Text, Nothing) Then
            J001140.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001140
            End If
        Else
            J001140.Text = String.Format("{0:###,###,###,##0}", CDec(J001140.Text))
        End If
        J001240.Text = StrConv(J001240.Text, 8)

        ' J001240 is box 218. A value reset here by a failure would pass on the next call as "0".
        If Not Decimal.TryParse(J001240.Text, Nothing) Then
            J001240.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001240
            End If
        Else
            J001240.Text = String.Format("{0:###,###,###,##0}", CDec(J001240.Text))
        End If
        J001440.Text = StrConv(J001440.Text, 8)

        If Not Decimal.TryParse(J001440.Text, Nothing) Then
            J001440.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001440
            End If
        Else
            ' "12345.9" is written as "12,346".
            J001440.Text = String.Format("{0:###,###,###,##0}", CDec(J001440.Text))
        End If
        J001540.Text = StrConv(J001540.Text, 8)

        If Not Decimal.TryParse(J001540.Text, Nothing) Then
            J001540.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001540
            End If
        Else
            J001540.Text = String.Format("{0:###,###,###,##0}", CDec(J001540.Text))
        End If
        ' Box 221 starts suffix 41, and 79 boxes follow it.
        J001141.Text = StrConv(J001141.Text, 8)

        If Not Decimal.TryParse(J001141.Text, Nothing) Then
            J001141.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001141
            End If
        Else
            J001141.Text = String.Format("{0:###,###,###,##0}", CDec(J001141.Text))
        End If
        J001241.Text = StrConv(J001241.Text, 8)

        If Not Decimal.TryParse(J001241.Text, Nothing) Then
            J001241.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001241
            End If
        Else
            J001241.Text = String.Format("{0:###,###,###,##0}", CDec(J001241.Text))
        End If
        J001441.Text = StrConv(J001441.Text, 8)

        ' J001441 is box 223. A bad entry here leaves bFirstErr True for the rest of the call,
        ' whatever the later boxes hold.
        If Not Decimal.TryParse(J001441.Text, Nothing) Then
            J001441.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001441
            End If
        Else
            J001441.Text = String.Format("{0:###,###,###,##0}", CDec(J001441.Text))
        End If
        J001541.Text = StrConv(J001541.Text, 8)

        If Not Decimal.TryParse(J001541.Text, Nothing) Then
            J001541.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001541
            End If
        Else
            J001541.Text = String.Format("{0:###,###,###,##0}", CDec(J001541.Text))
        End If
        ' Suffix 42 covers boxes 225 to 228.
        J001142.Text = StrConv(J001142.Text, 8)

        If Not Decimal.TryParse(J001142.Text, Nothing) Then
            J001142.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001142
            End If
        Else
            J001142.Text = String.Format("{0:###,###,###,##0}", CDec(J001142.Text))
        End If
        J001242.Text = StrConv(J001242.Text, 8)

        ' J001242 is box 226. "－１２" narrows to "-12" and passes.
        If Not Decimal.TryParse(J001242.Text, Nothing) Then
            J001242.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001242
            End If
        Else
            J001242.Text = String.Format("{0:###,###,###,##0}", CDec(J001242.Text))
        End If
        J001442.Text = StrConv(J001442.Text, 8)

        If Not Decimal.TryParse(J001442.Text, Nothing) Then
            J001442.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001442
            End If
        Else
            ' "-1000000" becomes "-1,000,000".
            J001442.Text = String.Format("{0:###,###,###,##0}", CDec(J001442.Text))
        End If
        J001542.Text = StrConv(J001542.Text, 8)

        If Not Decimal.TryParse(J001542.Text, Nothing) Then
            J001542.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001542
            End If
        Else
            J001542.Text = String.Format("{0:###,###,###,##0}", CDec(J001542.Text))
        End If
        ' Box 229 starts suffix 43 (4 × 43 + 57).
        J001143.Text = StrConv(J001143.Text, 8)

        If Not Decimal.TryParse(J001143.Text, Nothing) Then
            J001143.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001143
            End If
        Else
            J001143.Text = String.Format("{0:###,###,###,##0}", CDec(J001143.Text))
        End If
        J001243.Text = StrConv(J001243.Text, 8)

        If Not Decimal.TryParse(J001243.Text, Nothing) Then
            J001243.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001243
            End If
        Else
            J001243.Text = String.Format("{0:###,###,###,##0}", CDec(J001243.Text))
        End If
        J001443.Text = StrConv(J001443.Text, 8)

        ' J001443 is box 231. Text such as "1.5e2" fails because exponents are not allowed, and
        ' the box becomes "0".
        If Not Decimal.TryParse(J001443.Text, Nothing) Then
            J001443.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001443
            End If
        Else
            J001443.Text = String.Format("{0:###,###,###,##0}", CDec(J001443.Text))
        End If
        J001543.Text = StrConv(J001543.Text, 8)

        If Not Decimal.TryParse(J001543.Text, Nothing) Then
            J001543.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001543
            End If
        Else
            J001543.Text = String.Format("{0:###,###,###,##0}", CDec(J001543.Text))
        End If
        ' Suffix 44 covers boxes 233 to 236.
        J001144.Text = StrConv(J001144.Text, 8)

        If Not Decimal.TryParse(J001144.Text, Nothing) Then
            J001144.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001144
            End If
        Else
            J001144.Text = String.Format("{0:###,###,###,##0}", CDec(J001144.Text))
        End If
        J001244.Text = StrConv(J001244.Text, 8)

        ' J001244 is box 234. The check order inside each four-box row is column order: J0011,
        ' J0012, J0014, J0015.
        If Not Decimal.TryParse(J001244.Text, Nothing) Then
            J001244.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001244
            End If
        Else
            J001244.Text = String.Format("{0:###,###,###,##0}", CDec(J001244.Text))
        End If
        J001444.Text = StrConv(J001444.Text, 8)

        If Not Decimal.TryParse(J001444.Text, Nothing) Then
            J001444.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001444
            End If
        Else
            ' "500.3" is written as "500".
            J001444.Text = String.Format("{0:###,###,###,##0}", CDec(J001444.Text))
        End If
        J001544.Text = StrConv(J001544.Text, 8)

        If Not Decimal.TryParse(J001544.Text, Nothing) Then
            J001544.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001544
            End If
        Else
            J001544.Text = String.Format("{0:###,###,###,##0}", CDec(J001544.Text))
        End If
        ' Box 237 starts suffix 45, and 63 boxes remain.
        J001145.Text = StrConv(J001145.Text, 8)

        If Not Decimal.TryParse(J001145.Text, Nothing) Then
            J001145.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001145
            End If
        Else
            J001145.Text = String.Format("{0:###,###,###,##0}", CDec(J001145.Text))
        End If
        J001245.Text = StrConv(J001245.Text, 8)

        If Not Decimal.TryParse(J001245.Text, Nothing) Then
            J001245.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001245
            End If
        Else
            J001245.Text = String.Format("{0:###,###,###,##0}", CDec(J001245.Text))
        End If
        J001445.Text = StrConv(J001445.Text, 8)

        ' J001445 is box 239. A failure here can get focus only if none of the 238 boxes before it
        ' failed.
        If Not Decimal.TryParse(J001445.Text, Nothing) Then
            J001445.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001445
            End If
        Else
            J001445.Text = String.Format("{0:###,###,###,##0}", CDec(J001445.Text))
        End If
        J001545.Text = StrConv(J001545.Text, 8)

        If Not Decimal.TryParse(J001545.Text, Nothing) Then
            J001545.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001545
            End If
        Else
            J001545.Text = String.Format("{0:###,###,###,##0}", CDec(J001545.Text))
        End If
        ' Suffix 46 covers boxes 241 to 244.
        J001146.Text = StrConv(J001146.Text, 8)

        If Not Decimal.TryParse(J001146.Text, Nothing) Then
            J001146.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001146
            End If
        Else
            J001146.Text = String.Format("{0:###,###,###,##0}", CDec(J001146.Text))
        End If
        J001246.Text = StrConv(J001246.Text, 8)

        ' J001246 is box 242. "１２３４５" narrows to "12345", passes, and is shown as "12,345".
        If Not Decimal.TryParse(J001246.Text, Nothing) Then
            J001246.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001246
            End If
        Else
            J001246.Text = String.Format("{0:###,###,###,##0}", CDec(J001246.Text))
        End If
        J001446.Text = StrConv(J001446.Text, 8)

        If Not Decimal.TryParse(J001446.Text, Nothing) Then
            J001446.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001446
            End If
        Else
            ' "77.7" is written as "78".
            J001446.Text = String.Format("{0:###,###,###,##0}", CDec(J001446.Text))
        End If
        J001546.Text = StrConv(J001546.Text, 8)

        If Not Decimal.TryParse(J001546.Text, Nothing) Then
            J001546.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001546
            End If
        Else
            J001546.Text = String.Format("{0:###,###,###,##0}", CDec(J001546.Text))
        End If
        ' Box 245 starts suffix 47 (4 × 47 + 57).
        J001147.Text = StrConv(J001147.Text, 8)

        If Not Decimal.TryParse(J001147.Text, Nothing) Then
            J001147.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001147
            End If
        Else
            J001147.Text = String.Format("{0:###,###,###,##0}", CDec(J001147.Text))
        End If
        J001247.Text = StrConv(J001247.Text, 8)

        If Not Decimal.TryParse(J001247.Text, Nothing) Then
            J001247.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001247
            End If
        Else
            J001247.Text = String.Format("{0:###,###,###,##0}", CDec(J001247.Text))
        End If
        J001447.Text = StrConv(J001447.Text, 8)

        ' J001447 is box 247. Any text that survives narrowing but has symbols other than sign,
        ' digits, decimal point, group separators or end white space fails here.
        If Not Decimal.TryParse(J001447.Text, Nothing) Then
            J001447.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001447
            End If
        Else
            J001447.Text = String.Format("{0:###,###,###,##0}", CDec(J001447.Text))
        End If
        J001547.Text = StrConv(J001547.Text, 8)

        If Not Decimal.TryParse(J001547.Text, Nothing) Then
            J001547.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001547
            End If
        Else
            J001547.Text = String.Format("{0:###,###,###,##0}", CDec(J001547.Text))
        End If
        ' Suffix 48 covers boxes 249 to 252.
        J001148.Text = StrConv(J001148.Text, 8)

        If Not Decimal.TryParse(J001148.Text, Nothing) Then
            J001148.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001148
            End If
        Else
            J001148.Text = String.Format("{0:###,###,###,##0}", CDec(J001148.Text))
        End If
        J001248.Text = StrConv(J001248.Text, 8)

        ' J001248 is box 250. Once a failure has been seen, this block still resets or formats the
        ' box but leaves setFocusTextBox alone.
        If Not Decimal.TryParse(J001248.Text, Nothing) Then
            J001248.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001248
            End If
        Else
            J001248.Text = String.Format("{0:###,###,###,##0}", CDec(J001248.Text))
        End If
        J001448.Text = StrConv(J001448.Text, 8)

        If Not Decimal.TryParse(J001448.Text, Nothing) Then
            J001448.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001448
            End If
        Else
            ' "3333333" becomes "3,333,333".
            J001448.Text = String.Format("{0:###,###,###,##0}", CDec(J001448.Text))
        End If
        J001548.Text = StrConv(J001548.Text, 8)

        If Not Decimal.TryParse(J001548.Text, Nothing) Then
            J001548.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001548
            End If
        Else
            J001548.Text = String.Format("{0:###,###,###,##0}", CDec(J001548.Text))
        End If
        ' Box 253 starts suffix 49, and 47 boxes follow it.
        J001149.Text = StrConv(J001149.Text, 8)

        If Not Decimal.TryParse(J001149.Text, Nothing) Then
            J001149.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001149
            End If
        Else
            J001149.Text = String.Format("{0:###,###,###,##0}", CDec(J001149.Text))
        End If
        J001249.Text = StrConv(J001249.Text, 8)

        If Not Decimal.TryParse(J001249.Text, Nothing) Then
            J001249.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001249
            End If
        Else
            J001249.Text = String.Format("{0:###,###,###,##0}", CDec(J001249.Text))
        End If
        J001449.Text = StrConv(J001449.Text, 8)

        ' J001449 is box 255. Boxes in the four-box rows follow the same empty-is-an-error rule as
        ' the first 180.
        If Not Decimal.TryParse(J001449.Text, Nothing) Then
            J001449.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001449
            End If
        Else
            J001449.Text = String.Format("{0:###,###,###,##0}", CDec(J001449.Text))
        End If
        J001549.Text = StrConv(J001549.Text, 8)

        If Not Decimal.TryParse(J001549.Text, Nothing) Then
            J001549.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001549
            End If
        Else
            J001549.Text = String.Format("{0:###,###,###,##0}", CDec(J001549.Text))
        End If
        ' Suffix 50 covers boxes 257 to 260.
        J001150.Text = StrConv(J001150.Text, 8)

        If Not Decimal.TryParse(J001150.Text, Nothing) Then
            J001150.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001150
            End If
        Else
            J001150.Text = String.Format("{0:###,###,###,##0}", CDec(J001150.Text))
        End If
        J001250.Text = StrConv(J001250.Text, 8)

        ' J001250 is box 258. A 30-digit number overflows Decimal here too and is reset to "0"
        ' without an exception.
        If Not Decimal.TryParse(J001250.Text, Nothing) Then
            J001250.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001250
            End If
        Else
            J001250.Text = String.Format("{0:###,###,###,##0}", CDec(J001250.Text))
        End If
        J001450.Text = StrConv(J001450.Text, 8)

        If Not Decimal.TryParse(J001450.Text, Nothing) Then
            J001450.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001450
            End If
        Else
            ' "-45.1" is written as "-45".
            J001450.Text = String.Format("{0:###,###,###,##0}", CDec(J001450.Text))
        End If
        J001550.Text = StrConv(J001550.Text, 8)

        If Not Decimal.TryParse(J001550.Text, Nothing) Then
            J001550.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001550
            End If
        Else
            J001550.Text = String.Format("{0:###,###,###,##0}", CDec(J001550.Text))
        End If
        ' Box 261 starts suffix 51 (4 × 51 + 57).
        J001151.Text = StrConv(J001151.Text, 8)

        If Not Decimal.TryParse(J001151.Text, Nothing) Then
            J001151.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001151
            End If
        Else
            J001151.Text = String.Format("{0:###,###,###,##0}", CDec(J001151.Text))
        End If
        J001251.Text = StrConv(J001251.Text, 8)

        If Not Decimal.TryParse(J001251.Text, Nothing) Then
            J001251.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001251
            End If
        Else
            J001251.Text = String.Format("{0:###,###,###,##0}", CDec(J001251.Text))
        End If
        J001451.Text = StrConv(J001451.Text, 8)

        ' J001451 is box 263. When this block runs, the flag already reflects 262 tested boxes.
        If Not Decimal.TryParse(J001451.Text, Nothing) Then
            J001451.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001451
            End If
        Else
            J001451.Text = String.Format("{0:###,###,###,##0}", CDec(J001451.Text))
        End If
        J001551.Text = StrConv(J001551.Text, 8)

        If Not Decimal.TryParse(J001551.Text, Nothing) Then
            J001551.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001551
            End If
        Else
            J001551.Text = String.Format("{0:###,###,###,##0}", CDec(J001551.Text))
        End If
        ' Suffix 52 covers boxes 265 to 268.
        J001152.Text = StrConv(J001152.Text, 8)

        If Not Decimal.TryParse(J001152.Text, Nothing) Then
            J001152.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001152
            End If
        Else
            J001152.Text = String.Format("{0:###,###,###,##0}", CDec(J001152.Text))
        End If
        J001252.Text = StrConv(J001252.Text, 8)

        ' J001252 is box 266. "1,000" with a full-width comma narrows to a half-width one before
        ' the test, so it passes.
        If Not Decimal.TryParse(J001252.Text, Nothing) Then
            J001252.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001252
            End If
        Else
            J001252.Text = String.Format("{0:###,###,###,##0}", CDec(J001252.Text))
        End If
        J001452.Text = StrConv(J001452.Text, 8)

        If Not Decimal.TryParse(J001452.Text, Nothing) Then
            J001452.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001452
            End If
        Else
            ' "250000.6" is written as "250,001".
            J001452.Text = String.Format("{0:###,###,###,##0}", CDec(J001452.Text))
        End If
        J001552.Text = StrConv(J001552.Text, 8)

        If Not Decimal.TryParse(J001552.Text, Nothing) Then
            J001552.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001552
            End If
        Else
            J001552.Text = String.Format("{0:###,###,###,##0}", CDec(J001552.Text))
        End If
        ' Box 269 starts suffix 53, and 31 boxes remain.
        J001153.Text = StrConv(J001153.Text, 8)

        If Not Decimal.TryParse(J001153.Text, Nothing) Then
            J001153.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001153
            End If
        Else
            J001153.Text = String.Format("{0:###,###,###,##0}", CDec(J001153.Text))
        End If
        J001253.Text = StrConv(J001253.Text, 8)

        If Not Decimal.TryParse(J001253.Text, Nothing) Then
            J001253.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001253
            End If
        Else
            J001253.Text = String.Format("{0:###,###,###,##0}", CDec(J001253.Text))
        End If
        J001453.Text = StrConv(J001453.Text, 8)

        ' J001453 is box 271. "12a" and "a12" both fail, because letters are not allowed at either
        ' end.
        If Not Decimal.TryParse(J001453.Text, Nothing) Then
            J001453.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001453
            End If
        Else
            J001453.Text = String.Format("{0:###,###,###,##0}", CDec(J001453.Text))
        End If
        J001553.Text = StrConv(J001553.Text, 8)

        If Not Decimal.TryParse(J001553.Text, Nothing) Then
            J001553.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001553
            End If
        Else
            J001553.Text = String.Format("{0:###,###,###,##0}", CDec(J001553.Text))
        End If
        ' Suffix 54 covers boxes 273 to 276.
        J001154.Text = StrConv(J001154.Text, 8)

        If Not Decimal.TryParse(J001154.Text, Nothing) Then
            J001154.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001154
            End If
        Else
            J001154.Text = String.Format("{0:###,###,###,##0}", CDec(J001154.Text))
        End If
        J001254.Text = StrConv(J001254.Text, 8)

        ' J001254 is box 274. The reset writes "0" even when it does not set the focus, so every
        ' failing box shows "0" afterwards.
        If Not Decimal.TryParse(J001254.Text, Nothing) Then
            J001254.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001254
            End If
        Else
            J001254.Text = String.Format("{0:###,###,###,##0}", CDec(J001254.Text))
        End If
        J001454.Text = StrConv(J001454.Text, 8)

        If Not Decimal.TryParse(J001454.Text, Nothing) Then
            J001454.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001454
            End If
        Else
            ' "400" passes unchanged in value and is written as "400", since there are no groups
            ' to separate.
            J001454.Text = String.Format("{0:###,###,###,##0}", CDec(J001454.Text))
        End If
        J001554.Text = StrConv(J001554.Text, 8)

        If Not Decimal.TryParse(J001554.Text, Nothing) Then
            J001554.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001554
            End If
        Else
            J001554.Text = String.Format("{0:###,###,###,##0}", CDec(J001554.Text))
        End If
        ' Box 277 starts suffix 55 (4 × 55 + 57).
        J001155.Text = StrConv(J001155.Text, 8)

        If Not Decimal.TryParse(J001155.Text, Nothing) Then
            J001155.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001155
            End If
        Else
            J001155.Text = String.Format("{0:###,###,###,##0}", CDec(J001155.Text))
        End If
        J001255.Text = StrConv(J001255.Text, 8)

        If Not Decimal.TryParse(J001255.Text, Nothing) Then
            J001255.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001255
            End If
        Else
            J001255.Text = String.Format("{0:###,###,###,##0}", CDec(J001255.Text))
        End If
        J001455.Text = StrConv(J001455.Text, 8)

        ' J001455 is box 279. A failure this late takes focus only if boxes 1 to 278 all passed.
        If Not Decimal.TryParse(J001455.Text, Nothing) Then
            J001455.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001455
            End If
        Else
            J001455.Text = String.Format("{0:###,###,###,##0}", CDec(J001455.Text))
        End If
        J001555.Text = StrConv(J001555.Text, 8)

        If Not Decimal.TryParse(J001555.Text, Nothing) Then
            J001555.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001555
            End If
        Else
            J001555.Text = String.Format("{0:###,###,###,##0}", CDec(J001555.Text))
        End If
        ' Suffix 56 covers boxes 281 to 284.
        J001156.Text = StrConv(J001156.Text, 8)

        If Not Decimal.TryParse(J001156.Text, Nothing) Then
            J001156.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001156
            End If
        Else
            J001156.Text = String.Format("{0:###,###,###,##0}", CDec(J001156.Text))
        End If
        J001256.Text = StrConv(J001256.Text, 8)

        ' J001256 is box 282. "ー" and other full-width marks that are not digits or signs still
        ' fail after narrowing.
        If Not Decimal.TryParse(J001256.Text, Nothing) Then
            J001256.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001256
            End If
        Else
            J001256.Text = String.Format("{0:###,###,###,##0}", CDec(J001256.Text))
        End If
        J001456.Text = StrConv(J001456.Text, 8)

        If Not Decimal.TryParse(J001456.Text, Nothing) Then
            J001456.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001456
            End If
        Else
            ' "66666.66" is written as "66,667".
            J001456.Text = String.Format("{0:###,###,###,##0}", CDec(J001456.Text))
        End If
        J001556.Text = StrConv(J001556.Text, 8)

        If Not Decimal.TryParse(J001556.Text, Nothing) Then
            J001556.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001556
            End If
        Else
            J001556.Text = String.Format("{0:###,###,###,##0}", CDec(J001556.Text))
        End If
        ' Box 285 starts suffix 57, and 15 boxes follow.
        J001157.Text = StrConv(J001157.Text, 8)

        If Not Decimal.TryParse(J001157.Text, Nothing) Then
            J001157.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001157
            End If
        Else
            J001157.Text = String.Format("{0:###,###,###,##0}", CDec(J001157.Text))
        End If
        J001257.Text = StrConv(J001257.Text, 8)

        If Not Decimal.TryParse(J001257.Text, Nothing) Then
            J001257.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001257
            End If
        Else
            J001257.Text = String.Format("{0:###,###,###,##0}", CDec(J001257.Text))
        End If
        J001457.Text = StrConv(J001457.Text, 8)

        ' J001457 is box 287. Passing boxes here are rewritten the same way as in suffix 01, so
        ' the grouped text looks alike across the screen.
        If Not Decimal.TryParse(J001457.Text, Nothing) Then
            J001457.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001457
            End If
        Else
            J001457.Text = String.Format("{0:###,###,###,##0}", CDec(J001457.Text))
        End If
        J001557.Text = StrConv(J001557.Text, 8)

        If Not Decimal.TryParse(J001557.Text, Nothing) Then
            J001557.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001557
            End If
        Else
            J001557.Text = String.Format("{0:###,###,###,##0}", CDec(J001557.Text))
        End If
        ' Suffix 58 covers boxes 289 to 292.
        J001158.Text = StrConv(J001158.Text, 8)

        If Not Decimal.TryParse(J001158.Text, Nothing) Then
            J001158.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001158
            End If
        Else
            J001158.Text = String.Format("{0:###,###,###,##0}", CDec(J001158.Text))
        End If
        J001258.Text = StrConv(J001258.Text, 8)

        ' J001258 is box 290. " 5 " passes; TryParse ignores the end spaces and the format writes
        ' "5".
        If Not Decimal.TryParse(J001258.Text, Nothing) Then
            J001258.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001258
            End If
        Else
            J001258.Text = String.Format("{0:###,###,###,##0}", CDec(J001258.Text))
        End If
        J001458.Text = StrConv(J001458.Text, 8)

        If Not Decimal.TryParse(J001458.Text, Nothing) Then
            J001458.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001458
            End If
        Else
            ' "-0.6" passes and is written as "-1".
            J001458.Text = String.Format("{0:###,###,###,##0}", CDec(J001458.Text))
        End If
        J001558.Text = StrConv(J001558.Text, 8)

        If Not Decimal.TryParse(J001558.Text, Nothing) Then
            J001558.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001558
            End If
        Else
            J001558.Text = String.Format("{0:###,###,###,##0}", CDec(J001558.Text))
        End If
        ' Box 293 starts suffix 59 (4 × 59 + 57).
        J001159.Text = StrConv(J001159.Text, 8)

        If Not Decimal.TryParse(J001159.Text, Nothing) Then
            J001159.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001159
            End If
        Else
            J001159.Text = String.Format("{0:###,###,###,##0}", CDec(J001159.Text))
        End If
        J001259.Text = StrConv(J001259.Text, 8)

        If Not Decimal.TryParse(J001259.Text, Nothing) Then
            J001259.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001259
            End If
        Else
            J001259.Text = String.Format("{0:###,###,###,##0}", CDec(J001259.Text))
        End If
        J001459.Text = StrConv(J001459.Text, 8)

        ' J001459 is box 295, and five boxes remain after it.
        If Not Decimal.TryParse(J001459.Text, Nothing) Then
            J001459.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001459
            End If
        Else
            J001459.Text = String.Format("{0:###,###,###,##0}", CDec(J001459.Text))
        End If
        J001559.Text = StrConv(J001559.Text, 8)

        If Not Decimal.TryParse(J001559.Text, Nothing) Then
            J001559.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001559
            End If
        Else
            J001559.Text = String.Format("{0:###,###,###,##0}", CDec(J001559.Text))
        End If
        ' Suffix 60 covers boxes 297 to 300, the last row checked.
        J001160.Text = StrConv(J001160.Text, 8)

        If Not Decimal.TryParse(J001160.Text, Nothing) Then
            J001160.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001160
            End If
        Else
            J001160.Text = String.Format("{0:###,###,###,##0}", CDec(J001160.Text))
        End If
        J001260.Text = StrConv(J001260.Text, 8)

        ' J001260 is box 298. A failure here gets focus only if boxes 1 to 297 passed.
        If Not Decimal.TryParse(J001260.Text, Nothing) Then
            J001260.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001260
            End If
        Else
            J001260.Text = String.Format("{0:###,###,###,##0}", CDec(J001260.Text))
        End If
        J001460.Text = StrConv(J001460.Text, 8)

        ' J001460 is box 299, the second-to-last box before the final report.
        If Not Decimal.TryParse(J001460.Text, Nothing) Then
            J001460.Text = 0
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001460
            End If
        Else
            ' "8000000.2" is written as "8,000,000".
            J001460.Text = String.Format("{0:###,###,###,##0}", CDec(J001460.Text))
        End If
        ' This is the last box checked. A failure here gets focus only when every other box on the
        ' screen passed.
        J001560.Text = StrConv(J001560.Text, 8)

        ' J001560 is box 300. After this block bFirstErr and setFocusTextBox hold their final
        ' values for the report below.
        If Not Decimal.TryParse(J001560.Text, Nothing) Then
            J001560.Text = 0
            ' Reaching this guard with bFirstErr still False means boxes 1 to 299 passed, so this
            ' box becomes the focus target on failure.
            If bFirstErr = False Then
                bFirstErr = True
                setFocusTextBox = J001560
            End If
        Else
            J001560.Text = String.Format("{0:###,###,###,##0}", CDec(J001560.Text))
        End If

        ' bFirstErr is True if any box failed, not only the first one. All boxes have already been
        ' rewritten by the time this runs.
        If bFirstErr Then
            ' One fixed message is shown for any number of failures. It does not name the failing
            ' box; the focus below is the only pointer to it.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus can be set on only one control, so it goes to the first failing box in check
            ' order. Other failing boxes just show "0".
            setFocusTextBox.Focus()
            ' The function returns False here. The caller must not save, even though the boxes
            ' already hold rewritten text.
            Exit Function
        End If

        ' This point is reached only when every box passed IsNumeric. Every box now holds
        ' half-width, comma-grouped text without decimal places. Any code that reads the values
        ' after this must parse the thousands separators back out.
        Gamen_Check = True

    End Function

End Class
