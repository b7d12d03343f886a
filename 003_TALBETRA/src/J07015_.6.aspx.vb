' Validates and reformats the page's numeric text boxes, all in the single function Gamen_Check.
' Each box is first converted to half-width characters, then parsed as a Decimal. A box that
' parses is rewritten with thousands separators. A box that fails is reset to "0" and marks the
' check as failed. Every box is processed on each call, even after a failure. Only the first
' failing box, in the order the code checks them, gets focus alongside the message, and the
' Boolean result reports whether every box parsed.
Imports System.Web.UI.WebControls

Partial Public Class J07015画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面内の項目数字3桁カンマ編集
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' Becomes True on the first box that fails to parse and is never reset within the call, so
        ' the final If only needs this one flag.
        Dim Err_Flag As Boolean = False
        ' Assigned in the same branch that first sets Err_Flag, so it is non-Nothing exactly when
        ' Err_Flag is True. That is what allows Err_CTL.Focus() at the end without a null check.
        Dim Err_CTL As TextBox = Nothing

        ' StrConv with VbStrConv.Narrow turns full-width characters into half-width ones before
        ' parsing, so digits typed as "１２３４" become "1234" and can pass Decimal.TryParse. A
        ' full-width space becomes an ordinary space, which the default number style tolerates at
        ' either end.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' An empty box is not numeric, so a blank field becomes "0" and counts as an error rather
        ' than being passed through silently. Decimal.TryParse accepts text that already has thousands
        ' separators, so a field formatted by an earlier check passes again.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' With Option Strict off, the Integer 0 is converted to the string "0". The user's
            ' original text is discarded here, so the box shows 0 when the page comes back.
            J0011.Text = 0
            ' Only the first failure is recorded. A later failing box is still reset to "0", but
            ' it does not take over Err_CTL.
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0011
            End If
        Else
            ' CDec parses the same text again, and the custom format writes a whole number with
            ' group separators. For example "1234567.6" becomes "1,234,568", "007" becomes "7" and
            ' "-5000" becomes "-5,000". The final 0 placeholder makes zero print as "0" rather
            ' than an empty string.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        ' Same sequence as for J0011. If J0011 already failed, a bad value here is still zeroed,
        ' but focus will stay on J0011.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        ' Decimal.TryParse without an explicit style uses the number style, which accepts a sign,
        ' a decimal point and group separators. It rejects exponents such as "1E3", currency
        ' symbols and parentheses, so those inputs take the "0" branch.
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        ' A value outside the Decimal range makes TryParse return False, so an overlong digit
        ' string is handled as a failure and zeroed, not as an exception.
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        ' If every box above parsed, a failure here is the first one, and this box becomes the one
        ' focused after the message.
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        ' Running the check twice gives the same text. A box showing "1,234" re-parses to 1234 and
        ' is written back as "1,234".
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        ' Parsing and formatting both use the current culture, so which characters count as the
        ' group and decimal separators follows the culture the request runs under.
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        ' A value with any fractional part is rounded to a whole number by the format. From then
        ' on the box holds only the rounded figure, not the digits the user typed.
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        ' The format string has a fixed number of placeholders but still prints every digit, with
        ' grouping repeated. So 12345678901234 becomes "12,345,678,901,234".
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        ' Whitespace alone, once narrowed, still fails TryParse, so a box holding only spaces is
        ' zeroed the same way as an empty one.
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        ' Each box is rewritten in place whether or not it parses, so after this function runs
        ' every checked box holds either formatted digits or "0".
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        ' The order of these blocks is the order in which boxes compete to receive focus. Moving a
        ' block changes which box is focused when several are invalid.
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        ' A negative value passes unchanged in sign and is formatted with a leading minus, for
        ' example "-1234" becomes "-1,234". Nothing here limits the range beyond what Decimal
        ' allows.
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        ' Adding a new numeric box to the check means repeating this whole block: the narrowing,
        ' the parse, the zero reset, the first-failure capture and the formatting. Otherwise the
        ' new box is neither validated nor formatted.
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        ' Because Err_Flag is checked before assignment, a failure here only changes the text to
        ' "0" when an earlier box has already failed.
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        ' This is the last box checked. After this block the flag reflects every box, and Err_CTL
        ' names the earliest failing one.
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If Err_Flag = False Then
                Err_Flag = True
                Err_CTL = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' One message covers all failures, whichever boxes they were. The message (title
        ' "データチェック", text "入力内容を確認して下さい。") asks the user to check the input, and the text boxes
        ' already show the zeroed values.
        If Err_Flag Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first failing box only. Later failing boxes are shown as "0"
            ' without any further indication.
            Err_CTL.Focus()
            Return False
        End If

        ' Reached only when every box parsed. Each box now holds its value formatted with group
        ' separators.
        Return True

    End Function


End Class
