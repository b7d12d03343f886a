' Runs one validation pass over 47 amount text boxes, always in the same fixed order. For each box
' it narrows the text to half-width, tries to parse it as a Decimal, and then either writes "0"
' back or rewrites the text as a grouped whole number. A flag and a TextBox reference carry the
' first failure forward through the blocks. After the last block, those two locals decide whether
' a message is shown and where focus goes. Every box's Text is changed in place, so the page
' reflects the pass whatever Boolean is returned. No box is compared with another; each is judged
' alone.
Partial Public Class J07013画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Converts every amount field to half-width and checks it. Returns True only when every field
    ''' holds a number. All fields are processed even after a failure, so every bad entry becomes 0
    ''' in one pass. Valid fields are reformatted even when the check fails.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' The result starts as False, so any path that does not reach the final assignment reports
        ' failure.
        Gamen_Check = False

        ' Flg and objID together remember the first failing field. objID stays Nothing while Flg
        ' is False, so it is only used once Flg has been set.
        Dim Flg = False
        ' Both locals exist only for one call, so each run starts with no recorded failure and
        ' forgets which box failed in a previous run.
        Dim objID As System.Web.UI.WebControls.TextBox = Nothing


        '数値チェック------------------------------
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' The text was narrowed just before this test, so Decimal.Parse below sees half-width
        ' characters. An empty field fails Decimal.TryParse, so a blank amount counts as an error and is
        ' reset to 0.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' The integer 0 is converted implicitly to the text "0". The user's entry is replaced
            ' rather than kept, and "0" passes the next check.
            J0011.Text = 0
            ' Only the first failing field in code order is recorded. Later failures are still
            ' reset to 0 but never take the focus.
            If Flg = False Then
                Flg = True
                objID = J0011
            End If
        Else
            ' Leading # placeholders drop leading zeros, and the final 0 keeps a zero amount
            ' showing as "0". Examples: 1234567 shows as "1,234,567", and -1234 shows as "-1,234".
            ' Fractions are rounded off in the display, so 1234.4 shows as "1,234". Separators
            ' follow the current culture. Decimal.Parse accepts group separators, so an already
            ' formatted "1,234,567" parses back to the same value, and running the check again
            ' leaves it unchanged.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If

        ' Same rule as the block above. The order of these blocks decides which bad field receives
        ' focus.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        ' Decimal.TryParse uses its default number style with the current culture here. It accepts
        ' surrounding spaces, a leading or trailing sign, a decimal point and group separators,
        ' while currency symbols, parentheses and exponents fail. So " 12 " and "-3.5" pass, but
        ' "1e3" is reset to 0.
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            ' This branch writes a bare "0" without grouping. Because the pattern ends in a 0
            ' placeholder, a later successful pass formats this value as the same "0".
            J0012.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0012
            End If
        Else
            ' Passing Nothing as TryParse's second argument throws away the parsed value, so CDec
            ' converts the text a second time here. That second conversion only runs on text
            ' TryParse has just accepted.
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If

        ' StrConv with VbStrConv.Narrow maps full-width characters to their half-width forms.
        ' Digits, a minus sign or a comma typed in full width therefore reach TryParse as ordinary
        ' characters; for example "１２３" becomes "123".
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0015
            End If
        Else
            ' The rewritten text is both what the page shows and what any later read of J0015.Text
            ' returns. Code that reads these boxes after this method therefore gets grouped
            ' whole-number strings, not the user's raw entry.
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If

        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)
        ' A number outside the Decimal range, such as a thirty-digit entry of nines, makes
        ' TryParse return False. Overflowing input is thus treated like non-numeric input and
        ' reset to 0 rather than raising an error.
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0016
            End If
        Else
            ' Formatting a Decimal rounds half away from zero, so 2.5 shows as "3" and -2.5 as
            ' "-3". The rounded text replaces the entry, so the fraction is gone and the next
            ' check parses the rounded whole number.
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If

        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If

        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0031
            End If
        Else
            ' A value with more digits than the pattern has placeholders still shows in full,
            ' because extra integer digits are kept at the left and grouping continues. For
            ' example, 12345678901234 shows as "12,345,678,901,234".
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If

        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0032
            End If
        Else
            ' Zero, and any value that rounds to zero, shows as "0" because the last placeholder
            ' is 0; for example, an entry of 0.3 becomes "0".
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If

        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0035
            End If
        Else
            ' The pattern has no decimal part, so a box that passed shows only digits, group
            ' separators and possibly a leading minus, never a decimal separator.
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If

        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If

        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0037
            End If
        Else
            ' The position of group separators is not checked when parsing. An entry such as
            ' "1,2,3" passes TryParse as 123 and is then rewritten as "123".
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If

        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If

        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If

        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If

        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If

        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If

        ' The J007x, J009x and J011x groups check four boxes each, with no box ending in 7. The
        ' other seven groups check five boxes each, giving 47 boxes in all.
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If

        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If

        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If

        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If

        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        ' An entry made only of spaces gives TryParse no digits, so it fails and is reset to 0
        ' just like an empty box.
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If

        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If

        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If

        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If

        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If

        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0112
            End If
        Else
            ' TryParse and CDec both read with the current culture. Which input character counts
            ' as the decimal point or the group separator therefore depends on the culture of the
            ' running request, the same culture that supplies the output separators.
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If

        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If

        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If

        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If

        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If

        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If

        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0136
            End If
        Else
            ' No box has a range limit of its own. Negative amounts and zero pass alongside
            ' positive ones, and every box follows the same rule whatever group it is in.
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If

        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If

        ' Each block reads and writes only its own box and never another box's value. A box can be
        ' added or removed by copying or deleting one whole block, provided every reference to the
        ' box's name inside the copied block is changed together.
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If

        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If

        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If

        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If

        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If

        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If

        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If

        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0165
            End If
        Else
            ' Text that narrows to digits mixed with letters, such as "12a", fails as a whole and
            ' is reset to 0. A leading number is never partly accepted.
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If

        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If

        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If

        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If

        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If

        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If

        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If

        ' This is the last field checked. It gets focus only when no earlier field failed.
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If Flg = False Then
                Flg = True
                objID = J0177
            End If
        Else
            ' After this last block, each of the 47 boxes holds either "0" or a formatted whole
            ' number, whichever way the check turns out.
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If


        ' The message is shown before focus moves to the first bad field. Every field has already
        ' been rewritten at this point, so on failure the page shows both the zeros and the
        ' reformatted valid amounts.
        If Flg = True Then
            ' JMsgBox is called with a title meaning "data check" and a request to check the
            ' entered content. It is called once per failing run, however many boxes were reset.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' objID is always set whenever Flg is True, because the first failure assigns both
            ' together.
            objID.Focus()
            ' The result is already False from the first assignment. Restating it here means the
            ' failure value does not depend on that assignment at the top of the method.
            Gamen_Check = False
            ' Leaving here skips the True assignment below, so a single bad box makes the whole
            ' check fail even though every other box has already been rewritten.
            Exit Function
        End If

        ' This is reached only when every field passed Decimal.TryParse and was reformatted.
        Gamen_Check = True

    End Function


End Class
