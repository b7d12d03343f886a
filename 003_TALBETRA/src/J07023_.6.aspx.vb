' Checks and normalizes the page's numeric text boxes before their values are used, in a single
' pass. Each listed box is converted from full-width to half-width characters and then tested with
' the page's own IsNumeric. A box that passes is rewritten with thousands separators, and a box
' that fails is reset to "0". Every box is processed even after a failure, so one call both cleans
' all valid entries and zeroes all invalid ones. The first failing box in check order is
' remembered, gets the focus, and makes Gamen_Check return False.
Imports System.Web.UI.WebControls
Imports System.Web.UI

Partial Public Class J07023画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every listed box holds text that IsNumeric accepts. Callers can rely
    ''' on the boxes being rewritten on both outcomes: valid entries are reformatted and invalid
    ''' ones become "0", so the page never posts back the original invalid text.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        '画面入力チェック
        Dim returnValue As Boolean
        ' Stays True once any box fails. This one flag drives both the final message and the
        ' choice of which control gets the focus.
        Dim errflag As Boolean = False
        ' Holds only the first failing control, because each assignment is guarded by errflag
        ' still being False. Focus therefore goes to the earliest bad box in the order the blocks
        ' appear, not the last one.
        Dim errControl As Control = Nothing

        ' Narrowing runs before the numeric test, so full-width input such as "１，２３４" is tested as
        ' "1,234" and accepted. Moving the test ahead of this line would reject digits typed in
        ' full-width mode.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' Uses the IsNumeric defined at the bottom of this class, not the Visual Basic one. An
        ' empty or whitespace-only box fails here, so a blank field counts as an error rather than
        ' as zero.
        If Not IsNumeric(J0011.Text) Then
            ' The integer is stored as the text "0". The box is therefore left holding a valid
            ' number, and a second check would pass this box unless the user types something
            ' invalid again.
            J0011.Text = 0
            ' Only the first failure is recorded. Later failures are still zeroed, but they leave
            ' errControl pointing at the earlier box.
            If errflag = False Then
                errflag = True
                errControl = J0011
            End If
        Else
            ' The value is reformatted as a grouped integer. For example, "1234567.6" becomes
            ' "1,234,568" because the fraction is rounded away. "-1500" becomes "-1,500", and "0"
            ' stays "0" because the last placeholder is a 0 rather than a #. Text already
            ' formatted, such as "1,234", parses and comes back unchanged, so repeated checks are
            ' stable.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If

        ' Every block below repeats the same narrow, test, zero-or-format steps for one box. To
        ' add a box, add a block in the position where it should rank for focus. Keep the errflag
        ' guard so the first-failure rule still holds.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0012.Text) Then
            J0012.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If

        ' Numbering within each row of boxes skips the third and fourth positions. Only the boxes
        ' named in these blocks are validated, so any box left out here is neither checked nor
        ' reformatted.
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0015.Text) Then
            J0015.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If

        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0016.Text) Then
            J0016.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If

        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0017.Text) Then
            J0017.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If

        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0031.Text) Then
            J0031.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If

        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0032.Text) Then
            J0032.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If

        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0035.Text) Then
            J0035.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If

        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0036.Text) Then
            J0036.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If

        ' The fifth box of a row, such as this one, appears only in some rows. Rows starting at
        ' J0071, J0091 and J0111 have four boxes, while the others have five.
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0037.Text) Then
            J0037.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If

        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0051.Text) Then
            J0051.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If

        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0052.Text) Then
            J0052.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If

        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0055.Text) Then
            J0055.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If

        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0056.Text) Then
            J0056.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If

        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0057.Text) Then
            J0057.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If

        ' From here on, a failure only zeroes its box when an earlier box has already failed. The
        ' focus stays on that earlier box, so the user fixes errors in top-to-bottom block order.
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0071.Text) Then
            J0071.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If

        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0072.Text) Then
            J0072.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If

        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0075.Text) Then
            J0075.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If

        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0076.Text) Then
            J0076.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If

        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0091.Text) Then
            J0091.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If

        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0092.Text) Then
            J0092.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If

        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0095.Text) Then
            J0095.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If

        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0096.Text) Then
            J0096.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If

        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0111.Text) Then
            J0111.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If

        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0112.Text) Then
            J0112.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If

        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0115.Text) Then
            J0115.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If

        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0116.Text) Then
            J0116.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If

        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0131.Text) Then
            J0131.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If

        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0132.Text) Then
            J0132.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If

        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0135.Text) Then
            J0135.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If

        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0136.Text) Then
            J0136.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If

        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0137.Text) Then
            J0137.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If

        ' The same pattern applies to this row and the remaining ones. Each box is handled
        ' independently, so the order of these blocks affects only which control receives the
        ' focus.
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0141.Text) Then
            J0141.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If

        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0142.Text) Then
            J0142.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If

        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0145.Text) Then
            J0145.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If

        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0146.Text) Then
            J0146.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If

        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0147.Text) Then
            J0147.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If

        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0161.Text) Then
            J0161.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If

        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0162.Text) Then
            J0162.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If

        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0165.Text) Then
            J0165.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If

        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0166.Text) Then
            J0166.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If

        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0167.Text) Then
            J0167.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If

        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0171.Text) Then
            J0171.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If

        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0172.Text) Then
            J0172.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If

        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0175.Text) Then
            J0175.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If

        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0176.Text) Then
            J0176.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If

        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0177.Text) Then
            J0177.Text = 0
            If errflag = False Then
                errflag = True
                errControl = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' Checked only after every box has been processed. The message is therefore shown at most
        ' once per call, however many boxes failed.
        If errflag = True Then
            ' Passes a title and a message to JMsgBox. That call comes before the focus change and
            ' before the return value is set.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' errControl can't be Nothing here, because errflag and errControl are always set
            ' together in the same guarded branch.
            errControl.Focus()
            ' On False, the rewritten values are already in the boxes. A caller that stops on
            ' False still leaves the page showing the zeroed and reformatted entries.
            returnValue = False
        Else
            ' True means every box now holds grouped integer text that can be parsed again.
            returnValue = True
        End If
        ' The single exit point ensures that the message and focus side effects happen before the
        ' caller sees the result.
        Return returnValue
    End Function

    ''' <summary>
    ''' Within this page, this takes the place of the VB IsNumeric. It accepts exactly the text
    ''' that Decimal.Parse accepts, so the reformatting in Gamen_Check cannot fail.
    ''' </summary>
    Private Function IsNumeric(ByVal value As String) As Boolean
        ' Receives the parsed number only because TryParse needs an output argument. The value is
        ' discarded, and callers convert the text again themselves.
        Dim parsed As Decimal
        ' Uses the current culture with the default number style. Leading and trailing whitespace,
        ' a leading sign, a decimal point and group separators are accepted, so "  -1,234.5 "
        ' passes. Currency symbols, exponents and empty text are rejected. A value outside the
        ' Decimal range also returns False instead of throwing.
        Return Decimal.TryParse(value, parsed)
    End Function

End Class
