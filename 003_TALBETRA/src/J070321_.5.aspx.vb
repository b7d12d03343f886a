' Normalizes and validates a fixed set of numeric text boxes on the page, one after another in a
' single pass. Each box is narrowed to half-width characters and parsed as a decimal. A box that
' parses is rewritten as a grouped whole number; one that fails is reset to "0". A failure does
' not stop the pass. The first failing box in source order is remembered, and once all boxes are
' done a single message is shown and focus moves to that box. Every box's text is rewritten either
' way, so the caller sees normalized text whether True or False comes back.
Imports System.Data.Entity.Validation
Imports System.Web.ModelBinding
Imports System.Web.UI
Imports System.Web.UI.DataVisualization.Charting
Imports System.Web.UI.WebControls
Imports TALBETRA.Models

Partial Public Class J070321画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面チェック
    ''' </summary>
    ''' <returns> True   ; エラーなし
    '''           False  ; エラーあり</returns>
    Private Function Gamen_Check() As Boolean

        ' Both branches of the final decision set this result, so its initial False never reaches
        ' the caller on its own.
        Dim rtn As Boolean = False
        ' Once set, this flag stays True for the rest of the pass. Later blocks still check and
        ' rewrite their own boxes, but they skip the focus assignment.
        Dim errflg As Boolean = False
        ' This is assigned exactly when the error flag first turns True, so it is never Nothing
        ' when the error branch at the end calls Focus on it.
        Dim objFocus As TextBox = Nothing

        ' Narrowing has to come before Decimal.TryParse, because full-width digits typed through a
        ' Japanese input method would otherwise fail the check. For example, "１２３" becomes "123"
        ' and is then accepted and formatted.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' The default number style accepts group separators, a decimal point, a leading sign and
        ' surrounding whitespace. Text formatted on an earlier postback, such as "1,234,567",
        ' therefore passes again unchanged. Passing Nothing discards the parsed value, so the Else
        ' branch converts the text a second time with CDec.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' Blank text fails the parse, so an empty box is reset to "0" and also counts as an
            ' error. Values too large for Decimal, such as a 40-digit string, fail the same way.
            ' The integer 0 becomes the string "0" through implicit conversion.
            J0011.Text = 0
            ' The guard lets only the first failing box claim focus; any later failing box is
            ' still reset to "0" above.
            If Not errflg Then
                errflg = True
                objFocus = J0011
            End If
        Else
            ' The custom format rounds to a whole number and groups every three digits with the
            ' current culture's separator, however many digits there are. The trailing 0 keeps a
            ' zero value from rendering as an empty string. For example, 1234567.4 becomes
            ' "1,234,567", 0 stays "0", and -9876 becomes "-9,876". Both Decimal.TryParse and
            ' Decimal.Parse read the text under the current culture.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        ' The remaining blocks repeat the same narrow, parse, and reset-or-format steps, each for
        ' its own box. A box left out of this sequence is neither checked nor reformatted, and it
        ' plays no part in the result.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = 0
            ' Because of this guard, block order decides which invalid box gets focus. With J0012
            ' and J0177 both invalid, J0012 is focused, because its block runs first.
            If Not errflg Then
                errflg = True
                objFocus = J0012
            End If
        Else
            ' The rounded string replaces what the user typed, so fractions are lost on screen.
            ' For example, 12.7 is shown as "13", and any later read of the box sees "13".
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            ' After this reset, the box holds "0", which parses cleanly on the next run. The error
            ' clears once the user accepts zero or types a valid number.
            J0015.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)
        ' Parsing and formatting both follow the current culture's separators. Under a culture
        ' that groups with "." and uses "," as the decimal mark, "1.234" reads as 1234 and is
        ' written back as "1.234".
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0051
            End If
        Else
            ' Negative input keeps its sign through formatting. For example, "-1500" is written
            ' back as "-1,500", and nothing here rejects values below zero.
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        ' Mixed text such as "12a" fails as a whole; no digits are kept from it, and the box
        ' becomes "0".
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)
        ' Text with no digits at all, such as "-" or ",", also fails the parse and is reset to
        ' "0".
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)
        ' A value that already fits the grouped pattern goes through the same TryParse and CDec
        ' round trip, so reformatting is idempotent. For example, "12,345" stays "12,345".
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)
        ' Each box is handled on its own; no value here depends on another box, so blocks can be
        ' reordered without changing any text, only which box gets focus.
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        ' This is the last box in the pass. Its failure affects focus only when no earlier box
        ' failed, though its text is reset either way.
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If Not errflg Then
                errflg = True
                objFocus = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' The decision waits until every box has been processed. The user then gets one message
        ' covering all failures, titled as a data check and asking them to review what they
        ' entered.
        If errflg Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first failing box. Other failing boxes get no separate marker;
            ' only their "0" text shows that they were reset.
            objFocus.Focus()
            ' Every box has already been rewritten by this point, so a False result still leaves
            ' formatted or zeroed text in place for the next round trip.
            rtn = False
        Else
            ' This is reached only when every box parsed. In that case, each box now holds its
            ' grouped whole-number form.
            rtn = True
        End If

        Return rtn

    End Function

End Class
