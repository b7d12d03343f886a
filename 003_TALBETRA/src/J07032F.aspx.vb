' Checks a page of amount boxes in one pass and rewrites each box as it goes. For each TextBox,
' Gamen_Check converts full-width characters to half-width, tests the text as a decimal, and
' stores back either a comma-grouped whole number or 0. Boxes are visited group by group, by
' suffix from 01 to 36. A shared flag and a reference to the first failing box carry the outcome
' to the end of the method. If any box failed, it calls JMsgBox and sets focus only after the last
' box has been handled. It then returns whether every box held a number, and callers see the
' corrected text in the boxes afterwards.
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Partial Public Class J07032F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面チェック
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' This is assigned only in the final branch: False when any field failed, True otherwise.
        ' There is a single return at the end.
        Dim RtnValue As Boolean
        ' This stays False until the first non-numeric field. After it becomes True, later bad
        ' fields are still set to 0 but no longer change ErrFocus. This flag alone decides the
        ' result.
        Dim RtnErr As Boolean = False
        ' Holds the first failing box in check order. It is assigned in the same step that sets
        ' RtnErr to True, so it is never Nothing once RtnErr is True. It stays Nothing when every
        ' field passes.
        Dim ErrFocus As TextBox = Nothing

        ' Every field goes through the same steps: narrow, test, then rewrite. The text is
        ' narrowed before the numeric test so that full-width digits, such as "１２３", are tested
        ' and stored as "123". The narrowed text is written back to the box even when the test
        ' then fails. Fields are visited by suffix, 01 through 36. For suffixes 01 to 09 the
        ' J0016xx field is checked first, then J0011xx, J0012xx, J0014xx and J0015xx. The first
        ' failing field in this order, not its place on the screen, is the one that receives
        ' focus.
        J001601.Text = StrConv(J001601.Text, VbStrConv.Narrow, 0)
        ' A blank box fails Decimal.TryParse, so an empty field counts as an error and is set to 0. It is
        ' not skipped. A passing value is rewritten with the pattern "###,###,###,##0". That
        ' pattern has no decimal part, so fractions are rounded away, for example "1234567.6"
        ' becomes "1,234,568". There is no range check, so negative amounts keep their sign, for
        ' example "-1234" becomes "-1,234". Digits beyond the pattern's length are still shown and
        ' grouped, so "1234567890123" becomes "1,234,567,890,123". The separator comes from the
        ' current culture, because String.Format is given no provider. A failing value is replaced
        ' by the integer 0, which converts to the text "0", the same text a valid zero gets from
        ' the pattern.
        If Decimal.TryParse(J001601.Text, Nothing) = False Then
            ' 数値でない場合
            J001601.Text = 0
            ' Only the first failure records a focus target. This guard keeps the earliest field
            ' even when several fields fail in one pass.
            If RtnErr = False Then
                ' The method sets a flag here and does not return early. As a result, every
                ' remaining field is still narrowed, checked and formatted in the same pass, and
                ' all bad fields show 0 together.
                RtnErr = True
                ' The TextBox itself is kept, not its ID, so it can be focused directly once all
                ' fields have been checked.
                ErrFocus = J001601
            End If
        Else
            ' 数値の場合、カンマ編集
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        End If
        ' This block and every block after it repeat the steps above. Each one differs only in the
        ' box it reads and writes, and in its position in the focus order.
        J001101.Text = StrConv(J001101.Text, VbStrConv.Narrow, 0)
        ' J001101 is the second box in the check order. Suppose J001601 holds "abc" and this box
        ' is empty. Both are set to "0", but the guard below finds RtnErr already True, so
        ' ErrFocus stays on J001601 and the user is sent there first.
        If Decimal.TryParse(J001101.Text, Nothing) = False Then
            ' 数値でない場合
            J001101.Text = 0
            ' The guard runs only inside the failure branch, so a valid box never reads or changes
            ' RtnErr or ErrFocus. With exactly one bad box on the page, this test is reached once
            ' and is true that one time.
            If RtnErr = False Then
                ' From this assignment on, the guard is False for every later box in the call, so
                ' any later failure only zeroes its own text.
                RtnErr = True
                ' J001101 becomes the focus target only when J001601 passed, because a failure
                ' there would already have set RtnErr.
                ErrFocus = J001101
            End If
        Else
            ' 数値の場合、カンマ編集
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        End If
        ' Narrowing covers more than digits. A full-width comma between full-width digits, as in
        ' "１，２００", becomes "1,200", which then passes the test below like a typed half-width
        ' amount.
        J001201.Text = StrConv(J001201.Text, VbStrConv.Narrow, 0)
        ' Decimal.TryParse with its default number style allows leading and trailing white space.
        ' So " 500 " passes here and is written back as "500", with the spaces gone.
        If Decimal.TryParse(J001201.Text, Nothing) = False Then
            ' 数値でない場合
            J001201.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001201 is third in the check order, so it is chosen only when J001601 and
                ' J001101 both passed.
                ErrFocus = J001201
            End If
        Else
            ' 数値の場合、カンマ編集
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        End If
        ' The narrowed text is assigned even when nothing changed. For plain half-width input such
        ' as "300", this writes the same string back.
        J001401.Text = StrConv(J001401.Text, VbStrConv.Narrow, 0)
        ' A box already holding grouped text such as "1,234" passes again, because the default
        ' style accepts group separators. It is then written back as "1,234", so running the check
        ' twice on unchanged boxes leaves them as they were.
        If Decimal.TryParse(J001401.Text, Nothing) = False Then
            ' 数値でない場合
            J001401.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001401 is fourth in the order. If it and J001501 both fail while the three
                ' boxes before it pass, focus goes to J001401.
                ErrFocus = J001401
            End If
        Else
            ' 数値の場合、カンマ編集
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        End If
        ' The default style also allows a trailing sign. "500-" passes and is reformatted with the
        ' sign in front, as "-500".
        J001501.Text = StrConv(J001501.Text, VbStrConv.Narrow, 0)
        ' A currency symbol is not part of the accepted style. "¥500" fails here and is replaced
        ' by 0, even though the digits themselves are valid.
        If Decimal.TryParse(J001501.Text, Nothing) = False Then
            ' 数値でない場合
            J001501.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001501 is the fifth and last box of group 01. The next box checked is J001602,
                ' not J001101.
                ErrFocus = J001501
            End If
        Else
            ' 数値の場合、カンマ編集
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        End If
        ' Group 02 starts with J001602, so it is checked right after J001501. If only J001501 and
        ' J001602 fail, focus goes to J001501, because it comes first in this sequence.
        J001602.Text = StrConv(J001602.Text, VbStrConv.Narrow, 0)
        ' Nothing is passed as TryParse's output argument, so the parsed value is thrown away. The
        ' Else branch parses the text a second time with CDec to get the number it formats.
        If Decimal.TryParse(J001602.Text, Nothing) = False Then
            ' 数値でない場合
            J001602.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001602 is sixth overall. It becomes the target only when all of group 01
                ' passed.
                ErrFocus = J001602
            End If
        Else
            ' 数値の場合、カンマ編集
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        End If
        ' A leading plus sign is accepted. "+50" passes and is written back as "50", because the
        ' pattern shows a sign only for negative values.
        J001102.Text = StrConv(J001102.Text, VbStrConv.Narrow, 0)
        ' Leading zeros go away in the rewrite. "007" passes and becomes "7", since the pattern
        ' requires only the last digit.
        If Decimal.TryParse(J001102.Text, Nothing) = False Then
            ' 数値でない場合
            J001102.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001102 is seventh. Example: with J001102 and J001202 both holding letters and
                ' everything before them valid, J001102 takes focus and J001202 is only zeroed.
                ErrFocus = J001102
            End If
        Else
            ' 数値の場合、カンマ編集
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        End If
        ' Text made only of spaces has no digits, so after narrowing it fails the test below just
        ' as an empty box does, and becomes "0".
        J001202.Text = StrConv(J001202.Text, VbStrConv.Narrow, 0)
        ' The default style does not allow exponents. "1E3" fails and is replaced by 0, not by
        ' "1,000".
        If Decimal.TryParse(J001202.Text, Nothing) = False Then
            ' 数値でない場合
            J001202.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001202 is eighth in the order, and the last box of group 02 whose failure can
                ' outrank J001402 and J001502.
                ErrFocus = J001202
            End If
        Else
            ' 数値の場合、カンマ編集
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        End If
        ' Parentheses for negative amounts are not accepted. "(500)" fails the test and becomes
        ' "0".
        J001402.Text = StrConv(J001402.Text, VbStrConv.Narrow, 0)
        ' Values beyond Decimal's range fail the test. A 30-digit number cannot be held in
        ' Decimal, so it is zeroed rather than formatted.
        If Decimal.TryParse(J001402.Text, Nothing) = False Then
            ' 数値でない場合
            J001402.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001402 is ninth. It is picked only when the eight boxes before it, across
                ' groups 01 and 02, all passed.
                ErrFocus = J001402
            End If
        Else
            ' 数値の場合、カンマ編集
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        End If
        J001502.Text = StrConv(J001502.Text, VbStrConv.Narrow, 0)
        ' Rounding can add a digit. "99.9" passes and is rewritten as "100", so the stored text is
        ' not always the same length as the input.
        If Decimal.TryParse(J001502.Text, Nothing) = False Then
            ' 数値でない場合
            J001502.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001502 is tenth and closes group 02. A failure here outranks every box from
                ' suffix 03 onward.
                ErrFocus = J001502
            End If
        Else
            ' 数値の場合、カンマ編集
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        End If
        ' Group 03 again starts with its J0016 box. J001603 is eleventh in the order.
        J001603.Text = StrConv(J001603.Text, VbStrConv.Narrow, 0)
        ' Group separators are accepted without checking where they stand. "1,2,3" passes as 123
        ' and is rewritten as "123", so a misplaced comma is corrected silently rather than
        ' reported.
        If Decimal.TryParse(J001603.Text, Nothing) = False Then
            ' 数値でない場合
            J001603.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001603 gets focus only if all ten boxes of groups 01 and 02 passed.
                ErrFocus = J001603
            End If
        Else
            ' 数値の場合、カンマ編集
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        End If
        ' Full-width digits that are narrowed here are stored in half-width form even if a later
        ' box fails. So the page returned with an error message already shows this box converted.
        J001103.Text = StrConv(J001103.Text, VbStrConv.Narrow, 0)
        ' A box zeroed on an earlier call holds "0", which passes this test. If the user resubmits
        ' without editing it, it counts as valid and stays "0".
        If Decimal.TryParse(J001103.Text, Nothing) = False Then
            ' 数値でない場合
            J001103.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001103 is twelfth. Example: if J001603 passes and this box holds "x", this box
                ' receives focus.
                ErrFocus = J001103
            End If
        Else
            ' 数値の場合、カンマ編集
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        End If
        ' Each block changes only the box it names. Checking J001203 cannot alter J001103 or any
        ' other box.
        J001203.Text = StrConv(J001203.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001203.Text, Nothing) = False Then
            ' 数値でない場合
            J001203.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001203 is thirteenth in the order.
                ErrFocus = J001203
            End If
        Else
            ' 数値の場合、カンマ編集
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        End If
        ' A fraction below one half rounds to zero. "0.4" passes and is rewritten as "0", the same
        ' text a zeroed box gets, so the two cases look alike on screen.
        J001403.Text = StrConv(J001403.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001403.Text, Nothing) = False Then
            ' 数値でない場合
            J001403.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001403 is fourteenth. A failure here is reported only if no earlier box failed.
                ErrFocus = J001403
            End If
        Else
            ' 数値の場合、カンマ編集
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        End If
        ' Once the test passes, the formatted string replaces the user's text entirely. Any
        ' spacing, plus sign or leading zeros in the input are gone after the call.
        J001503.Text = StrConv(J001503.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001503.Text, Nothing) = False Then
            ' 数値でない場合
            J001503.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001503 is fifteenth and ends group 03.
                ErrFocus = J001503
            End If
        Else
            ' 数値の場合、カンマ編集
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        End If
        ' Group 04 starts with J001604, sixteenth in the order. For suffixes 01 to 09, every group
        ' opens with its J0016 box.
        J001604.Text = StrConv(J001604.Text, VbStrConv.Narrow, 0)
        ' The test reads the narrowed text assigned just above. Reversing these two steps would
        ' test the raw input, and full-width digits would fail.
        If Decimal.TryParse(J001604.Text, Nothing) = False Then
            ' 数値でない場合
            J001604.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001604 is the focus target only when the fifteen boxes of groups 01 to 03
                ' passed.
                ErrFocus = J001604
            End If
        Else
            ' 数値の場合、カンマ編集
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        End If
        ' J001104 is seventeenth.
        J001104.Text = StrConv(J001104.Text, VbStrConv.Narrow, 0)
        ' A failing box gets "0" whether or not it was blank. An empty J001104 and one holding
        ' "abc" end up with the same text.
        If Decimal.TryParse(J001104.Text, Nothing) = False Then
            ' 数値でない場合
            J001104.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' Here the first failure is fixed for the call. Later failing boxes in groups 04
                ' to 36 are still zeroed, but focus stays here.
                ErrFocus = J001104
            End If
        Else
            ' 数値の場合、カンマ編集
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        End If
        ' J001204 is eighteenth in the order.
        J001204.Text = StrConv(J001204.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001204.Text, Nothing) = False Then
            ' 数値でない場合
            J001204.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' The assignment keeps a reference to the box object itself. Focus is applied to
                ' exactly this control after the loop-free sequence ends.
                ErrFocus = J001204
            End If
        Else
            ' 数値の場合、カンマ編集
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        End If
        ' J001404 is nineteenth.
        J001404.Text = StrConv(J001404.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001404.Text, Nothing) = False Then
            ' 数値でない場合
            J001404.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' If J001404 is the first failure, the message appears once, and focus lands here,
                ' even when many later boxes also fail.
                ErrFocus = J001404
            End If
        Else
            ' 数値の場合、カンマ編集
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        End If
        ' J001504 is twentieth and closes group 04.
        J001504.Text = StrConv(J001504.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001504.Text, Nothing) = False Then
            ' 数値でない場合
            J001504.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001504
            End If
        Else
            ' 数値の場合、カンマ編集
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        End If
        ' Group 05 opens with J001605, twenty-first in the order.
        J001605.Text = StrConv(J001605.Text, VbStrConv.Narrow, 0)
        ' A negative amount with a fraction keeps its sign after rounding. "-12.6" passes and
        ' becomes "-13", because rounding works on the magnitude.
        If Decimal.TryParse(J001605.Text, Nothing) = False Then
            ' 数値でない場合
            J001605.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001605 is chosen only when the twenty boxes of groups 01 to 04 passed.
                ErrFocus = J001605
            End If
        Else
            ' 数値の場合、カンマ編集
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        End If
        ' J001105 is twenty-second.
        J001105.Text = StrConv(J001105.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001105.Text, Nothing) = False Then
            ' 数値でない場合
            J001105.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' Example: with J001105 holding "１Ａ" and no earlier failure, narrowing gives "1A",
                ' the test fails, the box becomes "0" and focus is set here.
                ErrFocus = J001105
            End If
        Else
            ' 数値の場合、カンマ編集
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        End If
        ' J001205 is twenty-third.
        J001205.Text = StrConv(J001205.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001205.Text, Nothing) = False Then
            ' 数値でない場合
            J001205.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001205
            End If
        Else
            ' 数値の場合、カンマ編集
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        End If
        ' J001405 is twenty-fourth.
        J001405.Text = StrConv(J001405.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001405.Text, Nothing) = False Then
            ' 数値でない場合
            J001405.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001405
            End If
        Else
            ' 数値の場合、カンマ編集
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        End If
        ' J001505 is twenty-fifth and ends group 05.
        J001505.Text = StrConv(J001505.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001505.Text, Nothing) = False Then
            ' 数値でない場合
            J001505.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' A failure here is outranked by any failing box in groups 01 to 04, however far
                ' up the page that box appears.
                ErrFocus = J001505
            End If
        Else
            ' 数値の場合、カンマ編集
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        End If
        ' Group 06 opens with J001606, twenty-sixth in the order.
        J001606.Text = StrConv(J001606.Text, VbStrConv.Narrow, 0)
        ' The group separator the test accepts comes from the current culture, like the one the
        ' formatter writes. So text the check itself wrote is read back under the same culture.
        If Decimal.TryParse(J001606.Text, Nothing) = False Then
            ' 数値でない場合
            J001606.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001606
            End If
        Else
            ' 数値の場合、カンマ編集
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        End If
        ' J001106 is twenty-seventh.
        J001106.Text = StrConv(J001106.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001106.Text, Nothing) = False Then
            ' 数値でない場合
            J001106.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001106
            End If
        Else
            ' 数値の場合、カンマ編集
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        End If
        ' J001206 is twenty-eighth.
        J001206.Text = StrConv(J001206.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001206.Text, Nothing) = False Then
            ' 数値でない場合
            J001206.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001206
            End If
        Else
            ' 数値の場合、カンマ編集
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        End If
        ' J001406 is twenty-ninth.
        J001406.Text = StrConv(J001406.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001406.Text, Nothing) = False Then
            ' 数値でない場合
            J001406.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001406
            End If
        Else
            ' 数値の場合、カンマ編集
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        End If
        ' J001506 is thirtieth and ends group 06.
        J001506.Text = StrConv(J001506.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001506.Text, Nothing) = False Then
            ' 数値でない場合
            J001506.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001506
            End If
        Else
            ' 数値の場合、カンマ編集
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        End If
        ' Group 07 opens with J001607, thirty-first in the order.
        J001607.Text = StrConv(J001607.Text, VbStrConv.Narrow, 0)
        ' Text with a decimal point and group separators, such as "12,345.67", passes. It is
        ' rewritten as "12,346", so the fraction is lost from the stored text.
        If Decimal.TryParse(J001607.Text, Nothing) = False Then
            ' 数値でない場合
            J001607.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001607
            End If
        Else
            ' 数値の場合、カンマ編集
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        End If
        ' J001107 is thirty-second.
        J001107.Text = StrConv(J001107.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001107.Text, Nothing) = False Then
            ' 数値でない場合
            J001107.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001107
            End If
        Else
            ' 数値の場合、カンマ編集
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        End If
        ' J001207 is thirty-third.
        J001207.Text = StrConv(J001207.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001207.Text, Nothing) = False Then
            ' 数値でない場合
            J001207.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001207
            End If
        Else
            ' 数値の場合、カンマ編集
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        End If
        ' J001407 is thirty-fourth.
        J001407.Text = StrConv(J001407.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001407.Text, Nothing) = False Then
            ' 数値でない場合
            J001407.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001407
            End If
        Else
            ' 数値の場合、カンマ編集
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        End If
        ' J001507 is thirty-fifth and ends group 07.
        J001507.Text = StrConv(J001507.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001507.Text, Nothing) = False Then
            ' 数値でない場合
            J001507.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001507
            End If
        Else
            ' 数値の場合、カンマ編集
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        End If
        ' Group 08 opens with J001608, thirty-sixth in the order.
        J001608.Text = StrConv(J001608.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001608.Text, Nothing) = False Then
            ' 数値でない場合
            J001608.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001608
            End If
        Else
            ' 数値の場合、カンマ編集
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        End If
        ' J001108 is thirty-seventh.
        J001108.Text = StrConv(J001108.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001108.Text, Nothing) = False Then
            ' 数値でない場合
            J001108.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001108
            End If
        Else
            ' 数値の場合、カンマ編集
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        End If
        ' J001208 is thirty-eighth.
        J001208.Text = StrConv(J001208.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001208.Text, Nothing) = False Then
            ' 数値でない場合
            J001208.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001208
            End If
        Else
            ' 数値の場合、カンマ編集
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        End If
        ' J001408 is thirty-ninth.
        J001408.Text = StrConv(J001408.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001408.Text, Nothing) = False Then
            ' 数値でない場合
            J001408.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001408
            End If
        Else
            ' 数値の場合、カンマ編集
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        End If
        ' J001508 is fortieth and ends group 08.
        J001508.Text = StrConv(J001508.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001508.Text, Nothing) = False Then
            ' 数値でない場合
            J001508.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001508
            End If
        Else
            ' 数値の場合、カンマ編集
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        End If
        ' Group 09 is the last group that opens with its J0016 box. J001609 is forty-first in the
        ' order.
        J001609.Text = StrConv(J001609.Text, VbStrConv.Narrow, 0)
        ' A passing box is rewritten even when its value is unchanged. "1,000" goes through CDec
        ' and the pattern, and the same "1,000" is assigned again.
        If Decimal.TryParse(J001609.Text, Nothing) = False Then
            ' 数値でない場合
            J001609.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' J001609 is the target only when the forty boxes of groups 01 to 08 passed.
                ErrFocus = J001609
            End If
        Else
            ' 数値の場合、カンマ編集
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        End If
        ' J001109 is forty-second.
        J001109.Text = StrConv(J001109.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001109.Text, Nothing) = False Then
            ' 数値でない場合
            J001109.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001109
            End If
        Else
            ' 数値の場合、カンマ編集
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        End If
        ' J001209 is forty-third.
        J001209.Text = StrConv(J001209.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001209.Text, Nothing) = False Then
            ' 数値でない場合
            J001209.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001209
            End If
        Else
            ' 数値の場合、カンマ編集
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        End If
        ' J001409 is forty-fourth.
        J001409.Text = StrConv(J001409.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001409.Text, Nothing) = False Then
            ' 数値でない場合
            J001409.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001409
            End If
        Else
            ' 数値の場合、カンマ編集
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        End If
        ' J001509 is forty-fifth. From here, each group begins with its J0011 box.
        J001509.Text = StrConv(J001509.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001509.Text, Nothing) = False Then
            ' 数値でない場合
            J001509.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001509
            End If
        Else
            ' 数値の場合、カンマ編集
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        End If
        ' From suffix 10 onward the order within each group changes: the J0016xx field is checked
        ' last, after J0015xx, instead of first. A bad J0016xx value in these groups gets focus
        ' only when the other fields of its group and all earlier groups are valid. Keep this in
        ' mind before reordering blocks, because the order of the blocks is the order in which the
        ' user is sent to errors.
        J001110.Text = StrConv(J001110.Text, VbStrConv.Narrow, 0)
        ' J001110 is forty-sixth and is now the first box of its group. Example: if J001510 and
        ' J001610 both fail and nothing earlier does, J001510 takes focus.
        If Decimal.TryParse(J001110.Text, Nothing) = False Then
            ' 数値でない場合
            J001110.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001110
            End If
        Else
            ' 数値の場合、カンマ編集
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        End If
        ' J001210 is forty-seventh.
        J001210.Text = StrConv(J001210.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001210.Text, Nothing) = False Then
            ' 数値でない場合
            J001210.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001210
            End If
        Else
            ' 数値の場合、カンマ編集
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        End If
        ' J001410 is forty-eighth.
        J001410.Text = StrConv(J001410.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001410.Text, Nothing) = False Then
            ' 数値でない場合
            J001410.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001410
            End If
        Else
            ' 数値の場合、カンマ編集
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        End If
        ' J001510 is forty-ninth.
        J001510.Text = StrConv(J001510.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001510.Text, Nothing) = False Then
            ' 数値でない場合
            J001510.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001510
            End If
        Else
            ' 数値の場合、カンマ編集
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        End If
        ' J001610 is fiftieth, checked after J001510, so a bad value here loses focus to any
        ' failing box in groups 01 to 10.
        J001610.Text = StrConv(J001610.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001610.Text, Nothing) = False Then
            ' 数値でない場合
            J001610.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001610
            End If
        Else
            ' 数値の場合、カンマ編集
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        End If
        ' J001111 is fifty-first and starts group 11.
        J001111.Text = StrConv(J001111.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001111.Text, Nothing) = False Then
            ' 数値でない場合
            J001111.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001111
            End If
        Else
            ' 数値の場合、カンマ編集
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        End If
        J001211.Text = StrConv(J001211.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001211.Text, Nothing) = False Then
            ' 数値でない場合
            J001211.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001211
            End If
        Else
            ' 数値の場合、カンマ編集
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        End If
        J001411.Text = StrConv(J001411.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001411.Text, Nothing) = False Then
            ' 数値でない場合
            J001411.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001411
            End If
        Else
            ' 数値の場合、カンマ編集
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        End If
        J001511.Text = StrConv(J001511.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001511.Text, Nothing) = False Then
            ' 数値でない場合
            J001511.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001511
            End If
        Else
            ' 数値の場合、カンマ編集
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        End If
        ' J001611 is fifty-fifth, the last box of group 11.
        J001611.Text = StrConv(J001611.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001611.Text, Nothing) = False Then
            ' 数値でない場合
            J001611.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001611
            End If
        Else
            ' 数値の場合、カンマ編集
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        End If
        ' J001112 is fifty-sixth and starts group 12.
        J001112.Text = StrConv(J001112.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001112.Text, Nothing) = False Then
            ' 数値でない場合
            J001112.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001112
            End If
        Else
            ' 数値の場合、カンマ編集
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        End If
        J001212.Text = StrConv(J001212.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001212.Text, Nothing) = False Then
            ' 数値でない場合
            J001212.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001212
            End If
        Else
            ' 数値の場合、カンマ編集
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        End If
        J001412.Text = StrConv(J001412.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001412.Text, Nothing) = False Then
            ' 数値でない場合
            J001412.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001412
            End If
        Else
            ' 数値の場合、カンマ編集
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        End If
        J001512.Text = StrConv(J001512.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001512.Text, Nothing) = False Then
            ' 数値でない場合
            J001512.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001512
            End If
        Else
            ' 数値の場合、カンマ編集
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        End If
        ' J001612 is sixtieth and closes group 12.
        J001612.Text = StrConv(J001612.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001612.Text, Nothing) = False Then
            ' 数値でない場合
            J001612.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001612
            End If
        Else
            ' 数値の場合、カンマ編集
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        End If
        ' J001113 starts group 13 at sixty-first in the order.
        J001113.Text = StrConv(J001113.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001113.Text, Nothing) = False Then
            ' 数値でない場合
            J001113.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001113
            End If
        Else
            ' 数値の場合、カンマ編集
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        End If
        J001213.Text = StrConv(J001213.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001213.Text, Nothing) = False Then
            ' 数値でない場合
            J001213.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001213
            End If
        Else
            ' 数値の場合、カンマ編集
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        End If
        J001413.Text = StrConv(J001413.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001413.Text, Nothing) = False Then
            ' 数値でない場合
            J001413.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001413
            End If
        Else
            ' 数値の場合、カンマ編集
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        End If
        J001513.Text = StrConv(J001513.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001513.Text, Nothing) = False Then
            ' 数値でない場合
            J001513.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001513
            End If
        Else
            ' 数値の場合、カンマ編集
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        End If
        ' J001613 is sixty-fifth and closes group 13.
        J001613.Text = StrConv(J001613.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001613.Text, Nothing) = False Then
            ' 数値でない場合
            J001613.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001613
            End If
        Else
            ' 数値の場合、カンマ編集
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        End If
        ' J001114 starts group 14 at sixty-sixth.
        J001114.Text = StrConv(J001114.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001114.Text, Nothing) = False Then
            ' 数値でない場合
            J001114.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001114
            End If
        Else
            ' 数値の場合、カンマ編集
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        End If
        J001214.Text = StrConv(J001214.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001214.Text, Nothing) = False Then
            ' 数値でない場合
            J001214.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001214
            End If
        Else
            ' 数値の場合、カンマ編集
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        End If
        J001414.Text = StrConv(J001414.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001414.Text, Nothing) = False Then
            ' 数値でない場合
            J001414.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001414
            End If
        Else
            ' 数値の場合、カンマ編集
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        End If
        J001514.Text = StrConv(J001514.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001514.Text, Nothing) = False Then
            ' 数値でない場合
            J001514.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001514
            End If
        Else
            ' 数値の場合、カンマ編集
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        End If
        ' J001614 is seventieth and closes group 14.
        J001614.Text = StrConv(J001614.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001614.Text, Nothing) = False Then
            ' 数値でない場合
            J001614.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001614
            End If
        Else
            ' 数値の場合、カンマ編集
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        End If
        ' J001115 starts group 15 at seventy-first.
        J001115.Text = StrConv(J001115.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001115.Text, Nothing) = False Then
            ' 数値でない場合
            J001115.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001115
            End If
        Else
            ' 数値の場合、カンマ編集
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        End If
        J001215.Text = StrConv(J001215.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001215.Text, Nothing) = False Then
            ' 数値でない場合
            J001215.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001215
            End If
        Else
            ' 数値の場合、カンマ編集
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        End If
        J001415.Text = StrConv(J001415.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001415.Text, Nothing) = False Then
            ' 数値でない場合
            J001415.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001415
            End If
        Else
            ' 数値の場合、カンマ編集
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        End If
        J001515.Text = StrConv(J001515.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001515.Text, Nothing) = False Then
            ' 数値でない場合
            J001515.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001515
            End If
        Else
            ' 数値の場合、カンマ編集
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        End If
        ' J001615 is seventy-fifth and closes group 15.
        J001615.Text = StrConv(J001615.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001615.Text, Nothing) = False Then
            ' 数値でない場合
            J001615.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001615
            End If
        Else
            ' 数値の場合、カンマ編集
            J001615.Text = String.Format("{0:###,###,###,##0}", CDec(J001615.Text))
        End If
        ' J001116 starts group 16 at seventy-sixth.
        J001116.Text = StrConv(J001116.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001116.Text, Nothing) = False Then
            ' 数値でない場合
            J001116.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001116
            End If
        Else
            ' 数値の場合、カンマ編集
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        End If
        J001216.Text = StrConv(J001216.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001216.Text, Nothing) = False Then
            ' 数値でない場合
            J001216.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001216
            End If
        Else
            ' 数値の場合、カンマ編集
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        End If
        J001416.Text = StrConv(J001416.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001416.Text, Nothing) = False Then
            ' 数値でない場合
            J001416.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001416
            End If
        Else
            ' 数値の場合、カンマ編集
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        End If
        J001516.Text = StrConv(J001516.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001516.Text, Nothing) = False Then
            ' 数値でない場合
            J001516.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001516
            End If
        Else
            ' 数値の場合、カンマ編集
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        End If
        ' J001616 is eightieth and closes group 16.
        J001616.Text = StrConv(J001616.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001616.Text, Nothing) = False Then
            ' 数値でない場合
            J001616.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001616
            End If
        Else
            ' 数値の場合、カンマ編集
            J001616.Text = String.Format("{0:###,###,###,##0}", CDec(J001616.Text))
        End If
        ' J001117 starts group 17 at eighty-first.
        J001117.Text = StrConv(J001117.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001117.Text, Nothing) = False Then
            ' 数値でない場合
            J001117.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001117
            End If
        Else
            ' 数値の場合、カンマ編集
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        End If
        J001217.Text = StrConv(J001217.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001217.Text, Nothing) = False Then
            ' 数値でない場合
            J001217.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001217
            End If
        Else
            ' 数値の場合、カンマ編集
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        End If
        J001417.Text = StrConv(J001417.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001417.Text, Nothing) = False Then
            ' 数値でない場合
            J001417.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001417
            End If
        Else
            ' 数値の場合、カンマ編集
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        End If
        J001517.Text = StrConv(J001517.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001517.Text, Nothing) = False Then
            ' 数値でない場合
            J001517.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001517
            End If
        Else
            ' 数値の場合、カンマ編集
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        End If
        ' J001617 is eighty-fifth and closes group 17.
        J001617.Text = StrConv(J001617.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001617.Text, Nothing) = False Then
            ' 数値でない場合
            J001617.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001617
            End If
        Else
            ' 数値の場合、カンマ編集
            J001617.Text = String.Format("{0:###,###,###,##0}", CDec(J001617.Text))
        End If
        ' J001118 starts group 18 at eighty-sixth in the order.
        J001118.Text = StrConv(J001118.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001118.Text, Nothing) = False Then
            ' 数値でない場合
            J001118.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001118
            End If
        Else
            ' 数値の場合、カンマ編集
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        End If
        J001218.Text = StrConv(J001218.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001218.Text, Nothing) = False Then
            ' 数値でない場合
            J001218.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001218
            End If
        Else
            ' 数値の場合、カンマ編集
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        End If
        J001418.Text = StrConv(J001418.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001418.Text, Nothing) = False Then
            ' 数値でない場合
            J001418.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001418
            End If
        Else
            ' 数値の場合、カンマ編集
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        End If
        J001518.Text = StrConv(J001518.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001518.Text, Nothing) = False Then
            ' 数値でない場合
            J001518.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001518
            End If
        Else
            ' 数値の場合、カンマ編集
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        End If
        ' J001618 is ninetieth. It is the last J0016 box in the sequence, so J0016 boxes fill
        ' positions up to ninety and none come after.
        J001618.Text = StrConv(J001618.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001618.Text, Nothing) = False Then
            ' 数値でない場合
            J001618.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001618
            End If
        Else
            ' 数値の場合、カンマ編集
            J001618.Text = String.Format("{0:###,###,###,##0}", CDec(J001618.Text))
        End If
        ' From suffix 19 to 36, each group checks four boxes in the order J0011xx, J0012xx,
        ' J0014xx, J0015xx. J001119 is ninety-first, checked right after J001618.
        J001119.Text = StrConv(J001119.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001119.Text, Nothing) = False Then
            ' 数値でない場合
            J001119.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001119
            End If
        Else
            ' 数値の場合、カンマ編集
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        End If
        J001219.Text = StrConv(J001219.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001219.Text, Nothing) = False Then
            ' 数値でない場合
            J001219.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001219
            End If
        Else
            ' 数値の場合、カンマ編集
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        End If
        J001419.Text = StrConv(J001419.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001419.Text, Nothing) = False Then
            ' 数値でない場合
            J001419.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001419
            End If
        Else
            ' 数値の場合、カンマ編集
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        End If
        ' J001519 is ninety-fourth and closes group 19. The next box checked is J001120.
        J001519.Text = StrConv(J001519.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001519.Text, Nothing) = False Then
            ' 数値でない場合
            J001519.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001519
            End If
        Else
            ' 数値の場合、カンマ編集
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        End If
        ' J001120 starts group 20 at ninety-fifth. Each group from here on adds four positions, so
        ' group 20 covers ninety-five to ninety-eight.
        J001120.Text = StrConv(J001120.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001120.Text, Nothing) = False Then
            ' 数値でない場合
            J001120.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001120
            End If
        Else
            ' 数値の場合、カンマ編集
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        End If
        J001220.Text = StrConv(J001220.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001220.Text, Nothing) = False Then
            ' 数値でない場合
            J001220.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001220
            End If
        Else
            ' 数値の場合、カンマ編集
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        End If
        J001420.Text = StrConv(J001420.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001420.Text, Nothing) = False Then
            ' 数値でない場合
            J001420.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001420
            End If
        Else
            ' 数値の場合、カンマ編集
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        End If
        J001520.Text = StrConv(J001520.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001520.Text, Nothing) = False Then
            ' 数値でない場合
            J001520.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001520
            End If
        Else
            ' 数値の場合、カンマ編集
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        End If
        ' J001121 starts group 21 at ninety-ninth.
        J001121.Text = StrConv(J001121.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001121.Text, Nothing) = False Then
            ' 数値でない場合
            J001121.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001121
            End If
        Else
            ' 数値の場合、カンマ編集
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        End If
        J001221.Text = StrConv(J001221.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001221.Text, Nothing) = False Then
            ' 数値でない場合
            J001221.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001221
            End If
        Else
            ' 数値の場合、カンマ編集
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        End If
        J001421.Text = StrConv(J001421.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001421.Text, Nothing) = False Then
            ' 数値でない場合
            J001421.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001421
            End If
        Else
            ' 数値の場合、カンマ編集
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        End If
        J001521.Text = StrConv(J001521.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001521.Text, Nothing) = False Then
            ' 数値でない場合
            J001521.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001521
            End If
        Else
            ' 数値の場合、カンマ編集
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        End If
        ' J001122 starts group 22 at one hundred and third.
        J001122.Text = StrConv(J001122.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001122.Text, Nothing) = False Then
            ' 数値でない場合
            J001122.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001122
            End If
        Else
            ' 数値の場合、カンマ編集
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        End If
        J001222.Text = StrConv(J001222.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001222.Text, Nothing) = False Then
            ' 数値でない場合
            J001222.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001222
            End If
        Else
            ' 数値の場合、カンマ編集
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        End If
        J001422.Text = StrConv(J001422.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001422.Text, Nothing) = False Then
            ' 数値でない場合
            J001422.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001422
            End If
        Else
            ' 数値の場合、カンマ編集
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        End If
        J001522.Text = StrConv(J001522.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001522.Text, Nothing) = False Then
            ' 数値でない場合
            J001522.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001522
            End If
        Else
            ' 数値の場合、カンマ編集
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        End If
        ' J001123 starts group 23 at one hundred and seventh.
        J001123.Text = StrConv(J001123.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001123.Text, Nothing) = False Then
            ' 数値でない場合
            J001123.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001123
            End If
        Else
            ' 数値の場合、カンマ編集
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        End If
        J001223.Text = StrConv(J001223.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001223.Text, Nothing) = False Then
            ' 数値でない場合
            J001223.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001223
            End If
        Else
            ' 数値の場合、カンマ編集
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        End If
        J001423.Text = StrConv(J001423.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001423.Text, Nothing) = False Then
            ' 数値でない場合
            J001423.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001423
            End If
        Else
            ' 数値の場合、カンマ編集
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        End If
        J001523.Text = StrConv(J001523.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001523.Text, Nothing) = False Then
            ' 数値でない場合
            J001523.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001523
            End If
        Else
            ' 数値の場合、カンマ編集
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        End If
        ' J001124 starts group 24 at one hundred and eleventh.
        J001124.Text = StrConv(J001124.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001124.Text, Nothing) = False Then
            ' 数値でない場合
            J001124.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001124
            End If
        Else
            ' 数値の場合、カンマ編集
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        End If
        J001224.Text = StrConv(J001224.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001224.Text, Nothing) = False Then
            ' 数値でない場合
            J001224.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001224
            End If
        Else
            ' 数値の場合、カンマ編集
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        End If
        J001424.Text = StrConv(J001424.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001424.Text, Nothing) = False Then
            ' 数値でない場合
            J001424.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001424
            End If
        Else
            ' 数値の場合、カンマ編集
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        End If
        J001524.Text = StrConv(J001524.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001524.Text, Nothing) = False Then
            ' 数値でない場合
            J001524.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001524
            End If
        Else
            ' 数値の場合、カンマ編集
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        End If
        ' J001125 starts group 25 at one hundred and fifteenth.
        J001125.Text = StrConv(J001125.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001125.Text, Nothing) = False Then
            ' 数値でない場合
            J001125.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001125
            End If
        Else
            ' 数値の場合、カンマ編集
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        End If
        J001225.Text = StrConv(J001225.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001225.Text, Nothing) = False Then
            ' 数値でない場合
            J001225.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001225
            End If
        Else
            ' 数値の場合、カンマ編集
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        End If
        J001425.Text = StrConv(J001425.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001425.Text, Nothing) = False Then
            ' 数値でない場合
            J001425.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001425
            End If
        Else
            ' 数値の場合、カンマ編集
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        End If
        J001525.Text = StrConv(J001525.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001525.Text, Nothing) = False Then
            ' 数値でない場合
            J001525.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001525
            End If
        Else
            ' 数値の場合、カンマ編集
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        End If
        ' J001126 starts group 26 at one hundred and nineteenth.
        J001126.Text = StrConv(J001126.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001126.Text, Nothing) = False Then
            ' 数値でない場合
            J001126.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001126
            End If
        Else
            ' 数値の場合、カンマ編集
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        End If
        J001226.Text = StrConv(J001226.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001226.Text, Nothing) = False Then
            ' 数値でない場合
            J001226.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001226
            End If
        Else
            ' 数値の場合、カンマ編集
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        End If
        J001426.Text = StrConv(J001426.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001426.Text, Nothing) = False Then
            ' 数値でない場合
            J001426.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001426
            End If
        Else
            ' 数値の場合、カンマ編集
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        End If
        J001526.Text = StrConv(J001526.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001526.Text, Nothing) = False Then
            ' 数値でない場合
            J001526.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001526
            End If
        Else
            ' 数値の場合、カンマ編集
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        End If
        ' J001127 starts group 27 at one hundred and twenty-third.
        J001127.Text = StrConv(J001127.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001127.Text, Nothing) = False Then
            ' 数値でない場合
            J001127.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001127
            End If
        Else
            ' 数値の場合、カンマ編集
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        End If
        J001227.Text = StrConv(J001227.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001227.Text, Nothing) = False Then
            ' 数値でない場合
            J001227.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001227
            End If
        Else
            ' 数値の場合、カンマ編集
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        End If
        J001427.Text = StrConv(J001427.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001427.Text, Nothing) = False Then
            ' 数値でない場合
            J001427.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001427
            End If
        Else
            ' 数値の場合、カンマ編集
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        End If
        J001527.Text = StrConv(J001527.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001527.Text, Nothing) = False Then
            ' 数値でない場合
            J001527.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001527
            End If
        Else
            ' 数値の場合、カンマ編集
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        End If
        ' J001128 starts group 28 at one hundred and twenty-seventh.
        J001128.Text = StrConv(J001128.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001128.Text, Nothing) = False Then
            ' 数値でない場合
            J001128.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001128
            End If
        Else
            ' 数値の場合、カンマ編集
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        End If
        J001228.Text = StrConv(J001228.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001228.Text, Nothing) = False Then
            ' 数値でない場合
            J001228.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001228
            End If
        Else
            ' 数値の場合、カンマ編集
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        End If
        J001428.Text = StrConv(J001428.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001428.Text, Nothing) = False Then
            ' 数値でない場合
            J001428.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001428
            End If
        Else
            ' 数値の場合、カンマ編集
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        End If
        J001528.Text = StrConv(J001528.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001528.Text, Nothing) = False Then
            ' 数値でない場合
            J001528.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001528
            End If
        Else
            ' 数値の場合、カンマ編集
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        End If
        ' J001129 starts group 29 at one hundred and thirty-first.
        J001129.Text = StrConv(J001129.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001129.Text, Nothing) = False Then
            ' 数値でない場合
            J001129.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001129
            End If
        Else
            ' 数値の場合、カンマ編集
            J001129.Text = String.Format("{0:###,###,###,##0}", CDec(J001129.Text))
        End If
        J001229.Text = StrConv(J001229.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001229.Text, Nothing) = False Then
            ' 数値でない場合
            J001229.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001229
            End If
        Else
            ' 数値の場合、カンマ編集
            J001229.Text = String.Format("{0:###,###,###,##0}", CDec(J001229.Text))
        End If
        J001429.Text = StrConv(J001429.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001429.Text, Nothing) = False Then
            ' 数値でない場合
            J001429.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001429
            End If
        Else
            ' 数値の場合、カンマ編集
            J001429.Text = String.Format("{0:###,###,###,##0}", CDec(J001429.Text))
        End If
        J001529.Text = StrConv(J001529.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001529.Text, Nothing) = False Then
            ' 数値でない場合
            J001529.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001529
            End If
        Else
            ' 数値の場合、カンマ編集
            J001529.Text = String.Format("{0:###,###,###,##0}", CDec(J001529.Text))
        End If
        ' J001130 starts group 30 at one hundred and thirty-fifth.
        J001130.Text = StrConv(J001130.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001130.Text, Nothing) = False Then
            ' 数値でない場合
            J001130.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001130
            End If
        Else
            ' 数値の場合、カンマ編集
            J001130.Text = String.Format("{0:###,###,###,##0}", CDec(J001130.Text))
        End If
        J001230.Text = StrConv(J001230.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001230.Text, Nothing) = False Then
            ' 数値でない場合
            J001230.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001230
            End If
        Else
            ' 数値の場合、カンマ編集
            J001230.Text = String.Format("{0:###,###,###,##0}", CDec(J001230.Text))
        End If
        J001430.Text = StrConv(J001430.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001430.Text, Nothing) = False Then
            ' 数値でない場合
            J001430.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001430
            End If
        Else
            ' 数値の場合、カンマ編集
            J001430.Text = String.Format("{0:###,###,###,##0}", CDec(J001430.Text))
        End If
        J001530.Text = StrConv(J001530.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001530.Text, Nothing) = False Then
            ' 数値でない場合
            J001530.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001530
            End If
        Else
            ' 数値の場合、カンマ編集
            J001530.Text = String.Format("{0:###,###,###,##0}", CDec(J001530.Text))
        End If
        ' J001131 starts group 31 at one hundred and thirty-ninth.
        J001131.Text = StrConv(J001131.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001131.Text, Nothing) = False Then
            ' 数値でない場合
            J001131.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001131
            End If
        Else
            ' 数値の場合、カンマ編集
            J001131.Text = String.Format("{0:###,###,###,##0}", CDec(J001131.Text))
        End If
        J001231.Text = StrConv(J001231.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001231.Text, Nothing) = False Then
            ' 数値でない場合
            J001231.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001231
            End If
        Else
            ' 数値の場合、カンマ編集
            J001231.Text = String.Format("{0:###,###,###,##0}", CDec(J001231.Text))
        End If
        J001431.Text = StrConv(J001431.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001431.Text, Nothing) = False Then
            ' 数値でない場合
            J001431.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001431
            End If
        Else
            ' 数値の場合、カンマ編集
            J001431.Text = String.Format("{0:###,###,###,##0}", CDec(J001431.Text))
        End If
        J001531.Text = StrConv(J001531.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001531.Text, Nothing) = False Then
            ' 数値でない場合
            J001531.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001531
            End If
        Else
            ' 数値の場合、カンマ編集
            J001531.Text = String.Format("{0:###,###,###,##0}", CDec(J001531.Text))
        End If
        ' J001132 starts group 32 at one hundred and forty-third.
        J001132.Text = StrConv(J001132.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001132.Text, Nothing) = False Then
            ' 数値でない場合
            J001132.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001132
            End If
        Else
            ' 数値の場合、カンマ編集
            J001132.Text = String.Format("{0:###,###,###,##0}", CDec(J001132.Text))
        End If
        J001232.Text = StrConv(J001232.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001232.Text, Nothing) = False Then
            ' 数値でない場合
            J001232.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001232
            End If
        Else
            ' 数値の場合、カンマ編集
            J001232.Text = String.Format("{0:###,###,###,##0}", CDec(J001232.Text))
        End If
        J001432.Text = StrConv(J001432.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001432.Text, Nothing) = False Then
            ' 数値でない場合
            J001432.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001432
            End If
        Else
            ' 数値の場合、カンマ編集
            J001432.Text = String.Format("{0:###,###,###,##0}", CDec(J001432.Text))
        End If
        J001532.Text = StrConv(J001532.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001532.Text, Nothing) = False Then
            ' 数値でない場合
            J001532.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001532
            End If
        Else
            ' 数値の場合、カンマ編集
            J001532.Text = String.Format("{0:###,###,###,##0}", CDec(J001532.Text))
        End If
        ' J001133 starts group 33 at one hundred and forty-seventh.
        J001133.Text = StrConv(J001133.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001133.Text, Nothing) = False Then
            ' 数値でない場合
            J001133.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001133
            End If
        Else
            ' 数値の場合、カンマ編集
            J001133.Text = String.Format("{0:###,###,###,##0}", CDec(J001133.Text))
        End If
        J001233.Text = StrConv(J001233.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001233.Text, Nothing) = False Then
            ' 数値でない場合
            J001233.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001233
            End If
        Else
            ' 数値の場合、カンマ編集
            J001233.Text = String.Format("{0:###,###,###,##0}", CDec(J001233.Text))
        End If
        J001433.Text = StrConv(J001433.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001433.Text, Nothing) = False Then
            ' 数値でない場合
            J001433.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001433
            End If
        Else
            ' 数値の場合、カンマ編集
            J001433.Text = String.Format("{0:###,###,###,##0}", CDec(J001433.Text))
        End If
        J001533.Text = StrConv(J001533.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001533.Text, Nothing) = False Then
            ' 数値でない場合
            J001533.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001533
            End If
        Else
            ' 数値の場合、カンマ編集
            J001533.Text = String.Format("{0:###,###,###,##0}", CDec(J001533.Text))
        End If
        ' J001134 starts group 34 at one hundred and fifty-first.
        J001134.Text = StrConv(J001134.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001134.Text, Nothing) = False Then
            ' 数値でない場合
            J001134.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001134
            End If
        Else
            ' 数値の場合、カンマ編集
            J001134.Text = String.Format("{0:###,###,###,##0}", CDec(J001134.Text))
        End If
        J001234.Text = StrConv(J001234.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001234.Text, Nothing) = False Then
            ' 数値でない場合
            J001234.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001234
            End If
        Else
            ' 数値の場合、カンマ編集
            J001234.Text = String.Format("{0:###,###,###,##0}", CDec(J001234.Text))
        End If
        J001434.Text = StrConv(J001434.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001434.Text, Nothing) = False Then
            ' 数値でない場合
            J001434.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001434
            End If
        Else
            ' 数値の場合、カンマ編集
            J001434.Text = String.Format("{0:###,###,###,##0}", CDec(J001434.Text))
        End If
        J001534.Text = StrConv(J001534.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001534.Text, Nothing) = False Then
            ' 数値でない場合
            J001534.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001534
            End If
        Else
            ' 数値の場合、カンマ編集
            J001534.Text = String.Format("{0:###,###,###,##0}", CDec(J001534.Text))
        End If
        ' J001135 starts group 35 at one hundred and fifty-fifth.
        J001135.Text = StrConv(J001135.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001135.Text, Nothing) = False Then
            ' 数値でない場合
            J001135.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001135
            End If
        Else
            ' 数値の場合、カンマ編集
            J001135.Text = String.Format("{0:###,###,###,##0}", CDec(J001135.Text))
        End If
        J001235.Text = StrConv(J001235.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001235.Text, Nothing) = False Then
            ' 数値でない場合
            J001235.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001235
            End If
        Else
            ' 数値の場合、カンマ編集
            J001235.Text = String.Format("{0:###,###,###,##0}", CDec(J001235.Text))
        End If
        J001435.Text = StrConv(J001435.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001435.Text, Nothing) = False Then
            ' 数値でない場合
            J001435.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001435
            End If
        Else
            ' 数値の場合、カンマ編集
            J001435.Text = String.Format("{0:###,###,###,##0}", CDec(J001435.Text))
        End If
        J001535.Text = StrConv(J001535.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001535.Text, Nothing) = False Then
            ' 数値でない場合
            J001535.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001535
            End If
        Else
            ' 数値の場合、カンマ編集
            J001535.Text = String.Format("{0:###,###,###,##0}", CDec(J001535.Text))
        End If
        ' This is the last group in the sequence. Its J001536 check is the last one that can set
        ' ErrFocus, so it gets focus only when every earlier field passed.
        J001136.Text = StrConv(J001136.Text, VbStrConv.Narrow, 0)
        ' J001136 is one hundred and fifty-ninth in the order, the first box of the final group.
        If Decimal.TryParse(J001136.Text, Nothing) = False Then
            ' 数値でない場合
            J001136.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001136
            End If
        Else
            ' 数値の場合、カンマ編集
            J001136.Text = String.Format("{0:###,###,###,##0}", CDec(J001136.Text))
        End If
        ' J001236 is one hundred and sixtieth.
        J001236.Text = StrConv(J001236.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001236.Text, Nothing) = False Then
            ' 数値でない場合
            J001236.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001236
            End If
        Else
            ' 数値の場合、カンマ編集
            J001236.Text = String.Format("{0:###,###,###,##0}", CDec(J001236.Text))
        End If
        ' J001436 is one hundred and sixty-first.
        J001436.Text = StrConv(J001436.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001436.Text, Nothing) = False Then
            ' 数値でない場合
            J001436.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ErrFocus = J001436
            End If
        Else
            ' 数値の場合、カンマ編集
            J001436.Text = String.Format("{0:###,###,###,##0}", CDec(J001436.Text))
        End If
        ' J001536 is the one hundred and sixty-second and final box. After it, every box on this
        ' path holds either "0" or a grouped number.
        J001536.Text = StrConv(J001536.Text, VbStrConv.Narrow, 0)
        ' If this is the only failing box, the message still appears and focus moves here. A
        ' single bad box at the end is treated the same as one at the start.
        If Decimal.TryParse(J001536.Text, Nothing) = False Then
            ' 数値でない場合
            J001536.Text = 0
            If RtnErr = False Then
                RtnErr = True
                ' This is the last place ErrFocus can be set. When it is set here, the Focus call
                ' after the sequence targets J001536.
                ErrFocus = J001536
            End If
        Else
            ' 数値の場合、カンマ編集
            J001536.Text = String.Format("{0:###,###,###,##0}", CDec(J001536.Text))
        End If


        ' This point is reached only after every field has been processed, so the message appears
        ' once per check, however many fields failed.
        If RtnErr = True Then
            ' エラー有りの場合、エラーメッセージを表示し、フォーカスをセット
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' ErrFocus is not Nothing here, because it was set together with RtnErr at the first
            ' failure. In Web Forms, Focus marks the control to be focused when the page is
            ' rendered, so the cursor lands on that box after the response reaches the browser.
            ErrFocus.Focus()
            ' False means at least one box now holds 0 in place of its input. The other boxes
            ' already hold their formatted values, so the page shows every correction alongside
            ' the message.
            RtnValue = False
        Else
            ' True means every box held a number and now holds it in grouped form, such as
            ' "1,234". Any later read of Text sees the separators. Decimal.Parse with its default
            ' style accepts those separators, so the formatted text parses back to the same
            ' amount.
            RtnValue = True
        End If

        ' The boxes have been rewritten by this point whatever the result. A caller that gets
        ' False still finds the zeroed and formatted values in place.
        Return RtnValue

    End Function

End Class
