'-------------------------------------------------------------------------------
'　機能：　入力内容取得/チェック込み処理
'　引数：　なし
'　戻値：　OK=true、NG=false
'　備考：　
'-------------------------------------------------------------------------------
Partial Public Class J07034F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Normalizes and validates every amount box on the page in one pass, rewriting each box's Text
    ''' in place. Each box is converted to half-width characters. It is then either reformatted as a
    ''' whole number with thousands separators or, if it is not numeric, replaced by "0". The result
    ''' is True only when every box was numeric. When it is False, a message has already been shown
    ''' and focus has moved to the first bad box in the order checked here.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Set by the first non-numeric box and never cleared afterwards, so a later valid box
        ' cannot turn a failed check back into success.
        Dim Bln_Error_Flg As Boolean = False                'エラーメッセージ用
        ' Holds only the first failing box. It is assigned in the same statement that sets the
        ' flag, so it is never Nothing while the flag is True.
        Dim Ctl_Ng_Focus As TextBox = Nothing               'エラーオブジェクト用
        '各画面チェック
        '***** 来期予算方針 *****
        J001101.Text = StrConv(J001101.Text, VbStrConv.Narrow, 0)
        ' The box was narrowed on the line above so that full-width digits reach Decimal.TryParse and
        ' Decimal.Parse as ordinary half-width digits. An empty box is not numeric and lands in
        ' this branch too, so a blank field counts as an error.
        If Decimal.TryParse(J001101.Text, Nothing) = False Then
            ' The invalid text is overwritten, not kept, so the user sees 0 in the box after the
            ' message. Submitting again without editing will pass, because "0" is numeric.
            J001101.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001101
        Else
            ' The pattern drops any fractional part by rounding and always keeps at least one
            ' digit. For example, 1234567 becomes "1,234,567", 0.4 becomes "0" and -5000 becomes
            ' "-5,000". Values wider than the pattern are not cut off, so 12345678901234 becomes
            ' "12,345,678,901,234".
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        End If

        ' Every block below repeats the same three steps (narrow, test, then zero or reformat);
        ' only the box changes. Any change to the rule has to be made in every block to keep the
        ' boxes consistent.
        J001201.Text = StrConv(J001201.Text, VbStrConv.Narrow, 0)
        ' Decimal.TryParse accepts group separators, so text already formatted as "1,234,567" by an
        ' earlier pass still counts as numeric. It is parsed back to the same number, so running
        ' this check again leaves formatted boxes unchanged.
        If Decimal.TryParse(J001201.Text, Nothing) = False Then
            ' Whatever the user typed, such as "abc" or "１２ａ", is discarded at this point. This
            ' function keeps no copy of the rejected text, so neither the message shown at the end
            ' nor the returned value can say what was wrong with it. CStr(0) gives "0", which the
            ' same test accepts on a later call.
            J001201.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001201
        Else
            ' Both Decimal.Parse and the format string use the current culture, so the group
            ' separator that is accepted on input matches the one written back.
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        End If

        ' StrConv with Narrow converts punctuation and signs as well as digits. For example,
        ' "１２，３４５" becomes "12,345" and "－５００" becomes "-500", and both pass the test below. The
        ' narrowed value written here is only an intermediate result, because both branches that
        ' follow assign Text again.
        J001401.Text = StrConv(J001401.Text, VbStrConv.Narrow, 0)
        ' Passing Nothing for the ByRef result makes Visual Basic supply a temporary, so the
        ' Decimal that TryParse produces is dropped at once. The call only chooses the branch. The
        ' Else branch converts the text again with CDec, and that conversion is reached only with
        ' text this test has already accepted.
        If Decimal.TryParse(J001401.Text, Nothing) = False Then
            ' A failure does not end the pass. If this box holds "abc", it becomes "0" and may
            ' raise the flag. Every box after it is still narrowed, tested and rewritten, so one
            ' call normalizes the whole page however many boxes are bad.
            J001401.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001401
        Else
            ' The custom pattern rounds a midpoint away from zero, so "0.5" becomes "1", "2.5"
            ' becomes "3" and "-2.5" becomes "-3". The fraction is lost from Text itself, not just
            ' hidden: a second call parses "3", not 2.5.
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        End If

        J001501.Text = StrConv(J001501.Text, VbStrConv.Narrow, 0)
        ' With no style argument, the test accepts a leading or trailing sign, one decimal point
        ' and group separators around the digits. It does not accept a currency symbol,
        ' parentheses or an exponent. So "+300" passes as 300 and "300-" passes as -300, while
        ' "(300)", "$300" and "3e2" all fail and the box is reset to "0".
        If Decimal.TryParse(J001501.Text, Nothing) = False Then
            ' Text made only of spaces, single- or double-byte, holds no digits and still fails
            ' after narrowing. It lands here and is reset to "0" in the same way as an empty box.
            J001501.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001501
        Else
            ' No range check follows, so negative amounts are valid. "300-" was read as -300 and
            ' is written here as "-300", and "-1234567" becomes "-1,234,567". The minus sign ends
            ' up in front whichever side the user typed it on.
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        End If

        ' Mixed input is narrowed character by character. "－５，０００．４" becomes "-5,000.4", which the
        ' test accepts as -5000.4 and the Else branch writes back as "-5,000".
        J001601.Text = StrConv(J001601.Text, VbStrConv.Narrow, 0)
        ' Values outside the Decimal range fail the test instead of throwing. A 30-digit entry, 1
        ' followed by 29 zeros, is larger than Decimal.MaxValue
        ' (79,228,162,514,264,337,593,543,950,335). It is treated as invalid and replaced by "0"
        ' like any other bad text.
        If Decimal.TryParse(J001601.Text, Nothing) = False Then
            ' Bad text here makes this box the focus target only if no box checked earlier failed.
            ' Suppose both J001101 and this box hold "x". The message still appears once and focus
            ' lands on J001101, while this box is reset to "0" all the same.
            J001601.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001601
        Else
            ' The round trip drops leading zeros. "00123" is parsed as 123 and written as "123".
            ' "０１０００" is narrowed, parsed as 1000 and written as "1,000".
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        End If

        '***** No1 *****
        J001102.Text = StrConv(J001102.Text, VbStrConv.Narrow, 0)
        ' Rows 02 to 10 are checked one row at a time across the 1, 2, 4, 5 and 6 boxes. The first
        ' failing box, and so the focus target, follows this order, so moving a block changes
        ' which box receives focus.
        If Decimal.TryParse(J001102.Text, Nothing) = False Then
            ' The single-line If below carries both assignments after its colon, so neither runs
            ' once the flag is True. A box that fails after an earlier failure is reset to "0"
            ' here but never replaces the recorded focus target.
            J001102.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001102
        Else
            ' Assigning Text on the server changes what the browser shows when this request's page
            ' is rendered. A user who typed "1234" here sees "1,234" in the returned page, whether
            ' the call as a whole returns True or False.
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        End If

        ' StrConv leaves single-byte characters as they are, so half-width input such as "1,234"
        ' passes through this step unchanged. Only the double-byte characters in a mixed entry are
        ' converted: "1２3" becomes "123".
        J001202.Text = StrConv(J001202.Text, VbStrConv.Narrow, 0)
        ' The separators used here come from the current culture. Under a culture that uses ","
        ' for grouping and "." for decimals, "12.345" is twelve point three four five, not twelve
        ' thousand. The box is therefore written back as "12".
        If Decimal.TryParse(J001202.Text, Nothing) = False Then
            ' When J001102 or any earlier box has already failed, a failure here only resets this
            ' box. The flag stays True, the focus target stays where it was, and only this box's
            ' Text changes to "0".
            J001202.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001202
        Else
            ' The pattern has no decimal point, so no fraction survives. "1234.999" becomes
            ' "1,235", and "999.5" becomes "1,000", gaining a digit and a separator from the
            ' rounding.
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        End If

        ' Narrowing converts letters too, so "１２ａ" becomes "12a". The letter still fails the test,
        ' and the box is reset to "0" rather than keeping the digits in front of it.
        J001402.Text = StrConv(J001402.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001402.Text, Nothing) = False Then
            J001402.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001402
        Else
            ' A plus sign is accepted but not kept. "+1500" passes the test as 1500 and is written
            ' as "1,500", so after this step Text carries a sign only for negative values.
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        End If

        J001502.Text = StrConv(J001502.Text, VbStrConv.Narrow, 0)
        ' One decimal point is allowed but a second is not. "1.2.3" fails and is reset to "0",
        ' while "1.23" passes and is written as "1".
        If Decimal.TryParse(J001502.Text, Nothing) = False Then
            J001502.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001502
        Else
            ' Nothing changes Text between the test above and this conversion, so CDec reads
            ' exactly the narrowed text the test accepted. For example, "1234.5" passes the test
            ' and comes out of this step as "1,235".
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        End If

        J001602.Text = StrConv(J001602.Text, VbStrConv.Narrow, 0)
        ' If this box is the first to fail, it becomes the focus target even though the nine boxes
        ' checked before it were valid. "--5" is one such case, because two signs are not allowed.
        ' No box checked later can take its place.
        If Decimal.TryParse(J001602.Text, Nothing) = False Then
            J001602.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001602
        Else
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        End If

        J001103.Text = StrConv(J001103.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001103.Text, Nothing) = False Then
            ' A partly numeric entry is not salvaged. "12万" cannot be parsed as a whole, so the
            ' box becomes "0", not "12", and the flag is raised if this is the first failure.
            J001103.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001103
        Else
            ' For a whole number the pattern only adds separators: "1000000" becomes "1,000,000".
            ' Numbers with at most three digits, such as "999" or "-999", get no comma at all.
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        End If

        J001203.Text = StrConv(J001203.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001203.Text, Nothing) = False Then
            J001203.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001203
        Else
            ' Only text is stored back, and the box keeps no numeric copy of the value. Code that
            ' reads Text after this function sees the grouped form, for example "12,000" rather
            ' than "12000". It has to parse with the group separator to get the number back.
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        End If

        J001403.Text = StrConv(J001403.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001403.Text, Nothing) = False Then
            J001403.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001403
        Else
            ' Negative fractions also round away from zero. "-1234.5" becomes "-1,235" and "-0.6"
            ' becomes "-1".
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        End If

        J001503.Text = StrConv(J001503.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001503.Text, Nothing) = False Then
            J001503.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001503
        Else
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        End If

        J001603.Text = StrConv(J001603.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001603.Text, Nothing) = False Then
            J001603.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001603
        Else
            ' A zero typed as "0" or "０" is formatted as "0" by the final 0 placeholder and counts
            ' as valid. Once the page is shown, the box alone does not reveal whether the user
            ' entered zero or the box was reset after failing.
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        End If

        J001104.Text = StrConv(J001104.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001104.Text, Nothing) = False Then
            ' The position of group separators is not checked. "12,34" passes as 1234 and is
            ' rewritten as "1,234", so a misplaced comma changes the grouping the user sees but
            ' not the digits.
            J001104.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001104
        Else
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        End If

        J001204.Text = StrConv(J001204.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001204.Text, Nothing) = False Then
            J001204.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001204
        Else
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        End If

        J001404.Text = StrConv(J001404.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001404.Text, Nothing) = False Then
            J001404.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001404
        Else
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        End If

        J001504.Text = StrConv(J001504.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001504.Text, Nothing) = False Then
            J001504.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001504
        Else
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        End If

        J001604.Text = StrConv(J001604.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001604.Text, Nothing) = False Then
            J001604.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001604
        Else
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        End If

        J001105.Text = StrConv(J001105.Text, VbStrConv.Narrow, 0)
        ' Single-byte white space around the number is tolerated, so " 42 " passes and is written
        ' back trimmed as "42". White space inside the number, as in "4 2", fails and the box
        ' becomes "0".
        If Decimal.TryParse(J001105.Text, Nothing) = False Then
            J001105.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001105
        Else
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        End If

        J001205.Text = StrConv(J001205.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001205.Text, Nothing) = False Then
            J001205.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001205
        Else
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        End If

        J001405.Text = StrConv(J001405.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001405.Text, Nothing) = False Then
            J001405.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001405
        Else
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        End If

        J001505.Text = StrConv(J001505.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001505.Text, Nothing) = False Then
            J001505.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001505
        Else
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        End If

        J001605.Text = StrConv(J001605.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001605.Text, Nothing) = False Then
            J001605.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001605
        Else
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        End If

        ' Narrowing cannot help with characters that have no single-byte form. An entry such as
        ' "五百" stays as it is, fails the test and is reset to "0".
        J001106.Text = StrConv(J001106.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001106.Text, Nothing) = False Then
            J001106.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001106
        Else
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        End If

        J001206.Text = StrConv(J001206.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001206.Text, Nothing) = False Then
            J001206.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001206
        Else
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        End If

        J001406.Text = StrConv(J001406.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001406.Text, Nothing) = False Then
            J001406.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001406
        Else
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        End If

        J001506.Text = StrConv(J001506.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001506.Text, Nothing) = False Then
            J001506.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001506
        Else
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        End If

        J001606.Text = StrConv(J001606.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001606.Text, Nothing) = False Then
            J001606.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001606
        Else
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        End If

        J001107.Text = StrConv(J001107.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001107.Text, Nothing) = False Then
            ' Suppose J001107 holds "a" and J001610 holds "b". Only J001107 is recorded as the
            ' focus target. J001610 is reset to "0" later in the same pass, but focus stays here.
            J001107.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001107
        Else
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        End If

        J001207.Text = StrConv(J001207.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001207.Text, Nothing) = False Then
            J001207.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001207
        Else
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        End If

        J001407.Text = StrConv(J001407.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001407.Text, Nothing) = False Then
            J001407.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001407
        Else
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        End If

        J001507.Text = StrConv(J001507.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001507.Text, Nothing) = False Then
            J001507.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001507
        Else
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        End If

        J001607.Text = StrConv(J001607.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001607.Text, Nothing) = False Then
            J001607.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001607
        Else
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        End If

        J001108.Text = StrConv(J001108.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001108.Text, Nothing) = False Then
            J001108.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001108
        Else
            ' Large values keep every digit. "12345678901234567890" fits in a Decimal and is
            ' written as "12,345,678,901,234,567,890".
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        End If

        J001208.Text = StrConv(J001208.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001208.Text, Nothing) = False Then
            J001208.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001208
        Else
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        End If

        J001408.Text = StrConv(J001408.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001408.Text, Nothing) = False Then
            J001408.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001408
        Else
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        End If

        J001508.Text = StrConv(J001508.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001508.Text, Nothing) = False Then
            J001508.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001508
        Else
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        End If

        J001608.Text = StrConv(J001608.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001608.Text, Nothing) = False Then
            J001608.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001608
        Else
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        End If

        J001109.Text = StrConv(J001109.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001109.Text, Nothing) = False Then
            ' CDec is reached only after the test passes, so other text forms that CDec might
            ' accept never come into play. "&H10", for instance, fails the test and becomes "0".
            J001109.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001109
        Else
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        End If

        J001209.Text = StrConv(J001209.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001209.Text, Nothing) = False Then
            J001209.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001209
        Else
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        End If

        J001409.Text = StrConv(J001409.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001409.Text, Nothing) = False Then
            J001409.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001409
        Else
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        End If

        J001509.Text = StrConv(J001509.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001509.Text, Nothing) = False Then
            J001509.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001509
        Else
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        End If

        J001609.Text = StrConv(J001609.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001609.Text, Nothing) = False Then
            J001609.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001609
        Else
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        End If

        J001110.Text = StrConv(J001110.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001110.Text, Nothing) = False Then
            ' A sign on both sides, as in "-5-", is rejected. Such text is reset here to "0".
            J001110.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001110
        Else
            ' A bare decimal point at either end is accepted. ".5" passes as 0.5 and becomes "1",
            ' while "5." passes as 5 and becomes "5".
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        End If

        J001210.Text = StrConv(J001210.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001210.Text, Nothing) = False Then
            J001210.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001210
        Else
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        End If

        J001410.Text = StrConv(J001410.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001410.Text, Nothing) = False Then
            J001410.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001410
        Else
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        End If

        J001510.Text = StrConv(J001510.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001510.Text, Nothing) = False Then
            J001510.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001510
        Else
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        End If

        J001610.Text = StrConv(J001610.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001610.Text, Nothing) = False Then
            J001610.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001610
        Else
            ' J001610 is the last box of the section for rows 02 to 10. Counting row 01, 50 boxes
            ' have now been rewritten, and the flag and focus target carry unchanged into the next
            ' section.
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        End If

        '***** No2 *****
        J001111.Text = StrConv(J001111.Text, VbStrConv.Narrow, 0)
        ' Rows 11 to 17 follow the same per-row order across the 1, 2, 4, 5 and 6 boxes.
        If Decimal.TryParse(J001111.Text, Nothing) = False Then
            ' A failure in row 11 becomes the focus target only if all 50 boxes before it passed.
            ' Otherwise focus stays in an earlier row, even though this box is also reset.
            J001111.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001111
        Else
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        End If

        J001211.Text = StrConv(J001211.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001211.Text, Nothing) = False Then
            J001211.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001211
        Else
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        End If

        J001411.Text = StrConv(J001411.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001411.Text, Nothing) = False Then
            J001411.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001411
        Else
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        End If

        J001511.Text = StrConv(J001511.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001511.Text, Nothing) = False Then
            J001511.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001511
        Else
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        End If

        J001611.Text = StrConv(J001611.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001611.Text, Nothing) = False Then
            J001611.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001611
        Else
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        End If

        J001112.Text = StrConv(J001112.Text, VbStrConv.Narrow, 0)
        ' Digits typed with a letter in place of a number, such as "1O0" with the letter O, fail
        ' the test and the box becomes "0".
        If Decimal.TryParse(J001112.Text, Nothing) = False Then
            J001112.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001112
        Else
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        End If

        J001212.Text = StrConv(J001212.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001212.Text, Nothing) = False Then
            J001212.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001212
        Else
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        End If

        J001412.Text = StrConv(J001412.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001412.Text, Nothing) = False Then
            J001412.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001412
        Else
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        End If

        J001512.Text = StrConv(J001512.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001512.Text, Nothing) = False Then
            J001512.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001512
        Else
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        End If

        J001612.Text = StrConv(J001612.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001612.Text, Nothing) = False Then
            J001612.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001612
        Else
            ' The output depends only on the value, so "1000", "1,000", "１０００" and "1000.0" all
            ' end as the same text "1,000".
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        End If

        J001113.Text = StrConv(J001113.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001113.Text, Nothing) = False Then
            J001113.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001113
        Else
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        End If

        J001213.Text = StrConv(J001213.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001213.Text, Nothing) = False Then
            J001213.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001213
        Else
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        End If

        J001413.Text = StrConv(J001413.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001413.Text, Nothing) = False Then
            J001413.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001413
        Else
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        End If

        J001513.Text = StrConv(J001513.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001513.Text, Nothing) = False Then
            J001513.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001513
        Else
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        End If

        J001613.Text = StrConv(J001613.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001613.Text, Nothing) = False Then
            J001613.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001613
        Else
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        End If

        J001114.Text = StrConv(J001114.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001114.Text, Nothing) = False Then
            J001114.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001114
        Else
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        End If

        J001214.Text = StrConv(J001214.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001214.Text, Nothing) = False Then
            J001214.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001214
        Else
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        End If

        J001414.Text = StrConv(J001414.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001414.Text, Nothing) = False Then
            J001414.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001414
        Else
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        End If

        J001514.Text = StrConv(J001514.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001514.Text, Nothing) = False Then
            J001514.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001514
        Else
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        End If

        J001614.Text = StrConv(J001614.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001614.Text, Nothing) = False Then
            J001614.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001614
        Else
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        End If

        J001115.Text = StrConv(J001115.Text, VbStrConv.Narrow, 0)
        ' Only the format is tested; no minimum or maximum applies. "-999999999" passes and is
        ' written as "-999,999,999".
        If Decimal.TryParse(J001115.Text, Nothing) = False Then
            J001115.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001115
        Else
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        End If

        J001215.Text = StrConv(J001215.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001215.Text, Nothing) = False Then
            J001215.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001215
        Else
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        End If

        J001415.Text = StrConv(J001415.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001415.Text, Nothing) = False Then
            J001415.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001415
        Else
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        End If

        J001515.Text = StrConv(J001515.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001515.Text, Nothing) = False Then
            J001515.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001515
        Else
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        End If

        J001615.Text = StrConv(J001615.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001615.Text, Nothing) = False Then
            J001615.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001615
        Else
            ' In rows 11 to 17, as elsewhere, a failed box gets "0" and a valid box gets the
            ' grouped form. No box in the section is left holding the user's raw text after this
            ' pass.
            J001615.Text = String.Format("{0:###,###,###,##0}", CDec(J001615.Text))
        End If

        J001116.Text = StrConv(J001116.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001116.Text, Nothing) = False Then
            J001116.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001116
        Else
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        End If

        J001216.Text = StrConv(J001216.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001216.Text, Nothing) = False Then
            J001216.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001216
        Else
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        End If

        J001416.Text = StrConv(J001416.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001416.Text, Nothing) = False Then
            J001416.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001416
        Else
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        End If

        J001516.Text = StrConv(J001516.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001516.Text, Nothing) = False Then
            J001516.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001516
        Else
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        End If

        J001616.Text = StrConv(J001616.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001616.Text, Nothing) = False Then
            J001616.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001616
        Else
            J001616.Text = String.Format("{0:###,###,###,##0}", CDec(J001616.Text))
        End If

        J001117.Text = StrConv(J001117.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001117.Text, Nothing) = False Then
            ' After this row, 85 boxes have been processed: 50 earlier and 35 in rows 11 to 17. A
            ' box checked from J001118 on becomes the focus target only if all of them passed.
            J001117.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001117
        Else
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        End If

        J001217.Text = StrConv(J001217.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001217.Text, Nothing) = False Then
            J001217.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001217
        Else
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        End If

        J001417.Text = StrConv(J001417.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001417.Text, Nothing) = False Then
            J001417.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001417
        Else
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        End If

        J001517.Text = StrConv(J001517.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001517.Text, Nothing) = False Then
            J001517.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001517
        Else
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        End If

        J001617.Text = StrConv(J001617.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001617.Text, Nothing) = False Then
            J001617.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001617
        Else
            ' Each box is normalized only from its own Text. No value here is derived from another
            ' box, so changing one block does not affect the text written to any other box.
            J001617.Text = String.Format("{0:###,###,###,##0}", CDec(J001617.Text))
        End If

        '***** No3 *****
        J001118.Text = StrConv(J001118.Text, VbStrConv.Narrow, 0)
        ' Rows 18 to 36 are checked here. Row 18 includes the 6 box, but from row 19 on only the
        ' 1, 2, 4 and 5 boxes of each row are checked.
        If Decimal.TryParse(J001118.Text, Nothing) = False Then
            ' If every earlier box was valid and J001118 fails, focus goes to the start of the
            ' last section, even when many boxes in rows 19 to 36 also fail.
            J001118.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001118
        Else
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        End If

        J001218.Text = StrConv(J001218.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001218.Text, Nothing) = False Then
            J001218.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001218
        Else
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        End If

        J001418.Text = StrConv(J001418.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001418.Text, Nothing) = False Then
            J001418.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001418
        Else
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        End If

        J001518.Text = StrConv(J001518.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001518.Text, Nothing) = False Then
            J001518.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001518
        Else
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        End If

        J001618.Text = StrConv(J001618.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001618.Text, Nothing) = False Then
            J001618.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001618
        Else
            ' J001618 is the 90th box processed and the last box with 6 in that position. The
            ' remaining 72 checks are four per row for rows 19 to 36.
            J001618.Text = String.Format("{0:###,###,###,##0}", CDec(J001618.Text))
        End If

        J001119.Text = StrConv(J001119.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001119.Text, Nothing) = False Then
            J001119.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001119
        Else
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        End If

        J001219.Text = StrConv(J001219.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001219.Text, Nothing) = False Then
            J001219.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001219
        Else
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        End If

        J001419.Text = StrConv(J001419.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001419.Text, Nothing) = False Then
            J001419.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001419
        Else
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        End If

        J001519.Text = StrConv(J001519.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001519.Text, Nothing) = False Then
            J001519.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001519
        Else
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        End If

        J001120.Text = StrConv(J001120.Text, VbStrConv.Narrow, 0)
        ' A group separator after the decimal point is not accepted. "1.234,5" fails and the box
        ' is reset, while "1,234.5" passes.
        If Decimal.TryParse(J001120.Text, Nothing) = False Then
            J001120.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001120
        Else
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        End If

        J001220.Text = StrConv(J001220.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001220.Text, Nothing) = False Then
            J001220.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001220
        Else
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        End If

        J001420.Text = StrConv(J001420.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001420.Text, Nothing) = False Then
            J001420.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001420
        Else
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        End If

        J001520.Text = StrConv(J001520.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001520.Text, Nothing) = False Then
            J001520.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001520
        Else
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        End If

        J001121.Text = StrConv(J001121.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001121.Text, Nothing) = False Then
            J001121.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001121
        Else
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        End If

        J001221.Text = StrConv(J001221.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001221.Text, Nothing) = False Then
            J001221.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001221
        Else
            ' Text that is already in final form is rewritten anyway. "7,500" is parsed and
            ' written again as "7,500", so Text is assigned for every successful box on every
            ' call.
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        End If

        J001421.Text = StrConv(J001421.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001421.Text, Nothing) = False Then
            J001421.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001421
        Else
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        End If

        J001521.Text = StrConv(J001521.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001521.Text, Nothing) = False Then
            J001521.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001521
        Else
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        End If

        J001122.Text = StrConv(J001122.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001122.Text, Nothing) = False Then
            J001122.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001122
        Else
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        End If

        J001222.Text = StrConv(J001222.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001222.Text, Nothing) = False Then
            J001222.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001222
        Else
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        End If

        J001422.Text = StrConv(J001422.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001422.Text, Nothing) = False Then
            J001422.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001422
        Else
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        End If

        J001522.Text = StrConv(J001522.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001522.Text, Nothing) = False Then
            ' If no earlier box failed, this box is reset to "0" and becomes the focus target.
            ' Later boxes, from J001123 on, can still be reset but cannot move the focus.
            J001522.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001522
        Else
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        End If

        J001123.Text = StrConv(J001123.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001123.Text, Nothing) = False Then
            J001123.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001123
        Else
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        End If

        J001223.Text = StrConv(J001223.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001223.Text, Nothing) = False Then
            J001223.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001223
        Else
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        End If

        J001423.Text = StrConv(J001423.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001423.Text, Nothing) = False Then
            J001423.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001423
        Else
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        End If

        J001523.Text = StrConv(J001523.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001523.Text, Nothing) = False Then
            J001523.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001523
        Else
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        End If

        J001124.Text = StrConv(J001124.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001124.Text, Nothing) = False Then
            J001124.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001124
        Else
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        End If

        J001224.Text = StrConv(J001224.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001224.Text, Nothing) = False Then
            J001224.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001224
        Else
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        End If

        J001424.Text = StrConv(J001424.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001424.Text, Nothing) = False Then
            J001424.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001424
        Else
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        End If

        J001524.Text = StrConv(J001524.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001524.Text, Nothing) = False Then
            J001524.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001524
        Else
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        End If

        J001125.Text = StrConv(J001125.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001125.Text, Nothing) = False Then
            J001125.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001125
        Else
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        End If

        J001225.Text = StrConv(J001225.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001225.Text, Nothing) = False Then
            J001225.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001225
        Else
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        End If

        J001425.Text = StrConv(J001425.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001425.Text, Nothing) = False Then
            J001425.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001425
        Else
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        End If

        J001525.Text = StrConv(J001525.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001525.Text, Nothing) = False Then
            J001525.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001525
        Else
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        End If

        J001126.Text = StrConv(J001126.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001126.Text, Nothing) = False Then
            J001126.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001126
        Else
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        End If

        J001226.Text = StrConv(J001226.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001226.Text, Nothing) = False Then
            J001226.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001226
        Else
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        End If

        J001426.Text = StrConv(J001426.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001426.Text, Nothing) = False Then
            J001426.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001426
        Else
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        End If

        J001526.Text = StrConv(J001526.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001526.Text, Nothing) = False Then
            J001526.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001526
        Else
            ' Only a midpoint or more rounds up. "1499.4999" becomes "1,499", while "1499.5"
            ' becomes "1,500".
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        End If

        J001127.Text = StrConv(J001127.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001127.Text, Nothing) = False Then
            J001127.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001127
        Else
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        End If

        J001227.Text = StrConv(J001227.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001227.Text, Nothing) = False Then
            J001227.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001227
        Else
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        End If

        J001427.Text = StrConv(J001427.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001427.Text, Nothing) = False Then
            J001427.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001427
        Else
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        End If

        J001527.Text = StrConv(J001527.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001527.Text, Nothing) = False Then
            J001527.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001527
        Else
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        End If

        J001128.Text = StrConv(J001128.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001128.Text, Nothing) = False Then
            J001128.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001128
        Else
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        End If

        J001228.Text = StrConv(J001228.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001228.Text, Nothing) = False Then
            ' In a row where two boxes fail, say J001128 and this box, only the first is recorded,
            ' and then only if nothing earlier failed. Both are reset to "0".
            J001228.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001228
        Else
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        End If

        J001428.Text = StrConv(J001428.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001428.Text, Nothing) = False Then
            J001428.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001428
        Else
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        End If

        J001528.Text = StrConv(J001528.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001528.Text, Nothing) = False Then
            J001528.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001528
        Else
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        End If

        J001129.Text = StrConv(J001129.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001129.Text, Nothing) = False Then
            J001129.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001129
        Else
            J001129.Text = String.Format("{0:###,###,###,##0}", CDec(J001129.Text))
        End If

        J001229.Text = StrConv(J001229.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001229.Text, Nothing) = False Then
            J001229.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001229
        Else
            J001229.Text = String.Format("{0:###,###,###,##0}", CDec(J001229.Text))
        End If

        J001429.Text = StrConv(J001429.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001429.Text, Nothing) = False Then
            J001429.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001429
        Else
            J001429.Text = String.Format("{0:###,###,###,##0}", CDec(J001429.Text))
        End If

        J001529.Text = StrConv(J001529.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001529.Text, Nothing) = False Then
            J001529.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001529
        Else
            J001529.Text = String.Format("{0:###,###,###,##0}", CDec(J001529.Text))
        End If

        J001130.Text = StrConv(J001130.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001130.Text, Nothing) = False Then
            J001130.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001130
        Else
            J001130.Text = String.Format("{0:###,###,###,##0}", CDec(J001130.Text))
        End If

        J001230.Text = StrConv(J001230.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001230.Text, Nothing) = False Then
            J001230.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001230
        Else
            J001230.Text = String.Format("{0:###,###,###,##0}", CDec(J001230.Text))
        End If

        J001430.Text = StrConv(J001430.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001430.Text, Nothing) = False Then
            J001430.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001430
        Else
            J001430.Text = String.Format("{0:###,###,###,##0}", CDec(J001430.Text))
        End If

        J001530.Text = StrConv(J001530.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001530.Text, Nothing) = False Then
            J001530.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001530
        Else
            J001530.Text = String.Format("{0:###,###,###,##0}", CDec(J001530.Text))
        End If

        J001131.Text = StrConv(J001131.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001131.Text, Nothing) = False Then
            ' The flag can be raised this late in the pass. If all earlier boxes were valid and
            ' J001131 holds "?", focus goes to J001131 in the returned page.
            J001131.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001131
        Else
            J001131.Text = String.Format("{0:###,###,###,##0}", CDec(J001131.Text))
        End If

        J001231.Text = StrConv(J001231.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001231.Text, Nothing) = False Then
            J001231.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001231
        Else
            J001231.Text = String.Format("{0:###,###,###,##0}", CDec(J001231.Text))
        End If

        J001431.Text = StrConv(J001431.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001431.Text, Nothing) = False Then
            J001431.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001431
        Else
            J001431.Text = String.Format("{0:###,###,###,##0}", CDec(J001431.Text))
        End If

        J001531.Text = StrConv(J001531.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001531.Text, Nothing) = False Then
            J001531.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001531
        Else
            J001531.Text = String.Format("{0:###,###,###,##0}", CDec(J001531.Text))
        End If

        J001132.Text = StrConv(J001132.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001132.Text, Nothing) = False Then
            J001132.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001132
        Else
            J001132.Text = String.Format("{0:###,###,###,##0}", CDec(J001132.Text))
        End If

        J001232.Text = StrConv(J001232.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001232.Text, Nothing) = False Then
            J001232.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001232
        Else
            ' The midpoint rule also applies below zero: "-0.5" becomes "-1", not "0".
            J001232.Text = String.Format("{0:###,###,###,##0}", CDec(J001232.Text))
        End If

        J001432.Text = StrConv(J001432.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001432.Text, Nothing) = False Then
            J001432.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001432
        Else
            J001432.Text = String.Format("{0:###,###,###,##0}", CDec(J001432.Text))
        End If

        J001532.Text = StrConv(J001532.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001532.Text, Nothing) = False Then
            J001532.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001532
        Else
            J001532.Text = String.Format("{0:###,###,###,##0}", CDec(J001532.Text))
        End If

        J001133.Text = StrConv(J001133.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001133.Text, Nothing) = False Then
            J001133.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001133
        Else
            J001133.Text = String.Format("{0:###,###,###,##0}", CDec(J001133.Text))
        End If

        J001233.Text = StrConv(J001233.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001233.Text, Nothing) = False Then
            J001233.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001233
        Else
            J001233.Text = String.Format("{0:###,###,###,##0}", CDec(J001233.Text))
        End If

        J001433.Text = StrConv(J001433.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001433.Text, Nothing) = False Then
            J001433.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001433
        Else
            J001433.Text = String.Format("{0:###,###,###,##0}", CDec(J001433.Text))
        End If

        J001533.Text = StrConv(J001533.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001533.Text, Nothing) = False Then
            ' 149 boxes are checked before J001533. A failure here becomes the focus target only
            ' when all of those passed.
            J001533.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001533
        Else
            J001533.Text = String.Format("{0:###,###,###,##0}", CDec(J001533.Text))
        End If

        J001134.Text = StrConv(J001134.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001134.Text, Nothing) = False Then
            J001134.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001134
        Else
            J001134.Text = String.Format("{0:###,###,###,##0}", CDec(J001134.Text))
        End If

        J001234.Text = StrConv(J001234.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001234.Text, Nothing) = False Then
            J001234.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001234
        Else
            J001234.Text = String.Format("{0:###,###,###,##0}", CDec(J001234.Text))
        End If

        J001434.Text = StrConv(J001434.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001434.Text, Nothing) = False Then
            J001434.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001434
        Else
            J001434.Text = String.Format("{0:###,###,###,##0}", CDec(J001434.Text))
        End If

        J001534.Text = StrConv(J001534.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001534.Text, Nothing) = False Then
            J001534.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001534
        Else
            J001534.Text = String.Format("{0:###,###,###,##0}", CDec(J001534.Text))
        End If

        J001135.Text = StrConv(J001135.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001135.Text, Nothing) = False Then
            J001135.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001135
        Else
            ' A value with full-width digits and a trailing space, "２５０００ ", narrows to "25000 ".
            ' It passes and becomes "25,000".
            J001135.Text = String.Format("{0:###,###,###,##0}", CDec(J001135.Text))
        End If

        J001235.Text = StrConv(J001235.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001235.Text, Nothing) = False Then
            J001235.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001235
        Else
            J001235.Text = String.Format("{0:###,###,###,##0}", CDec(J001235.Text))
        End If

        J001435.Text = StrConv(J001435.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001435.Text, Nothing) = False Then
            J001435.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001435
        Else
            J001435.Text = String.Format("{0:###,###,###,##0}", CDec(J001435.Text))
        End If

        J001535.Text = StrConv(J001535.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001535.Text, Nothing) = False Then
            J001535.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001535
        Else
            J001535.Text = String.Format("{0:###,###,###,##0}", CDec(J001535.Text))
        End If

        J001136.Text = StrConv(J001136.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001136.Text, Nothing) = False Then
            J001136.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001136
        Else
            J001136.Text = String.Format("{0:###,###,###,##0}", CDec(J001136.Text))
        End If

        J001236.Text = StrConv(J001236.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001236.Text, Nothing) = False Then
            ' J001236 is one of the last three boxes checked. If it is the only failure, focus
            ' goes here and the two boxes after it are still rewritten before the flag is read.
            J001236.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001236
        Else
            J001236.Text = String.Format("{0:###,###,###,##0}", CDec(J001236.Text))
        End If

        J001436.Text = StrConv(J001436.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001436.Text, Nothing) = False Then
            J001436.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001436
        Else
            J001436.Text = String.Format("{0:###,###,###,##0}", CDec(J001436.Text))
        End If

        J001536.Text = StrConv(J001536.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001536.Text, Nothing) = False Then
            J001536.Text = CStr(0)
            '未入力の場合、可否のメッセージを表示します。
            If Bln_Error_Flg = False Then Bln_Error_Flg = True : Ctl_Ng_Focus = J001536
        Else
            ' J001536 is the last of the 162 boxes. Its Text is final before the flag is read, so
            ' a failure here alone still produces the message, returns False and puts focus on
            ' this box.
            J001536.Text = String.Format("{0:###,###,###,##0}", CDec(J001536.Text))
        End If

        ' Every box has already been rewritten by this point. The message therefore appears once
        ' no matter how many boxes failed, and valid boxes keep their new formatting even when
        ' False is returned.
        If Bln_Error_Flg Then
            ' One generic message covers every failing box. The box that receives focus is the
            ' only pointer to where the problem is.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Ctl_Ng_Focus is assigned together with the flag, so it has a target here. Focus goes
            ' to the first failing box in check order, not to the last one.
            Ctl_Ng_Focus.Focus()
            ' False means NG, as in the header, and the boxes now hold 0 in place of the rejected
            ' text.
            Return False
        Else
            ' True only when no box was replaced by 0 in this pass. A box the user filled with 0
            ' still counts as valid.
            Return True
        End If


    End Function

End Class
