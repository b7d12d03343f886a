' Checks and normalizes the page's numeric amount fields before the page proceeds. Gamen_Check
' walks 47 text fields in a fixed order. Each field is converted to half-width and tested as a
' Decimal. A field that parses is rewritten with thousands separators, and one that does not is
' reset to 0. Only the first field that fails is remembered, so that after the pass one message
' can be shown and focus placed on that field. The method returns True only when every field
' parsed, and it rewrites every field's text whichever value it returns.
Imports System.Web.UI.WebControls

Partial Public Class J07046画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The method returns False if any field fails, but only after all 47 fields have been visited.
    ''' So even on failure every field has already been reset or reformatted. A caller that
    ''' continues only on True can rely on each field then holding the formatted text written in its
    ''' Else branch.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' The function's name doubles as its return value. Starting it at False means any exit
        ' other than the assignment at the very end reports failure.
        Gamen_Check = False

        ' Set by the first failing field and never cleared. Each later block tests it, so
        ' objTextBox keeps the earliest bad field in check order rather than the last.
        Dim bln入力エラー As Boolean = False
        ' This stays Nothing unless the flag is set, because the two are always assigned together
        ' in the same block. The Focus call at the end relies on that pairing.
        Dim objTextBox As TextBox = Nothing

        ' Narrow conversion comes first so that full-width digits, signs and commas typed through
        ' an input method become half-width before Decimal.TryParse sees them. For example, "１２３" becomes
        ' "123" and passes. Without this step such entries would all be rejected and reset.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow, 0)
        ' Passing Nothing for the result argument discards the parsed value, so only the success
        ' flag is used. The default number style accepts leading and trailing blanks and a leading
        ' or trailing sign, so " 42 " and "5-" pass. An empty field fails, as do "abc", "1e3",
        ' parentheses and a value outside the Decimal range.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' A bad entry is replaced rather than kept, so the user sees 0 in the field beside the
            ' message. The integer 0 is converted to the text "0".
            J0011.Text = 0
            ' Only the first failure sets the focus target. For example, if J0012 holds "x" and
            ' J0031 holds "y", both become "0". J0031's block then finds the flag already True and
            ' leaves objTextBox on J0012.
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0011
            End If
        Else
            ' Decimal.Parse with its default number style accepts thousands separators in the
            ' current culture, the same culture String.Format writes with. So a value formatted by
            ' an earlier check, such as "1,234,567", passes Decimal.TryParse and parses back to the same
            ' amount, and running the check again leaves valid fields unchanged. Examples: 1234567
            ' becomes "1,234,567", 0 becomes "0" because the last placeholder is 0, and -5000
            ' becomes "-5,000". The format has no decimal places, so a fraction is rounded for
            ' display: "12.6" becomes "13" and "12.4" becomes "12". The rounded text is what stays
            ' in the field.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        ' The same narrow, test, then reset-or-format sequence repeats for each field below, and
        ' only the control name changes. A new field needs a whole copied block, including the
        ' line that records it as objTextBox. A block that set the flag without that line could
        ' leave objTextBox as Nothing for the Focus call.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0012
            End If
        Else
            ' CDec converts the narrowed text a second time. This branch is reached only when
            ' TryParse accepted that same text, so the conversion never sees text that TryParse
            ' rejected.
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If

        ' Blocks are grouped by the digits of the control names, such as J001x, J003x and J005x.
        ' The position of a block in this sequence, not its name, decides which field gets focus
        ' when several are wrong.
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If

        ' Full-width digits in a larger amount are handled the same way. For example, "１２３４５"
        ' becomes "12345" after the narrow step and is written back as "12,345".
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If

        ' The J007x, J009x and J011x groups each check four fields, with none ending in 7. The
        ' other seven groups check five fields each, so the total is 47.
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If

        ' After one failing call, every reset field holds "0", which parses. Calling the check
        ' again with no edits therefore finds no error and returns True.
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If

        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If

        ' A field left blank counts as an error like any unparsable text. Every one of these
        ' amounts must hold a number, if only 0, for the check to pass.
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If

        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If

        ' The format string has twelve digit placeholders, but a longer amount is not cut short.
        ' Surplus integer digits are printed in front of the first placeholder, so all digits stay
        ' in the field.
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If

        ' J0177 is the last field checked. It becomes the focus target only when it is the sole
        ' failing field.
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If bln入力エラー = False Then
                bln入力エラー = True
                objTextBox = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' This point is reached only after all fields were visited. The flag is still False only
        ' when every TryParse succeeded.
        If bln入力エラー = True Then

            ' JMsgBox receives a title and a message asking the user to check the entries. It is
            ' called once per check, however many fields failed.
            JMsgBox("データチェック", "入力内容を確認して下さい。")

            ' objTextBox is not Nothing here, because it was set in the same block that set the
            ' flag. Focus puts input focus on the earliest failing field when the page is
            ' rendered.
            objTextBox.Focus()

            ' This exit skips the True assignment below, so the caller receives False while the
            ' fields keep their reset and reformatted text.
            Return False
        End If

        ' Reached only when no field failed. Every field now holds the text its Else branch wrote.
        Gamen_Check = True
    End Function

End Class
