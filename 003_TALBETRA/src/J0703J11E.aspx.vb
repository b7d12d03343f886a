' Normalizes and validates the numeric amount boxes of a web form page, all through the single
' function Gamen_Check. For each of 47 TextBoxes, in a fixed order, it narrows full-width
' characters, tests the text as a Decimal, and writes back either grouped whole-number text or 0.
' A flag and a focus target are shared across every block, so one invalid box fails the whole call
' while only the earliest one in order gets focus. The message and the focus are applied only
' after the last box, so every box has been rewritten before the result is known.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class J070311画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Narrows, checks and rewrites the Text of every amount field in a fixed order. Returns True
    ''' only when every field held a number. On False every field has still been rewritten: valid
    ''' ones are formatted and invalid ones are set to 0.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' Turns True at the first invalid field and is never set back, so one bad field fails the
        ' whole check.
        Dim flg As Boolean = False
        ' Assigned in the same statement that sets flg, so it is never Nothing when flg is True.
        Dim ctlMsg As TextBox = Nothing

        '----------------------------------------
        '入力値をチェックする
        '----------------------------------------
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow, 0)
        ' Decimal.Parse below reads only half-width digits, so the narrowing just above must come
        ' first. An empty or blank box fails this test, so an untouched field counts as an error,
        ' is set to 0 and raises the message. Text such as 1,234 left by an earlier check passes
        ' here and parses again, so running the check twice gives the same text.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' The bad entry is replaced rather than kept, so the user sees 0 where it was.
            J0011.Text = CStr(0)
            ' Only the first failing field in check order is kept, so focus lands on the earliest
            ' bad box. Later failures are still reset to 0 but do not move the focus target.
            ' Changing the order of these blocks changes which field receives focus.
            If flg = False Then flg = True : ctlMsg = J0011
        Else
            ' The pattern rounds off any fraction, so 1234.6 shows as 1,235. The final 0 makes a
            ' zero value show as "0" rather than an empty box. Digits beyond the pattern are still
            ' grouped, so 12345678901234 shows as 12,345,678,901,234. The comma in the pattern
            ' becomes the current culture's group separator, and Decimal.Parse also reads by the
            ' current culture.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        ' Narrowing turns full-width digits, comma, point, minus and spaces into their half-width
        ' forms, so text typed as １，２３４ becomes 1,234 and then parses. Full-width letters are
        ' narrowed too, but they still fail the test below.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow, 0)
        ' Passing Nothing discards the parsed value, so only the Boolean is used and CDec reads
        ' the text again in the Else branch. The default number style accepts surrounding spaces,
        ' a sign, one decimal point and group separators, so -50 and " 12 " pass, while 1e3, (50)
        ' or a currency sign fail.
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            ' The reset value itself parses, so a second call treats this box as valid and leaves
            ' 0 in it. A failed check therefore succeeds on the next call unless the user enters
            ' something else.
            J0012.Text = CStr(0)
            ' In a single-line If, statements joined by a colon all belong to the Then part, so
            ' the flag and the focus target are set together, and neither changes once flg is
            ' True.
            If flg = False Then flg = True : ctlMsg = J0012
        Else
            ' Fractions are rounded with midpoints going away from zero, so 0.5 becomes 1, 2.5
            ' becomes 3 and 0.4 becomes 0. A negative value keeps its sign, so -1234 is written as
            ' -1,234, which passes again on a later call.
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        ' Every block repeats the same five lines for one box. When copying a block for a new box,
        ' the name after ctlMsg = must change along with the others, or a failure here would move
        ' focus to a different box than the one reset to 0.
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow, 0)
        ' Text that is only a lone minus, a lone point or a lone comma holds no digit and fails,
        ' so it is replaced by 0 just like an empty box.
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0015
        Else
            ' Group separators may sit anywhere among the digits because their positions are not
            ' validated, so 12,34 parses as 1234 and this line writes it back as 1,234.
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0016
        Else
            ' The round trip through Decimal drops leading zeros, so 007 is written back as 7 and
            ' 0.0 as 0.
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0017
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow, 0)
        ' A value too large for Decimal makes TryParse return False rather than throw, so an
        ' overlong number is reset to 0 and counted as invalid like any other bad entry.
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0031
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0032
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        ' A failure in an earlier box does not skip this or any later block, so every box is
        ' narrowed, parsed and rewritten whatever mix of valid and invalid input arrives.
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0035
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0036
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0037
        Else
            ' A decimal point with digits on only one side still parses, so 1. gives 1, and .5
            ' gives 0.5, which the pattern then rounds up to 1.
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0051
        Else
            ' Parsing and formatting both follow the current culture. Under a culture whose
            ' decimal separator is a comma, 1,5 reads as 1.5 and is written back as 2.
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0052
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0055
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0056
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0057
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        ' Blocks share nothing except flg and ctlMsg, so one can be moved or removed without
        ' affecting the others, apart from changing which failing box comes first for focus.
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0071
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0072
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0075
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0076
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0091
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0092
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0095
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0096
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0111
        Else
            ' A trailing sign is accepted as well, so 50- reads as -50 and this line writes it
            ' back as -50 with the sign in front. Valid text can therefore look different from
            ' what was typed.
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0112
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0115
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0116
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        ' Narrowing runs even when the text is already half-width. Plain half-width digits come
        ' back unchanged, so valid half-width input is altered only by the formatting below.
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0131
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0132
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0135
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0136
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0137
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0141
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0142
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0145
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0146
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0147
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0161
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0162
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0165
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0166
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0167
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0171
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0172
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0175
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0176
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = CStr(0)
            If flg = False Then flg = True : ctlMsg = J0177
        Else
            ' After this last box, flg reflects all 47 checks, and ctlMsg holds the first failing
            ' box in check order, or Nothing if every box passed.
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If
        ' Reached only after every field has been processed, so all invalid boxes already show 0
        ' when the message appears.
        If flg Then
            ' The message appears once per call, however many boxes failed. Its text names no box,
            ' so the focused box is the only pointer to the first error, and other bad boxes are
            ' recognisable only by the 0 they now hold.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Moves focus to the first invalid field in check order. Any later invalid fields get
            ' no focus.
            ctlMsg.Focus()
            ' The rewritten texts stay in place when False is returned: 0 in each invalid box and
            ' formatted values in the valid ones. They are therefore what the boxes hold when the
            ' page renders back to the user.
            Return False
        End If

        ' On success every box holds grouped text such as 1,234, so code that reads these values
        ' afterwards must accept group separators.
        Return True
    End Function
End Class
