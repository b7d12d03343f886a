' Validates and normalizes the numeric text boxes of a web page before their values are used.
' Gamen_Check walks a fixed list of TextBox controls in a set order. It narrows each one from
' full-width to half-width characters and tests it with Decimal.TryParse. A field that fails is
' reset to "0"; one that passes is rewritten with thousands grouping. Two locals carry across the
' walk, a failure flag and the first control that failed, so afterwards one message box is raised
' and focus goes to the earliest bad field.
Imports System.Data.SqlClient
Imports Const_Module

Partial Public Class J07025画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns False when at least one listed field could not be parsed as a Decimal, after showing
    ''' one message and focusing the first such field; otherwise returns True. By the time it
    ''' returns, every listed field has already been rewritten. A bad entry is now "0", so running
    ''' the check again without user edits would pass.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' Set to True by the first failing field and never reset. It also tells later blocks that
        ' siFocus is already taken.
        Dim bRtn As Boolean = False
        ' Holds the first failing TextBox in check order. It stays Nothing while bRtn is False and
        ' is only used after bRtn became True, so it is set whenever Focus is called on it.
        Dim siFocus As Web.UI.WebControls.TextBox = Nothing

        ' StrConv with vbNarrow turns full-width characters into half-width ones, so digits typed
        ' as "１２３４" become "1234" and can be parsed; ASCII input stays as it is.
        J0011.Text = StrConv(J0011.Text, vbNarrow, 0)
        ' TryParse uses the current culture and the default Number style. It accepts surrounding
        ' spaces, a sign, a decimal point and group separators, so "-1,234.5" parses. It fails on
        ' an empty box, letters, or a value beyond the Decimal range. Passing Nothing discards the
        ' parsed number, so the Else branch reads the text again with CDec.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' The Integer 0 is converted to the text "0". The rejected entry is overwritten rather
            ' than kept for the user to correct, and the original text is lost once this line
            ' runs.
            J0011.Text = 0
            ' Only the first failure in check order records the focus target. Later failures still
            ' reset their own field to "0" but leave siFocus alone. Example: if J0012 and J0031
            ' both fail, focus goes to J0012.
            If Not bRtn Then
                bRtn = True : siFocus = J0011
            End If
        Else
            ' The pattern has no decimal places, so a fraction is rounded away: 1234.6 becomes
            ' "1,235". Large values are grouped, not cut off: 1234567 becomes "1,234,567", and 0
            ' becomes "0" because the last placeholder is a 0. Under a culture whose group
            ' separator is a comma, the grouped result passes Decimal.TryParse and CDec again,
            ' so running the check twice leaves a valid field unchanged.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        ' Each block repeats the same three steps for its own control. Its position in this
        ' sequence alone decides its priority for receiving focus.
        J0012.Text = StrConv(J0012.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0012
            End If
        Else
            ' A sign survives the reformatting and the fraction is rounded, so "-5000.4" becomes
            ' "-5,000".
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        J0015.Text = StrConv(J0015.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        ' An empty J0016 fails the parse like any other non-number, becomes "0", and makes the
        ' whole check fail.
        J0016.Text = StrConv(J0016.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        J0017.Text = StrConv(J0017.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        J0031.Text = StrConv(J0031.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        J0032.Text = StrConv(J0032.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        J0035.Text = StrConv(J0035.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        J0036.Text = StrConv(J0036.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        J0037.Text = StrConv(J0037.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        J0051.Text = StrConv(J0051.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        J0052.Text = StrConv(J0052.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        J0055.Text = StrConv(J0055.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        J0056.Text = StrConv(J0056.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        J0057.Text = StrConv(J0057.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        ' From here through J0116, no block ends in 7. J0071, J0072, J0075 and J0076 are checked,
        ' then the same four endings for J009x and J011x, with no J0077, J0097 or J0117.
        J0071.Text = StrConv(J0071.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        J0075.Text = StrConv(J0075.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        J0076.Text = StrConv(J0076.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        J0091.Text = StrConv(J0091.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        J0095.Text = StrConv(J0095.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        J0096.Text = StrConv(J0096.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        J0111.Text = StrConv(J0111.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        J0112.Text = StrConv(J0112.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        J0115.Text = StrConv(J0115.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        J0116.Text = StrConv(J0116.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        ' Blocks ending in 7 resume here with J0137 and continue for every following group through
        ' J0177.
        J0131.Text = StrConv(J0131.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        J0132.Text = StrConv(J0132.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        J0135.Text = StrConv(J0135.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        J0136.Text = StrConv(J0136.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        J0137.Text = StrConv(J0137.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        J0141.Text = StrConv(J0141.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        J0142.Text = StrConv(J0142.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        J0145.Text = StrConv(J0145.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        J0146.Text = StrConv(J0146.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        J0147.Text = StrConv(J0147.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        J0161.Text = StrConv(J0161.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        J0162.Text = StrConv(J0162.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        J0165.Text = StrConv(J0165.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        J0166.Text = StrConv(J0166.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        J0167.Text = StrConv(J0167.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        J0171.Text = StrConv(J0171.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        J0172.Text = StrConv(J0172.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        J0175.Text = StrConv(J0175.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        J0176.Text = StrConv(J0176.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        ' J0177 is last in check order, so it receives focus only when every earlier field parsed
        ' and it did not.
        J0177.Text = StrConv(J0177.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If Not bRtn Then
                bRtn = True : siFocus = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If
        ' Reached only after every listed field has been processed. All entries are normalized or
        ' reset even when an early one failed, so the user sees the rewritten values together with
        ' the message.
        If bRtn Then
            ' One message is raised for any number of failures. Its title reads "Data check" and
            ' its text asks the user to confirm the input; it does not name the offending field.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")

            ' Calling Focus on a server control asks the page to place the cursor in that box when
            ' it renders, taking the user to the first bad field.
            siFocus.Focus()

            ' False is returned after the fields have already been rewritten, so a caller that
            ' stops here leaves the "0" resets on screen.
            Return False
        End If

        ' True means every listed box parsed. Each one now holds the rounded, grouped form rather
        ' than what the user typed.
        Return True
    End Function
End Class
