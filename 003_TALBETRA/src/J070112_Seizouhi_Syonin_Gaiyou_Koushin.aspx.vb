' Checks the page's amount text boxes and rewrites each one in place before its data is used.
' Gamen_Check walks a fixed sequence of boxes. For each one it turns full-width characters into
' half-width, tests the text as a Decimal, and then either resets the box to 0 or reformats it
' with group separators. Two locals carry state from block to block: a flag that some box has
' failed, and the first box that failed. After the last block, that flag decides whether JMsgBox
' is called and focus is moved, and the Boolean result tells the caller whether every box held a
' number.
Option Explicit On

Partial Public Class J070112画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Validates and normalizes every amount box in block order. Returns True only when all boxes
    ''' held numbers; otherwise it shows one warning, focuses the first bad box and returns False.
    ''' All boxes are processed even after an error, so on failure every box has still been
    ''' rewritten: bad ones to "0", good ones reformatted.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Setting False first lets the early Exit Function below return False without another
        ' assignment.
        Gamen_Check = False
        ' ErrFlg marks both that some box failed and that the box to focus has already been
        ' chosen.
        Dim ErrFlg As Boolean = False
        ' Despite its name, lastCnt holds the first failing box, not the last. It is assigned only
        ' while ErrFlg is still False, so later failures never overwrite it.
        Dim lastCnt As System.Web.UI.WebControls.TextBox = Nothing

        '数字以外のチェックかつフォーマット
        J0011.Text = StrConv(J0011.Text, vbNarrow)
        ' Narrowing must happen before the test and the parse. Decimal.Parse reads only half-width
        ' digits, so full-width input like "１２３" has to become "123" first. The half-width form is
        ' also what gets stored back in the box.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' An empty box also fails Decimal.TryParse, so it is reset to "0" and counts as an error.
            ' Assigning the Integer 0 relies on implicit conversion to the string "0".
            J0011.Text = 0
            ' Only the first failure is recorded. Later bad boxes are still reset to "0" but do
            ' not take focus.
            If ErrFlg = False Then
                ' Each block raises the flag and records the box in the same branch. This keeps
                ' lastCnt set whenever ErrFlg is True, and the focus call after the last block
                ' depends on that pairing.
                ErrFlg = True
                ' A TextBox is a reference type, so lastCnt points at the control itself rather
                ' than at its text. The later Focus call therefore acts on the box that is on the
                ' page.
                lastCnt = J0011
            End If
        Else
            ' Rewrites a valid amount with a thousands separator every three digits, at least one
            ' digit and no decimals, so any fraction is rounded away. For example, "1234567"
            ' becomes "1,234,567", "1234.6" becomes "1,235", "0.4" becomes "0" and "-1500" becomes
            ' "-1,500". Decimal.Parse accepts group separators by default, so running the check
            ' again on already formatted text keeps the same value.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0012.Text = StrConv(J0012.Text, vbNarrow)
        ' This block and each one after it repeat the same steps. The order of the blocks decides
        ' which box receives focus when several fail, so moving a block changes that target.
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            ' Decimal.TryParse uses the default number style, which allows only white space, a
            ' sign, a decimal point and group separators. So text with letters, an exponent such
            ' as "1e3", a currency symbol or a value too large for Decimal is rejected and ends up
            ' as "0" here.
            J0012.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ' Worked case: J0011 holds "abc" and J0012 holds "x". J0011's block has already
                ' set ErrFlg, so the test above is False. J0012 is still reset to "0", but lastCnt
                ' keeps J0011 and focus later goes there.
                lastCnt = J0012
            End If
        Else
            ' The value TryParse produced is thrown away, because Nothing is passed as its output
            ' argument. CDec then converts the same text again, so each valid box is parsed twice,
            ' and the conversion only runs on text that has just passed the test.
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0015.Text = StrConv(J0015.Text, vbNarrow)
        ' Group separators the user types are accepted by the default number style. For example,
        ' under a culture whose group separator is a comma, "1,000" passes and is written back
        ' unchanged as "1,000".
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            ' The typed entry is replaced, not kept, so after a failed check the user sees "0" in
            ' this box instead of what they entered.
            J0015.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0015
            End If
        Else
            ' The pattern has twelve digit placeholders, and the leftmost one takes any extra
            ' digits. Longer values therefore still print in full, with grouping continued:
            ' 1234567890123 becomes "1,234,567,890,123".
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0016.Text = StrConv(J0016.Text, vbNarrow)
        ' Text made only of spaces fails just like empty text, so such a box is reset to "0" and
        ' can take the focus.
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0016
            End If
        Else
            ' String.Format, Decimal.TryParse and CDec all use the current culture here. So the
            ' separator written into the box is the one the next check's parse expects, and
            ' formatting and reparsing agree.
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0017.Text = StrConv(J0017.Text, vbNarrow)
        ' A box that failed on an earlier call now holds "0", which passes here and stays "0". A
        ' second call can therefore return True without this box being retyped.
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0017
            End If
        Else
            ' The rounding is stored in the box text itself. A later call reads the rounded
            ' figure, so the fraction cannot be recovered from the page after the first check.
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0031.Text = StrConv(J0031.Text, vbNarrow)
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0032.Text = StrConv(J0032.Text, vbNarrow)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0035.Text = StrConv(J0035.Text, vbNarrow)
        ' A box left out of this sequence is neither checked nor reformatted, and its text reaches
        ' the caller as typed. A new box needs a full block, including the paired ErrFlg and
        ' lastCnt lines.
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0036.Text = StrConv(J0036.Text, vbNarrow)
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0037.Text = StrConv(J0037.Text, vbNarrow)
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            ' Once any earlier box has failed, this test is False for the remaining blocks. Each
            ' later block then only resets or reformats its own box.
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0051.Text = StrConv(J0051.Text, vbNarrow)
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0051
            End If
        Else
            ' Zero typed as "0" or "0.0" passes and is written as "0", because the last
            ' placeholder of the pattern is a 0.
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0052.Text = StrConv(J0052.Text, vbNarrow)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0055.Text = StrConv(J0055.Text, vbNarrow)
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0056.Text = StrConv(J0056.Text, vbNarrow)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0057.Text = StrConv(J0057.Text, vbNarrow)
        ' A leading plus sign is allowed by the number style, so "+500" passes. The pattern has no
        ' plus, so the box is written back as "500".
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0071.Text = StrConv(J0071.Text, vbNarrow)
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0072.Text = StrConv(J0072.Text, vbNarrow)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0075.Text = StrConv(J0075.Text, vbNarrow)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            ' The reset writes the number 0, and the box ends up with the same text a formatted
            ' zero has. Later checks cannot tell a reset box from one where the user typed zero.
            J0075.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0076.Text = StrConv(J0076.Text, vbNarrow)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0091.Text = StrConv(J0091.Text, vbNarrow)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0092.Text = StrConv(J0092.Text, vbNarrow)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0095.Text = StrConv(J0095.Text, vbNarrow)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0096.Text = StrConv(J0096.Text, vbNarrow)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0111.Text = StrConv(J0111.Text, vbNarrow)
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0112.Text = StrConv(J0112.Text, vbNarrow)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0115.Text = StrConv(J0115.Text, vbNarrow)
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0116.Text = StrConv(J0116.Text, vbNarrow)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0131.Text = StrConv(J0131.Text, vbNarrow)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0132.Text = StrConv(J0132.Text, vbNarrow)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0135.Text = StrConv(J0135.Text, vbNarrow)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0136.Text = StrConv(J0136.Text, vbNarrow)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0137.Text = StrConv(J0137.Text, vbNarrow)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0141.Text = StrConv(J0141.Text, vbNarrow)
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0142.Text = StrConv(J0142.Text, vbNarrow)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0145.Text = StrConv(J0145.Text, vbNarrow)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0146.Text = StrConv(J0146.Text, vbNarrow)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0147.Text = StrConv(J0147.Text, vbNarrow)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0161.Text = StrConv(J0161.Text, vbNarrow)
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0162.Text = StrConv(J0162.Text, vbNarrow)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0165.Text = StrConv(J0165.Text, vbNarrow)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0166.Text = StrConv(J0166.Text, vbNarrow)
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0167.Text = StrConv(J0167.Text, vbNarrow)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0171.Text = StrConv(J0171.Text, vbNarrow)
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0172.Text = StrConv(J0172.Text, vbNarrow)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0175.Text = StrConv(J0175.Text, vbNarrow)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0176.Text = StrConv(J0176.Text, vbNarrow)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                lastCnt = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If

        '数字以外のチェックかつフォーマット
        J0177.Text = StrConv(J0177.Text, vbNarrow)
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ' If this last block is the only one that fails, lastCnt is set here for the first
                ' time, and focus goes to this box after the message.
                lastCnt = J0177
            End If
        Else
            ' This reformat runs before the error test below, so this box is formatted whenever it
            ' held a number, even on a run where other boxes failed.
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' The warning appears once, however many boxes failed.
        If ErrFlg = True Then
            ' JMsgBox receives two literal strings, a heading meaning "data check" and a request
            ' to check the input. It is called only from this branch and before the focus move.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' lastCnt cannot be Nothing here, because it is set in the same branch that first sets
            ' ErrFlg to True.
            lastCnt.Focus()
            ' Leaving here skips the True assignment, so the function returns the False set at the
            ' start. The zeros written into failing boxes and the reformatted valid boxes stay on
            ' the page as the user will see them.
            Exit Function
        End If

        ' Reached only when no box failed, with every box now holding formatted text.
        Gamen_Check = True
    End Function
End Class
