' Validates a fixed series of amount text boxes and rewrites each one in place before the page
' goes further. Gamen_Check works through the boxes in a set order. Each box is converted to
' half-width and parsed as a Decimal, then either rewritten with thousands separators or, if it
' does not parse, replaced with 0. The first box that fails is remembered. Only after every box
' has been handled is a message shown, focus moved to that box and False returned. The method
' keeps no state between calls, and reads and writes nothing but the boxes' Text.
Imports System.Data.SqlClient

Partial Public Class J0801画
    Inherits System.Web.UI.Page

    'チェック
    Private Function Gamen_Check() As Boolean
        ' Single error flag for the whole pass. It starts False, is set by the first box that
        ' fails to parse and is never cleared, so it decides both which box is remembered and the
        ' final return value.
        Dim f_err As Boolean = False
        ' Holds the first failing box. It is assigned in the same step that sets f_err, so it is
        ' never Nothing when the focus call at the end runs.
        Dim MoveChk As System.Web.UI.WebControls.TextBox = Nothing

        '入金計　金額チェック
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' The narrow conversion above turns full-width digits, commas and signs typed through an
        ' IME into half-width ones, so "１２３４" is tested as "1234". An empty or blank box fails
        ' Decimal.TryParse, so leaving a field empty counts as an error and it becomes 0.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' A rejected entry is thrown away and the box shows 0. For example "12a" becomes "0",
            ' so the user must retype the amount, and a second call with no edits finds no error
            ' in this box.
            J0011.Text = 0
            '初期カーソル設定
            If f_err = False Then
                ' Guarding on f_err keeps only the earliest failure. Later boxes that fail are
                ' still reset to 0 but do not change the cursor target.
                f_err = True
                ' Boxes are tested in the order written in this method, so J0011 takes focus over
                ' any later failing box. Reordering these blocks changes which field the cursor
                ' lands on.
                MoveChk = J0011
            End If
        Else
            ' The pattern has no decimal places, so a fraction is rounded off: 1234.4 shows as
            ' "1,234" and 1234567 as "1,234,567". The final 0 in the pattern makes a zero show as
            ' "0", not as an empty box. The # count does not limit length, so larger values still
            ' print every digit. A minus sign is kept: -5000 shows as "-5,000". The separator
            ' comes from the current culture. The result still has its commas, and both Decimal.TryParse
            ' and Decimal.Parse accept them, so a box that was formatted here passes again on the
            ' next check.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        '入金計　金額チェック
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        ' Each block runs even when an earlier box has failed, so one pass normalises every box
        ' rather than stopping at the first error.
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            ' Same reset as for J0011. An invalid J0012 is cleared even when J0011 already holds
            ' the focus target.
            J0012.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0012
            End If
        Else
            ' Leading and trailing spaces are accepted by the parse, so " 250000 " is stored back
            ' as "250,000" with the spaces gone.
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        '入金計　金額チェック
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        ' Where the culture's group separator is a comma, the parse ignores where separators sit,
        ' so "1,2,3" passes here and the next line rewrites it as "123".
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        '入金計　金額チェック
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)
        ' A value beyond Decimal's range, about 29 digits or more, makes TryParse return False. It
        ' is therefore reset to 0 and flagged like any other bad text.
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        '入金計　金額チェック
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)
        ' The parse style has no exponent, so "1e3" is rejected and becomes 0, not 1,000.
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        '入金計　金額チェック
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)
        ' From this block on, a failure only becomes the focus target if every box from J0011 to
        ' J0017 parsed.
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        '入金計　金額チェック
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        '入金計　金額チェック
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        '入金計　金額チェック
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        '入金計　金額チェック
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        '入金計　金額チェック
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)
        ' The parse style takes no currency sign, so an entry such as "$500" is treated as invalid
        ' and reset to 0.
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        '入金計　金額チェック
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        '入金計　金額チェック
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        '入金計　金額チェック
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        '入金計　金額チェック
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        '入金計　金額チェック
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        ' A minus in parentheses is rejected, so "(500)" becomes 0. A leading "-500" and a
        ' trailing "500-" both pass, and both are shown as "-500".
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        '入金計　金額チェック
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        '入金計　金額チェック
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        '入金計　金額チェック
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        '入金計　金額チェック
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        ' A new amount box needs a block with all three steps: narrow, parse, then reformat or
        ' reset. Without one it is neither normalised nor able to make the method return False.
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        '入金計　金額チェック
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        '入金計　金額チェック
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        '入金計　金額チェック
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        '入金計　金額チェック
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        ' A box holding only spaces fails the parse just as an empty one does, so it is reset to 0
        ' and can take the focus.
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        '入金計　金額チェック
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        '入金計　金額チェック
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        '入金計　金額チェック
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        '入金計　金額チェック
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0131
            End If
        Else
            ' A box reset to 0 on an earlier call arrives here as "0", parses, and is written back
            ' as "0", so repeated checks leave it unchanged.
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        '入金計　金額チェック
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        '入金計　金額チェック
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        '入金計　金額チェック
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        '入金計　金額チェック
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        '入金計　金額チェック
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)
        ' Two decimal points, as in "1.2.3", fail the parse and the box is reset to 0.
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        '入金計　金額チェック
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        '入金計　金額チェック
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        '入金計　金額チェック
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        '入金計　金額チェック
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        '入金計　金額チェック
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)
        ' Both branches of every block write back to Text. When the method returns, each checked
        ' box therefore holds a formatted amount or "0", whatever the result.
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        '入金計　金額チェック
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        '入金計　金額チェック
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        '入金計　金額チェック
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        '入金計　金額チェック
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        '入金計　金額チェック
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        ' In this last run of checks, a failure only gets focus when every earlier box parsed.
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        '入金計　金額チェック
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        '入金計　金額チェック
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        '入金計　金額チェック
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        '入金計　金額チェック
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)
        ' J0177 is the final box in the order, so its failure is the focus target only when it is
        ' the sole failure.
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            '初期カーソル設定
            If f_err = False Then
                f_err = True
                MoveChk = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' The outcome is decided only after every box is handled, so the message appears once per
        ' call however many boxes failed.
        If f_err = True Then
            '初期カーソル設定
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first failing box in check order. For example, if J0016 and J0132
            ' both fail, the cursor lands on J0016 while both boxes show 0.
            MoveChk.Focus()
            ' By this point the boxes have already been rewritten, so returning False does not
            ' bring back what the user typed.
            Return False
        Else
            ' Every box parsed, and each now shows its amount with separators.
            Return True
        End If
    End Function


End Class
