' Checks and normalises the amount entries of a Web Forms page in one pass. Gamen_Check visits 270
' TextBox controls in a fixed order, narrows each entry to half-width, tests it with the class's
' own IsNumeric, and then either writes "0" into the box or rewrites it as a grouped whole number.
' The first failing box is remembered, and after the pass a notice is raised through JMsgBox and
' focus is requested on that box. IsNumeric joins the Visual Basic numeric test with
' Decimal.TryParse, so any text it accepts can be converted by CDec when formatted. Examples below
' assume "," grouping and "." decimals.
Imports System.Web.UI.WebControls

Partial Public Class J07021F画
    Inherits System.Web.UI.Page

#Region "プロシージャー"

#Region "画面チェック"
    ''' <summary>
    ''' Normalises every amount field on the page and returns True only when every one of them
    ''' already held a number. All fields are processed on every call, even after one has failed, so
    ''' a single call both formats the good entries and zeroes the bad ones. The check order is
    ''' fixed by the sequence below. Fields are taken by the last two digits of their name (01 to
    ''' 60), and within each of those by the fourth digit (1, 2, 4, 5, then 6). That order decides
    ''' which field receives focus.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' The return value starts as False, so every way out of the function except the final
        ' assignment reports failure.
        Gamen_Check = False

        ' TFlag turns True on the first invalid field and is never reset, so a later valid field
        ' cannot clear an earlier failure.
        Dim TFlag As Boolean = False
        ' TCtl holds only the first invalid field in check order. It is assigned in the same step
        ' that sets TFlag, so whenever TFlag is True it refers to a control.
        Dim TCtl As TextBox = Nothing

        '数値チェック
        J001101.Text = StrConv(J001101.Text, VbStrConv.Narrow)
        ' Narrowing comes before this test so that full-width digits, commas and signs are
        ' accepted; "１２３４" becomes "1234" and passes. An empty box fails this test, so a blank
        ' field counts as invalid and is replaced by 0 below. Text that already has group
        ' separators, such as "1,234" written by an earlier call, still passes, so running the
        ' check again on its own output leaves valid fields unchanged.
        If IsNumeric(J001101.Text) = False Then
            ' The integer 0 is stored as the text "0". Because "0" passes this test on the next
            ' call, a field zeroed here is accepted as zero if the page is submitted again without
            ' being edited.
            J001101.Text = 0
            ' Only the first failure is recorded. Later failures are still zeroed but do not move
            ' the focus target.
            If TFlag = False Then
                ' Once this line runs, the guard around it is False for every later block. The
                ' remaining boxes are still narrowed, tested and rewritten, but none of them can
                ' replace the recorded control, so at most one of the 270 blocks executes this
                ' assignment in a call.
                TFlag = True
                ' This block runs first, so J001101 gets the focus whenever it is invalid,
                ' whatever else fails.
                TCtl = J001101
            End If
        Else
            ' Parsing and reformatting after the test gives a uniform display. 1234567 becomes
            ' "1,234,567", 0 stays "0" because of the final 0 placeholder, and -1500 becomes
            ' "-1,500". The pattern has no decimal places, so 12.6 is shown as "13". Because the
            ' box keeps that text, the fraction is also gone on the next call. Values longer than
            ' the pattern still show all their digits with grouping, so 12345678901234 becomes
            ' "12,345,678,901,234". Parsing and separators follow the current culture.
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        End If

        '数値チェック
        J001201.Text = StrConv(J001201.Text, VbStrConv.Narrow)
        ' J001201 is second in order, so it becomes the focus target only if J001101 was valid.
        If IsNumeric(J001201.Text) = False Then
            ' Example: J001101 holds "５００" and this box holds "abc". J001101 narrows to "500",
            ' passes and is rewritten, so this block still finds TFlag False. It writes "0" here
            ' and records J001201, which is position 2 of the 270 in check order.
            J001201.Text = 0
            ' The guard is read only inside the failure branch, so a passing box never reads or
            ' changes TFlag or TCtl.
            If TFlag = False Then
                TFlag = True
                ' TCtl keeps a reference to the page's own control, so the Focus request made
                ' after the pass acts on the same box that was just set to "0" here.
                TCtl = J001201
            End If
        Else
            ' Example: "－２５０" narrows to "-250", passes, and is written back as "-250"; no
            ' separator appears because the magnitude is under one thousand. "+５０" becomes "50",
            ' since the text is rebuilt from the parsed value and the pattern prints no plus sign
            ' for positive amounts.
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        End If


        '数値チェック
        J001401.Text = StrConv(J001401.Text, VbStrConv.Narrow)
        ' No field with fourth digit 3 is checked anywhere in this function; the 4 field comes
        ' right after the 2 field.
        If IsNumeric(J001401.Text) = False Then
            ' Text such as "1e3" ends up here. The Visual Basic numeric test accepts exponent
            ' notation, but the class's IsNumeric also requires Decimal.TryParse, whose default
            ' number style has no exponent, so the box is set to "0". Hexadecimal text such as
            ' "&H10" is rejected the same way because TryParse does not read it.
            J001401.Text = 0
            If TFlag = False Then
                TFlag = True
                ' J001401 is position 3 in check order. It becomes the target only when J001101
                ' and J001201 both passed, because a failure in either of them has already turned
                ' the guard False.
                TCtl = J001401
            End If
        Else
            ' Leading and trailing spaces are allowed by the test, so " 42 " passes and is stored
            ' as "42". The rewrite also removes leading zeros and trailing decimal zeros: "007"
            ' becomes "7" and "1500.00" becomes "1,500", because only the parsed value is printed.
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        End If

        '数値チェック
        J001501.Text = StrConv(J001501.Text, VbStrConv.Narrow)
        If IsNumeric(J001501.Text) = False Then
            ' A box holding only spaces, a lone ".", or "1 000" with a space inside fails the
            ' Decimal.TryParse part of the test. It is set to "0" exactly like an empty box, and
            ' the text the user typed is gone from the box after this call.
            J001501.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001501
            End If
        Else
            ' The pattern rounds Decimal values half away from zero: "2.5" is shown as "3", "-2.5"
            ' as "-3", "12345.5" as "12,346" and "12345.49" as "12,345". Only the integer part
            ' after rounding reaches the box.
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        End If


        '数値チェック
        J001601.Text = StrConv(J001601.Text, VbStrConv.Narrow)
        ' J001601 closes the first group and comes before J001102, so a whole two-digit group is
        ' checked before the next suffix begins.
        If IsNumeric(J001601.Text) = False Then
            ' J001601 is position 5, the last box of group 01. Because no box with fourth digit 3
            ' is visited, each of groups 01 to 30 holds exactly five positions in the order.
            J001601.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001601
            End If
        Else
            ' Full-width decimal points are narrowed too, so "１２．５" becomes "12.5", passes the
            ' test, and is written back as "13" under the half-away-from-zero rounding of the
            ' format.
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        End If

        '数値チェック
        J001102.Text = StrConv(J001102.Text, VbStrConv.Narrow)
        ' Group 02 starts here. If both J001601 and J001102 fail, focus goes to J001601 because
        ' groups are visited in suffix order.
        If IsNumeric(J001102.Text) = False Then
            ' J001102 is position 6. For groups 01 to 30 the position is 5 × (group − 1) + n, with
            ' n = 1, 2, 3, 4, 5 for fourth digits 1, 2, 4, 5, 6; for group 02 and digit 1 that
            ' gives 5 × 1 + 1 = 6.
            J001102.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001102
            End If
        Else
            ' A passing entry is parsed three times before it is written back: by the Visual Basic
            ' test, by Decimal.TryParse, and by CDec on this line. All three read the same
            ' narrowed text, which is why the narrowing assignment has to come before the test.
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        End If

        '数値チェック
        J001202.Text = StrConv(J001202.Text, VbStrConv.Narrow)
        If IsNumeric(J001202.Text) = False Then
            ' Example: "１２３あ" narrows to "123あ"; narrowing leaves the hiragana as it is, the text
            ' is not numeric, and the box is set to "0". J001202 is position 7, so it is recorded
            ' only when positions 1 to 6 all passed.
            J001202.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001202
            End If
        Else
            ' The narrowed text written above is replaced here, so after this call a valid box
            ' holds only half-width digits, group separators and possibly a leading minus sign,
            ' whatever characters the user typed.
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        End If


        '数値チェック
        J001402.Text = StrConv(J001402.Text, VbStrConv.Narrow)
        If IsNumeric(J001402.Text) = False Then
            ' A number with more than 29 digits, such as thirty 9s, lies outside the Decimal
            ' range. The Visual Basic test alone would accept it, but Decimal.TryParse rejects it,
            ' so the box is set to "0" here and CDec is never asked to convert it.
            J001402.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001402
            End If
        Else
            ' The largest value that can pass is the Decimal maximum,
            ' 79228162514264337593543950335, which this pattern writes as
            ' "79,228,162,514,264,337,593,543,950,335"; the integer part is not cut to the twelve
            ' digit places the pattern spells out.
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        End If

        '数値チェック
        J001502.Text = StrConv(J001502.Text, VbStrConv.Narrow)
        If IsNumeric(J001502.Text) = False Then
            ' If J001402, position 8, and J001502, position 9, both fail, both boxes are set to
            ' "0", but only J001402 can be recorded, and only when positions 1 to 7 all passed.
            J001502.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001502
            End If
        Else
            ' A full-width minus sign is narrowed as well, so "－３００００" becomes "-30000", passes,
            ' and is shown as "-30,000". Negative amounts are kept and formatted, not rejected.
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        End If


        '数値チェック
        J001602.Text = StrConv(J001602.Text, VbStrConv.Narrow)
        If IsNumeric(J001602.Text) = False Then
            ' J001602 is position 10, the last of group 02. A failure here is recorded only when
            ' the nine boxes before it all passed; otherwise the box is just set to "0".
            J001602.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001602
            End If
        Else
            ' Separators are placed every three digits from the right of the integer part: 1000
            ' gives "1,000", 999999 gives "999,999", and 1000000 gives "1,000,000".
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        End If

        '数値チェック
        J001103.Text = StrConv(J001103.Text, VbStrConv.Narrow)
        ' Group 03. A failure here becomes the focus target only if all ten fields of groups 01
        ' and 02 were valid.
        If IsNumeric(J001103.Text) = False Then
            ' J001103 is position 11, from 5 × 2 + 1. Group 03 spans positions 11 to 15, so a
            ' failure here is recorded only when all ten boxes of groups 01 and 02 passed.
            J001103.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001103
            End If
        Else
            ' Rounding happens before grouping, so "999.5" becomes 1000 and is shown as "1,000". A
            ' separator can appear that was not in the entry, and the value stored is one more
            ' than the integer part that was typed.
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        End If

        '数値チェック
        J001203.Text = StrConv(J001203.Text, VbStrConv.Narrow)
        If IsNumeric(J001203.Text) = False Then
            ' Narrowing cannot make a non-numeric entry valid: "１２万" narrows to "12万", which
            ' fails, and the box is set to "0". Entries such as "1.2.3" or "--5" fail the same way
            ' because Decimal.TryParse rejects them.
            J001203.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001203
            End If
        Else
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        End If


        '数値チェック
        J001403.Text = StrConv(J001403.Text, VbStrConv.Narrow)
        If IsNumeric(J001403.Text) = False Then
            ' J001403 is position 13. The zero is written before the guard, so this box reads "0"
            ' after a failure whether or not it becomes the focus target.
            J001403.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001403
            End If
        Else
            ' Writing here and reading on the next call both use the current culture, so the
            ' grouped text written now is accepted again on the next call as long as the culture
            ' stays the same between requests.
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        End If

        '数値チェック
        J001503.Text = StrConv(J001503.Text, VbStrConv.Narrow)
        If IsNumeric(J001503.Text) = False Then
            J001503.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001503
            End If
        Else
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        End If


        '数値チェック
        J001603.Text = StrConv(J001603.Text, VbStrConv.Narrow)
        If IsNumeric(J001603.Text) = False Then
            ' J001603 is position 15, closing group 03. At this point 15 of the 270 boxes have
            ' been narrowed, tested and rewritten.
            J001603.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001603
            End If
        Else
            ' A valid zero such as "０" or "0.00" is written as "0", the same text a failed box
            ' receives, so after the call the two cases cannot be told apart from the box alone;
            ' only the focus target marks the first failure.
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        End If


        '数値チェック
        J001104.Text = StrConv(J001104.Text, VbStrConv.Narrow)
        ' Group 04. Same five fields per group: fourth digits 1, 2, 4, 5, 6.
        If IsNumeric(J001104.Text) = False Then
            ' J001104 is position 16, from 5 × 3 + 1. Group 04 spans positions 16 to 20.
            J001104.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001104
            End If
        Else
            ' On a valid entry the Text property is assigned twice in this block, once with the
            ' narrowed text and once with the formatted text; only the formatted value stays in
            ' the box and is what the page renders.
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        End If

        '数値チェック
        J001204.Text = StrConv(J001204.Text, VbStrConv.Narrow)
        If IsNumeric(J001204.Text) = False Then
            ' Example with several failures: J001204 and J001604 both hold "x". J001204 is
            ' position 17 and J001604 is position 20, so if positions 1 to 16 passed, J001204 is
            ' recorded and J001604 is only set to "0".
            J001204.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001204
            End If
        Else
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        End If


        '数値チェック
        J001404.Text = StrConv(J001404.Text, VbStrConv.Narrow)
        If IsNumeric(J001404.Text) = False Then
            ' J001404 is position 18. The guard reads TFlag rather than testing TCtl for Nothing,
            ' but the two change together, so either test would pick out the same first failure.
            J001404.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001404
            End If
        Else
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        End If

        '数値チェック
        J001504.Text = StrConv(J001504.Text, VbStrConv.Narrow)
        If IsNumeric(J001504.Text) = False Then
            ' J001504 is position 19. Full-width commas are narrowed too, so "１，０００，０００" becomes
            ' "1,000,000", passes, and is written back with the same grouping.
            J001504.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001504
            End If
        Else
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        End If


        '数値チェック
        J001604.Text = StrConv(J001604.Text, VbStrConv.Narrow)
        If IsNumeric(J001604.Text) = False Then
            J001604.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001604
            End If
        Else
            ' J001604 is position 20, the last of group 04. Example: an entry of 123456789 is
            ' parsed by CDec and written as "123,456,789".
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        End If

        '数値チェック
        J001105.Text = StrConv(J001105.Text, VbStrConv.Narrow)
        ' Group 05. The focus still goes to the earliest failure, so an error here is shown only
        ' when groups 01 to 04 are all valid.
        If IsNumeric(J001105.Text) = False Then
            ' J001105 is position 21, from 5 × 4 + 1. Group 05 spans positions 21 to 25.
            J001105.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001105
            End If
        Else
            ' Example: "０．５" narrows to "0.5" and is shown as "1", while "0.49" is shown as "0".
            ' Small fractions either vanish or round up to one, and the stored text holds that
            ' whole number from then on.
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        End If

        '数値チェック
        J001205.Text = StrConv(J001205.Text, VbStrConv.Narrow)
        If IsNumeric(J001205.Text) = False Then
            J001205.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001205
            End If
        Else
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        End If


        '数値チェック
        J001405.Text = StrConv(J001405.Text, VbStrConv.Narrow)
        If IsNumeric(J001405.Text) = False Then
            ' J001405 is position 23. The failure branch writes the zero first and tests the guard
            ' second; the zero touches neither TFlag nor TCtl, so this order does not affect which
            ' box is recorded.
            J001405.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001405
            End If
        Else
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        End If

        '数値チェック
        J001505.Text = StrConv(J001505.Text, VbStrConv.Narrow)
        If IsNumeric(J001505.Text) = False Then
            J001505.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001505
            End If
        Else
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        End If


        '数値チェック
        J001605.Text = StrConv(J001605.Text, VbStrConv.Narrow)
        If IsNumeric(J001605.Text) = False Then
            ' J001605 is position 25, closing group 05; five of the thirty five-box groups are
            ' done at this point.
            J001605.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001605
            End If
        Else
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        End If

        '数値チェック
        J001106.Text = StrConv(J001106.Text, VbStrConv.Narrow)
        ' Group 06. Every field is rewritten whether or not an earlier group failed.
        If IsNumeric(J001106.Text) = False Then
            ' J001106 is position 26, from 5 × 5 + 1. A failure here is recorded only when
            ' positions 1 to 25 all passed.
            J001106.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001106
            End If
        Else
            ' A negative fraction such as "－３．５" narrows to "-3.5" and is shown as "-4", because
            ' the format rounds away from zero on both sides of zero.
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        End If

        '数値チェック
        J001206.Text = StrConv(J001206.Text, VbStrConv.Narrow)
        If IsNumeric(J001206.Text) = False Then
            J001206.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001206
            End If
        Else
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        End If


        '数値チェック
        J001406.Text = StrConv(J001406.Text, VbStrConv.Narrow)
        If IsNumeric(J001406.Text) = False Then
            ' J001406 is position 28. If it fails while positions 1 to 27 passed, it becomes the
            ' focus target and every later failure in the grid is only set to "0".
            J001406.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001406
            End If
        Else
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        End If

        '数値チェック
        J001506.Text = StrConv(J001506.Text, VbStrConv.Narrow)
        If IsNumeric(J001506.Text) = False Then
            J001506.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001506
            End If
        Else
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        End If


        '数値チェック
        J001606.Text = StrConv(J001606.Text, VbStrConv.Narrow)
        If IsNumeric(J001606.Text) = False Then
            ' J001606 is position 30, closing group 06; the first 30 positions cover six full
            ' groups of five.
            J001606.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001606
            End If
        Else
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        End If

        '数値チェック
        J001107.Text = StrConv(J001107.Text, VbStrConv.Narrow)
        ' Group 07. Within the group, J001107 is checked before J001207, J001407, J001507 and
        ' J001607.
        If IsNumeric(J001107.Text) = False Then
            ' J001107 is position 31, from 5 × 6 + 1. Group 07 spans positions 31 to 35.
            J001107.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001107
            End If
        Else
            ' Example: 999999999999 fills all twelve digit places of the pattern and is shown as
            ' "999,999,999,999"; one more, 1000000000000, is shown as "1,000,000,000,000", with
            ' the extra group added on the left.
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        End If

        '数値チェック
        J001207.Text = StrConv(J001207.Text, VbStrConv.Narrow)
        If IsNumeric(J001207.Text) = False Then
            J001207.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001207
            End If
        Else
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        End If


        '数値チェック
        J001407.Text = StrConv(J001407.Text, VbStrConv.Narrow)
        If IsNumeric(J001407.Text) = False Then
            J001407.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001407
            End If
        Else
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        End If

        '数値チェック
        J001507.Text = StrConv(J001507.Text, VbStrConv.Narrow)
        If IsNumeric(J001507.Text) = False Then
            ' J001507 is position 34. Earlier failures reach this block only through the guard;
            ' the box itself is still narrowed, tested and rewritten exactly as if nothing before
            ' it had failed.
            J001507.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001507
            End If
        Else
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        End If


        '数値チェック
        J001607.Text = StrConv(J001607.Text, VbStrConv.Narrow)
        If IsNumeric(J001607.Text) = False Then
            J001607.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001607
            End If
        Else
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        End If

        '数値チェック
        J001108.Text = StrConv(J001108.Text, VbStrConv.Narrow)
        ' Group 08. A blank box here is zeroed and counts as a failure, like any other field.
        If IsNumeric(J001108.Text) = False Then
            ' J001108 is position 36, from 5 × 7 + 1. Group 08 spans positions 36 to 40.
            J001108.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001108
            End If
        Else
            ' Example: "00012" passes and becomes "12"; the leading zeros are not kept because the
            ' text is rebuilt from the parsed Decimal rather than edited in place.
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        End If

        '数値チェック
        J001208.Text = StrConv(J001208.Text, VbStrConv.Narrow)
        If IsNumeric(J001208.Text) = False Then
            J001208.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001208
            End If
        Else
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        End If


        '数値チェック
        J001408.Text = StrConv(J001408.Text, VbStrConv.Narrow)
        If IsNumeric(J001408.Text) = False Then
            J001408.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001408
            End If
        Else
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        End If

        '数値チェック
        J001508.Text = StrConv(J001508.Text, VbStrConv.Narrow)
        If IsNumeric(J001508.Text) = False Then
            J001508.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001508
            End If
        Else
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        End If


        '数値チェック
        J001608.Text = StrConv(J001608.Text, VbStrConv.Narrow)
        If IsNumeric(J001608.Text) = False Then
            ' J001608 is position 40, closing group 08. A failure here is recorded only when the
            ' 39 boxes before it all passed.
            J001608.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001608
            End If
        Else
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        End If

        '数値チェック
        J001109.Text = StrConv(J001109.Text, VbStrConv.Narrow)
        ' Group 09. Focus lands here only if every field of groups 01 to 08 passed.
        If IsNumeric(J001109.Text) = False Then
            ' J001109 is position 41, from 5 × 8 + 1. Group 09 spans positions 41 to 45.
            J001109.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001109
            End If
        Else
            ' Trailing decimal zeros add nothing to the result: "2500.000" and "２５００" both end as
            ' "2,500", since both parse to the same value.
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        End If

        '数値チェック
        J001209.Text = StrConv(J001209.Text, VbStrConv.Narrow)
        If IsNumeric(J001209.Text) = False Then
            J001209.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001209
            End If
        Else
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        End If


        '数値チェック
        J001409.Text = StrConv(J001409.Text, VbStrConv.Narrow)
        If IsNumeric(J001409.Text) = False Then
            J001409.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001409
            End If
        Else
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        End If

        '数値チェック
        J001509.Text = StrConv(J001509.Text, VbStrConv.Narrow)
        If IsNumeric(J001509.Text) = False Then
            J001509.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001509
            End If
        Else
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        End If


        '数値チェック
        J001609.Text = StrConv(J001609.Text, VbStrConv.Narrow)
        If IsNumeric(J001609.Text) = False Then
            ' J001609 is position 45. If this is the only failing box in the grid, it is the one
            ' recorded, the one set to "0", and the one that receives focus.
            J001609.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001609
            End If
        Else
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        End If

        '数値チェック
        J001110.Text = StrConv(J001110.Text, VbStrConv.Narrow)
        ' Group 10. The order within the group is unchanged: fourth digit 1, 2, 4, 5, 6.
        If IsNumeric(J001110.Text) = False Then
            ' J001110 is position 46, from 5 × 9 + 1. Group 10 spans positions 46 to 50.
            J001110.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001110
            End If
        Else
            ' Example: "－１２３４５６７．８" narrows to "-1234567.8"; CDec gives that value, the format
            ' rounds it away from zero to -1234568, and the box shows "-1,234,568".
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        End If

        '数値チェック
        J001210.Text = StrConv(J001210.Text, VbStrConv.Narrow)
        If IsNumeric(J001210.Text) = False Then
            J001210.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001210
            End If
        Else
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        End If


        '数値チェック
        J001410.Text = StrConv(J001410.Text, VbStrConv.Narrow)
        If IsNumeric(J001410.Text) = False Then
            J001410.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001410
            End If
        Else
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        End If

        '数値チェック
        J001510.Text = StrConv(J001510.Text, VbStrConv.Narrow)
        If IsNumeric(J001510.Text) = False Then
            ' J001510 is position 49. A blank box here becomes "0" and, if it is the first failure
            ' in check order, the focus target.
            J001510.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001510
            End If
        Else
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        End If


        '数値チェック
        J001610.Text = StrConv(J001610.Text, VbStrConv.Narrow)
        If IsNumeric(J001610.Text) = False Then
            J001610.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001610
            End If
        Else
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        End If

        '数値チェック
        J001111.Text = StrConv(J001111.Text, VbStrConv.Narrow)
        ' Group 11. Valid entries are rewritten with group separators even when the function ends
        ' up returning False.
        If IsNumeric(J001111.Text) = False Then
            ' J001111 is position 51, from 5 × 10 + 1. Group 11 spans positions 51 to 55.
            J001111.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001111
            End If
        Else
            ' This function changes only the Text of each box; apart from the focus target and the
            ' single notice, nothing marks which boxes failed and which were merely reformatted.
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        End If

        '数値チェック
        J001211.Text = StrConv(J001211.Text, VbStrConv.Narrow)
        If IsNumeric(J001211.Text) = False Then
            J001211.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001211
            End If
        Else
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        End If


        '数値チェック
        J001411.Text = StrConv(J001411.Text, VbStrConv.Narrow)
        If IsNumeric(J001411.Text) = False Then
            J001411.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001411
            End If
        Else
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        End If

        '数値チェック
        J001511.Text = StrConv(J001511.Text, VbStrConv.Narrow)
        If IsNumeric(J001511.Text) = False Then
            J001511.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001511
            End If
        Else
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        End If


        '数値チェック
        J001611.Text = StrConv(J001611.Text, VbStrConv.Narrow)
        If IsNumeric(J001611.Text) = False Then
            ' J001611 is position 55, closing group 11. A failure here is recorded only when
            ' positions 1 to 54 passed.
            J001611.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001611
            End If
        Else
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        End If

        '数値チェック
        J001112.Text = StrConv(J001112.Text, VbStrConv.Narrow)
        ' Group 12. Same five-field pattern. Adding a field anywhere changes which field gets
        ' focus when several fail.
        If IsNumeric(J001112.Text) = False Then
            ' J001112 is position 56, from 5 × 11 + 1. Group 12 spans positions 56 to 60.
            J001112.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001112
            End If
        Else
            ' Example: "３０００００" narrows to "300000" and is shown as "300,000".
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        End If

        '数値チェック
        J001212.Text = StrConv(J001212.Text, VbStrConv.Narrow)
        If IsNumeric(J001212.Text) = False Then
            J001212.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001212
            End If
        Else
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        End If


        '数値チェック
        J001412.Text = StrConv(J001412.Text, VbStrConv.Narrow)
        If IsNumeric(J001412.Text) = False Then
            J001412.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001412
            End If
        Else
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        End If

        '数値チェック
        J001512.Text = StrConv(J001512.Text, VbStrConv.Narrow)
        If IsNumeric(J001512.Text) = False Then
            ' J001512 is position 59. Example: if J001112 at position 56 and this box both fail,
            ' J001112 is recorded and this box is only set to "0".
            J001512.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001512
            End If
        Else
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        End If


        '数値チェック
        J001612.Text = StrConv(J001612.Text, VbStrConv.Narrow)
        If IsNumeric(J001612.Text) = False Then
            J001612.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001612
            End If
        Else
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        End If

        '数値チェック
        J001113.Text = StrConv(J001113.Text, VbStrConv.Narrow)
        ' Group 13. An earlier failure is never overwritten by a failure here.
        If IsNumeric(J001113.Text) = False Then
            ' J001113 is position 61, from 5 × 12 + 1. Group 13 spans positions 61 to 65.
            J001113.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001113
            End If
        Else
            ' Example: "+１２．９" narrows to "+12.9", passes, and is shown as "13"; the plus sign is
            ' dropped and the fraction rounded away.
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        End If

        '数値チェック
        J001213.Text = StrConv(J001213.Text, VbStrConv.Narrow)
        If IsNumeric(J001213.Text) = False Then
            J001213.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001213
            End If
        Else
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        End If


        '数値チェック
        J001413.Text = StrConv(J001413.Text, VbStrConv.Narrow)
        If IsNumeric(J001413.Text) = False Then
            J001413.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001413
            End If
        Else
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        End If

        '数値チェック
        J001513.Text = StrConv(J001513.Text, VbStrConv.Narrow)
        If IsNumeric(J001513.Text) = False Then
            J001513.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001513
            End If
        Else
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        End If


        '数値チェック
        J001613.Text = StrConv(J001613.Text, VbStrConv.Narrow)
        If IsNumeric(J001613.Text) = False Then
            ' J001613 is position 65, closing group 13. A failure here is recorded only when the
            ' 64 boxes before it passed.
            J001613.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001613
            End If
        Else
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        End If

        '数値チェック
        J001114.Text = StrConv(J001114.Text, VbStrConv.Narrow)
        ' Group 14. Same rules: narrow, test, then either zero and record or reformat.
        If IsNumeric(J001114.Text) = False Then
            ' J001114 is position 66, from 5 × 13 + 1. Group 14 spans positions 66 to 70.
            J001114.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001114
            End If
        Else
            ' Example: an entry of 4500000 is parsed by CDec and written back as "4,500,000".
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        End If

        '数値チェック
        J001214.Text = StrConv(J001214.Text, VbStrConv.Narrow)
        If IsNumeric(J001214.Text) = False Then
            J001214.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001214
            End If
        Else
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        End If


        '数値チェック
        J001414.Text = StrConv(J001414.Text, VbStrConv.Narrow)
        If IsNumeric(J001414.Text) = False Then
            J001414.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001414
            End If
        Else
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        End If

        '数値チェック
        J001514.Text = StrConv(J001514.Text, VbStrConv.Narrow)
        If IsNumeric(J001514.Text) = False Then
            J001514.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001514
            End If
        Else
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        End If


        '数値チェック
        J001614.Text = StrConv(J001614.Text, VbStrConv.Narrow)
        If IsNumeric(J001614.Text) = False Then
            J001614.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001614
            End If
        Else
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        End If

        '数値チェック
        J001115.Text = StrConv(J001115.Text, VbStrConv.Narrow)
        ' Group 15. Focus lands here only if all 70 fields of groups 01 to 14 were valid.
        If IsNumeric(J001115.Text) = False Then
            ' J001115 is position 71, from 5 × 14 + 1. Group 15 spans positions 71 to 75.
            J001115.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001115
            End If
        Else
            ' Example: "０００" narrows to "000", passes as zero, and is written as "0" by the final
            ' 0 placeholder of the pattern.
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        End If

        '数値チェック
        J001215.Text = StrConv(J001215.Text, VbStrConv.Narrow)
        If IsNumeric(J001215.Text) = False Then
            J001215.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001215
            End If
        Else
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        End If


        '数値チェック
        J001415.Text = StrConv(J001415.Text, VbStrConv.Narrow)
        If IsNumeric(J001415.Text) = False Then
            J001415.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001415
            End If
        Else
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        End If

        '数値チェック
        J001515.Text = StrConv(J001515.Text, VbStrConv.Narrow)
        If IsNumeric(J001515.Text) = False Then
            J001515.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001515
            End If
        Else
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        End If


        '数値チェック
        J001615.Text = StrConv(J001615.Text, VbStrConv.Narrow)
        If IsNumeric(J001615.Text) = False Then
            ' J001615 is position 75, the last of group 15 and the midpoint of the 150 positions
            ' taken by groups 01 to 30.
            J001615.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001615
            End If
        Else
            J001615.Text = String.Format("{0:###,###,###,##0}", CDec(J001615.Text))
        End If

        '数値チェック
        J001116.Text = StrConv(J001116.Text, VbStrConv.Narrow)
        ' Group 16. Same five-field pattern.
        If IsNumeric(J001116.Text) = False Then
            ' J001116 is position 76, from 5 × 15 + 1. A failure here is recorded only when
            ' positions 1 to 75 passed.
            J001116.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001116
            End If
        Else
            ' Example: 20000.5 rounds away from zero to 20001 and is shown as "20,001".
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        End If

        '数値チェック
        J001216.Text = StrConv(J001216.Text, VbStrConv.Narrow)
        If IsNumeric(J001216.Text) = False Then
            J001216.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001216
            End If
        Else
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        End If


        '数値チェック
        J001416.Text = StrConv(J001416.Text, VbStrConv.Narrow)
        If IsNumeric(J001416.Text) = False Then
            J001416.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001416
            End If
        Else
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        End If

        '数値チェック
        J001516.Text = StrConv(J001516.Text, VbStrConv.Narrow)
        If IsNumeric(J001516.Text) = False Then
            J001516.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001516
            End If
        Else
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        End If


        '数値チェック
        J001616.Text = StrConv(J001616.Text, VbStrConv.Narrow)
        If IsNumeric(J001616.Text) = False Then
            J001616.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001616
            End If
        Else
            J001616.Text = String.Format("{0:###,###,###,##0}", CDec(J001616.Text))
        End If

        '数値チェック
        J001117.Text = StrConv(J001117.Text, VbStrConv.Narrow)
        ' Group 17. A field zeroed here passes on the next call unless the user changes it.
        If IsNumeric(J001117.Text) = False Then
            ' J001117 is position 81, from 5 × 16 + 1. Group 17 spans positions 81 to 85.
            J001117.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001117
            End If
        Else
            ' Example: "－０．５" narrows to "-0.5" and is shown as "-1", since the half rounds away
            ' from zero.
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        End If

        '数値チェック
        J001217.Text = StrConv(J001217.Text, VbStrConv.Narrow)
        If IsNumeric(J001217.Text) = False Then
            J001217.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001217
            End If
        Else
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        End If


        '数値チェック
        J001417.Text = StrConv(J001417.Text, VbStrConv.Narrow)
        If IsNumeric(J001417.Text) = False Then
            J001417.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001417
            End If
        Else
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        End If

        '数値チェック
        J001517.Text = StrConv(J001517.Text, VbStrConv.Narrow)
        If IsNumeric(J001517.Text) = False Then
            J001517.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001517
            End If
        Else
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        End If


        '数値チェック
        J001617.Text = StrConv(J001617.Text, VbStrConv.Narrow)
        If IsNumeric(J001617.Text) = False Then
            J001617.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001617
            End If
        Else
            J001617.Text = String.Format("{0:###,###,###,##0}", CDec(J001617.Text))
        End If

        '数値チェック
        J001118.Text = StrConv(J001118.Text, VbStrConv.Narrow)
        ' Group 18. Same five-field pattern.
        If IsNumeric(J001118.Text) = False Then
            ' J001118 is position 86, from 5 × 17 + 1. Group 18 spans positions 86 to 90.
            J001118.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001118
            End If
        Else
            ' Example: "８，８８８" narrows to "8,888", passes with its separator, parses to 8888, and
            ' is written as "8,888".
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        End If

        '数値チェック
        J001218.Text = StrConv(J001218.Text, VbStrConv.Narrow)
        If IsNumeric(J001218.Text) = False Then
            J001218.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001218
            End If
        Else
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        End If


        '数値チェック
        J001418.Text = StrConv(J001418.Text, VbStrConv.Narrow)
        If IsNumeric(J001418.Text) = False Then
            J001418.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001418
            End If
        Else
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        End If

        '数値チェック
        J001518.Text = StrConv(J001518.Text, VbStrConv.Narrow)
        If IsNumeric(J001518.Text) = False Then
            J001518.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001518
            End If
        Else
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        End If


        '数値チェック
        J001618.Text = StrConv(J001618.Text, VbStrConv.Narrow)
        If IsNumeric(J001618.Text) = False Then
            J001618.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001618
            End If
        Else
            J001618.Text = String.Format("{0:###,###,###,##0}", CDec(J001618.Text))
        End If

        '数値チェック
        J001119.Text = StrConv(J001119.Text, VbStrConv.Narrow)
        ' Group 19. Full-width input is narrowed before the test, as in every block.
        If IsNumeric(J001119.Text) = False Then
            ' J001119 is position 91, from 5 × 18 + 1. A failure here is recorded only when the 90
            ' boxes before it passed.
            J001119.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001119
            End If
        Else
            ' Example: 1234.5 is shown as "1,235" and 1234.4 as "1,234"; the cut-off between
            ' rounding down and up sits exactly at the half.
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        End If

        '数値チェック
        J001219.Text = StrConv(J001219.Text, VbStrConv.Narrow)
        If IsNumeric(J001219.Text) = False Then
            J001219.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001219
            End If
        Else
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        End If


        '数値チェック
        J001419.Text = StrConv(J001419.Text, VbStrConv.Narrow)
        If IsNumeric(J001419.Text) = False Then
            J001419.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001419
            End If
        Else
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        End If

        '数値チェック
        J001519.Text = StrConv(J001519.Text, VbStrConv.Narrow)
        If IsNumeric(J001519.Text) = False Then
            J001519.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001519
            End If
        Else
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        End If


        '数値チェック
        J001619.Text = StrConv(J001619.Text, VbStrConv.Narrow)
        If IsNumeric(J001619.Text) = False Then
            J001619.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001619
            End If
        Else
            J001619.Text = String.Format("{0:###,###,###,##0}", CDec(J001619.Text))
        End If

        '数値チェック
        J001120.Text = StrConv(J001120.Text, VbStrConv.Narrow)
        ' Group 20. Same five-field pattern. The first failure in the whole grid still decides the
        ' focus.
        If IsNumeric(J001120.Text) = False Then
            ' J001120 is position 96, from 5 × 19 + 1. Group 20 spans positions 96 to 100.
            J001120.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001120
            End If
        Else
            ' Example: 70000000 is shown as "70,000,000".
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        End If

        '数値チェック
        J001220.Text = StrConv(J001220.Text, VbStrConv.Narrow)
        If IsNumeric(J001220.Text) = False Then
            J001220.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001220
            End If
        Else
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        End If


        '数値チェック
        J001420.Text = StrConv(J001420.Text, VbStrConv.Narrow)
        If IsNumeric(J001420.Text) = False Then
            J001420.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001420
            End If
        Else
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        End If

        '数値チェック
        J001520.Text = StrConv(J001520.Text, VbStrConv.Narrow)
        If IsNumeric(J001520.Text) = False Then
            J001520.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001520
            End If
        Else
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        End If


        '数値チェック
        J001620.Text = StrConv(J001620.Text, VbStrConv.Narrow)
        If IsNumeric(J001620.Text) = False Then
            ' J001620 is position 100, so the first 100 positions in check order end with group
            ' 20.
            J001620.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001620
            End If
        Else
            J001620.Text = String.Format("{0:###,###,###,##0}", CDec(J001620.Text))
        End If

        '数値チェック
        J001121.Text = StrConv(J001121.Text, VbStrConv.Narrow)
        ' Group 21. Same five-field pattern.
        If IsNumeric(J001121.Text) = False Then
            ' J001121 is position 101, from 5 × 20 + 1. Group 21 spans positions 101 to 105.
            J001121.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001121
            End If
        Else
            ' Example: "５５５５５" narrows to "55555" and is shown as "55,555".
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        End If

        '数値チェック
        J001221.Text = StrConv(J001221.Text, VbStrConv.Narrow)
        If IsNumeric(J001221.Text) = False Then
            J001221.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001221
            End If
        Else
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        End If


        '数値チェック
        J001421.Text = StrConv(J001421.Text, VbStrConv.Narrow)
        If IsNumeric(J001421.Text) = False Then
            J001421.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001421
            End If
        Else
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        End If

        '数値チェック
        J001521.Text = StrConv(J001521.Text, VbStrConv.Narrow)
        If IsNumeric(J001521.Text) = False Then
            J001521.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001521
            End If
        Else
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        End If


        '数値チェック
        J001621.Text = StrConv(J001621.Text, VbStrConv.Narrow)
        If IsNumeric(J001621.Text) = False Then
            J001621.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001621
            End If
        Else
            J001621.Text = String.Format("{0:###,###,###,##0}", CDec(J001621.Text))
        End If

        '数値チェック
        J001122.Text = StrConv(J001122.Text, VbStrConv.Narrow)
        ' Group 22. Same five-field pattern.
        If IsNumeric(J001122.Text) = False Then
            ' J001122 is position 106, from 5 × 21 + 1. Example: "12abc" is left as it is by
            ' narrowing, fails, and the box is set to "0".
            J001122.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001122
            End If
        Else
            ' Example: 100.5 rounds away from zero to 101 and is shown as "101".
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        End If

        '数値チェック
        J001222.Text = StrConv(J001222.Text, VbStrConv.Narrow)
        If IsNumeric(J001222.Text) = False Then
            J001222.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001222
            End If
        Else
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        End If


        '数値チェック
        J001422.Text = StrConv(J001422.Text, VbStrConv.Narrow)
        If IsNumeric(J001422.Text) = False Then
            J001422.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001422
            End If
        Else
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        End If

        '数値チェック
        J001522.Text = StrConv(J001522.Text, VbStrConv.Narrow)
        If IsNumeric(J001522.Text) = False Then
            J001522.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001522
            End If
        Else
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        End If


        '数値チェック
        J001622.Text = StrConv(J001622.Text, VbStrConv.Narrow)
        If IsNumeric(J001622.Text) = False Then
            J001622.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001622
            End If
        Else
            J001622.Text = String.Format("{0:###,###,###,##0}", CDec(J001622.Text))
        End If

        '数値チェック
        J001123.Text = StrConv(J001123.Text, VbStrConv.Narrow)
        ' Group 23. Same five-field pattern.
        If IsNumeric(J001123.Text) = False Then
            ' J001123 is position 111, from 5 × 22 + 1. Group 23 spans positions 111 to 115.
            J001123.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001123
            End If
        Else
            ' Example: "６６６６６６６" narrows to "6666666" and is shown as "6,666,666".
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        End If

        '数値チェック
        J001223.Text = StrConv(J001223.Text, VbStrConv.Narrow)
        If IsNumeric(J001223.Text) = False Then
            J001223.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001223
            End If
        Else
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        End If


        '数値チェック
        J001423.Text = StrConv(J001423.Text, VbStrConv.Narrow)
        If IsNumeric(J001423.Text) = False Then
            J001423.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001423
            End If
        Else
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        End If

        '数値チェック
        J001523.Text = StrConv(J001523.Text, VbStrConv.Narrow)
        If IsNumeric(J001523.Text) = False Then
            J001523.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001523
            End If
        Else
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        End If


        '数値チェック
        J001623.Text = StrConv(J001623.Text, VbStrConv.Narrow)
        If IsNumeric(J001623.Text) = False Then
            J001623.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001623
            End If
        Else
            J001623.Text = String.Format("{0:###,###,###,##0}", CDec(J001623.Text))
        End If

        '数値チェック
        J001124.Text = StrConv(J001124.Text, VbStrConv.Narrow)
        ' Group 24. Same five-field pattern.
        If IsNumeric(J001124.Text) = False Then
            ' J001124 is position 116, from 5 × 23 + 1. Group 24 spans positions 116 to 120.
            J001124.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001124
            End If
        Else
            ' Example: -999.5 rounds away from zero to -1000 and is shown as "-1,000", gaining a
            ' separator.
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        End If

        '数値チェック
        J001224.Text = StrConv(J001224.Text, VbStrConv.Narrow)
        If IsNumeric(J001224.Text) = False Then
            J001224.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001224
            End If
        Else
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        End If


        '数値チェック
        J001424.Text = StrConv(J001424.Text, VbStrConv.Narrow)
        If IsNumeric(J001424.Text) = False Then
            J001424.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001424
            End If
        Else
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        End If

        '数値チェック
        J001524.Text = StrConv(J001524.Text, VbStrConv.Narrow)
        If IsNumeric(J001524.Text) = False Then
            J001524.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001524
            End If
        Else
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        End If


        '数値チェック
        J001624.Text = StrConv(J001624.Text, VbStrConv.Narrow)
        If IsNumeric(J001624.Text) = False Then
            J001624.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001624
            End If
        Else
            J001624.Text = String.Format("{0:###,###,###,##0}", CDec(J001624.Text))
        End If

        '数値チェック
        J001125.Text = StrConv(J001125.Text, VbStrConv.Narrow)
        ' Group 25. Focus lands here only if all 120 fields of groups 01 to 24 were valid.
        If IsNumeric(J001125.Text) = False Then
            ' J001125 is position 121, from 5 × 24 + 1. Group 25 spans positions 121 to 125.
            J001125.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001125
            End If
        Else
            ' Example: "２４００．４９" narrows to "2400.49" and is shown as "2,400".
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        End If

        '数値チェック
        J001225.Text = StrConv(J001225.Text, VbStrConv.Narrow)
        If IsNumeric(J001225.Text) = False Then
            J001225.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001225
            End If
        Else
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        End If


        '数値チェック
        J001425.Text = StrConv(J001425.Text, VbStrConv.Narrow)
        If IsNumeric(J001425.Text) = False Then
            J001425.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001425
            End If
        Else
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        End If

        '数値チェック
        J001525.Text = StrConv(J001525.Text, VbStrConv.Narrow)
        If IsNumeric(J001525.Text) = False Then
            J001525.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001525
            End If
        Else
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        End If


        '数値チェック
        J001625.Text = StrConv(J001625.Text, VbStrConv.Narrow)
        If IsNumeric(J001625.Text) = False Then
            J001625.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001625
            End If
        Else
            J001625.Text = String.Format("{0:###,###,###,##0}", CDec(J001625.Text))
        End If

        '数値チェック
        J001126.Text = StrConv(J001126.Text, VbStrConv.Narrow)
        ' Group 26. Same five-field pattern.
        If IsNumeric(J001126.Text) = False Then
            ' J001126 is position 126, from 5 × 25 + 1. A failure here is recorded only when the
            ' 125 boxes before it passed.
            J001126.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001126
            End If
        Else
            ' Example: 1000000000 is shown as "1,000,000,000".
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        End If

        '数値チェック
        J001226.Text = StrConv(J001226.Text, VbStrConv.Narrow)
        If IsNumeric(J001226.Text) = False Then
            J001226.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001226
            End If
        Else
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        End If


        '数値チェック
        J001426.Text = StrConv(J001426.Text, VbStrConv.Narrow)
        If IsNumeric(J001426.Text) = False Then
            J001426.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001426
            End If
        Else
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        End If

        '数値チェック
        J001526.Text = StrConv(J001526.Text, VbStrConv.Narrow)
        If IsNumeric(J001526.Text) = False Then
            J001526.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001526
            End If
        Else
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        End If


        '数値チェック
        J001626.Text = StrConv(J001626.Text, VbStrConv.Narrow)
        If IsNumeric(J001626.Text) = False Then
            J001626.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001626
            End If
        Else
            J001626.Text = String.Format("{0:###,###,###,##0}", CDec(J001626.Text))
        End If

        '数値チェック
        J001127.Text = StrConv(J001127.Text, VbStrConv.Narrow)
        ' Group 27. Same five-field pattern.
        If IsNumeric(J001127.Text) = False Then
            ' J001127 is position 131, from 5 × 26 + 1. Group 27 spans positions 131 to 135.
            J001127.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001127
            End If
        Else
            ' Example: "０．９９" narrows to "0.99" and is shown as "1".
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        End If

        '数値チェック
        J001227.Text = StrConv(J001227.Text, VbStrConv.Narrow)
        If IsNumeric(J001227.Text) = False Then
            J001227.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001227
            End If
        Else
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        End If


        '数値チェック
        J001427.Text = StrConv(J001427.Text, VbStrConv.Narrow)
        If IsNumeric(J001427.Text) = False Then
            J001427.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001427
            End If
        Else
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        End If

        '数値チェック
        J001527.Text = StrConv(J001527.Text, VbStrConv.Narrow)
        If IsNumeric(J001527.Text) = False Then
            J001527.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001527
            End If
        Else
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        End If


        '数値チェック
        J001627.Text = StrConv(J001627.Text, VbStrConv.Narrow)
        If IsNumeric(J001627.Text) = False Then
            J001627.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001627
            End If
        Else
            J001627.Text = String.Format("{0:###,###,###,##0}", CDec(J001627.Text))
        End If

        '数値チェック
        J001128.Text = StrConv(J001128.Text, VbStrConv.Narrow)
        ' Group 28. Same five-field pattern.
        If IsNumeric(J001128.Text) = False Then
            ' J001128 is position 136, from 5 × 27 + 1. Group 28 spans positions 136 to 140.
            J001128.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001128
            End If
        Else
            ' Example: 31415 is shown as "31,415".
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        End If

        '数値チェック
        J001228.Text = StrConv(J001228.Text, VbStrConv.Narrow)
        If IsNumeric(J001228.Text) = False Then
            J001228.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001228
            End If
        Else
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        End If


        '数値チェック
        J001428.Text = StrConv(J001428.Text, VbStrConv.Narrow)
        If IsNumeric(J001428.Text) = False Then
            J001428.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001428
            End If
        Else
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        End If

        '数値チェック
        J001528.Text = StrConv(J001528.Text, VbStrConv.Narrow)
        If IsNumeric(J001528.Text) = False Then
            J001528.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001528
            End If
        Else
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        End If


        '数値チェック
        J001628.Text = StrConv(J001628.Text, VbStrConv.Narrow)
        If IsNumeric(J001628.Text) = False Then
            J001628.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001628
            End If
        Else
            J001628.Text = String.Format("{0:###,###,###,##0}", CDec(J001628.Text))
        End If

        '数値チェック
        J001129.Text = StrConv(J001129.Text, VbStrConv.Narrow)
        ' Group 29. Same five-field pattern.
        If IsNumeric(J001129.Text) = False Then
            ' J001129 is position 141, from 5 × 28 + 1. Group 29 spans positions 141 to 145.
            J001129.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001129
            End If
        Else
            ' Example: -45 is shown as "-45"; no separator is added below one thousand, negative
            ' or not.
            J001129.Text = String.Format("{0:###,###,###,##0}", CDec(J001129.Text))
        End If

        '数値チェック
        J001229.Text = StrConv(J001229.Text, VbStrConv.Narrow)
        If IsNumeric(J001229.Text) = False Then
            J001229.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001229
            End If
        Else
            J001229.Text = String.Format("{0:###,###,###,##0}", CDec(J001229.Text))
        End If


        '数値チェック
        J001429.Text = StrConv(J001429.Text, VbStrConv.Narrow)
        If IsNumeric(J001429.Text) = False Then
            J001429.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001429
            End If
        Else
            J001429.Text = String.Format("{0:###,###,###,##0}", CDec(J001429.Text))
        End If

        '数値チェック
        J001529.Text = StrConv(J001529.Text, VbStrConv.Narrow)
        If IsNumeric(J001529.Text) = False Then
            J001529.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001529
            End If
        Else
            J001529.Text = String.Format("{0:###,###,###,##0}", CDec(J001529.Text))
        End If


        '数値チェック
        J001629.Text = StrConv(J001629.Text, VbStrConv.Narrow)
        If IsNumeric(J001629.Text) = False Then
            J001629.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001629
            End If
        Else
            J001629.Text = String.Format("{0:###,###,###,##0}", CDec(J001629.Text))
        End If

        '数値チェック
        J001130.Text = StrConv(J001130.Text, VbStrConv.Narrow)
        ' Group 30. This is the last group that has five fields.
        If IsNumeric(J001130.Text) = False Then
            ' J001130 is position 146, from 5 × 29 + 1. Group 30 spans positions 146 to 150.
            J001130.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001130
            End If
        Else
            ' Example: "１２３，４５６．５" narrows to "123,456.5", parses to 123456.5, rounds away from
            ' zero to 123457, and is shown as "123,457".
            J001130.Text = String.Format("{0:###,###,###,##0}", CDec(J001130.Text))
        End If

        '数値チェック
        J001230.Text = StrConv(J001230.Text, VbStrConv.Narrow)
        If IsNumeric(J001230.Text) = False Then
            J001230.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001230
            End If
        Else
            J001230.Text = String.Format("{0:###,###,###,##0}", CDec(J001230.Text))
        End If


        '数値チェック
        J001430.Text = StrConv(J001430.Text, VbStrConv.Narrow)
        If IsNumeric(J001430.Text) = False Then
            J001430.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001430
            End If
        Else
            J001430.Text = String.Format("{0:###,###,###,##0}", CDec(J001430.Text))
        End If

        '数値チェック
        J001530.Text = StrConv(J001530.Text, VbStrConv.Narrow)
        If IsNumeric(J001530.Text) = False Then
            J001530.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001530
            End If
        Else
            J001530.Text = String.Format("{0:###,###,###,##0}", CDec(J001530.Text))
        End If


        '数値チェック
        J001630.Text = StrConv(J001630.Text, VbStrConv.Narrow)
        ' J001630 is the last field with fourth digit 6 that this function checks.
        If IsNumeric(J001630.Text) = False Then
            ' J001630 is position 150; the five-box groups end here with 30 × 5 = 150 boxes
            ' processed.
            J001630.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001630
            End If
        Else
            J001630.Text = String.Format("{0:###,###,###,##0}", CDec(J001630.Text))
        End If

        '数値チェック
        J001131.Text = StrConv(J001131.Text, VbStrConv.Narrow)
        ' From suffix 31 to 60, each group checks four fields, with fourth digits 1, 2, 4 and 5.
        ' The next field after J001531 is J001132.
        If IsNumeric(J001131.Text) = False Then
            ' J001131 is position 151. From group 31 on, the position is 150 + 4 × (group − 31) +
            ' n, with n = 1, 2, 3, 4 for fourth digits 1, 2, 4, 5; here 150 + 0 + 1 = 151.
            J001131.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001131
            End If
        Else
            ' The formatting is the same for the four-box groups. Example: 8000 is shown as
            ' "8,000".
            J001131.Text = String.Format("{0:###,###,###,##0}", CDec(J001131.Text))
        End If

        '数値チェック
        J001231.Text = StrConv(J001231.Text, VbStrConv.Narrow)
        If IsNumeric(J001231.Text) = False Then
            J001231.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001231
            End If
        Else
            J001231.Text = String.Format("{0:###,###,###,##0}", CDec(J001231.Text))
        End If


        '数値チェック
        J001431.Text = StrConv(J001431.Text, VbStrConv.Narrow)
        If IsNumeric(J001431.Text) = False Then
            J001431.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001431
            End If
        Else
            J001431.Text = String.Format("{0:###,###,###,##0}", CDec(J001431.Text))
        End If

        '数値チェック
        J001531.Text = StrConv(J001531.Text, VbStrConv.Narrow)
        If IsNumeric(J001531.Text) = False Then
            ' J001531 is position 154, closing group 31. A failure here is recorded only when
            ' positions 1 to 153 passed.
            J001531.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001531
            End If
        Else
            J001531.Text = String.Format("{0:###,###,###,##0}", CDec(J001531.Text))
        End If

        '数値チェック
        J001132.Text = StrConv(J001132.Text, VbStrConv.Narrow)
        ' Group 32. Four fields: 1, 2, 4, 5.
        If IsNumeric(J001132.Text) = False Then
            ' J001132 is position 155, from 150 + 4 × 1 + 1. Group 32 spans positions 155 to 158.
            J001132.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001132
            End If
        Else
            ' Example: "５０．５" narrows to "50.5" and is shown as "51".
            J001132.Text = String.Format("{0:###,###,###,##0}", CDec(J001132.Text))
        End If

        '数値チェック
        J001232.Text = StrConv(J001232.Text, VbStrConv.Narrow)
        If IsNumeric(J001232.Text) = False Then
            J001232.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001232
            End If
        Else
            J001232.Text = String.Format("{0:###,###,###,##0}", CDec(J001232.Text))
        End If


        '数値チェック
        J001432.Text = StrConv(J001432.Text, VbStrConv.Narrow)
        If IsNumeric(J001432.Text) = False Then
            J001432.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001432
            End If
        Else
            J001432.Text = String.Format("{0:###,###,###,##0}", CDec(J001432.Text))
        End If

        '数値チェック
        J001532.Text = StrConv(J001532.Text, VbStrConv.Narrow)
        If IsNumeric(J001532.Text) = False Then
            J001532.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001532
            End If
        Else
            J001532.Text = String.Format("{0:###,###,###,##0}", CDec(J001532.Text))
        End If

        '数値チェック
        J001133.Text = StrConv(J001133.Text, VbStrConv.Narrow)
        ' Group 33. Four fields; the focus rule is unchanged.
        If IsNumeric(J001133.Text) = False Then
            ' J001133 is position 159, from 150 + 4 × 2 + 1. Group 33 spans positions 159 to 162.
            J001133.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001133
            End If
        Else
            ' Example: 250000 is shown as "250,000".
            J001133.Text = String.Format("{0:###,###,###,##0}", CDec(J001133.Text))
        End If

        '数値チェック
        J001233.Text = StrConv(J001233.Text, VbStrConv.Narrow)
        If IsNumeric(J001233.Text) = False Then
            J001233.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001233
            End If
        Else
            J001233.Text = String.Format("{0:###,###,###,##0}", CDec(J001233.Text))
        End If


        '数値チェック
        J001433.Text = StrConv(J001433.Text, VbStrConv.Narrow)
        If IsNumeric(J001433.Text) = False Then
            J001433.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001433
            End If
        Else
            J001433.Text = String.Format("{0:###,###,###,##0}", CDec(J001433.Text))
        End If

        '数値チェック
        J001533.Text = StrConv(J001533.Text, VbStrConv.Narrow)
        If IsNumeric(J001533.Text) = False Then
            J001533.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001533
            End If
        Else
            J001533.Text = String.Format("{0:###,###,###,##0}", CDec(J001533.Text))
        End If

        '数値チェック
        J001134.Text = StrConv(J001134.Text, VbStrConv.Narrow)
        ' Group 34. Four fields.
        If IsNumeric(J001134.Text) = False Then
            ' J001134 is position 163, from 150 + 4 × 3 + 1. Group 34 spans positions 163 to 166.
            J001134.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001134
            End If
        Else
            ' Example: "－７７７７" narrows to "-7777" and is shown as "-7,777".
            J001134.Text = String.Format("{0:###,###,###,##0}", CDec(J001134.Text))
        End If

        '数値チェック
        J001234.Text = StrConv(J001234.Text, VbStrConv.Narrow)
        If IsNumeric(J001234.Text) = False Then
            J001234.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001234
            End If
        Else
            J001234.Text = String.Format("{0:###,###,###,##0}", CDec(J001234.Text))
        End If


        '数値チェック
        J001434.Text = StrConv(J001434.Text, VbStrConv.Narrow)
        If IsNumeric(J001434.Text) = False Then
            J001434.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001434
            End If
        Else
            J001434.Text = String.Format("{0:###,###,###,##0}", CDec(J001434.Text))
        End If

        '数値チェック
        J001534.Text = StrConv(J001534.Text, VbStrConv.Narrow)
        If IsNumeric(J001534.Text) = False Then
            J001534.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001534
            End If
        Else
            J001534.Text = String.Format("{0:###,###,###,##0}", CDec(J001534.Text))
        End If

        '数値チェック
        J001135.Text = StrConv(J001135.Text, VbStrConv.Narrow)
        ' Group 35. Four fields. A failure here gets focus only if all 166 earlier fields were
        ' valid.
        If IsNumeric(J001135.Text) = False Then
            ' J001135 is position 167, from 150 + 4 × 4 + 1. Group 35 spans positions 167 to 170.
            J001135.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001135
            End If
        Else
            ' Example: 65535 is shown as "65,535".
            J001135.Text = String.Format("{0:###,###,###,##0}", CDec(J001135.Text))
        End If

        '数値チェック
        J001235.Text = StrConv(J001235.Text, VbStrConv.Narrow)
        If IsNumeric(J001235.Text) = False Then
            J001235.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001235
            End If
        Else
            J001235.Text = String.Format("{0:###,###,###,##0}", CDec(J001235.Text))
        End If


        '数値チェック
        J001435.Text = StrConv(J001435.Text, VbStrConv.Narrow)
        If IsNumeric(J001435.Text) = False Then
            J001435.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001435
            End If
        Else
            J001435.Text = String.Format("{0:###,###,###,##0}", CDec(J001435.Text))
        End If

        '数値チェック
        J001535.Text = StrConv(J001535.Text, VbStrConv.Narrow)
        If IsNumeric(J001535.Text) = False Then
            J001535.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001535
            End If
        Else
            J001535.Text = String.Format("{0:###,###,###,##0}", CDec(J001535.Text))
        End If

        '数値チェック
        J001136.Text = StrConv(J001136.Text, VbStrConv.Narrow)
        ' Group 36. Four fields.
        If IsNumeric(J001136.Text) = False Then
            ' J001136 is position 171, from 150 + 4 × 5 + 1. A failure here is recorded only when
            ' the 170 boxes before it passed.
            J001136.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001136
            End If
        Else
            ' Example: 1.5 rounds away from zero to 2 and is shown as "2".
            J001136.Text = String.Format("{0:###,###,###,##0}", CDec(J001136.Text))
        End If

        '数値チェック
        J001236.Text = StrConv(J001236.Text, VbStrConv.Narrow)
        If IsNumeric(J001236.Text) = False Then
            J001236.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001236
            End If
        Else
            J001236.Text = String.Format("{0:###,###,###,##0}", CDec(J001236.Text))
        End If


        '数値チェック
        J001436.Text = StrConv(J001436.Text, VbStrConv.Narrow)
        If IsNumeric(J001436.Text) = False Then
            J001436.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001436
            End If
        Else
            J001436.Text = String.Format("{0:###,###,###,##0}", CDec(J001436.Text))
        End If

        '数値チェック
        J001536.Text = StrConv(J001536.Text, VbStrConv.Narrow)
        If IsNumeric(J001536.Text) = False Then
            J001536.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001536
            End If
        Else
            J001536.Text = String.Format("{0:###,###,###,##0}", CDec(J001536.Text))
        End If

        '数値チェック
        J001137.Text = StrConv(J001137.Text, VbStrConv.Narrow)
        ' Group 37. Four fields.
        If IsNumeric(J001137.Text) = False Then
            ' J001137 is position 175, from 150 + 4 × 6 + 1. Group 37 spans positions 175 to 178.
            J001137.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001137
            End If
        Else
            ' Example: 9999 is shown as "9,999".
            J001137.Text = String.Format("{0:###,###,###,##0}", CDec(J001137.Text))
        End If

        '数値チェック
        J001237.Text = StrConv(J001237.Text, VbStrConv.Narrow)
        If IsNumeric(J001237.Text) = False Then
            J001237.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001237
            End If
        Else
            J001237.Text = String.Format("{0:###,###,###,##0}", CDec(J001237.Text))
        End If


        '数値チェック
        J001437.Text = StrConv(J001437.Text, VbStrConv.Narrow)
        If IsNumeric(J001437.Text) = False Then
            J001437.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001437
            End If
        Else
            J001437.Text = String.Format("{0:###,###,###,##0}", CDec(J001437.Text))
        End If

        '数値チェック
        J001537.Text = StrConv(J001537.Text, VbStrConv.Narrow)
        If IsNumeric(J001537.Text) = False Then
            J001537.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001537
            End If
        Else
            J001537.Text = String.Format("{0:###,###,###,##0}", CDec(J001537.Text))
        End If

        '数値チェック
        J001138.Text = StrConv(J001138.Text, VbStrConv.Narrow)
        ' Group 38. Four fields.
        If IsNumeric(J001138.Text) = False Then
            ' J001138 is position 179, from 150 + 4 × 7 + 1. Group 38 spans positions 179 to 182.
            J001138.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001138
            End If
        Else
            ' Example: "１００．００" narrows to "100.00" and is shown as "100".
            J001138.Text = String.Format("{0:###,###,###,##0}", CDec(J001138.Text))
        End If

        '数値チェック
        J001238.Text = StrConv(J001238.Text, VbStrConv.Narrow)
        If IsNumeric(J001238.Text) = False Then
            J001238.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001238
            End If
        Else
            J001238.Text = String.Format("{0:###,###,###,##0}", CDec(J001238.Text))
        End If


        '数値チェック
        J001438.Text = StrConv(J001438.Text, VbStrConv.Narrow)
        If IsNumeric(J001438.Text) = False Then
            J001438.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001438
            End If
        Else
            J001438.Text = String.Format("{0:###,###,###,##0}", CDec(J001438.Text))
        End If

        '数値チェック
        J001538.Text = StrConv(J001538.Text, VbStrConv.Narrow)
        If IsNumeric(J001538.Text) = False Then
            J001538.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001538
            End If
        Else
            J001538.Text = String.Format("{0:###,###,###,##0}", CDec(J001538.Text))
        End If

        '数値チェック
        J001139.Text = StrConv(J001139.Text, VbStrConv.Narrow)
        ' Group 39. Four fields.
        If IsNumeric(J001139.Text) = False Then
            ' J001139 is position 183, from 150 + 4 × 8 + 1. Group 39 spans positions 183 to 186.
            J001139.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001139
            End If
        Else
            ' Example: 500000.5 rounds away from zero to 500001 and is shown as "500,001".
            J001139.Text = String.Format("{0:###,###,###,##0}", CDec(J001139.Text))
        End If

        '数値チェック
        J001239.Text = StrConv(J001239.Text, VbStrConv.Narrow)
        If IsNumeric(J001239.Text) = False Then
            J001239.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001239
            End If
        Else
            J001239.Text = String.Format("{0:###,###,###,##0}", CDec(J001239.Text))
        End If


        '数値チェック
        J001439.Text = StrConv(J001439.Text, VbStrConv.Narrow)
        If IsNumeric(J001439.Text) = False Then
            J001439.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001439
            End If
        Else
            J001439.Text = String.Format("{0:###,###,###,##0}", CDec(J001439.Text))
        End If

        '数値チェック
        J001539.Text = StrConv(J001539.Text, VbStrConv.Narrow)
        If IsNumeric(J001539.Text) = False Then
            J001539.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001539
            End If
        Else
            J001539.Text = String.Format("{0:###,###,###,##0}", CDec(J001539.Text))
        End If

        '数値チェック
        J001140.Text = StrConv(J001140.Text, VbStrConv.Narrow)
        ' Group 40. Four fields.
        If IsNumeric(J001140.Text) = False Then
            ' J001140 is position 187, from 150 + 4 × 9 + 1. Group 40 spans positions 187 to 190.
            J001140.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001140
            End If
        Else
            ' Example: 12000 is shown as "12,000".
            J001140.Text = String.Format("{0:###,###,###,##0}", CDec(J001140.Text))
        End If

        '数値チェック
        J001240.Text = StrConv(J001240.Text, VbStrConv.Narrow)
        If IsNumeric(J001240.Text) = False Then
            J001240.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001240
            End If
        Else
            J001240.Text = String.Format("{0:###,###,###,##0}", CDec(J001240.Text))
        End If


        '数値チェック
        J001440.Text = StrConv(J001440.Text, VbStrConv.Narrow)
        If IsNumeric(J001440.Text) = False Then
            J001440.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001440
            End If
        Else
            J001440.Text = String.Format("{0:###,###,###,##0}", CDec(J001440.Text))
        End If

        '数値チェック
        J001540.Text = StrConv(J001540.Text, VbStrConv.Narrow)
        If IsNumeric(J001540.Text) = False Then
            J001540.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001540
            End If
        Else
            J001540.Text = String.Format("{0:###,###,###,##0}", CDec(J001540.Text))
        End If

        '数値チェック
        J001141.Text = StrConv(J001141.Text, VbStrConv.Narrow)
        ' Group 41. Four fields.
        If IsNumeric(J001141.Text) = False Then
            ' J001141 is position 191, from 150 + 4 × 10 + 1. A failure here is recorded only when
            ' positions 1 to 190 passed.
            J001141.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001141
            End If
        Else
            ' Example: -1234567890 is shown as "-1,234,567,890".
            J001141.Text = String.Format("{0:###,###,###,##0}", CDec(J001141.Text))
        End If

        '数値チェック
        J001241.Text = StrConv(J001241.Text, VbStrConv.Narrow)
        If IsNumeric(J001241.Text) = False Then
            J001241.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001241
            End If
        Else
            J001241.Text = String.Format("{0:###,###,###,##0}", CDec(J001241.Text))
        End If


        '数値チェック
        J001441.Text = StrConv(J001441.Text, VbStrConv.Narrow)
        If IsNumeric(J001441.Text) = False Then
            J001441.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001441
            End If
        Else
            J001441.Text = String.Format("{0:###,###,###,##0}", CDec(J001441.Text))
        End If

        '数値チェック
        J001541.Text = StrConv(J001541.Text, VbStrConv.Narrow)
        If IsNumeric(J001541.Text) = False Then
            J001541.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001541
            End If
        Else
            J001541.Text = String.Format("{0:###,###,###,##0}", CDec(J001541.Text))
        End If

        '数値チェック
        J001142.Text = StrConv(J001142.Text, VbStrConv.Narrow)
        ' Group 42. Four fields.
        If IsNumeric(J001142.Text) = False Then
            ' J001142 is position 195, from 150 + 4 × 11 + 1. Group 42 spans positions 195 to 198.
            J001142.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001142
            End If
        Else
            ' Example: 333.5 rounds away from zero to 334 and is shown as "334".
            J001142.Text = String.Format("{0:###,###,###,##0}", CDec(J001142.Text))
        End If

        '数値チェック
        J001242.Text = StrConv(J001242.Text, VbStrConv.Narrow)
        If IsNumeric(J001242.Text) = False Then
            J001242.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001242
            End If
        Else
            J001242.Text = String.Format("{0:###,###,###,##0}", CDec(J001242.Text))
        End If


        '数値チェック
        J001442.Text = StrConv(J001442.Text, VbStrConv.Narrow)
        If IsNumeric(J001442.Text) = False Then
            J001442.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001442
            End If
        Else
            J001442.Text = String.Format("{0:###,###,###,##0}", CDec(J001442.Text))
        End If

        '数値チェック
        J001542.Text = StrConv(J001542.Text, VbStrConv.Narrow)
        If IsNumeric(J001542.Text) = False Then
            J001542.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001542
            End If
        Else
            J001542.Text = String.Format("{0:###,###,###,##0}", CDec(J001542.Text))
        End If

        '数値チェック
        J001143.Text = StrConv(J001143.Text, VbStrConv.Narrow)
        ' Group 43. Four fields.
        If IsNumeric(J001143.Text) = False Then
            ' J001143 is position 199, from 150 + 4 × 12 + 1. Group 43 spans positions 199 to 202.
            J001143.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001143
            End If
        Else
            ' Example: "２，５００" narrows to "2,500", passes with its separator, and is written as
            ' "2,500".
            J001143.Text = String.Format("{0:###,###,###,##0}", CDec(J001143.Text))
        End If

        '数値チェック
        J001243.Text = StrConv(J001243.Text, VbStrConv.Narrow)
        If IsNumeric(J001243.Text) = False Then
            J001243.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001243
            End If
        Else
            J001243.Text = String.Format("{0:###,###,###,##0}", CDec(J001243.Text))
        End If


        '数値チェック
        J001443.Text = StrConv(J001443.Text, VbStrConv.Narrow)
        If IsNumeric(J001443.Text) = False Then
            J001443.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001443
            End If
        Else
            J001443.Text = String.Format("{0:###,###,###,##0}", CDec(J001443.Text))
        End If

        '数値チェック
        J001543.Text = StrConv(J001543.Text, VbStrConv.Narrow)
        If IsNumeric(J001543.Text) = False Then
            J001543.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001543
            End If
        Else
            J001543.Text = String.Format("{0:###,###,###,##0}", CDec(J001543.Text))
        End If

        '数値チェック
        J001144.Text = StrConv(J001144.Text, VbStrConv.Narrow)
        ' Group 44. Four fields.
        If IsNumeric(J001144.Text) = False Then
            ' J001144 is position 203, from 150 + 4 × 13 + 1. Group 44 spans positions 203 to 206.
            J001144.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001144
            End If
        Else
            ' Example: 10 is shown as "10"; the leading # places print nothing for missing digits.
            J001144.Text = String.Format("{0:###,###,###,##0}", CDec(J001144.Text))
        End If

        '数値チェック
        J001244.Text = StrConv(J001244.Text, VbStrConv.Narrow)
        If IsNumeric(J001244.Text) = False Then
            J001244.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001244
            End If
        Else
            J001244.Text = String.Format("{0:###,###,###,##0}", CDec(J001244.Text))
        End If


        '数値チェック
        J001444.Text = StrConv(J001444.Text, VbStrConv.Narrow)
        If IsNumeric(J001444.Text) = False Then
            J001444.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001444
            End If
        Else
            J001444.Text = String.Format("{0:###,###,###,##0}", CDec(J001444.Text))
        End If

        '数値チェック
        J001544.Text = StrConv(J001544.Text, VbStrConv.Narrow)
        If IsNumeric(J001544.Text) = False Then
            J001544.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001544
            End If
        Else
            J001544.Text = String.Format("{0:###,###,###,##0}", CDec(J001544.Text))
        End If

        '数値チェック
        J001145.Text = StrConv(J001145.Text, VbStrConv.Narrow)
        ' Group 45. Four fields. A failure here gets focus only if all 206 earlier fields were
        ' valid.
        If IsNumeric(J001145.Text) = False Then
            ' J001145 is position 207, from 150 + 4 × 14 + 1. Group 45 spans positions 207 to 210.
            J001145.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001145
            End If
        Else
            ' Example: 7777777 is shown as "7,777,777".
            J001145.Text = String.Format("{0:###,###,###,##0}", CDec(J001145.Text))
        End If

        '数値チェック
        J001245.Text = StrConv(J001245.Text, VbStrConv.Narrow)
        If IsNumeric(J001245.Text) = False Then
            J001245.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001245
            End If
        Else
            J001245.Text = String.Format("{0:###,###,###,##0}", CDec(J001245.Text))
        End If


        '数値チェック
        J001445.Text = StrConv(J001445.Text, VbStrConv.Narrow)
        If IsNumeric(J001445.Text) = False Then
            J001445.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001445
            End If
        Else
            J001445.Text = String.Format("{0:###,###,###,##0}", CDec(J001445.Text))
        End If

        '数値チェック
        J001545.Text = StrConv(J001545.Text, VbStrConv.Narrow)
        If IsNumeric(J001545.Text) = False Then
            J001545.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001545
            End If
        Else
            J001545.Text = String.Format("{0:###,###,###,##0}", CDec(J001545.Text))
        End If

        '数値チェック
        J001146.Text = StrConv(J001146.Text, VbStrConv.Narrow)
        ' Group 46. Four fields.
        If IsNumeric(J001146.Text) = False Then
            ' J001146 is position 211, from 150 + 4 × 15 + 1. Group 46 spans positions 211 to 214.
            J001146.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001146
            End If
        Else
            ' Example: -0.6 rounds away from zero to -1 and is shown as "-1".
            J001146.Text = String.Format("{0:###,###,###,##0}", CDec(J001146.Text))
        End If

        '数値チェック
        J001246.Text = StrConv(J001246.Text, VbStrConv.Narrow)
        If IsNumeric(J001246.Text) = False Then
            J001246.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001246
            End If
        Else
            J001246.Text = String.Format("{0:###,###,###,##0}", CDec(J001246.Text))
        End If


        '数値チェック
        J001446.Text = StrConv(J001446.Text, VbStrConv.Narrow)
        If IsNumeric(J001446.Text) = False Then
            J001446.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001446
            End If
        Else
            J001446.Text = String.Format("{0:###,###,###,##0}", CDec(J001446.Text))
        End If

        '数値チェック
        J001546.Text = StrConv(J001546.Text, VbStrConv.Narrow)
        If IsNumeric(J001546.Text) = False Then
            J001546.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001546
            End If
        Else
            J001546.Text = String.Format("{0:###,###,###,##0}", CDec(J001546.Text))
        End If

        '数値チェック
        J001147.Text = StrConv(J001147.Text, VbStrConv.Narrow)
        ' Group 47. Four fields.
        If IsNumeric(J001147.Text) = False Then
            ' J001147 is position 215, from 150 + 4 × 16 + 1. Group 47 spans positions 215 to 218.
            J001147.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001147
            End If
        Else
            ' Example: 80808 is shown as "80,808".
            J001147.Text = String.Format("{0:###,###,###,##0}", CDec(J001147.Text))
        End If

        '数値チェック
        J001247.Text = StrConv(J001247.Text, VbStrConv.Narrow)
        If IsNumeric(J001247.Text) = False Then
            J001247.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001247
            End If
        Else
            J001247.Text = String.Format("{0:###,###,###,##0}", CDec(J001247.Text))
        End If


        '数値チェック
        J001447.Text = StrConv(J001447.Text, VbStrConv.Narrow)
        If IsNumeric(J001447.Text) = False Then
            J001447.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001447
            End If
        Else
            J001447.Text = String.Format("{0:###,###,###,##0}", CDec(J001447.Text))
        End If

        '数値チェック
        J001547.Text = StrConv(J001547.Text, VbStrConv.Narrow)
        If IsNumeric(J001547.Text) = False Then
            J001547.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001547
            End If
        Else
            J001547.Text = String.Format("{0:###,###,###,##0}", CDec(J001547.Text))
        End If

        '数値チェック
        J001148.Text = StrConv(J001148.Text, VbStrConv.Narrow)
        ' Group 48. Four fields.
        If IsNumeric(J001148.Text) = False Then
            ' J001148 is position 219, from 150 + 4 × 17 + 1. Group 48 spans positions 219 to 222.
            J001148.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001148
            End If
        Else
            ' Example: "４８．５" narrows to "48.5" and is shown as "49".
            J001148.Text = String.Format("{0:###,###,###,##0}", CDec(J001148.Text))
        End If

        '数値チェック
        J001248.Text = StrConv(J001248.Text, VbStrConv.Narrow)
        If IsNumeric(J001248.Text) = False Then
            J001248.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001248
            End If
        Else
            J001248.Text = String.Format("{0:###,###,###,##0}", CDec(J001248.Text))
        End If


        '数値チェック
        J001448.Text = StrConv(J001448.Text, VbStrConv.Narrow)
        If IsNumeric(J001448.Text) = False Then
            J001448.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001448
            End If
        Else
            J001448.Text = String.Format("{0:###,###,###,##0}", CDec(J001448.Text))
        End If

        '数値チェック
        J001548.Text = StrConv(J001548.Text, VbStrConv.Narrow)
        If IsNumeric(J001548.Text) = False Then
            J001548.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001548
            End If
        Else
            J001548.Text = String.Format("{0:###,###,###,##0}", CDec(J001548.Text))
        End If

        '数値チェック
        J001149.Text = StrConv(J001149.Text, VbStrConv.Narrow)
        ' Group 49. Four fields.
        If IsNumeric(J001149.Text) = False Then
            ' J001149 is position 223, from 150 + 4 × 18 + 1. Group 49 spans positions 223 to 226.
            J001149.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001149
            End If
        Else
            ' Example: 123456 is shown as "123,456".
            J001149.Text = String.Format("{0:###,###,###,##0}", CDec(J001149.Text))
        End If

        '数値チェック
        J001249.Text = StrConv(J001249.Text, VbStrConv.Narrow)
        If IsNumeric(J001249.Text) = False Then
            J001249.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001249
            End If
        Else
            J001249.Text = String.Format("{0:###,###,###,##0}", CDec(J001249.Text))
        End If


        '数値チェック
        J001449.Text = StrConv(J001449.Text, VbStrConv.Narrow)
        If IsNumeric(J001449.Text) = False Then
            J001449.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001449
            End If
        Else
            J001449.Text = String.Format("{0:###,###,###,##0}", CDec(J001449.Text))
        End If

        '数値チェック
        J001549.Text = StrConv(J001549.Text, VbStrConv.Narrow)
        If IsNumeric(J001549.Text) = False Then
            J001549.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001549
            End If
        Else
            J001549.Text = String.Format("{0:###,###,###,##0}", CDec(J001549.Text))
        End If

        '数値チェック
        J001150.Text = StrConv(J001150.Text, VbStrConv.Narrow)
        ' Group 50. Four fields.
        If IsNumeric(J001150.Text) = False Then
            ' J001150 is position 227, from 150 + 4 × 19 + 1. A failure here is recorded only when
            ' the 226 boxes before it passed.
            J001150.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001150
            End If
        Else
            ' Example: 1999.5 rounds away from zero to 2000 and is shown as "2,000".
            J001150.Text = String.Format("{0:###,###,###,##0}", CDec(J001150.Text))
        End If

        '数値チェック
        J001250.Text = StrConv(J001250.Text, VbStrConv.Narrow)
        If IsNumeric(J001250.Text) = False Then
            J001250.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001250
            End If
        Else
            J001250.Text = String.Format("{0:###,###,###,##0}", CDec(J001250.Text))
        End If


        '数値チェック
        J001450.Text = StrConv(J001450.Text, VbStrConv.Narrow)
        If IsNumeric(J001450.Text) = False Then
            J001450.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001450
            End If
        Else
            J001450.Text = String.Format("{0:###,###,###,##0}", CDec(J001450.Text))
        End If

        '数値チェック
        J001550.Text = StrConv(J001550.Text, VbStrConv.Narrow)
        If IsNumeric(J001550.Text) = False Then
            J001550.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001550
            End If
        Else
            J001550.Text = String.Format("{0:###,###,###,##0}", CDec(J001550.Text))
        End If

        '数値チェック
        J001151.Text = StrConv(J001151.Text, VbStrConv.Narrow)
        ' Group 51. Four fields.
        If IsNumeric(J001151.Text) = False Then
            ' J001151 is position 231, from 150 + 4 × 20 + 1. Group 51 spans positions 231 to 234.
            J001151.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001151
            End If
        Else
            ' Example: 42.42 is shown as "42".
            J001151.Text = String.Format("{0:###,###,###,##0}", CDec(J001151.Text))
        End If

        '数値チェック
        J001251.Text = StrConv(J001251.Text, VbStrConv.Narrow)
        If IsNumeric(J001251.Text) = False Then
            J001251.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001251
            End If
        Else
            J001251.Text = String.Format("{0:###,###,###,##0}", CDec(J001251.Text))
        End If


        '数値チェック
        J001451.Text = StrConv(J001451.Text, VbStrConv.Narrow)
        If IsNumeric(J001451.Text) = False Then
            J001451.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001451
            End If
        Else
            J001451.Text = String.Format("{0:###,###,###,##0}", CDec(J001451.Text))
        End If

        '数値チェック
        J001551.Text = StrConv(J001551.Text, VbStrConv.Narrow)
        If IsNumeric(J001551.Text) = False Then
            J001551.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001551
            End If
        Else
            J001551.Text = String.Format("{0:###,###,###,##0}", CDec(J001551.Text))
        End If

        '数値チェック
        J001152.Text = StrConv(J001152.Text, VbStrConv.Narrow)
        ' Group 52. Four fields.
        If IsNumeric(J001152.Text) = False Then
            ' J001152 is position 235, from 150 + 4 × 21 + 1. Group 52 spans positions 235 to 238.
            J001152.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001152
            End If
        Else
            ' Example: 5000000 is shown as "5,000,000".
            J001152.Text = String.Format("{0:###,###,###,##0}", CDec(J001152.Text))
        End If

        '数値チェック
        J001252.Text = StrConv(J001252.Text, VbStrConv.Narrow)
        If IsNumeric(J001252.Text) = False Then
            J001252.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001252
            End If
        Else
            J001252.Text = String.Format("{0:###,###,###,##0}", CDec(J001252.Text))
        End If


        '数値チェック
        J001452.Text = StrConv(J001452.Text, VbStrConv.Narrow)
        If IsNumeric(J001452.Text) = False Then
            J001452.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001452
            End If
        Else
            J001452.Text = String.Format("{0:###,###,###,##0}", CDec(J001452.Text))
        End If

        '数値チェック
        J001552.Text = StrConv(J001552.Text, VbStrConv.Narrow)
        If IsNumeric(J001552.Text) = False Then
            J001552.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001552
            End If
        Else
            J001552.Text = String.Format("{0:###,###,###,##0}", CDec(J001552.Text))
        End If

        '数値チェック
        J001153.Text = StrConv(J001153.Text, VbStrConv.Narrow)
        ' Group 53. Four fields.
        If IsNumeric(J001153.Text) = False Then
            ' J001153 is position 239, from 150 + 4 × 22 + 1. Group 53 spans positions 239 to 242.
            J001153.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001153
            End If
        Else
            ' Example: "－１" narrows to "-1" and is shown as "-1".
            J001153.Text = String.Format("{0:###,###,###,##0}", CDec(J001153.Text))
        End If

        '数値チェック
        J001253.Text = StrConv(J001253.Text, VbStrConv.Narrow)
        If IsNumeric(J001253.Text) = False Then
            J001253.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001253
            End If
        Else
            J001253.Text = String.Format("{0:###,###,###,##0}", CDec(J001253.Text))
        End If


        '数値チェック
        J001453.Text = StrConv(J001453.Text, VbStrConv.Narrow)
        If IsNumeric(J001453.Text) = False Then
            J001453.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001453
            End If
        Else
            J001453.Text = String.Format("{0:###,###,###,##0}", CDec(J001453.Text))
        End If

        '数値チェック
        J001553.Text = StrConv(J001553.Text, VbStrConv.Narrow)
        If IsNumeric(J001553.Text) = False Then
            J001553.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001553
            End If
        Else
            J001553.Text = String.Format("{0:###,###,###,##0}", CDec(J001553.Text))
        End If

        '数値チェック
        J001154.Text = StrConv(J001154.Text, VbStrConv.Narrow)
        ' Group 54. Four fields.
        If IsNumeric(J001154.Text) = False Then
            ' J001154 is position 243, from 150 + 4 × 23 + 1. Group 54 spans positions 243 to 246.
            J001154.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001154
            End If
        Else
            ' Example: 250.5 rounds away from zero to 251 and is shown as "251".
            J001154.Text = String.Format("{0:###,###,###,##0}", CDec(J001154.Text))
        End If

        '数値チェック
        J001254.Text = StrConv(J001254.Text, VbStrConv.Narrow)
        If IsNumeric(J001254.Text) = False Then
            J001254.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001254
            End If
        Else
            J001254.Text = String.Format("{0:###,###,###,##0}", CDec(J001254.Text))
        End If


        '数値チェック
        J001454.Text = StrConv(J001454.Text, VbStrConv.Narrow)
        If IsNumeric(J001454.Text) = False Then
            J001454.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001454
            End If
        Else
            J001454.Text = String.Format("{0:###,###,###,##0}", CDec(J001454.Text))
        End If

        '数値チェック
        J001554.Text = StrConv(J001554.Text, VbStrConv.Narrow)
        If IsNumeric(J001554.Text) = False Then
            J001554.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001554
            End If
        Else
            J001554.Text = String.Format("{0:###,###,###,##0}", CDec(J001554.Text))
        End If

        '数値チェック
        J001155.Text = StrConv(J001155.Text, VbStrConv.Narrow)
        ' Group 55. Four fields.
        If IsNumeric(J001155.Text) = False Then
            ' J001155 is position 247, from 150 + 4 × 24 + 1. Group 55 spans positions 247 to 250.
            J001155.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001155
            End If
        Else
            ' Example: 11111111 is shown as "11,111,111".
            J001155.Text = String.Format("{0:###,###,###,##0}", CDec(J001155.Text))
        End If

        '数値チェック
        J001255.Text = StrConv(J001255.Text, VbStrConv.Narrow)
        If IsNumeric(J001255.Text) = False Then
            J001255.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001255
            End If
        Else
            J001255.Text = String.Format("{0:###,###,###,##0}", CDec(J001255.Text))
        End If


        '数値チェック
        J001455.Text = StrConv(J001455.Text, VbStrConv.Narrow)
        If IsNumeric(J001455.Text) = False Then
            J001455.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001455
            End If
        Else
            J001455.Text = String.Format("{0:###,###,###,##0}", CDec(J001455.Text))
        End If

        '数値チェック
        J001555.Text = StrConv(J001555.Text, VbStrConv.Narrow)
        If IsNumeric(J001555.Text) = False Then
            J001555.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001555
            End If
        Else
            J001555.Text = String.Format("{0:###,###,###,##0}", CDec(J001555.Text))
        End If

        '数値チェック
        J001156.Text = StrConv(J001156.Text, VbStrConv.Narrow)
        ' Group 56. Four fields.
        If IsNumeric(J001156.Text) = False Then
            ' J001156 is position 251, from 150 + 4 × 25 + 1. A failure here is recorded only when
            ' positions 1 to 250 passed.
            J001156.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001156
            End If
        Else
            ' Example: 606060 is shown as "606,060".
            J001156.Text = String.Format("{0:###,###,###,##0}", CDec(J001156.Text))
        End If

        '数値チェック
        J001256.Text = StrConv(J001256.Text, VbStrConv.Narrow)
        If IsNumeric(J001256.Text) = False Then
            J001256.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001256
            End If
        Else
            J001256.Text = String.Format("{0:###,###,###,##0}", CDec(J001256.Text))
        End If


        '数値チェック
        J001456.Text = StrConv(J001456.Text, VbStrConv.Narrow)
        If IsNumeric(J001456.Text) = False Then
            J001456.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001456
            End If
        Else
            J001456.Text = String.Format("{0:###,###,###,##0}", CDec(J001456.Text))
        End If

        '数値チェック
        J001556.Text = StrConv(J001556.Text, VbStrConv.Narrow)
        If IsNumeric(J001556.Text) = False Then
            J001556.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001556
            End If
        Else
            J001556.Text = String.Format("{0:###,###,###,##0}", CDec(J001556.Text))
        End If

        '数値チェック
        J001157.Text = StrConv(J001157.Text, VbStrConv.Narrow)
        ' Group 57. Four fields.
        If IsNumeric(J001157.Text) = False Then
            ' J001157 is position 255, from 150 + 4 × 26 + 1. Group 57 spans positions 255 to 258.
            J001157.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001157
            End If
        Else
            ' Example: "９９．４９" narrows to "99.49" and is shown as "99".
            J001157.Text = String.Format("{0:###,###,###,##0}", CDec(J001157.Text))
        End If

        '数値チェック
        J001257.Text = StrConv(J001257.Text, VbStrConv.Narrow)
        If IsNumeric(J001257.Text) = False Then
            J001257.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001257
            End If
        Else
            J001257.Text = String.Format("{0:###,###,###,##0}", CDec(J001257.Text))
        End If


        '数値チェック
        J001457.Text = StrConv(J001457.Text, VbStrConv.Narrow)
        If IsNumeric(J001457.Text) = False Then
            J001457.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001457
            End If
        Else
            J001457.Text = String.Format("{0:###,###,###,##0}", CDec(J001457.Text))
        End If

        '数値チェック
        J001557.Text = StrConv(J001557.Text, VbStrConv.Narrow)
        If IsNumeric(J001557.Text) = False Then
            J001557.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001557
            End If
        Else
            J001557.Text = String.Format("{0:###,###,###,##0}", CDec(J001557.Text))
        End If

        '数値チェック
        J001158.Text = StrConv(J001158.Text, VbStrConv.Narrow)
        ' Group 58. Four fields.
        If IsNumeric(J001158.Text) = False Then
            ' J001158 is position 259, from 150 + 4 × 27 + 1. Group 58 spans positions 259 to 262.
            J001158.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001158
            End If
        Else
            ' Example: -100000 is shown as "-100,000".
            J001158.Text = String.Format("{0:###,###,###,##0}", CDec(J001158.Text))
        End If

        '数値チェック
        J001258.Text = StrConv(J001258.Text, VbStrConv.Narrow)
        If IsNumeric(J001258.Text) = False Then
            J001258.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001258
            End If
        Else
            J001258.Text = String.Format("{0:###,###,###,##0}", CDec(J001258.Text))
        End If


        '数値チェック
        J001458.Text = StrConv(J001458.Text, VbStrConv.Narrow)
        If IsNumeric(J001458.Text) = False Then
            J001458.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001458
            End If
        Else
            J001458.Text = String.Format("{0:###,###,###,##0}", CDec(J001458.Text))
        End If

        '数値チェック
        J001558.Text = StrConv(J001558.Text, VbStrConv.Narrow)
        If IsNumeric(J001558.Text) = False Then
            J001558.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001558
            End If
        Else
            J001558.Text = String.Format("{0:###,###,###,##0}", CDec(J001558.Text))
        End If

        '数値チェック
        J001159.Text = StrConv(J001159.Text, VbStrConv.Narrow)
        ' Group 59. Four fields.
        If IsNumeric(J001159.Text) = False Then
            ' J001159 is position 263, from 150 + 4 × 28 + 1. Group 59 spans positions 263 to 266.
            J001159.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001159
            End If
        Else
            ' Example: 14999.5 rounds away from zero to 15000 and is shown as "15,000".
            J001159.Text = String.Format("{0:###,###,###,##0}", CDec(J001159.Text))
        End If

        '数値チェック
        J001259.Text = StrConv(J001259.Text, VbStrConv.Narrow)
        If IsNumeric(J001259.Text) = False Then
            J001259.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001259
            End If
        Else
            J001259.Text = String.Format("{0:###,###,###,##0}", CDec(J001259.Text))
        End If


        '数値チェック
        J001459.Text = StrConv(J001459.Text, VbStrConv.Narrow)
        If IsNumeric(J001459.Text) = False Then
            J001459.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001459
            End If
        Else
            J001459.Text = String.Format("{0:###,###,###,##0}", CDec(J001459.Text))
        End If

        '数値チェック
        J001559.Text = StrConv(J001559.Text, VbStrConv.Narrow)
        If IsNumeric(J001559.Text) = False Then
            J001559.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001559
            End If
        Else
            J001559.Text = String.Format("{0:###,###,###,##0}", CDec(J001559.Text))
        End If

        '数値チェック
        J001160.Text = StrConv(J001160.Text, VbStrConv.Narrow)
        ' Group 60, the last group, with four fields.
        If IsNumeric(J001160.Text) = False Then
            ' J001160 is position 267, from 150 + 4 × 29 + 1. Group 60 spans positions 267 to 270.
            J001160.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001160
            End If
        Else
            ' Example: 90000 is shown as "90,000".
            J001160.Text = String.Format("{0:###,###,###,##0}", CDec(J001160.Text))
        End If

        '数値チェック
        J001260.Text = StrConv(J001260.Text, VbStrConv.Narrow)
        If IsNumeric(J001260.Text) = False Then
            J001260.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001260
            End If
        Else
            J001260.Text = String.Format("{0:###,###,###,##0}", CDec(J001260.Text))
        End If


        '数値チェック
        J001460.Text = StrConv(J001460.Text, VbStrConv.Narrow)
        If IsNumeric(J001460.Text) = False Then
            J001460.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001460
            End If
        Else
            J001460.Text = String.Format("{0:###,###,###,##0}", CDec(J001460.Text))
        End If

        '数値チェック
        J001560.Text = StrConv(J001560.Text, VbStrConv.Narrow)
        ' J001560 is the last field checked, so it receives focus only when all 269 fields before
        ' it were valid.
        If IsNumeric(J001560.Text) = False Then
            ' J001560 is position 270, from 150 + 4 × 29 + 4, the final box in check order.
            J001560.Text = 0
            If TFlag = False Then
                TFlag = True
                TCtl = J001560
            End If
        Else
            ' After this block each of the 270 boxes holds either "0" or grouped whole-number
            ' text, and that is what the page shows whatever value the function returns.
            J001560.Text = String.Format("{0:###,###,###,##0}", CDec(J001560.Text))
        End If

        ' Tested only after the whole grid has been rewritten, so the notice appears once per call
        ' however many fields failed.
        If TFlag = True Then
            ' The notice names no field; the focus set next is what points the user to the first
            ' bad entry.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' TCtl is assigned together with TFlag, so it is not Nothing here. In Web Forms the
            ' focus request takes effect when the page is rendered back to the browser, so the
            ' user lands on the field that now reads "0".
            TCtl.Focus()
            ' The field texts have already been rewritten, so False reports only that at least one
            ' entry was not a number.
            Gamen_Check = False
            ' Leaving here skips the True assignment below, so the caller sees False even though
            ' every box has already been rewritten and the focus request has been made.
            Exit Function
        End If

        ' Reached only when every field passed the test; each box now holds text in the grouped
        ' format written above.
        Gamen_Check = True

    End Function

    ''' <summary>
    ''' Numeric test used by the field checks above. The text must be numeric and must also be
    ''' readable as a Decimal, so every value that passes can be reformatted.
    ''' </summary>
    Private Function IsNumeric(ByVal value As String) As Boolean
        ' parsed only receives the TryParse result; its value is discarded, and the formatting
        ' step parses the same text again with CDec.
        Dim parsed As Decimal
        ' The Visual Basic test is fully qualified because an unqualified IsNumeric inside this
        ' class binds to this member and would call itself. AndAlso skips TryParse when the first
        ' test fails, and Nothing fails the Visual Basic test, so Nothing makes this return False.
        Return Microsoft.VisualBasic.Information.IsNumeric(value) AndAlso Decimal.TryParse(value, parsed)
    End Function

#End Region

#End Region

End Class
