' Validates and normalizes the numeric text boxes of a web page, returning True only when every
' checked box holds a parseable number. Each box goes through the same steps in a fixed order: its
' full-width characters are narrowed, the text is test-parsed as a Decimal, and the box is then
' either reset to 0 or rewritten as grouped whole-number text. Failure is tracked in two locals, a
' flag and the first failing box. They are consulted once, after all boxes are processed, to show
' a single message and move focus. Callers get both the Boolean result and the rewritten box
' texts, even when the result is False.
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class J08032画
    Inherits System.Web.UI.Page

    '------------------------------------------------------------------------------------------------------
    'データチェック
    '------------------------------------------------------------------------------------------------------
    Private Function Gamen_Check() As Boolean
        ' The result starts as False, so every early exit reports failure and only the last line
        ' of the function reports success.
        Gamen_Check = False
        ' Used only as the first argument of the JMsgBox call at the end, so changing this value
        ' affects only that call.
        Const cKomoku As String = "データチェック"
        ' wErrF and wFocus are set together in each block, so whenever wErrF is True, wFocus holds
        ' a TextBox. The Focus call near the end depends on that.
        Dim wErrF As Boolean = False
        ' Remains Nothing when every box parses; the Focus call sits inside the wErrF test, so it
        ' is never made on this Nothing.
        Dim wFocus As TextBox = Nothing

        ' Conversion runs before the numeric test so that full-width digits, signs and commas from
        ' an IME can pass Decimal.TryParse and Decimal.Parse. The converted text is written back into the
        ' field.
        J0011.Text = StrConv(J0011.Text, vbNarrow) '全角→半角
        ' Empty or blank input fails this test, so a field left empty is set to 0 and counts as an
        ' error that raises the alert. Text already grouped by an earlier pass, such as "1,234",
        ' passes here and in Decimal.Parse, so checking the page again keeps the same value.
        If Decimal.TryParse(J0011.Text, Nothing) = False Then
            ' The user's entry is discarded. If the user submits again without retyping, this
            ' field holds "0" and passes, so it is kept as zero.
            J0011.Text = CStr(0)
            ' Only the first failing field in block order takes focus. Later failures are still
            ' zeroed but do not move focus, so moving a block changes which field the user lands
            ' on.
            If wErrF = False Then
                wErrF = True
                ' The control itself is kept rather than its text, so the later Focus call still
                ' targets this box after its text has been replaced with "0".
                wFocus = J0011
            End If
        Else
            ' The pattern has no decimal places, so any fraction is rounded away in the field
            ' text: 1234567.4 becomes "1,234,567". Zero shows as "0" because of the last
            ' placeholder, and a negative keeps its minus sign, so -5000 becomes "-5,000". Parsing
            ' and formatting both follow the current culture's separators.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        ' Each block repeats the same steps for one field. A new field needs its own block, placed
        ' at the point where its focus priority should be.
        J0012.Text = StrConv(J0012.Text, vbNarrow) '全角→半角
        ' The Nothing argument makes TryParse throw away its parsed value, which is why the Else
        ' branch converts the same text again with CDec. TryParse accepts surrounding spaces, a
        ' leading or trailing sign, a decimal point and group separators, so " 12 " and "1,234.5"
        ' pass, while "(5)", "1e3" or a currency symbol fail and send the box to 0.
        If Decimal.TryParse(J0012.Text, Nothing) = False Then
            J0012.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0012
            End If
        Else
            ' Formatting drops anything TryParse tolerated around the number, so " 12 " is stored
            ' as "12". Integer digits beyond the placeholders in the pattern are still printed and
            ' grouped, so 1234567890123456 becomes "1,234,567,890,123,456" and is not cut short.
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        J0015.Text = StrConv(J0015.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0015.Text, Nothing) = False Then
            J0015.Text = CStr(0)
            ' Trace with J0012 holding "abc" and J0015 left empty: the J0012 block sets "0", wErrF
            ' and wFocus. Here J0015 is also set to "0", but wErrF is already True, so wFocus
            ' stays on J0012.
            If wErrF = False Then
                wErrF = True
                wFocus = J0015
            End If
        Else
            ' Full-width input such as "１２，３４５" reaches this line as "12,345" after narrowing, and
            ' it is written back in the same form because it is already grouped.
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        J0016.Text = StrConv(J0016.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0016.Text, Nothing) = False Then
            J0016.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        J0017.Text = StrConv(J0017.Text, vbNarrow) '全角→半角
        ' An entry larger than the Decimal range, such as thirty 9s, makes TryParse return False
        ' rather than throw, so an oversized amount is reset to 0 like any other unparseable text.
        If Decimal.TryParse(J0017.Text, Nothing) = False Then
            J0017.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        J0031.Text = StrConv(J0031.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0031.Text, Nothing) = False Then
            J0031.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        J0032.Text = StrConv(J0032.Text, vbNarrow) '全角→半角
        ' A box holding only a full-width space is narrowed to a single half-width space, which
        ' still fails this test, so it is treated exactly like an empty box.
        If Decimal.TryParse(J0032.Text, Nothing) = False Then
            J0032.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        J0035.Text = StrConv(J0035.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0035.Text, Nothing) = False Then
            J0035.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        J0036.Text = StrConv(J0036.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0036.Text, Nothing) = False Then
            J0036.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0036
            End If
        Else
            ' A fraction is not flagged as an error: "12.7" passes the test above and is stored as
            ' "13", and "0.0001" is stored as "0" without raising the message.
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        J0037.Text = StrConv(J0037.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0037.Text, Nothing) = False Then
            J0037.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        J0051.Text = StrConv(J0051.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0051.Text, Nothing) = False Then
            J0051.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        J0052.Text = StrConv(J0052.Text, vbNarrow) '全角→半角
        ' A full-width minus such as "－５００" is narrowed to "-500", parses, and comes back as
        ' "-500"; nothing in this function rejects negative amounts.
        If Decimal.TryParse(J0052.Text, Nothing) = False Then
            J0052.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        J0055.Text = StrConv(J0055.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0055.Text, Nothing) = False Then
            J0055.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        J0056.Text = StrConv(J0056.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0056.Text, Nothing) = False Then
            J0056.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0056
            End If
        Else
            ' Each block reads and writes only its own box, and no value is compared with or added
            ' to another, so the order of the blocks affects only which box receives focus.
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        J0057.Text = StrConv(J0057.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0057.Text, Nothing) = False Then
            J0057.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        J0071.Text = StrConv(J0071.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0071.Text, Nothing) = False Then
            J0071.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0072.Text, Nothing) = False Then
            J0072.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0072
            End If
        Else
            ' These are server TextBox controls, so the rewritten Text is sent back to the browser
            ' in the response, and the user sees the grouped figures and the zeroed boxes after
            ' the round trip.
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        J0075.Text = StrConv(J0075.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0075.Text, Nothing) = False Then
            J0075.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        J0076.Text = StrConv(J0076.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0076.Text, Nothing) = False Then
            J0076.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        J0091.Text = StrConv(J0091.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0091.Text, Nothing) = False Then
            J0091.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0092.Text, Nothing) = False Then
            J0092.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        J0095.Text = StrConv(J0095.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0095.Text, Nothing) = False Then
            J0095.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        J0096.Text = StrConv(J0096.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0096.Text, Nothing) = False Then
            J0096.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        J0111.Text = StrConv(J0111.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0111.Text, Nothing) = False Then
            J0111.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        ' For text that is already plain ASCII digits and commas, narrowing returns it unchanged,
        ' so grouped text from an earlier call goes straight to the test.
        J0112.Text = StrConv(J0112.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0112.Text, Nothing) = False Then
            J0112.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        J0115.Text = StrConv(J0115.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0115.Text, Nothing) = False Then
            J0115.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        J0116.Text = StrConv(J0116.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0116.Text, Nothing) = False Then
            J0116.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        J0131.Text = StrConv(J0131.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0131.Text, Nothing) = False Then
            J0131.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        ' Each box's text is replaced before the next block runs, so nothing later in this
        ' function sees the raw entry; a caller that needs the original input must read it before
        ' calling.
        J0132.Text = StrConv(J0132.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0132.Text, Nothing) = False Then
            J0132.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        J0135.Text = StrConv(J0135.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0135.Text, Nothing) = False Then
            J0135.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        J0136.Text = StrConv(J0136.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0136.Text, Nothing) = False Then
            J0136.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        J0137.Text = StrConv(J0137.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0137.Text, Nothing) = False Then
            J0137.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        J0141.Text = StrConv(J0141.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0141.Text, Nothing) = False Then
            J0141.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        J0142.Text = StrConv(J0142.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0142.Text, Nothing) = False Then
            J0142.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        J0145.Text = StrConv(J0145.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0145.Text, Nothing) = False Then
            J0145.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        J0146.Text = StrConv(J0146.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0146.Text, Nothing) = False Then
            J0146.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        J0147.Text = StrConv(J0147.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0147.Text, Nothing) = False Then
            J0147.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        J0161.Text = StrConv(J0161.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0161.Text, Nothing) = False Then
            J0161.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        J0162.Text = StrConv(J0162.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0162.Text, Nothing) = False Then
            J0162.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        J0165.Text = StrConv(J0165.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0165.Text, Nothing) = False Then
            J0165.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        J0166.Text = StrConv(J0166.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0166.Text, Nothing) = False Then
            J0166.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        J0167.Text = StrConv(J0167.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0167.Text, Nothing) = False Then
            J0167.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        J0171.Text = StrConv(J0171.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0171.Text, Nothing) = False Then
            J0171.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        ' Group separators are accepted wherever they appear in the digits, so text such as
        ' "1,2,3" passes as well and is rewritten as "123".
        J0172.Text = StrConv(J0172.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0172.Text, Nothing) = False Then
            J0172.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        J0175.Text = StrConv(J0175.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0175.Text, Nothing) = False Then
            J0175.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        J0176.Text = StrConv(J0176.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0176.Text, Nothing) = False Then
            J0176.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        ' J0177 is the last box checked, so it takes focus only when every box before it parsed.
        J0177.Text = StrConv(J0177.Text, vbNarrow) '全角→半角
        If Decimal.TryParse(J0177.Text, Nothing) = False Then
            J0177.Text = CStr(0)
            If wErrF = False Then
                wErrF = True
                wFocus = J0177
            End If
        Else
            ' After this line every checked box holds either "0" or grouped whole-number text,
            ' whatever result the function goes on to return.
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' Every field has been checked and rewritten before this point, so when the message shows,
        ' all bad entries already read 0, not only the focused one.
        If wErrF = True Then
            ' JMsgBox gets the caption constant and one fixed message that names no box, so the
            ' focus set below is the only pointer to which box failed. Focus on an ASP.NET server
            ' control takes effect in the browser when the page is rendered, not at this point in
            ' the code.
            Call JMsgBox(cKomoku, "入力内容を確認して下さい。")
            ' wFocus holds the first failing field, because it was assigned in the same step that
            ' set wErrF.
            wFocus.Focus()
            ' Leaves with the False set at the top.
            Exit Function
        End If

        ' Reached only when no field failed. Every field now holds grouped whole-number text.
        Gamen_Check = True
    End Function
End Class
