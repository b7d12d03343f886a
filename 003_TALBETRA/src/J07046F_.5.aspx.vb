' Narrows, checks and reformats the numeric text boxes of a Web Forms page inside the Gamen_Check
' function. Each box goes through the same steps in a fixed order: StrConv turns full-width
' characters into half-width ones, Decimal.TryParse decides whether the text is a number, and the
' box is then set to 0 or rewritten with digit grouping. Rows 01 to 18 check five columns (J0011,
' J0012, J0014, J0015, J0016), and rows 19 to 36 check four, 162 boxes in all. Every block shares
' blnError and errText, which record whether any box failed and which failed first. After the last
' box, they decide the message, the focus and the Boolean result.
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Reporting.WebForms
Imports Microsoft.Office.Interop
Imports iTextSharp
Imports iTextSharp.text.pdf
Imports iTextSharp.text


Partial Public Class J07046F画
    Inherits System.Web.UI.Page


    'チェック処理
    Private Function Gamen_Check() As Boolean

        ' Every amount box is normalised in place, and the method does not stop at the first
        ' error. When it returns, each box holds either "0" or a grouped whole number, whatever
        ' the result is. The caller sees the rewritten text even when False is returned. The order
        ' of the blocks below fixes which box is "first" when several are wrong.
        Dim blnError As Boolean = False
        ' This stays Nothing until the first failing field. Every block sets it in the same step
        ' that sets blnError to True, so it is never Nothing when blnError is True. The Focus call
        ' at the end relies on that.
        Dim errText As WebControls.TextBox = Nothing

        ' The conversion runs before Decimal.TryParse so that full-width digits, commas, signs and points
        ' typed through an input method are accepted. For example, "１，２３４" becomes "1,234" and
        ' then passes.
        J001101.Text = StrConv(J001101.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001101.Text, Nothing) Then
            ' Anything Decimal.TryParse rejects ends up here, including an empty or all-blank box. A
            ' field the user left empty is therefore rewritten to "0" and still counts as an
            ' error. The Integer 0 is stored as the text "0". That text passes Decimal.TryParse on the
            ' next check, so a repeated check reports only fields the user has changed again.
            J001101.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                ' This guard makes the first failing field in check order win. Without it, errText
                ' would end up on the last faulty field, and the cursor would jump to the bottom
                ' of the grid.
                blnError = True
                ' The box is kept so that focus can be set after every field has been normalised,
                ' not in the middle of the check.
                errText = J001101
            End If
        Else
            ' Decimal.Parse reads the value in full and the custom format reinserts the culture's
            ' group separator every three digits, however many placeholders the pattern has. So
            ' 1234567 becomes "1,234,567" and 12345678901234 becomes "12,345,678,901,234". The
            ' trailing 0 placeholder makes zero show as "0". There is no decimal point in the
            ' pattern, so fractions are rounded away from zero: 1234.5 becomes "1,235" and 0.4
            ' becomes "0". A minus sign is kept, so -1500 becomes "-1,500". The grouped result
            ' must still pass Decimal.TryParse and Decimal.Parse in the same culture, because the next
            ' check reads this text back in. Any change to the pattern has to keep that round trip
            ' working.
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        End If
        ' Each following block repeats the same three steps as the first: narrow the text, reject
        ' it and zero it, or reformat it. A field added to the grid needs its own block in its
        ' place in the check order. Otherwise it is neither normalised nor able to take focus.
        J001201.Text = StrConv(J001201.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001201.Text, Nothing) Then
            ' J001201 is the second box in check order, so it becomes the focus target only when
            ' J001101 passed. With J001101 = "5" and J001201 = "abc", the first box becomes "5",
            ' this box becomes "0" and errText is set to J001201.
            J001201.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' errText holds the control itself, not a copy of its text. The Focus call after
                ' all checks therefore reaches this box even though its Text has just been
                ' overwritten with "0".
                errText = J001201
            End If
        Else
            ' A value with a fraction is rounded before display. "1234567.49" is shown as
            ' "1,234,567" and "999.5" as "1,000", and the lost fraction raises no error.
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        End If
        ' J001401 comes straight after J001201, with no J0013 box between them. Full-width input
        ' such as "－２５０" is narrowed to "-250", which Decimal.TryParse then accepts as a negative
        ' amount.
        J001401.Text = StrConv(J001401.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001401.Text, Nothing) Then
            ' Text that still holds letters, currency marks or brackets after narrowing, such as
            ' "250円" or "(250)", fails Decimal.TryParse with its default number style and lands
            ' here. The box is then reset to "0".
            J001401.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' If J001101 and J001201 both passed and this box failed, focus goes to J001401,
                ' even when every later box in the grid is wrong as well.
                errText = J001401
            End If
        Else
            ' Leading zeros vanish in the rewrite, so "000120" becomes "120". The final "0"
            ' placeholder only makes sure that zero itself still shows one digit.
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        End If
        ' J001501 is the fourth box of row 01. Spaces around the digits, as in " 300 ", are
        ' allowed by Decimal.TryParse and disappear in the rewrite, which leaves "300".
        J001501.Text = StrConv(J001501.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001501.Text, Nothing) Then
            ' A number outside the Decimal range, for example one thirty digits long, fails
            ' Decimal.TryParse and is replaced with "0" like any other rejected text. An oversized
            ' entry therefore also counts as an error.
            J001501.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001501
            End If
        Else
            ' A leading plus sign is accepted by the check and dropped by the format, so "+4500"
            ' becomes "4,500".
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        End If
        ' J001601 is the fifth and last box of row 01. Its result decides the focus only when all
        ' four earlier boxes of the row passed.
        J001601.Text = StrConv(J001601.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001601.Text, Nothing) Then
            J001601.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' Suppose J001101 to J001501 are valid and J001601 = "1E3". Exponent notation is
                ' refused by Decimal.TryParse, so this box becomes "0" and is the one that
                ' receives the focus.
                errText = J001601
            End If
        Else
            ' After this block, row 01 is finished: each of its five boxes holds either "0" or a
            ' grouped whole number. Row 02 continues with the same blnError and errText.
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        End If

        ' The checks run through one row index at a time (01, 02, …) and visit the J0011, J0012,
        ' J0014, J0015 and J0016 columns in turn, with no J0013 column. Moving a block to another
        ' place changes which field receives focus when more than one is wrong.
        J001102.Text = StrConv(J001102.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001102.Text, Nothing) Then
            ' J001102 is the first box of row 02 and the sixth box overall. Text made only of a
            ' decimal point or a sign, such as "." or "-", fails Decimal.TryParse and is replaced
            ' here.
            J001102.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' errText is set only when no earlier box failed. Row 02 therefore takes the focus
                ' only when all five boxes of row 01 passed.
                errText = J001102
            End If
        Else
            ' Entries typed with or without separators end up the same: both "1000000" and
            ' "1,000,000" become "1,000,000".
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        End If
        ' A full-width decimal point is narrowed as well, so "１２．５" becomes "12.5". That text
        ' passes the check and is then rounded to "13" by the format below.
        J001202.Text = StrConv(J001202.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001202.Text, Nothing) Then
            J001202.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001202
            End If
        Else
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        End If
        ' J001402 is the third box of row 02. Hexadecimal text such as "&H1F" fails
        ' Decimal.TryParse, so it is zeroed here and never reaches CDec.
        J001402.Text = StrConv(J001402.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001402.Text, Nothing) Then
            J001402.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' If J001402 is the first failure, it is the eighth box in check order: five boxes
                ' of row 01 and two of row 02 passed before it.
                errText = J001402
            End If
        Else
            ' Negative midpoints also round away from zero, so "-2.5" is shown as "-3" and
            ' "-1234.5" as "-1,235".
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        End If
        ' J001502 is narrowed like every other box, so a full-width minus or plus sign typed
        ' through an input method counts as an ordinary sign.
        J001502.Text = StrConv(J001502.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001502.Text, Nothing) Then
            J001502.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001502
            End If
        Else
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        End If
        ' J001602 ends row 02. The next block moves on to row 03, starting again with the J0011
        ' column.
        J001602.Text = StrConv(J001602.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001602.Text, Nothing) Then
            J001602.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001602
            End If
        Else
            ' By this point ten boxes have been rewritten, whatever the outcome. A later failure
            ' does not undo the formatting already applied to these boxes.
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        End If

        ' Row 03 starts here. J001103 is the eleventh box in check order, so it can be the focus
        ' target only if the ten boxes of rows 01 and 02 all passed.
        J001103.Text = StrConv(J001103.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001103.Text, Nothing) Then
            ' Text that already reads "0" passes the check and is rewritten as "0" by the format.
            ' Only text that cannot be read as a number reaches this replacement.
            J001103.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001103
            End If
        Else
            ' Worked example: "45678.9" is read by CDec as 45678.9 and formatted as "45,679".
            ' "45678.4" gives "45,678".
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        End If
        ' J001203 is the twelfth box. Its text is narrowed before the check even if the box is
        ' later replaced with "0", so the narrowing never affects which box is reported.
        J001203.Text = StrConv(J001203.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001203.Text, Nothing) Then
            J001203.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' When J001203 is the first failure, every later block in all 36 rows still runs
                ' and may zero its own box. errText, however, stays on J001203.
                errText = J001203
            End If
        Else
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        End If
        ' J001403 is the third box of row 03. Full-width digits alone, such as "７７７", narrow to
        ' "777" and pass without any error.
        J001403.Text = StrConv(J001403.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001403.Text, Nothing) Then
            J001403.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001403
            End If
        Else
            ' Amounts up to the Decimal limit keep their grouping: "123456789012" becomes
            ' "123,456,789,012", because the pattern repeats the separator past its written
            ' placeholders.
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        End If
        ' J001503 is the fourth box of row 03. A box the page renders empty arrives here as an
        ' empty string, fails the check and ends up showing "0".
        J001503.Text = StrConv(J001503.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001503.Text, Nothing) Then
            J001503.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001503
            End If
        Else
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        End If
        ' J001603 closes row 03. Fifteen boxes have been normalised once this block finishes.
        J001603.Text = StrConv(J001603.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001603.Text, Nothing) Then
            J001603.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001603
            End If
        Else
            ' A value such as "10.5" is shown as "11". A later check reads "11" back, not 10.5, so
            ' the fraction cannot be recovered from the box.
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        End If

        ' Row 04 starts with J001104, the sixteenth box in check order.
        J001104.Text = StrConv(J001104.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001104.Text, Nothing) Then
            ' Replacing the text with "0" rather than leaving it unchanged lets this box pass on
            ' the next run of the check. The rejected entry is lost, though, and the user has to
            ' type it again.
            J001104.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' If rows 01 to 03 passed and J001104 failed, the cursor goes to the first box of
                ' row 04, even when later rows have further errors.
                errText = J001104
            End If
        Else
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        End If
        ' J001204 is the seventeenth box. Mixed-width input such as "1２3" is narrowed as a whole
        ' to "123", so half-width and full-width digits may be freely combined.
        J001204.Text = StrConv(J001204.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001204.Text, Nothing) Then
            J001204.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' errText ends up on J001204 only when it is the first box in check order to fail.
                ' A failure in J001104, just before it, would already have taken the focus.
                errText = J001204
            End If
        Else
            ' Example: "3,500.75" passes the check and is shown as "3,501". Typed thousands
            ' separators are discarded and rebuilt by the format.
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        End If
        ' J001404 is the third box of row 04, checked after J001204 because no J0013 column exists
        ' in this grid.
        J001404.Text = StrConv(J001404.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001404.Text, Nothing) Then
            J001404.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001404
            End If
        Else
            ' Zero in any written form, such as "0.0" or "000", is rewritten as "0", which makes
            ' the box text uniform for later reads.
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        End If
        ' J001504 is the fourth box of row 04. Leading and trailing spaces left after narrowing
        ' are tolerated by the check.
        J001504.Text = StrConv(J001504.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001504.Text, Nothing) Then
            J001504.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001504
            End If
        Else
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        End If
        ' J001604 closes row 04, which brings the count of handled boxes to twenty.
        J001604.Text = StrConv(J001604.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001604.Text, Nothing) Then
            ' An entry like "1-2" has a sign in the middle, which Decimal.TryParse does not
            ' accept, so the box becomes "0" and counts as a failure.
            J001604.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001604
            End If
        Else
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        End If

        ' Row 05 starts here. J001105 is the twenty-first box in check order.
        J001105.Text = StrConv(J001105.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001105.Text, Nothing) Then
            J001105.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' J001105 gets the focus only when the twenty boxes of rows 01 to 04 all passed.
                errText = J001105
            End If
        Else
            ' "-0.4" and "0.4" both have a rounded magnitude of zero, and a plain "0" needs no
            ' separator. Only non-zero values gain a comma, starting at 1,000.
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        End If
        ' J001205 is the twenty-second box. Narrowing also turns a full-width comma into an
        ' ordinary comma, so "５，０００" becomes "5,000" and passes.
        J001205.Text = StrConv(J001205.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001205.Text, Nothing) Then
            J001205.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001205
            End If
        Else
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        End If
        ' J001405 is the third box of row 05. Each box is checked independently, so a failure here
        ' has no effect on whether J001505 passes.
        J001405.Text = StrConv(J001405.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001405.Text, Nothing) Then
            J001405.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001405
            End If
        Else
            ' Example: "2500000.5" becomes "2,500,001" because the midpoint rounds up.
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        End If
        ' J001505 is the fourth box of row 05. The rewrite is applied even when an earlier box
        ' already failed, so the whole grid is tidied up in a single postback.
        J001505.Text = StrConv(J001505.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001505.Text, Nothing) Then
            J001505.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001505
            End If
        Else
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        End If
        ' J001605 ends row 05, after which twenty-five boxes are settled.
        J001605.Text = StrConv(J001605.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001605.Text, Nothing) Then
            J001605.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001605
            End If
        Else
            ' Entries already in grouped form are stable. "12,345" is read as 12345 and written
            ' back as "12,345", unchanged.
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        End If

        ' Row 06 starts with J001106, the twenty-sixth box.
        J001106.Text = StrConv(J001106.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001106.Text, Nothing) Then
            ' Text such as "1.2.3" holds two decimal points, fails Decimal.TryParse and is
            ' replaced by "0".
            J001106.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' errText reaches J001106 only when every box of rows 01 to 05 passed.
                errText = J001106
            End If
        Else
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        End If
        ' J001206 is the twenty-seventh box. Narrowing works on the whole string, so a full-width
        ' sign and digits together, as in "－１００", become "-100".
        J001206.Text = StrConv(J001206.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001206.Text, Nothing) Then
            J001206.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001206
            End If
        Else
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        End If
        ' J001406 is the third box of row 06, checked after J001206.
        J001406.Text = StrConv(J001406.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001406.Text, Nothing) Then
            J001406.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001406
            End If
        Else
            ' Example: "-98765.5" becomes "-98,766". The sign stays, and the magnitude rounds away
            ' from zero.
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        End If
        ' J001506 is the fourth box of row 06. An input of only spaces after narrowing fails the
        ' check and becomes "0".
        J001506.Text = StrConv(J001506.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001506.Text, Nothing) Then
            J001506.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001506
            End If
        Else
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        End If
        ' J001606 ends row 06. Thirty boxes have been handled at this point.
        J001606.Text = StrConv(J001606.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001606.Text, Nothing) Then
            J001606.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001606
            End If
        Else
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        End If

        ' Row 07 starts with J001107, the thirty-first box in check order.
        J001107.Text = StrConv(J001107.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001107.Text, Nothing) Then
            ' Symbols such as "%" or "¥" are not part of the default number style, so "50%" or
            ' "¥500" fail here and show "0" afterwards.
            J001107.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001107
            End If
        Else
            ' Example: "7000.49" becomes "7,000", while "7000.5" becomes "7,001".
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        End If
        ' J001207 is the thirty-second box. It is narrowed and checked even when an earlier box
        ' has already failed, because the check never stops early.
        J001207.Text = StrConv(J001207.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001207.Text, Nothing) Then
            J001207.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001207
            End If
        Else
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        End If
        ' J001407 is the third box of row 07, coming after J001207 with no J0013 column in
        ' between.
        J001407.Text = StrConv(J001407.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001407.Text, Nothing) Then
            J001407.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001407
            End If
        Else
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        End If
        ' J001507 is the fourth box of row 07. Full-width spaces around the digits narrow to
        ' ordinary spaces, which Decimal.TryParse ignores.
        J001507.Text = StrConv(J001507.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001507.Text, Nothing) Then
            J001507.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001507
            End If
        Else
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        End If
        ' J001607 ends row 07, bringing the handled count to thirty-five.
        J001607.Text = StrConv(J001607.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001607.Text, Nothing) Then
            J001607.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001607
            End If
        Else
            ' The grouped text here is what the next postback reads. "1,234" still passes, because
            ' group separators are accepted by Decimal.TryParse.
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        End If

        ' Row 08 starts with J001108, the thirty-sixth box.
        J001108.Text = StrConv(J001108.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001108.Text, Nothing) Then
            J001108.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' If J001108 is the first failing box, thirty-five boxes passed before it.
                errText = J001108
            End If
        Else
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        End If
        ' J001208 is the thirty-seventh box. The narrowing leaves characters that have no
        ' half-width form unchanged, and such characters make the check fail.
        J001208.Text = StrConv(J001208.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001208.Text, Nothing) Then
            J001208.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001208
            End If
        Else
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        End If
        ' J001408 is the third box of row 08.
        J001408.Text = StrConv(J001408.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001408.Text, Nothing) Then
            J001408.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001408
            End If
        Else
            ' Example: "88888.8" becomes "88,889".
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        End If
        ' J001508 is the fourth box of row 08. Its result is independent of the other boxes; only
        ' the focus depends on the order.
        J001508.Text = StrConv(J001508.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001508.Text, Nothing) Then
            J001508.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001508
            End If
        Else
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        End If
        ' J001608 ends row 08. Forty boxes are now handled.
        J001608.Text = StrConv(J001608.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001608.Text, Nothing) Then
            J001608.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001608
            End If
        Else
            ' A value of exactly one thousand is the smallest that gets a separator: "1000"
            ' becomes "1,000", while "999" stays "999".
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        End If

        ' Row 09 starts with J001109, the forty-first box.
        J001109.Text = StrConv(J001109.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001109.Text, Nothing) Then
            ' A box reset to "0" here still shows "0" on the returned page, so the user sees which
            ' entries were discarded.
            J001109.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001109
            End If
        Else
            ' Example: "60000.5" becomes "60,001".
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        End If
        ' J001209 is the forty-second box in check order.
        J001209.Text = StrConv(J001209.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001209.Text, Nothing) Then
            J001209.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001209
            End If
        Else
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        End If
        ' J001409 is the third box of row 09.
        J001409.Text = StrConv(J001409.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001409.Text, Nothing) Then
            J001409.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001409
            End If
        Else
            ' A decimal fraction below one half rounds down: "4321.49" becomes "4,321".
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        End If
        ' J001509 is the fourth box of row 09.
        J001509.Text = StrConv(J001509.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001509.Text, Nothing) Then
            J001509.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001509
            End If
        Else
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        End If
        ' J001609 ends row 09, the forty-fifth box.
        J001609.Text = StrConv(J001609.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001609.Text, Nothing) Then
            J001609.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001609
            End If
        Else
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        End If

        ' Row 10 starts with J001110, the forty-sixth box.
        J001110.Text = StrConv(J001110.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001110.Text, Nothing) Then
            J001110.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' errText lands on J001110 only if forty-five earlier boxes passed.
                errText = J001110
            End If
        Else
            ' Example: "100000" becomes "100,000".
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        End If
        ' J001210 is the forty-seventh box.
        J001210.Text = StrConv(J001210.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001210.Text, Nothing) Then
            J001210.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001210
            End If
        Else
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        End If
        ' J001410 is the third box of row 10.
        J001410.Text = StrConv(J001410.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001410.Text, Nothing) Then
            J001410.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001410
            End If
        Else
            ' Example: "-500.5" becomes "-501".
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        End If
        ' J001510 is the fourth box of row 10.
        J001510.Text = StrConv(J001510.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001510.Text, Nothing) Then
            J001510.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001510
            End If
        Else
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        End If
        ' J001610 ends row 10, making fifty boxes handled.
        J001610.Text = StrConv(J001610.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001610.Text, Nothing) Then
            J001610.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001610
            End If
        Else
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        End If

        ' Row 11 starts with J001111, the fifty-first box.
        J001111.Text = StrConv(J001111.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001111.Text, Nothing) Then
            J001111.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001111
            End If
        Else
            ' Example: "2222.2" becomes "2,222".
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        End If
        ' J001211 is the fifty-second box.
        J001211.Text = StrConv(J001211.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001211.Text, Nothing) Then
            J001211.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001211
            End If
        Else
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        End If
        ' J001411 is the third box of row 11.
        J001411.Text = StrConv(J001411.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001411.Text, Nothing) Then
            J001411.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001411
            End If
        Else
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        End If
        ' J001511 is the fourth box of row 11.
        J001511.Text = StrConv(J001511.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001511.Text, Nothing) Then
            J001511.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001511
            End If
        Else
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        End If
        ' J001611 ends row 11, the fifty-fifth box.
        J001611.Text = StrConv(J001611.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001611.Text, Nothing) Then
            J001611.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001611
            End If
        Else
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        End If

        ' Row 12 starts with J001112, the fifty-sixth box.
        J001112.Text = StrConv(J001112.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001112.Text, Nothing) Then
            J001112.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001112
            End If
        Else
            ' Example: "3500000" becomes "3,500,000".
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        End If
        J001212.Text = StrConv(J001212.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001212.Text, Nothing) Then
            J001212.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001212
            End If
        Else
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        End If
        ' J001412 is the third box of row 12, the fifty-eighth overall.
        J001412.Text = StrConv(J001412.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001412.Text, Nothing) Then
            J001412.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001412
            End If
        Else
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        End If
        J001512.Text = StrConv(J001512.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001512.Text, Nothing) Then
            J001512.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001512
            End If
        Else
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        End If
        ' J001612 ends row 12, which brings the total handled to sixty.
        J001612.Text = StrConv(J001612.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001612.Text, Nothing) Then
            J001612.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001612
            End If
        Else
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        End If

        ' Row 13 starts with J001113, the sixty-first box.
        J001113.Text = StrConv(J001113.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001113.Text, Nothing) Then
            J001113.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001113
            End If
        Else
            ' Example: "1234.5" and "1235" both end up as "1,235", so the two entries can no
            ' longer be told apart after the check.
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        End If
        J001213.Text = StrConv(J001213.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001213.Text, Nothing) Then
            J001213.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001213
            End If
        Else
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        End If
        ' J001413 is the third box of row 13.
        J001413.Text = StrConv(J001413.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001413.Text, Nothing) Then
            J001413.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001413
            End If
        Else
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        End If
        J001513.Text = StrConv(J001513.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001513.Text, Nothing) Then
            J001513.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001513
            End If
        Else
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        End If
        ' J001613 ends row 13, the sixty-fifth box.
        J001613.Text = StrConv(J001613.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001613.Text, Nothing) Then
            J001613.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001613
            End If
        Else
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        End If

        ' Row 14 starts with J001114, the sixty-sixth box.
        J001114.Text = StrConv(J001114.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001114.Text, Nothing) Then
            J001114.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001114
            End If
        Else
            ' Example: "9999.5" becomes "10,000", because rounding can add a digit and a
            ' separator.
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        End If
        J001214.Text = StrConv(J001214.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001214.Text, Nothing) Then
            J001214.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001214
            End If
        Else
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        End If
        ' J001414 is the third box of row 14.
        J001414.Text = StrConv(J001414.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001414.Text, Nothing) Then
            J001414.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001414
            End If
        Else
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        End If
        J001514.Text = StrConv(J001514.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001514.Text, Nothing) Then
            J001514.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001514
            End If
        Else
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        End If
        ' J001614 ends row 14, the seventieth box.
        J001614.Text = StrConv(J001614.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001614.Text, Nothing) Then
            J001614.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001614
            End If
        Else
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        End If

        ' Row 15 starts with J001115, the seventy-first box.
        J001115.Text = StrConv(J001115.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001115.Text, Nothing) Then
            J001115.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001115
            End If
        Else
            ' Example: "0.5" becomes "1", and "-0.5" becomes "-1".
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        End If
        J001215.Text = StrConv(J001215.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001215.Text, Nothing) Then
            J001215.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001215
            End If
        Else
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        End If
        ' J001415 is the third box of row 15.
        J001415.Text = StrConv(J001415.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001415.Text, Nothing) Then
            J001415.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001415
            End If
        Else
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        End If
        J001515.Text = StrConv(J001515.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001515.Text, Nothing) Then
            J001515.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001515
            End If
        Else
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        End If
        ' J001615 ends row 15, the seventy-fifth box.
        J001615.Text = StrConv(J001615.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001615.Text, Nothing) Then
            J001615.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001615
            End If
        Else
            J001615.Text = String.Format("{0:###,###,###,##0}", CDec(J001615.Text))
        End If


        ' Row 16 starts with J001116, the seventy-sixth box.
        J001116.Text = StrConv(J001116.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001116.Text, Nothing) Then
            J001116.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001116
            End If
        Else
            ' Example: "15000.25" becomes "15,000".
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        End If
        J001216.Text = StrConv(J001216.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001216.Text, Nothing) Then
            J001216.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001216
            End If
        Else
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        End If
        ' J001416 is the third box of row 16.
        J001416.Text = StrConv(J001416.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001416.Text, Nothing) Then
            J001416.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001416
            End If
        Else
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        End If
        J001516.Text = StrConv(J001516.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001516.Text, Nothing) Then
            J001516.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001516
            End If
        Else
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        End If
        ' J001616 ends row 16, the eightieth box.
        J001616.Text = StrConv(J001616.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001616.Text, Nothing) Then
            J001616.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001616
            End If
        Else
            J001616.Text = String.Format("{0:###,###,###,##0}", CDec(J001616.Text))
        End If

        ' Row 17 starts with J001117, the eighty-first box.
        J001117.Text = StrConv(J001117.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001117.Text, Nothing) Then
            J001117.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001117
            End If
        Else
            ' Example: "-75000" becomes "-75,000".
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        End If
        J001217.Text = StrConv(J001217.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001217.Text, Nothing) Then
            J001217.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001217
            End If
        Else
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        End If
        ' J001417 is the third box of row 17.
        J001417.Text = StrConv(J001417.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001417.Text, Nothing) Then
            J001417.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001417
            End If
        Else
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        End If
        J001517.Text = StrConv(J001517.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001517.Text, Nothing) Then
            J001517.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001517
            End If
        Else
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        End If
        ' J001617 ends row 17, the eighty-fifth box.
        J001617.Text = StrConv(J001617.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001617.Text, Nothing) Then
            J001617.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001617
            End If
        Else
            J001617.Text = String.Format("{0:###,###,###,##0}", CDec(J001617.Text))
        End If

        ' Row 18 starts with J001118, the eighty-sixth box. Row 18 is the last row with five
        ' columns.
        J001118.Text = StrConv(J001118.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001118.Text, Nothing) Then
            J001118.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001118
            End If
        Else
            ' Example: "50.5" becomes "51".
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        End If
        J001218.Text = StrConv(J001218.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001218.Text, Nothing) Then
            J001218.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001218
            End If
        Else
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        End If
        ' J001418 is the third box of row 18.
        J001418.Text = StrConv(J001418.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001418.Text, Nothing) Then
            J001418.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001418
            End If
        Else
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        End If
        J001518.Text = StrConv(J001518.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001518.Text, Nothing) Then
            J001518.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001518
            End If
        Else
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        End If
        ' J001618 is the last J0016 box checked, the ninetieth box overall.
        J001618.Text = StrConv(J001618.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001618.Text, Nothing) Then
            J001618.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001618
            End If
        Else
            J001618.Text = String.Format("{0:###,###,###,##0}", CDec(J001618.Text))
        End If

        ' From index 19 onward there is no J0016 box in the check, so each of these later groups
        ' has only four fields.
        J001119.Text = StrConv(J001119.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001119.Text, Nothing) Then
            ' J001119 is the ninety-first box in check order and the first box of the four-column
            ' rows.
            J001119.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001119
            End If
        Else
            ' Example: "4000.4" becomes "4,000".
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        End If
        ' J001219 is the ninety-second box.
        J001219.Text = StrConv(J001219.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001219.Text, Nothing) Then
            J001219.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001219
            End If
        Else
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        End If
        ' J001419 is the third box of row 19.
        J001419.Text = StrConv(J001419.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001419.Text, Nothing) Then
            J001419.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001419
            End If
        Else
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        End If
        ' J001519 closes row 19. With no J0016 box, the next block goes straight to row 20.
        J001519.Text = StrConv(J001519.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001519.Text, Nothing) Then
            J001519.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001519
            End If
        Else
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        End If

        ' Row 20 starts with J001120, the ninety-fifth box.
        J001120.Text = StrConv(J001120.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001120.Text, Nothing) Then
            J001120.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001120
            End If
        Else
            ' Example: "27500" becomes "27,500".
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        End If
        J001220.Text = StrConv(J001220.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001220.Text, Nothing) Then
            J001220.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001220
            End If
        Else
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        End If
        ' J001420 is the third box of row 20.
        J001420.Text = StrConv(J001420.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001420.Text, Nothing) Then
            J001420.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001420
            End If
        Else
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        End If
        ' J001520 ends row 20, the ninety-eighth box.
        J001520.Text = StrConv(J001520.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001520.Text, Nothing) Then
            J001520.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001520
            End If
        Else
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        End If

        ' Row 21 starts with J001121, the ninety-ninth box.
        J001121.Text = StrConv(J001121.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001121.Text, Nothing) Then
            J001121.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001121
            End If
        Else
            ' Example: "-0.5" rounds to "-1".
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        End If
        J001221.Text = StrConv(J001221.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001221.Text, Nothing) Then
            J001221.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001221
            End If
        Else
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        End If
        ' J001421 is the third box of row 21, the hundred-and-first box.
        J001421.Text = StrConv(J001421.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001421.Text, Nothing) Then
            J001421.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001421
            End If
        Else
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        End If
        ' J001521 ends row 21, the hundred-and-second box.
        J001521.Text = StrConv(J001521.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001521.Text, Nothing) Then
            J001521.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001521
            End If
        Else
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        End If

        ' Row 22 starts with J001122, the hundred-and-third box.
        J001122.Text = StrConv(J001122.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001122.Text, Nothing) Then
            J001122.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001122
            End If
        Else
            ' Example: "1234567890" becomes "1,234,567,890".
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        End If
        J001222.Text = StrConv(J001222.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001222.Text, Nothing) Then
            J001222.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001222
            End If
        Else
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        End If
        ' J001422 is the third box of row 22.
        J001422.Text = StrConv(J001422.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001422.Text, Nothing) Then
            J001422.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001422
            End If
        Else
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        End If
        ' J001522 ends row 22, the hundred-and-sixth box.
        J001522.Text = StrConv(J001522.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001522.Text, Nothing) Then
            J001522.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001522
            End If
        Else
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        End If

        ' Row 23 starts with J001123, the hundred-and-seventh box.
        J001123.Text = StrConv(J001123.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001123.Text, Nothing) Then
            J001123.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001123
            End If
        Else
            ' Example: "333.3" becomes "333", below the size that gets a separator.
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        End If
        J001223.Text = StrConv(J001223.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001223.Text, Nothing) Then
            J001223.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001223
            End If
        Else
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        End If
        ' J001423 is the third box of row 23.
        J001423.Text = StrConv(J001423.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001423.Text, Nothing) Then
            J001423.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001423
            End If
        Else
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        End If
        ' J001523 ends row 23, the hundred-and-tenth box.
        J001523.Text = StrConv(J001523.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001523.Text, Nothing) Then
            J001523.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001523
            End If
        Else
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        End If

        ' Row 24 starts with J001124, the hundred-and-eleventh box.
        J001124.Text = StrConv(J001124.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001124.Text, Nothing) Then
            J001124.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001124
            End If
        Else
            ' Example: "8000.5" becomes "8,001".
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        End If
        J001224.Text = StrConv(J001224.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001224.Text, Nothing) Then
            J001224.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001224
            End If
        Else
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        End If
        ' J001424 is the third box of row 24.
        J001424.Text = StrConv(J001424.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001424.Text, Nothing) Then
            J001424.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001424
            End If
        Else
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        End If
        ' J001524 ends row 24, the hundred-and-fourteenth box.
        J001524.Text = StrConv(J001524.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001524.Text, Nothing) Then
            J001524.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001524
            End If
        Else
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        End If

        ' Row 25 starts with J001125, the hundred-and-fifteenth box.
        J001125.Text = StrConv(J001125.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001125.Text, Nothing) Then
            J001125.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001125
            End If
        Else
            ' Example: "+250" becomes "250".
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        End If
        J001225.Text = StrConv(J001225.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001225.Text, Nothing) Then
            J001225.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001225
            End If
        Else
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        End If
        ' J001425 is the third box of row 25.
        J001425.Text = StrConv(J001425.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001425.Text, Nothing) Then
            J001425.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001425
            End If
        Else
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        End If
        ' J001525 ends row 25, the hundred-and-eighteenth box.
        J001525.Text = StrConv(J001525.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001525.Text, Nothing) Then
            J001525.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001525
            End If
        Else
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        End If

        ' Row 26 starts with J001126, the hundred-and-nineteenth box.
        J001126.Text = StrConv(J001126.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001126.Text, Nothing) Then
            J001126.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001126
            End If
        Else
            ' Example: "6500.75" becomes "6,501".
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        End If
        J001226.Text = StrConv(J001226.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001226.Text, Nothing) Then
            J001226.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001226
            End If
        Else
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        End If
        ' J001426 is the third box of row 26.
        J001426.Text = StrConv(J001426.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001426.Text, Nothing) Then
            J001426.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001426
            End If
        Else
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        End If
        ' J001526 ends row 26, the hundred-and-twenty-second box.
        J001526.Text = StrConv(J001526.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001526.Text, Nothing) Then
            J001526.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001526
            End If
        Else
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        End If

        ' Row 27 starts with J001127, the hundred-and-twenty-third box.
        J001127.Text = StrConv(J001127.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001127.Text, Nothing) Then
            J001127.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001127
            End If
        Else
            ' Example: "12000000" becomes "12,000,000".
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        End If
        J001227.Text = StrConv(J001227.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001227.Text, Nothing) Then
            J001227.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001227
            End If
        Else
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        End If
        ' J001427 is the third box of row 27.
        J001427.Text = StrConv(J001427.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001427.Text, Nothing) Then
            J001427.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001427
            End If
        Else
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        End If
        ' J001527 ends row 27, the hundred-and-twenty-sixth box.
        J001527.Text = StrConv(J001527.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001527.Text, Nothing) Then
            J001527.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001527
            End If
        Else
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        End If

        ' Row 28 starts with J001128, the hundred-and-twenty-seventh box.
        J001128.Text = StrConv(J001128.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001128.Text, Nothing) Then
            J001128.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001128
            End If
        Else
            ' Example: "-1000" becomes "-1,000".
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        End If
        J001228.Text = StrConv(J001228.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001228.Text, Nothing) Then
            J001228.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001228
            End If
        Else
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        End If
        ' J001428 is the third box of row 28.
        J001428.Text = StrConv(J001428.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001428.Text, Nothing) Then
            J001428.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001428
            End If
        Else
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        End If
        ' J001528 ends row 28, the hundred-and-thirtieth box.
        J001528.Text = StrConv(J001528.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001528.Text, Nothing) Then
            J001528.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001528
            End If
        Else
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        End If

        ' Row 29 starts with J001129, the hundred-and-thirty-first box.
        J001129.Text = StrConv(J001129.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001129.Text, Nothing) Then
            J001129.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001129
            End If
        Else
            ' Example: "2.5" becomes "3".
            J001129.Text = String.Format("{0:###,###,###,##0}", CDec(J001129.Text))
        End If
        J001229.Text = StrConv(J001229.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001229.Text, Nothing) Then
            J001229.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001229
            End If
        Else
            J001229.Text = String.Format("{0:###,###,###,##0}", CDec(J001229.Text))
        End If
        ' J001429 is the third box of row 29.
        J001429.Text = StrConv(J001429.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001429.Text, Nothing) Then
            J001429.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001429
            End If
        Else
            J001429.Text = String.Format("{0:###,###,###,##0}", CDec(J001429.Text))
        End If
        ' J001529 ends row 29, the hundred-and-thirty-fourth box.
        J001529.Text = StrConv(J001529.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001529.Text, Nothing) Then
            J001529.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001529
            End If
        Else
            J001529.Text = String.Format("{0:###,###,###,##0}", CDec(J001529.Text))
        End If

        ' Row 30 starts with J001130, the hundred-and-thirty-fifth box.
        J001130.Text = StrConv(J001130.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001130.Text, Nothing) Then
            J001130.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001130
            End If
        Else
            ' Example: "700000.5" becomes "700,001".
            J001130.Text = String.Format("{0:###,###,###,##0}", CDec(J001130.Text))
        End If
        J001230.Text = StrConv(J001230.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001230.Text, Nothing) Then
            J001230.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001230
            End If
        Else
            J001230.Text = String.Format("{0:###,###,###,##0}", CDec(J001230.Text))
        End If
        ' J001430 is the third box of row 30.
        J001430.Text = StrConv(J001430.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001430.Text, Nothing) Then
            J001430.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001430
            End If
        Else
            J001430.Text = String.Format("{0:###,###,###,##0}", CDec(J001430.Text))
        End If
        ' J001530 ends row 30, the hundred-and-thirty-eighth box.
        J001530.Text = StrConv(J001530.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001530.Text, Nothing) Then
            J001530.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001530
            End If
        Else
            J001530.Text = String.Format("{0:###,###,###,##0}", CDec(J001530.Text))
        End If

        ' Row 31 starts with J001131, the hundred-and-thirty-ninth box.
        J001131.Text = StrConv(J001131.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001131.Text, Nothing) Then
            J001131.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001131
            End If
        Else
            ' Example: "48.49" becomes "48".
            J001131.Text = String.Format("{0:###,###,###,##0}", CDec(J001131.Text))
        End If
        J001231.Text = StrConv(J001231.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001231.Text, Nothing) Then
            J001231.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001231
            End If
        Else
            J001231.Text = String.Format("{0:###,###,###,##0}", CDec(J001231.Text))
        End If
        ' J001431 is the third box of row 31.
        J001431.Text = StrConv(J001431.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001431.Text, Nothing) Then
            J001431.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001431
            End If
        Else
            J001431.Text = String.Format("{0:###,###,###,##0}", CDec(J001431.Text))
        End If
        ' J001531 ends row 31, the hundred-and-forty-second box.
        J001531.Text = StrConv(J001531.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001531.Text, Nothing) Then
            J001531.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001531
            End If
        Else
            J001531.Text = String.Format("{0:###,###,###,##0}", CDec(J001531.Text))
        End If

        ' Row 32 starts with J001132, the hundred-and-forty-third box.
        J001132.Text = StrConv(J001132.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001132.Text, Nothing) Then
            J001132.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001132
            End If
        Else
            ' Example: "5555555" becomes "5,555,555".
            J001132.Text = String.Format("{0:###,###,###,##0}", CDec(J001132.Text))
        End If
        J001232.Text = StrConv(J001232.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001232.Text, Nothing) Then
            J001232.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001232
            End If
        Else
            J001232.Text = String.Format("{0:###,###,###,##0}", CDec(J001232.Text))
        End If
        ' J001432 is the third box of row 32.
        J001432.Text = StrConv(J001432.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001432.Text, Nothing) Then
            J001432.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001432
            End If
        Else
            J001432.Text = String.Format("{0:###,###,###,##0}", CDec(J001432.Text))
        End If
        ' J001532 ends row 32, the hundred-and-forty-sixth box.
        J001532.Text = StrConv(J001532.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001532.Text, Nothing) Then
            J001532.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001532
            End If
        Else
            J001532.Text = String.Format("{0:###,###,###,##0}", CDec(J001532.Text))
        End If

        ' Row 33 starts with J001133, the hundred-and-forty-seventh box.
        J001133.Text = StrConv(J001133.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001133.Text, Nothing) Then
            J001133.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001133
            End If
        Else
            ' Example: "-3.5" becomes "-4".
            J001133.Text = String.Format("{0:###,###,###,##0}", CDec(J001133.Text))
        End If
        J001233.Text = StrConv(J001233.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001233.Text, Nothing) Then
            J001233.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001233
            End If
        Else
            J001233.Text = String.Format("{0:###,###,###,##0}", CDec(J001233.Text))
        End If
        ' J001433 is the third box of row 33.
        J001433.Text = StrConv(J001433.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001433.Text, Nothing) Then
            J001433.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001433
            End If
        Else
            J001433.Text = String.Format("{0:###,###,###,##0}", CDec(J001433.Text))
        End If
        ' J001533 ends row 33, the hundred-and-fiftieth box.
        J001533.Text = StrConv(J001533.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001533.Text, Nothing) Then
            J001533.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001533
            End If
        Else
            J001533.Text = String.Format("{0:###,###,###,##0}", CDec(J001533.Text))
        End If

        ' Row 34 starts with J001134, the hundred-and-fifty-first box.
        J001134.Text = StrConv(J001134.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001134.Text, Nothing) Then
            J001134.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001134
            End If
        Else
            ' Example: "20000" becomes "20,000".
            J001134.Text = String.Format("{0:###,###,###,##0}", CDec(J001134.Text))
        End If
        J001234.Text = StrConv(J001234.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001234.Text, Nothing) Then
            J001234.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001234
            End If
        Else
            J001234.Text = String.Format("{0:###,###,###,##0}", CDec(J001234.Text))
        End If
        ' J001434 is the third box of row 34.
        J001434.Text = StrConv(J001434.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001434.Text, Nothing) Then
            J001434.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001434
            End If
        Else
            J001434.Text = String.Format("{0:###,###,###,##0}", CDec(J001434.Text))
        End If
        ' J001534 ends row 34, the hundred-and-fifty-fourth box.
        J001534.Text = StrConv(J001534.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001534.Text, Nothing) Then
            J001534.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001534
            End If
        Else
            J001534.Text = String.Format("{0:###,###,###,##0}", CDec(J001534.Text))
        End If

        ' Row 35 starts with J001135, the hundred-and-fifty-fifth box.
        J001135.Text = StrConv(J001135.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001135.Text, Nothing) Then
            J001135.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001135
            End If
        Else
            ' Example: "999999.5" becomes "1,000,000".
            J001135.Text = String.Format("{0:###,###,###,##0}", CDec(J001135.Text))
        End If
        J001235.Text = StrConv(J001235.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001235.Text, Nothing) Then
            J001235.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001235
            End If
        Else
            J001235.Text = String.Format("{0:###,###,###,##0}", CDec(J001235.Text))
        End If
        ' J001435 is the third box of row 35.
        J001435.Text = StrConv(J001435.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001435.Text, Nothing) Then
            J001435.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001435
            End If
        Else
            J001435.Text = String.Format("{0:###,###,###,##0}", CDec(J001435.Text))
        End If
        ' J001535 ends row 35, the hundred-and-fifty-eighth box.
        J001535.Text = StrConv(J001535.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001535.Text, Nothing) Then
            J001535.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001535
            End If
        Else
            J001535.Text = String.Format("{0:###,###,###,##0}", CDec(J001535.Text))
        End If

        ' Row 36 is the last row checked. J001136 is the hundred-and-fifty-ninth box.
        J001136.Text = StrConv(J001136.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001136.Text, Nothing) Then
            J001136.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' J001136 receives the focus only when all hundred and fifty-eight earlier boxes
                ' passed.
                errText = J001136
            End If
        Else
            J001136.Text = String.Format("{0:###,###,###,##0}", CDec(J001136.Text))
        End If
        J001236.Text = StrConv(J001236.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001236.Text, Nothing) Then
            J001236.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001236
            End If
        Else
            J001236.Text = String.Format("{0:###,###,###,##0}", CDec(J001236.Text))
        End If
        ' J001436 is the hundred-and-sixty-first box, one before the last.
        J001436.Text = StrConv(J001436.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001436.Text, Nothing) Then
            J001436.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                errText = J001436
            End If
        Else
            J001436.Text = String.Format("{0:###,###,###,##0}", CDec(J001436.Text))
        End If
        ' J001536 is the last box checked, the hundred-and-sixty-second. A failure here sets the
        ' focus only when every other box in the grid passed.
        J001536.Text = StrConv(J001536.Text, VbStrConv.Narrow, 0) 'KeyPressイベントではWebの処理系で日本語入力に対応できないため
        'もし日本語がきても数字に変換
        If Not Decimal.TryParse(J001536.Text, Nothing) Then
            J001536.Text = 0
            '最初のエラーフィールドの場合
            If blnError = False Then
                blnError = True
                ' If J001536 is the only failing box, errText is first set here. It cannot be
                ' Nothing when blnError is True in the final step.
                errText = J001536
            End If
        Else
            ' After this rewrite, every box in the grid has been normalised, and the final step
            ' uses only blnError and errText.
            J001536.Text = String.Format("{0:###,###,###,##0}", CDec(J001536.Text))
        End If
        'エラー結果の戻り
        If blnError = True Then
            ' There is one warning for the whole check, however many boxes were wrong. Each faulty
            ' box already shows "0" at this point.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus on a Web Forms control takes effect when the page is rendered. The cursor
            ' therefore lands on this box in the browser after the postback, not during this call.
            errText.Focus()
            ' False tells the caller that at least one box was replaced with 0. The other boxes
            ' have still been reformatted.
            Gamen_Check = False
        Else
            ' True is returned only when every box passed IsNumeric. By now each of them holds the
            ' grouped form of its value.
            Gamen_Check = True
        End If

    End Function

End Class
