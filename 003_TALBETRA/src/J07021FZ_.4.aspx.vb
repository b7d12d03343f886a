' Checks the entries of 270 text boxes on this page as numbers and normalizes their text in one
' pass. Gamen_Check visits the boxes in a fixed order. For each box it writes back a half-width
' copy of the text, tests that copy as a Decimal, and then writes back either a comma-grouped
' whole number or "0". A failure flag and the first failing box carry state from box to box. If
' the flag is set at the end, the method passes two strings to JMsgBox, calls Focus on that box
' and returns False; otherwise it returns True. Boxes are rewritten in both cases.
Partial Public Class J07021FZ画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' チェック処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean
        ' Starts as False, so leaving early reports failure. Only the last statement sets True,
        ' and it runs only after all 270 fields have passed. For nn 01 to 30 each group checks
        ' five fields; for nn 31 to 60 each group checks four.
        Gamen_Check = False
        ' Set by the first field that fails, and later failures never clear it. Every field is
        ' still narrowed and checked after a failure, so one pass resets all bad fields to "0",
        ' not just the first one.
        Dim vError As Boolean = False                           '項目チェックエラーフラグ
        ' Stays Nothing unless a field fails. It is assigned in the same branch that sets vError,
        ' so it is never Nothing when vError is True.
        Dim focusCtl As System.Web.UI.WebControls.TextBox = Nothing

        '----- バリデーション (値チェック) ----------------------------------------

        J001101.Text = StrConv(J001101.Text, vbNarrow)
        ' This runs after the half-width conversion, so full-width digits such as １２３ count as a
        ' valid 123. An empty or all-blank entry fails this test and is treated as an error, not
        ' as zero. A value shown with separators on an earlier post, such as 1,234, passes again
        ' here.
        If Not Decimal.TryParse(J001101.Text, Nothing) Then
            ' The rejected text is replaced, not kept. After the alert the field shows 0, and
            ' posting again without editing it passes this check.
            J001101.Text = "0"
            ' Only the first failure in check order takes the focus target. For each nn from 01
            ' upward the order is J0011nn, J0012nn, J0014nn, J0015nn, J0016nn, and no J0013nn
            ' field is checked. Moving these blocks changes which field gets the focus.
            If vError = False Then
                ' The flag and the focus target are set in the same guarded branch, which keeps
                ' them in step: vError is True exactly when focusCtl refers to a box. The Focus
                ' call after the pass depends on that pairing. A new check that set vError without
                ' also assigning focusCtl could reach the Focus call while focusCtl is still
                ' Nothing.
                vError = True
                ' Later failures leave this pointing at the earliest bad field.
                focusCtl = J001101
            End If
        Else
            ' The default style of Decimal.Parse accepts group separators and surrounding spaces,
            ' so "1,234" and " 1234 " both parse. The pattern has no decimal point, so any
            ' fraction is rounded off. For example, 1234567 shows as 1,234,567, 1234.6 as 1,235,
            ' -1500 as -1,500, and 0 as 0 because the last placeholder is 0. The commas only
            ' switch grouping on, and the number of # does not cap the digits: 1234567890123 shows
            ' as 1,234,567,890,123.
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        End If
        ' Same rule as J001101. Each block below repeats the narrow, check, and reset-or-format
        ' steps with only the control name changed, so a change to the rule has to be made in
        ' every block.
        J001201.Text = StrConv(J001201.Text, vbNarrow)
        ' The second argument is the literal Nothing, so VB passes a temporary Decimal for the
        ' ByRef result. The parsed value is thrown away and only the success flag is used; the
        ' Else branch parses the text again with CDec. This overload follows the current thread
        ' culture. It allows white space at both ends, a leading or trailing sign, one decimal
        ' point and group separators, but no exponent, parentheses or currency symbol. So "1E3"
        ' and "(500)" fail, while "500-" passes and is shown as "-500". Examples here assume a
        ' comma for groups and a period for decimals.
        If Not Decimal.TryParse(J001201.Text, Nothing) Then
            ' Writing "0" here also overwrites the half-width copy stored one line earlier, so the
            ' narrowing only matters when the parse succeeds. J001201 is the second box visited.
            ' If it fails and J001101 passed, it becomes the focus target below.
            J001201.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001201
            End If
        Else
            ' CDec reads J001201.Text again, and that Text already holds the half-width copy. That
            ' is why the narrowing is written back to the box rather than kept in a local. The
            ' round trip through Decimal drops leading zeros and a plus sign: "+000250" parses as
            ' 250 and is written back as "250".
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        End If
        ' vbNarrow turns full-width digits, signs, commas, periods and spaces into their
        ' half-width forms before the parse sees them. For example, "－１，２００．７" becomes "-1,200.7",
        ' which passes. The format then writes back "-1,201", the nearest whole number.
        J001401.Text = StrConv(J001401.Text, vbNarrow)
        ' Group separators are accepted anywhere in the integer part, not only every three digits.
        ' So "1,2,3" passes as 123 and is written back as "123". This test cannot tell a misplaced
        ' separator from a correct one; an entry fails only on characters or arrangements the
        ' parse style does not allow.
        If Not Decimal.TryParse(J001401.Text, Nothing) Then
            J001401.Text = "0"
            If vError = False Then
                vError = True
                ' J001401 is the third box visited. If J001401 and J001601, the fifth, both fail,
                ' this line runs only for J001401. The J001601 block later finds vError already
                ' True, skips its own guarded branch, and only resets its text to "0".
                focusCtl = J001401
            End If
        Else
            ' The pattern has no fraction part, so a fraction survives only until this line: "0.4"
            ' is written back as "0" and "12.9" as "13". The next post parses the rounded text, so
            ' the fraction cannot be recovered from the box afterwards.
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        End If
        J001501.Text = StrConv(J001501.Text, vbNarrow)
        ' The largest Decimal is 79,228,162,514,264,337,593,543,950,335, which has 29 digits. An
        ' entry of thirty digits is outside that range, so TryParse returns False and the box is
        ' reset to "0" exactly as if it held letters. The value is not clamped to the largest
        ' Decimal.
        If Not Decimal.TryParse(J001501.Text, Nothing) Then
            J001501.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001501
            End If
        Else
            ' The parse and this format both follow the current thread culture, so the separators
            ' written here are that culture's. Text written under one culture is parsed on the
            ' next post under whatever culture that request runs with. "1,234" reads back as 1234
            ' only while the comma is still the group separator there.
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        End If
        J001601.Text = StrConv(J001601.Text, vbNarrow)
        ' In the first thirty groups each group adds five boxes, so a J0016nn box is visited at
        ' position 5 × nn. J001601 is 5th, J001610 is 50th and J001630 is 150th. These positions
        ' decide which box receives the focus when several fail.
        If Not Decimal.TryParse(J001601.Text, Nothing) Then
            J001601.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001601
            End If
        Else
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        End If
        ' Start of the nn = 02 group. It holds the same five fields as nn = 01, in the same order.
        J001102.Text = StrConv(J001102.Text, vbNarrow)
        ' In the same section J0011nn is visited at 5 × (nn − 1) + 1, and the next three blocks
        ' follow at +1, +2 and +3. So J001102 is 6th, J001202 7th, J001402 8th, J001502 9th and
        ' J001602 10th.
        If Not Decimal.TryParse(J001102.Text, Nothing) Then
            J001102.Text = "0"
            If vError = False Then
                vError = True
                ' The variable holds a reference to the box itself, not its text. The Focus call
                ' at the end therefore reaches this box even though its Text was already replaced
                ' with "0" on the reset line.
                focusCtl = J001102
            End If
        Else
            ' Formatting an already formatted value gives back the same text: "1,234,567" parses
            ' as 1234567 and is written as "1,234,567" again. A box that passed on an earlier post
            ' is left as it was by a second call unless the user edits it. Calling this check
            ' twice on unchanged input therefore changes nothing further.
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        End If
        J001202.Text = StrConv(J001202.Text, vbNarrow)
        If Not Decimal.TryParse(J001202.Text, Nothing) Then
            J001202.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001202
            End If
        Else
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        End If
        J001402.Text = StrConv(J001402.Text, vbNarrow)
        ' A plus sign in front and a minus sign behind are both allowed: "+75" is written back as
        ' "75", and "75-" as "-75". Two signs in front, as in "--75", fail and the box is reset to
        ' "0".
        If Not Decimal.TryParse(J001402.Text, Nothing) Then
            J001402.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001402
            End If
        Else
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        End If
        J001502.Text = StrConv(J001502.Text, vbNarrow)
        If Not Decimal.TryParse(J001502.Text, Nothing) Then
            J001502.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001502
            End If
        Else
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        End If
        J001602.Text = StrConv(J001602.Text, vbNarrow)
        ' White space is allowed only at the ends. "12 345" fails and is reset to "0", while "
        ' 12345 " passes and is written back as "12,345". A full-width space between digits fails
        ' the same way, because vbNarrow only turns it into an ordinary space.
        If Not Decimal.TryParse(J001602.Text, Nothing) Then
            J001602.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001602
            End If
        Else
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        End If
        J001103.Text = StrConv(J001103.Text, vbNarrow)
        ' J001103 opens the nn = 03 group at position 11. Each block judges its own box alone, and
        ' no block compares one box with another. Sums, differences or limits across boxes are not
        ' checked anywhere in this function.
        If Not Decimal.TryParse(J001103.Text, Nothing) Then
            J001103.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001103
            End If
        Else
            ' CDec yields a Decimal that is formatted directly, with no Integer or Long step in
            ' between. Values beyond the 32-bit and 64-bit integer ranges therefore keep all their
            ' digits. "3000000000" is written back as "3,000,000,000" and "10000000000000000000"
            ' as "10,000,000,000,000,000,000".
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        End If
        J001203.Text = StrConv(J001203.Text, vbNarrow)
        If Not Decimal.TryParse(J001203.Text, Nothing) Then
            J001203.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001203
            End If
        Else
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        End If
        J001403.Text = StrConv(J001403.Text, vbNarrow)
        ' Only one decimal point is allowed. "1.2.3" fails and the box becomes "0", whereas "1.23"
        ' passes and is written back as "1".
        If Not Decimal.TryParse(J001403.Text, Nothing) Then
            J001403.Text = "0"
            If vError = False Then
                vError = True
                ' Trace: "abc" is in J001403, the 13th box, and "１２ｘ" is in J001203, the 12th. The
                ' J001203 block runs first: "12x" fails, that box becomes "0" and it is stored as
                ' the focus target. When J001403 fails one block later, this assignment is
                ' skipped, so the focus stays on J001203 while both boxes show "0".
                focusCtl = J001403
            End If
        Else
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        End If
        J001503.Text = StrConv(J001503.Text, vbNarrow)
        If Not Decimal.TryParse(J001503.Text, Nothing) Then
            J001503.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001503
            End If
        Else
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        End If
        J001603.Text = StrConv(J001603.Text, vbNarrow)
        If Not Decimal.TryParse(J001603.Text, Nothing) Then
            J001603.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001603
            End If
        Else
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        End If
        J001104.Text = StrConv(J001104.Text, vbNarrow)
        ' Other notations are rejected as well. "&H10", "0x10" and "5k" all fail and are reset to
        ' "0", so after narrowing a box accepts only plain decimal notation with an optional sign,
        ' point and separators.
        If Not Decimal.TryParse(J001104.Text, Nothing) Then
            J001104.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001104
            End If
        Else
            ' The text written here is what the box holds after a successful check. With
            ' "1234567.89" entered, J001104.Text becomes "1,234,568". Code that reads this text
            ' after the call receives the rounded value and has to accept the comma separators.
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        End If
        J001204.Text = StrConv(J001204.Text, vbNarrow)
        If Not Decimal.TryParse(J001204.Text, Nothing) Then
            J001204.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001204
            End If
        Else
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        End If
        J001404.Text = StrConv(J001404.Text, vbNarrow)
        ' Under a culture with a comma for groups and a period for decimals, "1.234.567" (grouped
        ' with periods) holds two decimal points and fails. The box is reset to "0" rather than
        ' read as 1234567.
        If Not Decimal.TryParse(J001404.Text, Nothing) Then
            J001404.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001404
            End If
        Else
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        End If
        J001504.Text = StrConv(J001504.Text, vbNarrow)
        ' The parse strips nothing except white space at the ends, so a unit or label typed next
        ' to the number makes the whole entry fail. "500yen", "300 pcs" and "１２３円" are all reset
        ' to "0".
        If Not Decimal.TryParse(J001504.Text, Nothing) Then
            J001504.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001504
            End If
        Else
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        End If
        J001604.Text = StrConv(J001604.Text, vbNarrow)
        ' J001604 is 20th, 5 × 4. Suppose it is the only failing box. The 19 boxes before it and
        ' the 250 after it are still rewritten in grouped form, then JMsgBox runs, focus moves to
        ' J001604, and the function returns False.
        If Not Decimal.TryParse(J001604.Text, Nothing) Then
            J001604.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001604
            End If
        Else
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        End If
        J001105.Text = StrConv(J001105.Text, vbNarrow)
        ' No upper or lower bound is tested; a box passes whenever its text parses. So "-99999999"
        ' is accepted and written back as "-99,999,999". "0" passes just as any large value does.
        If Not Decimal.TryParse(J001105.Text, Nothing) Then
            J001105.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001105
            End If
        Else
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        End If
        J001205.Text = StrConv(J001205.Text, vbNarrow)
        If Not Decimal.TryParse(J001205.Text, Nothing) Then
            J001205.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001205
            End If
        Else
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        End If
        J001405.Text = StrConv(J001405.Text, vbNarrow)
        If Not Decimal.TryParse(J001405.Text, Nothing) Then
            J001405.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001405
            End If
        Else
            ' The written text can be longer than the entry. With three-digit groups, d integer
            ' digits gain (d − 1) \ 3 commas. "1234567" has 7 digits and gains 2 commas, becoming
            ' the 9-character "1,234,567"; "1000000000" gains 3.
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        End If
        J001505.Text = StrConv(J001505.Text, vbNarrow)
        If Not Decimal.TryParse(J001505.Text, Nothing) Then
            J001505.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001505
            End If
        Else
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        End If
        J001605.Text = StrConv(J001605.Text, vbNarrow)
        ' A currency or percent sign is not part of the parse style. "$100", "¥100" and "10%" all
        ' fail here, and the box is reset to "0".
        If Not Decimal.TryParse(J001605.Text, Nothing) Then
            J001605.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001605
            End If
        Else
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        End If
        J001106.Text = StrConv(J001106.Text, vbNarrow)
        If Not Decimal.TryParse(J001106.Text, Nothing) Then
            J001106.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001106
            End If
        Else
            ' Rounding goes to the nearest whole number, so an entry below one can end as "1".
            ' ".7" passes and is written back as "1", and "1,000,000.999" becomes "1,000,001".
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        End If
        J001206.Text = StrConv(J001206.Text, vbNarrow)
        If Not Decimal.TryParse(J001206.Text, Nothing) Then
            J001206.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001206
            End If
        Else
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        End If
        J001406.Text = StrConv(J001406.Text, vbNarrow)
        ' White space at the ends may be tabs or line breaks as well as spaces. A value pasted
        ' with a trailing tab or line break, such as "1200" followed by a tab, passes and is
        ' written back as "1,200" with those characters gone.
        If Not Decimal.TryParse(J001406.Text, Nothing) Then
            J001406.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001406
            End If
        Else
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        End If
        J001506.Text = StrConv(J001506.Text, vbNarrow)
        If Not Decimal.TryParse(J001506.Text, Nothing) Then
            J001506.Text = "0"
            If vError = False Then
                vError = True
                ' Trace: J001106 (the 26th box) and J001506 (the 29th) both fail. J001106 is
                ' reached first and becomes the focus target. When J001506 fails three blocks
                ' later, vError is already True, so this assignment is skipped and the focus stays
                ' on J001106.
                focusCtl = J001506
            End If
        Else
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        End If
        J001606.Text = StrConv(J001606.Text, vbNarrow)
        If Not Decimal.TryParse(J001606.Text, Nothing) Then
            J001606.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001606
            End If
        Else
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        End If
        J001107.Text = StrConv(J001107.Text, vbNarrow)
        ' Text that only looks numeric still fails. "NaN" and "Infinity" fail because a Decimal
        ' has no such values, and "1/2" fails because the slash is not an allowed character. Each
        ' is replaced with "0".
        If Not Decimal.TryParse(J001107.Text, Nothing) Then
            J001107.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001107
            End If
        Else
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        End If
        J001207.Text = StrConv(J001207.Text, vbNarrow)
        If Not Decimal.TryParse(J001207.Text, Nothing) Then
            J001207.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001207
            End If
        Else
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        End If
        ' vbNarrow maps full-width ASCII forms one to one, so "１２，３４５" becomes "12,345" and is
        ' later written back unchanged. A full-width letter typed in place of a digit, such as "Ｏ"
        ' for zero, becomes "O" and still fails.
        J001407.Text = StrConv(J001407.Text, vbNarrow)
        If Not Decimal.TryParse(J001407.Text, Nothing) Then
            J001407.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001407
            End If
        Else
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        End If
        J001507.Text = StrConv(J001507.Text, vbNarrow)
        If Not Decimal.TryParse(J001507.Text, Nothing) Then
            J001507.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001507
            End If
        Else
            ' Assigning Text here changes what this box shows when the page is rendered, whether
            ' or not any box failed. A user who typed "1234" sees "1,234" once the page returns.
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        End If
        J001607.Text = StrConv(J001607.Text, vbNarrow)
        If Not Decimal.TryParse(J001607.Text, Nothing) Then
            J001607.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001607
            End If
        Else
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        End If
        J001108.Text = StrConv(J001108.Text, vbNarrow)
        ' Whether a box passes depends only on its own text; the blocks share nothing but vError
        ' and focusCtl. Reordering blocks leaves every pass, fail and rewrite the same, and
        ' changes only which failing box gets the focus.
        If Not Decimal.TryParse(J001108.Text, Nothing) Then
            J001108.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001108
            End If
        Else
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        End If
        J001208.Text = StrConv(J001208.Text, vbNarrow)
        If Not Decimal.TryParse(J001208.Text, Nothing) Then
            J001208.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001208
            End If
        Else
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        End If
        J001408.Text = StrConv(J001408.Text, vbNarrow)
        ' No block tests Enabled, Visible or ReadOnly before touching Text. A hidden or read-only
        ' box is still narrowed, parsed and rewritten. Non-numeric text in such a box still sets
        ' the flag and can become the focus target.
        If Not Decimal.TryParse(J001408.Text, Nothing) Then
            J001408.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001408
            End If
        Else
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        End If
        J001508.Text = StrConv(J001508.Text, vbNarrow)
        If Not Decimal.TryParse(J001508.Text, Nothing) Then
            J001508.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001508
            End If
        Else
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        End If
        J001608.Text = StrConv(J001608.Text, vbNarrow)
        ' J001608 is the 40th box, 5 × 8. If it is the first to fail, all 39 earlier boxes have
        ' already been rewritten in grouped form before the flag is set here. The 230 later boxes
        ' are rewritten after it.
        If Not Decimal.TryParse(J001608.Text, Nothing) Then
            J001608.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001608
            End If
        Else
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        End If
        J001109.Text = StrConv(J001109.Text, vbNarrow)
        ' However many boxes fail, the pass ends with one JMsgBox call and one focus target. The
        ' other failing boxes are marked only by the "0" written into them, which is also what a
        ' valid zero entry becomes. After the call, a box showing "0" may have held a zero or text
        ' that did not parse.
        If Not Decimal.TryParse(J001109.Text, Nothing) Then
            J001109.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001109
            End If
        Else
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        End If
        J001209.Text = StrConv(J001209.Text, vbNarrow)
        If Not Decimal.TryParse(J001209.Text, Nothing) Then
            J001209.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001209
            End If
        Else
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        End If
        J001409.Text = StrConv(J001409.Text, vbNarrow)
        If Not Decimal.TryParse(J001409.Text, Nothing) Then
            J001409.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001409
            End If
        Else
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        End If
        J001509.Text = StrConv(J001509.Text, vbNarrow)
        ' Example for the nn = 09 group: J001109 holds "１，０００", J001209 holds "abc", J001409 is
        ' empty and J001509 holds "77". The boxes end as "1,000", "0", "0" and "77". If no earlier
        ' box failed, the focus target is J001209, the 42nd box.
        If Not Decimal.TryParse(J001509.Text, Nothing) Then
            J001509.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001509
            End If
        Else
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        End If
        J001609.Text = StrConv(J001609.Text, vbNarrow)
        If Not Decimal.TryParse(J001609.Text, Nothing) Then
            J001609.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001609
            End If
        Else
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        End If
        J001110.Text = StrConv(J001110.Text, vbNarrow)
        ' Zero in any accepted form ends as a single "0". "0000", "+0", "0.0" and "０" all pass and
        ' are written back as "0".
        If Not Decimal.TryParse(J001110.Text, Nothing) Then
            J001110.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001110
            End If
        Else
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        End If
        J001210.Text = StrConv(J001210.Text, vbNarrow)
        If Not Decimal.TryParse(J001210.Text, Nothing) Then
            J001210.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001210
            End If
        Else
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        End If
        J001410.Text = StrConv(J001410.Text, vbNarrow)
        ' Separators and a decimal point may appear together. "1,234.56" passes as 1234.56 and is
        ' written back as "1,235", with the grouping rebuilt by the format rather than kept from
        ' the entry.
        If Not Decimal.TryParse(J001410.Text, Nothing) Then
            J001410.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001410
            End If
        Else
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        End If
        J001510.Text = StrConv(J001510.Text, vbNarrow)
        If Not Decimal.TryParse(J001510.Text, Nothing) Then
            J001510.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001510
            End If
        Else
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        End If
        J001610.Text = StrConv(J001610.Text, vbNarrow)
        If Not Decimal.TryParse(J001610.Text, Nothing) Then
            ' The rejected text is overwritten here without being copied anywhere first. Once this
            ' line runs, the function keeps no record of what was typed in J001610.
            J001610.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001610
            End If
        Else
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        End If
        J001111.Text = StrConv(J001111.Text, vbNarrow)
        ' A line break between digits fails, even though line breaks at the ends pass. "12", a
        ' line break and "34" is rejected, while "1234" followed by a line break is written back
        ' as "1,234".
        If Not Decimal.TryParse(J001111.Text, Nothing) Then
            J001111.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001111
            End If
        Else
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        End If
        J001211.Text = StrConv(J001211.Text, vbNarrow)
        If Not Decimal.TryParse(J001211.Text, Nothing) Then
            J001211.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001211
            End If
        Else
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        End If
        J001411.Text = StrConv(J001411.Text, vbNarrow)
        If Not Decimal.TryParse(J001411.Text, Nothing) Then
            J001411.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001411
            End If
        Else
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        End If
        ' The full-width period also narrows to an ordinary one. "１２．８" becomes "12.8", passes,
        ' and the format writes back "13".
        J001511.Text = StrConv(J001511.Text, vbNarrow)
        If Not Decimal.TryParse(J001511.Text, Nothing) Then
            J001511.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001511
            End If
        Else
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        End If
        J001611.Text = StrConv(J001611.Text, vbNarrow)
        ' Trace for the nn = 11 group: J001111 passes, and J001211, J001411 and J001611 all fail.
        ' J001211, the 52nd box, becomes the target in its own block. The J001411 and J001611
        ' blocks only reset their text to "0" and skip their guarded branches.
        If Not Decimal.TryParse(J001611.Text, Nothing) Then
            J001611.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001611
            End If
        Else
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        End If
        J001112.Text = StrConv(J001112.Text, vbNarrow)
        If Not Decimal.TryParse(J001112.Text, Nothing) Then
            J001112.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001112
            End If
        Else
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        End If
        J001212.Text = StrConv(J001212.Text, vbNarrow)
        If Not Decimal.TryParse(J001212.Text, Nothing) Then
            J001212.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001212
            End If
        Else
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        End If
        J001412.Text = StrConv(J001412.Text, vbNarrow)
        If Not Decimal.TryParse(J001412.Text, Nothing) Then
            J001412.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001412
            End If
        Else
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        End If
        J001512.Text = StrConv(J001512.Text, vbNarrow)
        If Not Decimal.TryParse(J001512.Text, Nothing) Then
            J001512.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001512
            End If
        Else
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        End If
        J001612.Text = StrConv(J001612.Text, vbNarrow)
        ' Deleting one of these blocks removes that box from the check entirely. Its text is then
        ' neither narrowed nor reset, it no longer affects the result, and it can no longer
        ' receive the focus. Adding a box means adding a block at the position where it should
        ' rank for the focus.
        If Not Decimal.TryParse(J001612.Text, Nothing) Then
            J001612.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001612
            End If
        Else
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        End If
        J001113.Text = StrConv(J001113.Text, vbNarrow)
        If Not Decimal.TryParse(J001113.Text, Nothing) Then
            J001113.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001113
            End If
        Else
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        End If
        J001213.Text = StrConv(J001213.Text, vbNarrow)
        ' Each box's Text is assigned twice per call: once with the half-width copy, and once with
        ' "0" or the formatted value. Only the lines of this block read the first write, because
        ' the second replaces it before the next block starts.
        If Not Decimal.TryParse(J001213.Text, Nothing) Then
            J001213.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001213
            End If
        Else
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        End If
        J001413.Text = StrConv(J001413.Text, vbNarrow)
        If Not Decimal.TryParse(J001413.Text, Nothing) Then
            J001413.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001413
            End If
        Else
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        End If
        J001513.Text = StrConv(J001513.Text, vbNarrow)
        ' Negative fractions also go to the nearest whole number, which is not the same as
        ' dropping the fraction. "-2.7" is written back as "-3", not "-2", and "-1234.9" as
        ' "-1,235".
        If Not Decimal.TryParse(J001513.Text, Nothing) Then
            J001513.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001513
            End If
        Else
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        End If
        J001613.Text = StrConv(J001613.Text, vbNarrow)
        If Not Decimal.TryParse(J001613.Text, Nothing) Then
            J001613.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001613
            End If
        Else
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        End If
        J001114.Text = StrConv(J001114.Text, vbNarrow)
        ' Scientific notation and words fail even when they name a valid number. "1.5E+3",
        ' "twelve" and "true" are all reset to "0".
        If Not Decimal.TryParse(J001114.Text, Nothing) Then
            J001114.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001114
            End If
        Else
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        End If
        J001214.Text = StrConv(J001214.Text, vbNarrow)
        If Not Decimal.TryParse(J001214.Text, Nothing) Then
            J001214.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001214
            End If
        Else
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        End If
        J001414.Text = StrConv(J001414.Text, vbNarrow)
        ' Gamen_Check returns True only when this block and the 269 others all take their Else
        ' branch in the same call. One failing box anywhere among the 270 is enough for False.
        If Not Decimal.TryParse(J001414.Text, Nothing) Then
            J001414.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001414
            End If
        Else
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        End If
        J001514.Text = StrConv(J001514.Text, vbNarrow)
        If Not Decimal.TryParse(J001514.Text, Nothing) Then
            J001514.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001514
            End If
        Else
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        End If
        J001614.Text = StrConv(J001614.Text, vbNarrow)
        ' J001614 is 70th, 5 × 14, and J001115 follows as 71st. Positions run straight across
        ' group boundaries, so if both fail the focus goes to J001614, because its block comes
        ' first.
        If Not Decimal.TryParse(J001614.Text, Nothing) Then
            J001614.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001614
            End If
        Else
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        End If
        J001115.Text = StrConv(J001115.Text, vbNarrow)
        If Not Decimal.TryParse(J001115.Text, Nothing) Then
            J001115.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001115
            End If
        Else
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        End If
        J001215.Text = StrConv(J001215.Text, vbNarrow)
        ' An entry made only of a sign or a point, such as "-", "+" or ".", has no digits and
        ' fails, so the box becomes "0".
        If Not Decimal.TryParse(J001215.Text, Nothing) Then
            J001215.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001215
            End If
        Else
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        End If
        J001415.Text = StrConv(J001415.Text, vbNarrow)
        If Not Decimal.TryParse(J001415.Text, Nothing) Then
            J001415.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001415
            End If
        Else
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        End If
        J001515.Text = StrConv(J001515.Text, vbNarrow)
        If Not Decimal.TryParse(J001515.Text, Nothing) Then
            J001515.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001515
            End If
        Else
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        End If
        J001615.Text = StrConv(J001615.Text, vbNarrow)
        If Not Decimal.TryParse(J001615.Text, Nothing) Then
            J001615.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001615
            End If
        Else
            J001615.Text = String.Format("{0:###,###,###,##0}", CDec(J001615.Text))
        End If
        J001116.Text = StrConv(J001116.Text, vbNarrow)
        If Not Decimal.TryParse(J001116.Text, Nothing) Then
            J001116.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001116
            End If
        Else
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        End If
        J001216.Text = StrConv(J001216.Text, vbNarrow)
        If Not Decimal.TryParse(J001216.Text, Nothing) Then
            J001216.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001216
            End If
        Else
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        End If
        J001416.Text = StrConv(J001416.Text, vbNarrow)
        If Not Decimal.TryParse(J001416.Text, Nothing) Then
            J001416.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001416
            End If
        Else
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        End If
        J001516.Text = StrConv(J001516.Text, vbNarrow)
        If Not Decimal.TryParse(J001516.Text, Nothing) Then
            J001516.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001516
            End If
        Else
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        End If
        J001616.Text = StrConv(J001616.Text, vbNarrow)
        If Not Decimal.TryParse(J001616.Text, Nothing) Then
            J001616.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001616
            End If
        Else
            J001616.Text = String.Format("{0:###,###,###,##0}", CDec(J001616.Text))
        End If
        J001117.Text = StrConv(J001117.Text, vbNarrow)
        If Not Decimal.TryParse(J001117.Text, Nothing) Then
            J001117.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001117
            End If
        Else
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        End If
        J001217.Text = StrConv(J001217.Text, vbNarrow)
        If Not Decimal.TryParse(J001217.Text, Nothing) Then
            J001217.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001217
            End If
        Else
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        End If
        J001417.Text = StrConv(J001417.Text, vbNarrow)
        If Not Decimal.TryParse(J001417.Text, Nothing) Then
            J001417.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001417
            End If
        Else
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        End If
        J001517.Text = StrConv(J001517.Text, vbNarrow)
        ' The test accepts any entry a Decimal can hold, fractions included. So "2.25" passes even
        ' though the box will only show whole numbers; the fraction is rounded on the format line
        ' rather than rejected.
        If Not Decimal.TryParse(J001517.Text, Nothing) Then
            J001517.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001517
            End If
        Else
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        End If
        J001617.Text = StrConv(J001617.Text, vbNarrow)
        If Not Decimal.TryParse(J001617.Text, Nothing) Then
            J001617.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001617
            End If
        Else
            J001617.Text = String.Format("{0:###,###,###,##0}", CDec(J001617.Text))
        End If
        J001118.Text = StrConv(J001118.Text, vbNarrow)
        ' The narrowing line above must run before this test. If it were moved below it,
        ' full-width entries such as "１００" would fail here and be reset to "0", because TryParse
        ' reads the half-width copy from Text.
        If Not Decimal.TryParse(J001118.Text, Nothing) Then
            J001118.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001118
            End If
        Else
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        End If
        J001218.Text = StrConv(J001218.Text, vbNarrow)
        If Not Decimal.TryParse(J001218.Text, Nothing) Then
            J001218.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001218
            End If
        Else
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        End If
        J001418.Text = StrConv(J001418.Text, vbNarrow)
        If Not Decimal.TryParse(J001418.Text, Nothing) Then
            J001418.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001418
            End If
        Else
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        End If
        J001518.Text = StrConv(J001518.Text, vbNarrow)
        If Not Decimal.TryParse(J001518.Text, Nothing) Then
            J001518.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001518
            End If
        Else
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        End If
        J001618.Text = StrConv(J001618.Text, vbNarrow)
        ' J001618 is 90th, 5 × 18. Boxes rewritten before a failure keep their new text even
        ' though the function will return False; nothing is rolled back.
        If Not Decimal.TryParse(J001618.Text, Nothing) Then
            J001618.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001618
            End If
        Else
            J001618.Text = String.Format("{0:###,###,###,##0}", CDec(J001618.Text))
        End If
        J001119.Text = StrConv(J001119.Text, vbNarrow)
        If Not Decimal.TryParse(J001119.Text, Nothing) Then
            J001119.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001119
            End If
        Else
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        End If
        J001219.Text = StrConv(J001219.Text, vbNarrow)
        If Not Decimal.TryParse(J001219.Text, Nothing) Then
            J001219.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001219
            End If
        Else
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        End If
        J001419.Text = StrConv(J001419.Text, vbNarrow)
        If Not Decimal.TryParse(J001419.Text, Nothing) Then
            J001419.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001419
            End If
        Else
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        End If
        J001519.Text = StrConv(J001519.Text, vbNarrow)
        If Not Decimal.TryParse(J001519.Text, Nothing) Then
            J001519.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001519
            End If
        Else
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        End If
        J001619.Text = StrConv(J001619.Text, vbNarrow)
        If Not Decimal.TryParse(J001619.Text, Nothing) Then
            J001619.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001619
            End If
        Else
            J001619.Text = String.Format("{0:###,###,###,##0}", CDec(J001619.Text))
        End If
        J001120.Text = StrConv(J001120.Text, vbNarrow)
        ' J001120 opens the nn = 20 group at 5 × 20 − 4 = 96. A failure here takes the focus only
        ' if all 95 earlier boxes passed.
        If Not Decimal.TryParse(J001120.Text, Nothing) Then
            J001120.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001120
            End If
        Else
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        End If
        J001220.Text = StrConv(J001220.Text, vbNarrow)
        If Not Decimal.TryParse(J001220.Text, Nothing) Then
            J001220.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001220
            End If
        Else
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        End If
        J001420.Text = StrConv(J001420.Text, vbNarrow)
        If Not Decimal.TryParse(J001420.Text, Nothing) Then
            J001420.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001420
            End If
        Else
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        End If
        J001520.Text = StrConv(J001520.Text, vbNarrow)
        If Not Decimal.TryParse(J001520.Text, Nothing) Then
            J001520.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001520
            End If
        Else
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        End If
        J001620.Text = StrConv(J001620.Text, vbNarrow)
        ' J001620 is exactly the 100th box. Up to here, 100 boxes have been narrowed and
        ' rewritten. 170 remain: 50 in the five-box groups up to nn = 30, and 120 in the four-box
        ' groups after them.
        If Not Decimal.TryParse(J001620.Text, Nothing) Then
            J001620.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001620
            End If
        Else
            J001620.Text = String.Format("{0:###,###,###,##0}", CDec(J001620.Text))
        End If
        J001121.Text = StrConv(J001121.Text, vbNarrow)
        If Not Decimal.TryParse(J001121.Text, Nothing) Then
            J001121.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001121
            End If
        Else
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        End If
        J001221.Text = StrConv(J001221.Text, vbNarrow)
        If Not Decimal.TryParse(J001221.Text, Nothing) Then
            J001221.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001221
            End If
        Else
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        End If
        J001421.Text = StrConv(J001421.Text, vbNarrow)
        If Not Decimal.TryParse(J001421.Text, Nothing) Then
            J001421.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001421
            End If
        Else
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        End If
        J001521.Text = StrConv(J001521.Text, vbNarrow)
        If Not Decimal.TryParse(J001521.Text, Nothing) Then
            J001521.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001521
            End If
        Else
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        End If
        J001621.Text = StrConv(J001621.Text, vbNarrow)
        If Not Decimal.TryParse(J001621.Text, Nothing) Then
            J001621.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001621
            End If
        Else
            J001621.Text = String.Format("{0:###,###,###,##0}", CDec(J001621.Text))
        End If
        J001122.Text = StrConv(J001122.Text, vbNarrow)
        ' A full-width comma narrows to the same separator, so "1，000" passes like "1,000" and is
        ' written back as "1,000". The ideographic comma "、" is not turned into an ordinary comma
        ' by vbNarrow, so "1、000" fails.
        If Not Decimal.TryParse(J001122.Text, Nothing) Then
            J001122.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001122
            End If
        Else
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        End If
        J001222.Text = StrConv(J001222.Text, vbNarrow)
        If Not Decimal.TryParse(J001222.Text, Nothing) Then
            J001222.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001222
            End If
        Else
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        End If
        J001422.Text = StrConv(J001422.Text, vbNarrow)
        If Not Decimal.TryParse(J001422.Text, Nothing) Then
            J001422.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001422
            End If
        Else
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        End If
        J001522.Text = StrConv(J001522.Text, vbNarrow)
        If Not Decimal.TryParse(J001522.Text, Nothing) Then
            J001522.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001522
            End If
        Else
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        End If
        J001622.Text = StrConv(J001622.Text, vbNarrow)
        ' With a comma as the group separator, an entry that uses the comma as a decimal mark is
        ' misread rather than rejected. "0,5" passes as 5 and "1,5" as 15, and they are written
        ' back as "5" and "15".
        If Not Decimal.TryParse(J001622.Text, Nothing) Then
            J001622.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001622
            End If
        Else
            J001622.Text = String.Format("{0:###,###,###,##0}", CDec(J001622.Text))
        End If
        J001123.Text = StrConv(J001123.Text, vbNarrow)
        If Not Decimal.TryParse(J001123.Text, Nothing) Then
            J001123.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001123
            End If
        Else
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        End If
        J001223.Text = StrConv(J001223.Text, vbNarrow)
        If Not Decimal.TryParse(J001223.Text, Nothing) Then
            J001223.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001223
            End If
        Else
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        End If
        J001423.Text = StrConv(J001423.Text, vbNarrow)
        ' The reverse happens too. "2.000", meant as two thousand with a period for grouping,
        ' passes as 2 and is written back as "2".
        If Not Decimal.TryParse(J001423.Text, Nothing) Then
            J001423.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001423
            End If
        Else
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        End If
        J001523.Text = StrConv(J001523.Text, vbNarrow)
        If Not Decimal.TryParse(J001523.Text, Nothing) Then
            J001523.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001523
            End If
        Else
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        End If
        J001623.Text = StrConv(J001623.Text, vbNarrow)
        If Not Decimal.TryParse(J001623.Text, Nothing) Then
            J001623.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001623
            End If
        Else
            J001623.Text = String.Format("{0:###,###,###,##0}", CDec(J001623.Text))
        End If
        J001124.Text = StrConv(J001124.Text, vbNarrow)
        ' If TryParse fails, the box ends as "0" and CDec is never reached for it. CDec therefore
        ' runs only on text this test has already accepted.
        If Not Decimal.TryParse(J001124.Text, Nothing) Then
            J001124.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001124
            End If
        Else
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        End If
        J001224.Text = StrConv(J001224.Text, vbNarrow)
        If Not Decimal.TryParse(J001224.Text, Nothing) Then
            J001224.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001224
            End If
        Else
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        End If
        J001424.Text = StrConv(J001424.Text, vbNarrow)
        ' Group separators are not accepted after the decimal point. "1.234,5" fails and the box
        ' is reset to "0".
        If Not Decimal.TryParse(J001424.Text, Nothing) Then
            J001424.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001424
            End If
        Else
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        End If
        J001524.Text = StrConv(J001524.Text, vbNarrow)
        If Not Decimal.TryParse(J001524.Text, Nothing) Then
            J001524.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001524
            End If
        Else
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        End If
        J001624.Text = StrConv(J001624.Text, vbNarrow)
        If Not Decimal.TryParse(J001624.Text, Nothing) Then
            J001624.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001624
            End If
        Else
            J001624.Text = String.Format("{0:###,###,###,##0}", CDec(J001624.Text))
        End If
        J001125.Text = StrConv(J001125.Text, vbNarrow)
        ' Trace: "１２３４５" in J001125, the 121st box, narrows to "12345", passes, and is written
        ' back as "12,345". The flag and the focus target are left as earlier blocks set them.
        If Not Decimal.TryParse(J001125.Text, Nothing) Then
            J001125.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001125
            End If
        Else
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        End If
        J001225.Text = StrConv(J001225.Text, vbNarrow)
        If Not Decimal.TryParse(J001225.Text, Nothing) Then
            J001225.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001225
            End If
        Else
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        End If
        J001425.Text = StrConv(J001425.Text, vbNarrow)
        ' At the upper boundary, "79,228,162,514,264,337,593,543,950,335" passes and is written
        ' back unchanged. The same number ending in "336" is one past the largest Decimal, so it
        ' fails and the box becomes "0".
        If Not Decimal.TryParse(J001425.Text, Nothing) Then
            J001425.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001425
            End If
        Else
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        End If
        J001525.Text = StrConv(J001525.Text, vbNarrow)
        If Not Decimal.TryParse(J001525.Text, Nothing) Then
            J001525.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001525
            End If
        Else
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        End If
        J001625.Text = StrConv(J001625.Text, vbNarrow)
        If Not Decimal.TryParse(J001625.Text, Nothing) Then
            J001625.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001625
            End If
        Else
            J001625.Text = String.Format("{0:###,###,###,##0}", CDec(J001625.Text))
        End If
        J001126.Text = StrConv(J001126.Text, vbNarrow)
        If Not Decimal.TryParse(J001126.Text, Nothing) Then
            J001126.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001126
            End If
        Else
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        End If
        J001226.Text = StrConv(J001226.Text, vbNarrow)
        If Not Decimal.TryParse(J001226.Text, Nothing) Then
            J001226.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001226
            End If
        Else
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        End If
        J001426.Text = StrConv(J001426.Text, vbNarrow)
        ' A trailing plus sign is allowed just like a trailing minus. "5+" passes and is written
        ' back as "5".
        If Not Decimal.TryParse(J001426.Text, Nothing) Then
            J001426.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001426
            End If
        Else
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        End If
        J001526.Text = StrConv(J001526.Text, vbNarrow)
        If Not Decimal.TryParse(J001526.Text, Nothing) Then
            J001526.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001526
            End If
        Else
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        End If
        J001626.Text = StrConv(J001626.Text, vbNarrow)
        If Not Decimal.TryParse(J001626.Text, Nothing) Then
            J001626.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001626
            End If
        Else
            J001626.Text = String.Format("{0:###,###,###,##0}", CDec(J001626.Text))
        End If
        J001127.Text = StrConv(J001127.Text, vbNarrow)
        If Not Decimal.TryParse(J001127.Text, Nothing) Then
            J001127.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001127
            End If
        Else
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        End If
        J001227.Text = StrConv(J001227.Text, vbNarrow)
        ' White space before a sign is allowed, so "  -5" passes and is written back as "-5". Text
        ' written by the format never starts or ends with white space.
        If Not Decimal.TryParse(J001227.Text, Nothing) Then
            J001227.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001227
            End If
        Else
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        End If
        J001427.Text = StrConv(J001427.Text, vbNarrow)
        If Not Decimal.TryParse(J001427.Text, Nothing) Then
            J001427.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001427
            End If
        Else
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        End If
        J001527.Text = StrConv(J001527.Text, vbNarrow)
        If Not Decimal.TryParse(J001527.Text, Nothing) Then
            J001527.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001527
            End If
        Else
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        End If
        J001627.Text = StrConv(J001627.Text, vbNarrow)
        If Not Decimal.TryParse(J001627.Text, Nothing) Then
            J001627.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001627
            End If
        Else
            J001627.Text = String.Format("{0:###,###,###,##0}", CDec(J001627.Text))
        End If
        J001128.Text = StrConv(J001128.Text, vbNarrow)
        ' Example: "－５００" narrows to "-500", passes, and is written back as "-500".
        If Not Decimal.TryParse(J001128.Text, Nothing) Then
            J001128.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001128
            End If
        Else
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        End If
        J001228.Text = StrConv(J001228.Text, vbNarrow)
        ' The nn = 28 group covers positions 136 to 140. A failure in J001228, at 137, outranks
        ' every later box for the focus.
        If Not Decimal.TryParse(J001228.Text, Nothing) Then
            J001228.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001228
            End If
        Else
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        End If
        J001428.Text = StrConv(J001428.Text, vbNarrow)
        If Not Decimal.TryParse(J001428.Text, Nothing) Then
            J001428.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001428
            End If
        Else
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        End If
        J001528.Text = StrConv(J001528.Text, vbNarrow)
        If Not Decimal.TryParse(J001528.Text, Nothing) Then
            J001528.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001528
            End If
        Else
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        End If
        J001628.Text = StrConv(J001628.Text, vbNarrow)
        If Not Decimal.TryParse(J001628.Text, Nothing) Then
            J001628.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001628
            End If
        Else
            J001628.Text = String.Format("{0:###,###,###,##0}", CDec(J001628.Text))
        End If
        J001129.Text = StrConv(J001129.Text, vbNarrow)
        ' J001129 opens the second-to-last five-box group at position 141. J001629 closes it at
        ' 145, and J001630 ends the section at 150.
        If Not Decimal.TryParse(J001129.Text, Nothing) Then
            J001129.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001129
            End If
        Else
            J001129.Text = String.Format("{0:###,###,###,##0}", CDec(J001129.Text))
        End If
        J001229.Text = StrConv(J001229.Text, vbNarrow)
        If Not Decimal.TryParse(J001229.Text, Nothing) Then
            J001229.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001229
            End If
        Else
            J001229.Text = String.Format("{0:###,###,###,##0}", CDec(J001229.Text))
        End If
        J001429.Text = StrConv(J001429.Text, vbNarrow)
        If Not Decimal.TryParse(J001429.Text, Nothing) Then
            J001429.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001429
            End If
        Else
            J001429.Text = String.Format("{0:###,###,###,##0}", CDec(J001429.Text))
        End If
        J001529.Text = StrConv(J001529.Text, vbNarrow)
        If Not Decimal.TryParse(J001529.Text, Nothing) Then
            J001529.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001529
            End If
        Else
            J001529.Text = String.Format("{0:###,###,###,##0}", CDec(J001529.Text))
        End If
        ' From here to the next block, the nn = 29 and nn = 30 groups are the last ones to include
        ' a J0016nn field.
        J001629.Text = StrConv(J001629.Text, vbNarrow)
        If Not Decimal.TryParse(J001629.Text, Nothing) Then
            J001629.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001629
            End If
        Else
            J001629.Text = String.Format("{0:###,###,###,##0}", CDec(J001629.Text))
        End If
        J001130.Text = StrConv(J001130.Text, vbNarrow)
        If Not Decimal.TryParse(J001130.Text, Nothing) Then
            J001130.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001130
            End If
        Else
            J001130.Text = String.Format("{0:###,###,###,##0}", CDec(J001130.Text))
        End If
        J001230.Text = StrConv(J001230.Text, vbNarrow)
        ' Suppose J001230, the 147th box, is the only one that fails in the whole pass. The result
        ' is still False even though 269 boxes hold valid text. The return value carries no count
        ' of failures.
        If Not Decimal.TryParse(J001230.Text, Nothing) Then
            J001230.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001230
            End If
        Else
            J001230.Text = String.Format("{0:###,###,###,##0}", CDec(J001230.Text))
        End If
        J001430.Text = StrConv(J001430.Text, vbNarrow)
        If Not Decimal.TryParse(J001430.Text, Nothing) Then
            J001430.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001430
            End If
        Else
            J001430.Text = String.Format("{0:###,###,###,##0}", CDec(J001430.Text))
        End If
        J001530.Text = StrConv(J001530.Text, vbNarrow)
        If Not Decimal.TryParse(J001530.Text, Nothing) Then
            J001530.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001530
            End If
        Else
            J001530.Text = String.Format("{0:###,###,###,##0}", CDec(J001530.Text))
        End If
        ' Last J0016nn field. J0016 fields are checked only for nn 01 to 30.
        J001630.Text = StrConv(J001630.Text, vbNarrow)
        ' J001630 is 150th, which is 30 × 5, the size of the whole five-box section.
        If Not Decimal.TryParse(J001630.Text, Nothing) Then
            J001630.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001630
            End If
        Else
            J001630.Text = String.Format("{0:###,###,###,##0}", CDec(J001630.Text))
        End If
        ' From nn = 31 on, each group has four fields: J0011nn, J0012nn, J0014nn and J0015nn, with
        ' no J0016nn.
        J001131.Text = StrConv(J001131.Text, vbNarrow)
        ' From here positions step by four per group: J0011nn is visited at 4 × nn + 27, and
        ' J0012nn, J0014nn and J0015nn follow at +1, +2 and +3. So J001131 is 151st, J001132 155th
        ' and J001160 267th.
        If Not Decimal.TryParse(J001131.Text, Nothing) Then
            J001131.Text = "0"
            If vError = False Then
                vError = True
                ' A box in this section takes the focus only when all 150 boxes of the five-box
                ' section passed, and so did every earlier box here.
                focusCtl = J001131
            End If
        Else
            J001131.Text = String.Format("{0:###,###,###,##0}", CDec(J001131.Text))
        End If
        J001231.Text = StrConv(J001231.Text, vbNarrow)
        If Not Decimal.TryParse(J001231.Text, Nothing) Then
            J001231.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001231
            End If
        Else
            J001231.Text = String.Format("{0:###,###,###,##0}", CDec(J001231.Text))
        End If
        J001431.Text = StrConv(J001431.Text, vbNarrow)
        If Not Decimal.TryParse(J001431.Text, Nothing) Then
            J001431.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001431
            End If
        Else
            J001431.Text = String.Format("{0:###,###,###,##0}", CDec(J001431.Text))
        End If
        J001531.Text = StrConv(J001531.Text, vbNarrow)
        If Not Decimal.TryParse(J001531.Text, Nothing) Then
            J001531.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001531
            End If
        Else
            J001531.Text = String.Format("{0:###,###,###,##0}", CDec(J001531.Text))
        End If
        J001132.Text = StrConv(J001132.Text, vbNarrow)
        If Not Decimal.TryParse(J001132.Text, Nothing) Then
            J001132.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001132
            End If
        Else
            J001132.Text = String.Format("{0:###,###,###,##0}", CDec(J001132.Text))
        End If
        J001232.Text = StrConv(J001232.Text, vbNarrow)
        If Not Decimal.TryParse(J001232.Text, Nothing) Then
            J001232.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001232
            End If
        Else
            J001232.Text = String.Format("{0:###,###,###,##0}", CDec(J001232.Text))
        End If
        J001432.Text = StrConv(J001432.Text, vbNarrow)
        ' J001432 is 157th, 4 × 32 + 29. Each group here spans four positions, so groups 31 and 32
        ' together cover positions 151 to 158.
        If Not Decimal.TryParse(J001432.Text, Nothing) Then
            J001432.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001432
            End If
        Else
            J001432.Text = String.Format("{0:###,###,###,##0}", CDec(J001432.Text))
        End If
        J001532.Text = StrConv(J001532.Text, vbNarrow)
        If Not Decimal.TryParse(J001532.Text, Nothing) Then
            J001532.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001532
            End If
        Else
            J001532.Text = String.Format("{0:###,###,###,##0}", CDec(J001532.Text))
        End If
        J001133.Text = StrConv(J001133.Text, vbNarrow)
        If Not Decimal.TryParse(J001133.Text, Nothing) Then
            J001133.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001133
            End If
        Else
            J001133.Text = String.Format("{0:###,###,###,##0}", CDec(J001133.Text))
        End If
        J001233.Text = StrConv(J001233.Text, vbNarrow)
        If Not Decimal.TryParse(J001233.Text, Nothing) Then
            J001233.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001233
            End If
        Else
            J001233.Text = String.Format("{0:###,###,###,##0}", CDec(J001233.Text))
        End If
        J001433.Text = StrConv(J001433.Text, vbNarrow)
        If Not Decimal.TryParse(J001433.Text, Nothing) Then
            J001433.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001433
            End If
        Else
            J001433.Text = String.Format("{0:###,###,###,##0}", CDec(J001433.Text))
        End If
        J001533.Text = StrConv(J001533.Text, vbNarrow)
        If Not Decimal.TryParse(J001533.Text, Nothing) Then
            J001533.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001533
            End If
        Else
            J001533.Text = String.Format("{0:###,###,###,##0}", CDec(J001533.Text))
        End If
        J001134.Text = StrConv(J001134.Text, vbNarrow)
        If Not Decimal.TryParse(J001134.Text, Nothing) Then
            J001134.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001134
            End If
        Else
            J001134.Text = String.Format("{0:###,###,###,##0}", CDec(J001134.Text))
        End If
        J001234.Text = StrConv(J001234.Text, vbNarrow)
        If Not Decimal.TryParse(J001234.Text, Nothing) Then
            J001234.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001234
            End If
        Else
            J001234.Text = String.Format("{0:###,###,###,##0}", CDec(J001234.Text))
        End If
        J001434.Text = StrConv(J001434.Text, vbNarrow)
        If Not Decimal.TryParse(J001434.Text, Nothing) Then
            J001434.Text = "0"
            If vError = False Then
                vError = True
                ' Trace: J001134 (163rd) passes, while J001434 (165th) and J001534 (166th) fail.
                ' J001434 becomes the focus target here. The J001534 block only resets its text
                ' and skips its guarded branch.
                focusCtl = J001434
            End If
        Else
            J001434.Text = String.Format("{0:###,###,###,##0}", CDec(J001434.Text))
        End If
        J001534.Text = StrConv(J001534.Text, vbNarrow)
        If Not Decimal.TryParse(J001534.Text, Nothing) Then
            J001534.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001534
            End If
        Else
            J001534.Text = String.Format("{0:###,###,###,##0}", CDec(J001534.Text))
        End If
        J001135.Text = StrConv(J001135.Text, vbNarrow)
        If Not Decimal.TryParse(J001135.Text, Nothing) Then
            J001135.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001135
            End If
        Else
            J001135.Text = String.Format("{0:###,###,###,##0}", CDec(J001135.Text))
        End If
        J001235.Text = StrConv(J001235.Text, vbNarrow)
        If Not Decimal.TryParse(J001235.Text, Nothing) Then
            J001235.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001235
            End If
        Else
            J001235.Text = String.Format("{0:###,###,###,##0}", CDec(J001235.Text))
        End If
        J001435.Text = StrConv(J001435.Text, vbNarrow)
        ' A full-width plus sign narrows like the other signs, so "＋１０" becomes "+10", passes, and
        ' is written back as "10".
        If Not Decimal.TryParse(J001435.Text, Nothing) Then
            J001435.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001435
            End If
        Else
            J001435.Text = String.Format("{0:###,###,###,##0}", CDec(J001435.Text))
        End If
        J001535.Text = StrConv(J001535.Text, vbNarrow)
        If Not Decimal.TryParse(J001535.Text, Nothing) Then
            J001535.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001535
            End If
        Else
            J001535.Text = String.Format("{0:###,###,###,##0}", CDec(J001535.Text))
        End If
        J001136.Text = StrConv(J001136.Text, vbNarrow)
        If Not Decimal.TryParse(J001136.Text, Nothing) Then
            J001136.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001136
            End If
        Else
            J001136.Text = String.Format("{0:###,###,###,##0}", CDec(J001136.Text))
        End If
        J001236.Text = StrConv(J001236.Text, vbNarrow)
        If Not Decimal.TryParse(J001236.Text, Nothing) Then
            J001236.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001236
            End If
        Else
            J001236.Text = String.Format("{0:###,###,###,##0}", CDec(J001236.Text))
        End If
        J001436.Text = StrConv(J001436.Text, vbNarrow)
        If Not Decimal.TryParse(J001436.Text, Nothing) Then
            J001436.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001436
            End If
        Else
            J001436.Text = String.Format("{0:###,###,###,##0}", CDec(J001436.Text))
        End If
        J001536.Text = StrConv(J001536.Text, vbNarrow)
        If Not Decimal.TryParse(J001536.Text, Nothing) Then
            J001536.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001536
            End If
        Else
            J001536.Text = String.Format("{0:###,###,###,##0}", CDec(J001536.Text))
        End If
        J001137.Text = StrConv(J001137.Text, vbNarrow)
        ' "1,234,567" in J001137 passes and is written back unchanged. "1,234,5678" also passes,
        ' as 12345678, and is written back regrouped as "12,345,678".
        If Not Decimal.TryParse(J001137.Text, Nothing) Then
            J001137.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001137
            End If
        Else
            J001137.Text = String.Format("{0:###,###,###,##0}", CDec(J001137.Text))
        End If
        J001237.Text = StrConv(J001237.Text, vbNarrow)
        If Not Decimal.TryParse(J001237.Text, Nothing) Then
            J001237.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001237
            End If
        Else
            J001237.Text = String.Format("{0:###,###,###,##0}", CDec(J001237.Text))
        End If
        J001437.Text = StrConv(J001437.Text, vbNarrow)
        If Not Decimal.TryParse(J001437.Text, Nothing) Then
            J001437.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001437
            End If
        Else
            J001437.Text = String.Format("{0:###,###,###,##0}", CDec(J001437.Text))
        End If
        J001537.Text = StrConv(J001537.Text, vbNarrow)
        If Not Decimal.TryParse(J001537.Text, Nothing) Then
            J001537.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001537
            End If
        Else
            J001537.Text = String.Format("{0:###,###,###,##0}", CDec(J001537.Text))
        End If
        J001138.Text = StrConv(J001138.Text, vbNarrow)
        If Not Decimal.TryParse(J001138.Text, Nothing) Then
            J001138.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001138
            End If
        Else
            J001138.Text = String.Format("{0:###,###,###,##0}", CDec(J001138.Text))
        End If
        J001238.Text = StrConv(J001238.Text, vbNarrow)
        If Not Decimal.TryParse(J001238.Text, Nothing) Then
            J001238.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001238
            End If
        Else
            J001238.Text = String.Format("{0:###,###,###,##0}", CDec(J001238.Text))
        End If
        J001438.Text = StrConv(J001438.Text, vbNarrow)
        If Not Decimal.TryParse(J001438.Text, Nothing) Then
            J001438.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001438
            End If
        Else
            J001438.Text = String.Format("{0:###,###,###,##0}", CDec(J001438.Text))
        End If
        J001538.Text = StrConv(J001538.Text, vbNarrow)
        ' Entries made only of separators, such as "," or ",,,", contain no digits and fail, so
        ' the box becomes "0".
        If Not Decimal.TryParse(J001538.Text, Nothing) Then
            J001538.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001538
            End If
        Else
            J001538.Text = String.Format("{0:###,###,###,##0}", CDec(J001538.Text))
        End If
        J001139.Text = StrConv(J001139.Text, vbNarrow)
        If Not Decimal.TryParse(J001139.Text, Nothing) Then
            J001139.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001139
            End If
        Else
            J001139.Text = String.Format("{0:###,###,###,##0}", CDec(J001139.Text))
        End If
        J001239.Text = StrConv(J001239.Text, vbNarrow)
        If Not Decimal.TryParse(J001239.Text, Nothing) Then
            J001239.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001239
            End If
        Else
            J001239.Text = String.Format("{0:###,###,###,##0}", CDec(J001239.Text))
        End If
        J001439.Text = StrConv(J001439.Text, vbNarrow)
        If Not Decimal.TryParse(J001439.Text, Nothing) Then
            J001439.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001439
            End If
        Else
            J001439.Text = String.Format("{0:###,###,###,##0}", CDec(J001439.Text))
        End If
        J001539.Text = StrConv(J001539.Text, vbNarrow)
        If Not Decimal.TryParse(J001539.Text, Nothing) Then
            J001539.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001539
            End If
        Else
            J001539.Text = String.Format("{0:###,###,###,##0}", CDec(J001539.Text))
        End If
        J001140.Text = StrConv(J001140.Text, vbNarrow)
        ' J001140 is 187th. If J001140 and J001460 (269th) both fail, the focus stays on J001140,
        ' and the J001460 block still resets its own box.
        If Not Decimal.TryParse(J001140.Text, Nothing) Then
            J001140.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001140
            End If
        Else
            J001140.Text = String.Format("{0:###,###,###,##0}", CDec(J001140.Text))
        End If
        J001240.Text = StrConv(J001240.Text, vbNarrow)
        If Not Decimal.TryParse(J001240.Text, Nothing) Then
            J001240.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001240
            End If
        Else
            J001240.Text = String.Format("{0:###,###,###,##0}", CDec(J001240.Text))
        End If
        J001440.Text = StrConv(J001440.Text, vbNarrow)
        If Not Decimal.TryParse(J001440.Text, Nothing) Then
            J001440.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001440
            End If
        Else
            J001440.Text = String.Format("{0:###,###,###,##0}", CDec(J001440.Text))
        End If
        J001540.Text = StrConv(J001540.Text, vbNarrow)
        ' J001540 is 190th, 4 × 40 + 30. If it is the only failing box, JMsgBox runs once after
        ' all 270 boxes are processed, and the focus goes to J001540.
        If Not Decimal.TryParse(J001540.Text, Nothing) Then
            J001540.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001540
            End If
        Else
            J001540.Text = String.Format("{0:###,###,###,##0}", CDec(J001540.Text))
        End If
        J001141.Text = StrConv(J001141.Text, vbNarrow)
        If Not Decimal.TryParse(J001141.Text, Nothing) Then
            J001141.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001141
            End If
        Else
            J001141.Text = String.Format("{0:###,###,###,##0}", CDec(J001141.Text))
        End If
        J001241.Text = StrConv(J001241.Text, vbNarrow)
        If Not Decimal.TryParse(J001241.Text, Nothing) Then
            J001241.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001241
            End If
        Else
            J001241.Text = String.Format("{0:###,###,###,##0}", CDec(J001241.Text))
        End If
        J001441.Text = StrConv(J001441.Text, vbNarrow)
        If Not Decimal.TryParse(J001441.Text, Nothing) Then
            J001441.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001441
            End If
        Else
            J001441.Text = String.Format("{0:###,###,###,##0}", CDec(J001441.Text))
        End If
        J001541.Text = StrConv(J001541.Text, vbNarrow)
        If Not Decimal.TryParse(J001541.Text, Nothing) Then
            J001541.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001541
            End If
        Else
            J001541.Text = String.Format("{0:###,###,###,##0}", CDec(J001541.Text))
        End If
        J001142.Text = StrConv(J001142.Text, vbNarrow)
        If Not Decimal.TryParse(J001142.Text, Nothing) Then
            J001142.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001142
            End If
        Else
            J001142.Text = String.Format("{0:###,###,###,##0}", CDec(J001142.Text))
        End If
        J001242.Text = StrConv(J001242.Text, vbNarrow)
        If Not Decimal.TryParse(J001242.Text, Nothing) Then
            J001242.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001242
            End If
        Else
            J001242.Text = String.Format("{0:###,###,###,##0}", CDec(J001242.Text))
        End If
        J001442.Text = StrConv(J001442.Text, vbNarrow)
        If Not Decimal.TryParse(J001442.Text, Nothing) Then
            J001442.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001442
            End If
        Else
            J001442.Text = String.Format("{0:###,###,###,##0}", CDec(J001442.Text))
        End If
        J001542.Text = StrConv(J001542.Text, vbNarrow)
        ' Example: "１２３．４" narrows to "123.4", passes, and is written back as "123".
        If Not Decimal.TryParse(J001542.Text, Nothing) Then
            J001542.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001542
            End If
        Else
            J001542.Text = String.Format("{0:###,###,###,##0}", CDec(J001542.Text))
        End If
        J001143.Text = StrConv(J001143.Text, vbNarrow)
        If Not Decimal.TryParse(J001143.Text, Nothing) Then
            J001143.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001143
            End If
        Else
            J001143.Text = String.Format("{0:###,###,###,##0}", CDec(J001143.Text))
        End If
        J001243.Text = StrConv(J001243.Text, vbNarrow)
        If Not Decimal.TryParse(J001243.Text, Nothing) Then
            J001243.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001243
            End If
        Else
            J001243.Text = String.Format("{0:###,###,###,##0}", CDec(J001243.Text))
        End If
        J001443.Text = StrConv(J001443.Text, vbNarrow)
        If Not Decimal.TryParse(J001443.Text, Nothing) Then
            J001443.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001443
            End If
        Else
            J001443.Text = String.Format("{0:###,###,###,##0}", CDec(J001443.Text))
        End If
        J001543.Text = StrConv(J001543.Text, vbNarrow)
        If Not Decimal.TryParse(J001543.Text, Nothing) Then
            J001543.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001543
            End If
        Else
            J001543.Text = String.Format("{0:###,###,###,##0}", CDec(J001543.Text))
        End If
        J001144.Text = StrConv(J001144.Text, vbNarrow)
        ' A small positive entry such as "0.0001" passes and is written back as "0". The next post
        ' reads it as a true zero, with nothing to tell it from an entered zero.
        If Not Decimal.TryParse(J001144.Text, Nothing) Then
            J001144.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001144
            End If
        Else
            J001144.Text = String.Format("{0:###,###,###,##0}", CDec(J001144.Text))
        End If
        J001244.Text = StrConv(J001244.Text, vbNarrow)
        If Not Decimal.TryParse(J001244.Text, Nothing) Then
            J001244.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001244
            End If
        Else
            J001244.Text = String.Format("{0:###,###,###,##0}", CDec(J001244.Text))
        End If
        J001444.Text = StrConv(J001444.Text, vbNarrow)
        If Not Decimal.TryParse(J001444.Text, Nothing) Then
            J001444.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001444
            End If
        Else
            J001444.Text = String.Format("{0:###,###,###,##0}", CDec(J001444.Text))
        End If
        J001544.Text = StrConv(J001544.Text, vbNarrow)
        If Not Decimal.TryParse(J001544.Text, Nothing) Then
            J001544.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001544
            End If
        Else
            J001544.Text = String.Format("{0:###,###,###,##0}", CDec(J001544.Text))
        End If
        J001145.Text = StrConv(J001145.Text, vbNarrow)
        ' Positions for nn = 45: J001145 is 207th, J001245 208th, J001445 209th and J001545 210th.
        If Not Decimal.TryParse(J001145.Text, Nothing) Then
            J001145.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001145
            End If
        Else
            J001145.Text = String.Format("{0:###,###,###,##0}", CDec(J001145.Text))
        End If
        J001245.Text = StrConv(J001245.Text, vbNarrow)
        If Not Decimal.TryParse(J001245.Text, Nothing) Then
            J001245.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001245
            End If
        Else
            J001245.Text = String.Format("{0:###,###,###,##0}", CDec(J001245.Text))
        End If
        J001445.Text = StrConv(J001445.Text, vbNarrow)
        If Not Decimal.TryParse(J001445.Text, Nothing) Then
            J001445.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001445
            End If
        Else
            J001445.Text = String.Format("{0:###,###,###,##0}", CDec(J001445.Text))
        End If
        J001545.Text = StrConv(J001545.Text, vbNarrow)
        If Not Decimal.TryParse(J001545.Text, Nothing) Then
            J001545.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001545
            End If
        Else
            J001545.Text = String.Format("{0:###,###,###,##0}", CDec(J001545.Text))
        End If
        J001146.Text = StrConv(J001146.Text, vbNarrow)
        ' Positions 211 to 214 belong to nn = 46. J001146, at 211, takes the focus only if all 210
        ' boxes before it passed.
        If Not Decimal.TryParse(J001146.Text, Nothing) Then
            J001146.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001146
            End If
        Else
            J001146.Text = String.Format("{0:###,###,###,##0}", CDec(J001146.Text))
        End If
        J001246.Text = StrConv(J001246.Text, vbNarrow)
        If Not Decimal.TryParse(J001246.Text, Nothing) Then
            J001246.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001246
            End If
        Else
            J001246.Text = String.Format("{0:###,###,###,##0}", CDec(J001246.Text))
        End If
        J001446.Text = StrConv(J001446.Text, vbNarrow)
        If Not Decimal.TryParse(J001446.Text, Nothing) Then
            J001446.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001446
            End If
        Else
            J001446.Text = String.Format("{0:###,###,###,##0}", CDec(J001446.Text))
        End If
        J001546.Text = StrConv(J001546.Text, vbNarrow)
        If Not Decimal.TryParse(J001546.Text, Nothing) Then
            J001546.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001546
            End If
        Else
            J001546.Text = String.Format("{0:###,###,###,##0}", CDec(J001546.Text))
        End If
        J001147.Text = StrConv(J001147.Text, vbNarrow)
        If Not Decimal.TryParse(J001147.Text, Nothing) Then
            J001147.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001147
            End If
        Else
            J001147.Text = String.Format("{0:###,###,###,##0}", CDec(J001147.Text))
        End If
        J001247.Text = StrConv(J001247.Text, vbNarrow)
        ' Mixed full-width and half-width characters are handled together: "1２,3４5" narrows to
        ' "12,345", passes, and is written back unchanged.
        If Not Decimal.TryParse(J001247.Text, Nothing) Then
            J001247.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001247
            End If
        Else
            J001247.Text = String.Format("{0:###,###,###,##0}", CDec(J001247.Text))
        End If
        J001447.Text = StrConv(J001447.Text, vbNarrow)
        If Not Decimal.TryParse(J001447.Text, Nothing) Then
            J001447.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001447
            End If
        Else
            J001447.Text = String.Format("{0:###,###,###,##0}", CDec(J001447.Text))
        End If
        J001547.Text = StrConv(J001547.Text, vbNarrow)
        If Not Decimal.TryParse(J001547.Text, Nothing) Then
            J001547.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001547
            End If
        Else
            J001547.Text = String.Format("{0:###,###,###,##0}", CDec(J001547.Text))
        End If
        J001148.Text = StrConv(J001148.Text, vbNarrow)
        If Not Decimal.TryParse(J001148.Text, Nothing) Then
            J001148.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001148
            End If
        Else
            J001148.Text = String.Format("{0:###,###,###,##0}", CDec(J001148.Text))
        End If
        J001248.Text = StrConv(J001248.Text, vbNarrow)
        If Not Decimal.TryParse(J001248.Text, Nothing) Then
            J001248.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001248
            End If
        Else
            J001248.Text = String.Format("{0:###,###,###,##0}", CDec(J001248.Text))
        End If
        J001448.Text = StrConv(J001448.Text, vbNarrow)
        If Not Decimal.TryParse(J001448.Text, Nothing) Then
            J001448.Text = "0"
            If vError = False Then
                vError = True
                ' Trace: J001148 (219th) and J001448 (221st) both fail. J001148 is visited two
                ' blocks earlier and keeps the focus target, so this assignment is skipped, and
                ' J001448 ends showing "0".
                focusCtl = J001448
            End If
        Else
            J001448.Text = String.Format("{0:###,###,###,##0}", CDec(J001448.Text))
        End If
        J001548.Text = StrConv(J001548.Text, vbNarrow)
        If Not Decimal.TryParse(J001548.Text, Nothing) Then
            J001548.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001548
            End If
        Else
            J001548.Text = String.Format("{0:###,###,###,##0}", CDec(J001548.Text))
        End If
        J001149.Text = StrConv(J001149.Text, vbNarrow)
        If Not Decimal.TryParse(J001149.Text, Nothing) Then
            J001149.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001149
            End If
        Else
            J001149.Text = String.Format("{0:###,###,###,##0}", CDec(J001149.Text))
        End If
        J001249.Text = StrConv(J001249.Text, vbNarrow)
        If Not Decimal.TryParse(J001249.Text, Nothing) Then
            J001249.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001249
            End If
        Else
            J001249.Text = String.Format("{0:###,###,###,##0}", CDec(J001249.Text))
        End If
        J001449.Text = StrConv(J001449.Text, vbNarrow)
        If Not Decimal.TryParse(J001449.Text, Nothing) Then
            J001449.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001449
            End If
        Else
            J001449.Text = String.Format("{0:###,###,###,##0}", CDec(J001449.Text))
        End If
        J001549.Text = StrConv(J001549.Text, vbNarrow)
        ' J001549 is 226th, so 44 boxes follow it. If this box fails, those 44 are still narrowed,
        ' checked and rewritten before JMsgBox runs.
        If Not Decimal.TryParse(J001549.Text, Nothing) Then
            J001549.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001549
            End If
        Else
            J001549.Text = String.Format("{0:###,###,###,##0}", CDec(J001549.Text))
        End If
        J001150.Text = StrConv(J001150.Text, vbNarrow)
        If Not Decimal.TryParse(J001150.Text, Nothing) Then
            J001150.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001150
            End If
        Else
            J001150.Text = String.Format("{0:###,###,###,##0}", CDec(J001150.Text))
        End If
        J001250.Text = StrConv(J001250.Text, vbNarrow)
        If Not Decimal.TryParse(J001250.Text, Nothing) Then
            J001250.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001250
            End If
        Else
            J001250.Text = String.Format("{0:###,###,###,##0}", CDec(J001250.Text))
        End If
        J001450.Text = StrConv(J001450.Text, vbNarrow)
        If Not Decimal.TryParse(J001450.Text, Nothing) Then
            J001450.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001450
            End If
        Else
            J001450.Text = String.Format("{0:###,###,###,##0}", CDec(J001450.Text))
        End If
        J001550.Text = StrConv(J001550.Text, vbNarrow)
        If Not Decimal.TryParse(J001550.Text, Nothing) Then
            J001550.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001550
            End If
        Else
            J001550.Text = String.Format("{0:###,###,###,##0}", CDec(J001550.Text))
        End If
        J001151.Text = StrConv(J001151.Text, vbNarrow)
        If Not Decimal.TryParse(J001151.Text, Nothing) Then
            J001151.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001151
            End If
        Else
            J001151.Text = String.Format("{0:###,###,###,##0}", CDec(J001151.Text))
        End If
        J001251.Text = StrConv(J001251.Text, vbNarrow)
        ' A 29-digit entry inside the Decimal range passes. "12345678901234567890123456789" is
        ' written back with 9 commas as "12,345,678,901,234,567,890,123,456,789".
        If Not Decimal.TryParse(J001251.Text, Nothing) Then
            J001251.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001251
            End If
        Else
            J001251.Text = String.Format("{0:###,###,###,##0}", CDec(J001251.Text))
        End If
        J001451.Text = StrConv(J001451.Text, vbNarrow)
        If Not Decimal.TryParse(J001451.Text, Nothing) Then
            J001451.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001451
            End If
        Else
            J001451.Text = String.Format("{0:###,###,###,##0}", CDec(J001451.Text))
        End If
        J001551.Text = StrConv(J001551.Text, vbNarrow)
        If Not Decimal.TryParse(J001551.Text, Nothing) Then
            J001551.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001551
            End If
        Else
            J001551.Text = String.Format("{0:###,###,###,##0}", CDec(J001551.Text))
        End If
        J001152.Text = StrConv(J001152.Text, vbNarrow)
        If Not Decimal.TryParse(J001152.Text, Nothing) Then
            J001152.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001152
            End If
        Else
            J001152.Text = String.Format("{0:###,###,###,##0}", CDec(J001152.Text))
        End If
        J001252.Text = StrConv(J001252.Text, vbNarrow)
        If Not Decimal.TryParse(J001252.Text, Nothing) Then
            J001252.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001252
            End If
        Else
            J001252.Text = String.Format("{0:###,###,###,##0}", CDec(J001252.Text))
        End If
        J001452.Text = StrConv(J001452.Text, vbNarrow)
        If Not Decimal.TryParse(J001452.Text, Nothing) Then
            J001452.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001452
            End If
        Else
            J001452.Text = String.Format("{0:###,###,###,##0}", CDec(J001452.Text))
        End If
        J001552.Text = StrConv(J001552.Text, vbNarrow)
        If Not Decimal.TryParse(J001552.Text, Nothing) Then
            J001552.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001552
            End If
        Else
            J001552.Text = String.Format("{0:###,###,###,##0}", CDec(J001552.Text))
        End If
        J001153.Text = StrConv(J001153.Text, vbNarrow)
        If Not Decimal.TryParse(J001153.Text, Nothing) Then
            J001153.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001153
            End If
        Else
            J001153.Text = String.Format("{0:###,###,###,##0}", CDec(J001153.Text))
        End If
        J001253.Text = StrConv(J001253.Text, vbNarrow)
        ' A leading apostrophe or quote is not white space, so "'500" fails and the box is reset
        ' to "0".
        If Not Decimal.TryParse(J001253.Text, Nothing) Then
            J001253.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001253
            End If
        Else
            J001253.Text = String.Format("{0:###,###,###,##0}", CDec(J001253.Text))
        End If
        J001453.Text = StrConv(J001453.Text, vbNarrow)
        If Not Decimal.TryParse(J001453.Text, Nothing) Then
            J001453.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001453
            End If
        Else
            J001453.Text = String.Format("{0:###,###,###,##0}", CDec(J001453.Text))
        End If
        J001553.Text = StrConv(J001553.Text, vbNarrow)
        If Not Decimal.TryParse(J001553.Text, Nothing) Then
            J001553.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001553
            End If
        Else
            J001553.Text = String.Format("{0:###,###,###,##0}", CDec(J001553.Text))
        End If
        J001154.Text = StrConv(J001154.Text, vbNarrow)
        If Not Decimal.TryParse(J001154.Text, Nothing) Then
            J001154.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001154
            End If
        Else
            J001154.Text = String.Format("{0:###,###,###,##0}", CDec(J001154.Text))
        End If
        J001254.Text = StrConv(J001254.Text, vbNarrow)
        If Not Decimal.TryParse(J001254.Text, Nothing) Then
            J001254.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001254
            End If
        Else
            J001254.Text = String.Format("{0:###,###,###,##0}", CDec(J001254.Text))
        End If
        J001454.Text = StrConv(J001454.Text, vbNarrow)
        If Not Decimal.TryParse(J001454.Text, Nothing) Then
            J001454.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001454
            End If
        Else
            J001454.Text = String.Format("{0:###,###,###,##0}", CDec(J001454.Text))
        End If
        J001554.Text = StrConv(J001554.Text, vbNarrow)
        If Not Decimal.TryParse(J001554.Text, Nothing) Then
            J001554.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001554
            End If
        Else
            J001554.Text = String.Format("{0:###,###,###,##0}", CDec(J001554.Text))
        End If
        J001155.Text = StrConv(J001155.Text, vbNarrow)
        If Not Decimal.TryParse(J001155.Text, Nothing) Then
            J001155.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001155
            End If
        Else
            J001155.Text = String.Format("{0:###,###,###,##0}", CDec(J001155.Text))
        End If
        J001255.Text = StrConv(J001255.Text, vbNarrow)
        If Not Decimal.TryParse(J001255.Text, Nothing) Then
            J001255.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001255
            End If
        Else
            J001255.Text = String.Format("{0:###,###,###,##0}", CDec(J001255.Text))
        End If
        J001455.Text = StrConv(J001455.Text, vbNarrow)
        If Not Decimal.TryParse(J001455.Text, Nothing) Then
            J001455.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001455
            End If
        Else
            J001455.Text = String.Format("{0:###,###,###,##0}", CDec(J001455.Text))
        End If
        J001555.Text = StrConv(J001555.Text, vbNarrow)
        If Not Decimal.TryParse(J001555.Text, Nothing) Then
            J001555.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001555
            End If
        Else
            J001555.Text = String.Format("{0:###,###,###,##0}", CDec(J001555.Text))
        End If
        J001156.Text = StrConv(J001156.Text, vbNarrow)
        If Not Decimal.TryParse(J001156.Text, Nothing) Then
            J001156.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001156
            End If
        Else
            J001156.Text = String.Format("{0:###,###,###,##0}", CDec(J001156.Text))
        End If
        J001256.Text = StrConv(J001256.Text, vbNarrow)
        If Not Decimal.TryParse(J001256.Text, Nothing) Then
            J001256.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001256
            End If
        Else
            J001256.Text = String.Format("{0:###,###,###,##0}", CDec(J001256.Text))
        End If
        J001456.Text = StrConv(J001456.Text, vbNarrow)
        If Not Decimal.TryParse(J001456.Text, Nothing) Then
            J001456.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001456
            End If
        Else
            J001456.Text = String.Format("{0:###,###,###,##0}", CDec(J001456.Text))
        End If
        J001556.Text = StrConv(J001556.Text, vbNarrow)
        If Not Decimal.TryParse(J001556.Text, Nothing) Then
            J001556.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001556
            End If
        Else
            J001556.Text = String.Format("{0:###,###,###,##0}", CDec(J001556.Text))
        End If
        J001157.Text = StrConv(J001157.Text, vbNarrow)
        If Not Decimal.TryParse(J001157.Text, Nothing) Then
            J001157.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001157
            End If
        Else
            J001157.Text = String.Format("{0:###,###,###,##0}", CDec(J001157.Text))
        End If
        J001257.Text = StrConv(J001257.Text, vbNarrow)
        If Not Decimal.TryParse(J001257.Text, Nothing) Then
            J001257.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001257
            End If
        Else
            J001257.Text = String.Format("{0:###,###,###,##0}", CDec(J001257.Text))
        End If
        J001457.Text = StrConv(J001457.Text, vbNarrow)
        If Not Decimal.TryParse(J001457.Text, Nothing) Then
            J001457.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001457
            End If
        Else
            J001457.Text = String.Format("{0:###,###,###,##0}", CDec(J001457.Text))
        End If
        J001557.Text = StrConv(J001557.Text, vbNarrow)
        If Not Decimal.TryParse(J001557.Text, Nothing) Then
            J001557.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001557
            End If
        Else
            J001557.Text = String.Format("{0:###,###,###,##0}", CDec(J001557.Text))
        End If
        J001158.Text = StrConv(J001158.Text, vbNarrow)
        If Not Decimal.TryParse(J001158.Text, Nothing) Then
            J001158.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001158
            End If
        Else
            J001158.Text = String.Format("{0:###,###,###,##0}", CDec(J001158.Text))
        End If
        J001258.Text = StrConv(J001258.Text, vbNarrow)
        If Not Decimal.TryParse(J001258.Text, Nothing) Then
            J001258.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001258
            End If
        Else
            J001258.Text = String.Format("{0:###,###,###,##0}", CDec(J001258.Text))
        End If
        J001458.Text = StrConv(J001458.Text, vbNarrow)
        If Not Decimal.TryParse(J001458.Text, Nothing) Then
            J001458.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001458
            End If
        Else
            J001458.Text = String.Format("{0:###,###,###,##0}", CDec(J001458.Text))
        End If
        J001558.Text = StrConv(J001558.Text, vbNarrow)
        If Not Decimal.TryParse(J001558.Text, Nothing) Then
            J001558.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001558
            End If
        Else
            J001558.Text = String.Format("{0:###,###,###,##0}", CDec(J001558.Text))
        End If
        J001159.Text = StrConv(J001159.Text, vbNarrow)
        If Not Decimal.TryParse(J001159.Text, Nothing) Then
            J001159.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001159
            End If
        Else
            J001159.Text = String.Format("{0:###,###,###,##0}", CDec(J001159.Text))
        End If
        J001259.Text = StrConv(J001259.Text, vbNarrow)
        If Not Decimal.TryParse(J001259.Text, Nothing) Then
            J001259.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001259
            End If
        Else
            J001259.Text = String.Format("{0:###,###,###,##0}", CDec(J001259.Text))
        End If
        J001459.Text = StrConv(J001459.Text, vbNarrow)
        If Not Decimal.TryParse(J001459.Text, Nothing) Then
            J001459.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001459
            End If
        Else
            J001459.Text = String.Format("{0:###,###,###,##0}", CDec(J001459.Text))
        End If
        J001559.Text = StrConv(J001559.Text, vbNarrow)
        If Not Decimal.TryParse(J001559.Text, Nothing) Then
            J001559.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001559
            End If
        Else
            J001559.Text = String.Format("{0:###,###,###,##0}", CDec(J001559.Text))
        End If
        J001160.Text = StrConv(J001160.Text, vbNarrow)
        If Not Decimal.TryParse(J001160.Text, Nothing) Then
            J001160.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001160
            End If
        Else
            J001160.Text = String.Format("{0:###,###,###,##0}", CDec(J001160.Text))
        End If
        J001260.Text = StrConv(J001260.Text, vbNarrow)
        ' J001260 is 268th. Only J001460 and J001560 come after it, so a failure here takes the
        ' focus only if the 267 boxes before it all passed.
        If Not Decimal.TryParse(J001260.Text, Nothing) Then
            J001260.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001260
            End If
        Else
            J001260.Text = String.Format("{0:###,###,###,##0}", CDec(J001260.Text))
        End If
        J001460.Text = StrConv(J001460.Text, vbNarrow)
        If Not Decimal.TryParse(J001460.Text, Nothing) Then
            J001460.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001460
            End If
        Else
            J001460.Text = String.Format("{0:###,###,###,##0}", CDec(J001460.Text))
        End If
        ' Last field in check order. A failure here takes the focus only if every earlier field
        ' passed.
        J001560.Text = StrConv(J001560.Text, vbNarrow)
        If Not Decimal.TryParse(J001560.Text, Nothing) Then
            J001560.Text = "0"
            If vError = False Then
                vError = True
                focusCtl = J001560
            End If
        Else
            ' Once this line runs, every box has been written for the last time in this call. What
            ' follows reads only vError and focusCtl.
            J001560.Text = String.Format("{0:###,###,###,##0}", CDec(J001560.Text))
        End If
        '----------------------------------------------------------
        '項目チェックのエラーがあった場合
        '----------------------------------------------------------
        If vError = True Then
            '★アラートメッセージの設定
            JMsgBox("データチェック", "入力内容を確認して下さい。")

            'アクティブコントロール移動
            focusCtl.Focus()
            ' By this point every bad field has been reset to "0", and the earliest one is set to
            ' receive the focus when the page is rendered. Leaving here keeps the result False.
            Exit Function
        End If

        ' Reached only when no field failed, so every field now holds its grouped, whole-number
        ' text.
        Gamen_Check = True
    End Function

End Class
