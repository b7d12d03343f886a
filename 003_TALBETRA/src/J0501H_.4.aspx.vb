' Validates and normalizes a fixed set of amount text boxes on the page. Gamen_Check walks the
' boxes in a fixed order. Each box is first narrowed to half-width characters. It is then either
' rewritten as a thousands-grouped whole number or, if it does not parse as a Decimal, reset to 0.
' The first box that failed is remembered, so that after every box has been processed one message
' is shown and focus moves there. The Boolean result tells the caller whether all boxes held
' numbers, but the boxes are rewritten in both cases.
Imports TALBETRA.Db_Kanri     '共通クラス
Imports TALBETRA.Kyotsuu     '共通クラス
Imports TALBETRA.DB_KyuyoIzon     '共通クラス
Imports TALBETRA.DB_Kyuyo     '共通クラス
Imports TALBETRA.DB_HM     '共通クラス
Imports System
Imports System.Data.SqlClient
Imports System.Text 'MSG用
Imports System.Web.UI.WebControls

Partial Public Class J0501H画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every listed box parses as a Decimal. Processing is not
    ''' short-circuited: a bad box does not stop later boxes from being narrowed, reformatted or
    ''' reset, so one call rewrites all of them. The default Decimal.TryParse style accepts group
    ''' separators, so text this method already produced, such as "12,345", parses again and
    ''' repeated calls leave valid values unchanged.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' The result is set through the function name. It stays False on the error path and is
        ' switched to True only after all checks pass.
        Gamen_Check = False

        ' Becomes True at the first parse failure and is never set back. This keeps FocusTXT
        ' pointing at the earliest bad box rather than the last one.
        Dim FC As Boolean = False
        ' Assigned only together with FC turning True, so it is non-Nothing whenever FC is True,
        ' which the Focus call at the end relies on.
        Dim FocusTXT As TextBox = Nothing

        '数値まとめ#####################################
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        ' The parsed value is discarded by passing Nothing, and the text is parsed again with CDec
        ' below only when this check succeeds. Parsing uses the current culture, so an empty box,
        ' letters, or a value beyond the Decimal range all fail here.
        If Decimal.TryParse(J0012.Text, Nothing) = False Then
            ' The integer 0 is converted to the text "0", so a bad entry is wiped rather than kept
            ' for the user to correct; for example "12a" becomes "0".
            J0012.Text = 0 '代入
            ' Only the first failing box in this fixed order becomes the focus target. Later
            ' failures are still reset to 0 but do not move the target.
            If FC = False Then
                FC = True
                ' Holds the control itself, not its text, so the later Focus call acts on the box
                ' as it stands after being reset to 0.
                FocusTXT = J0012 '最初の誤入力部
            End If
        Else
            ' The pattern groups by thousands, shows no decimals and keeps at least one digit.
            ' Full-width "１２３４５" was narrowed to "12345" and becomes "12,345". "0.4" becomes "0",
            ' and "-2500" becomes "-2,500". Digits beyond the pattern's placeholders are still
            ' printed and grouped.
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        ' Every following block repeats the same narrow, parse, reset-or-format steps for one box,
        ' and the order of the blocks decides which error gets focus. StrConv with Narrow turns
        ' full-width characters into half-width ones before parsing, so full-width digits or
        ' commas are accepted instead of failing.
        J0022.Text = StrConv(J0022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0022.Text, Nothing) = False Then
            J0022.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0022 '最初の誤入力部
            End If
        Else
            J0022.Text = String.Format("{0:###,###,###,##0}", CDec(J0022.Text))
        End If
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0032.Text, Nothing) = False Then
            J0032.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0032 '最初の誤入力部
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        J0042.Text = StrConv(J0042.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0042.Text, Nothing) = False Then
            J0042.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0042 '最初の誤入力部
            End If
        Else
            J0042.Text = String.Format("{0:###,###,###,##0}", CDec(J0042.Text))
        End If
        ' Each box is checked on its own. This method compares no box with another and enforces no
        ' sign or range limit, so negative amounts pass and are shown with a leading minus.
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0071.Text, Nothing) = False Then
            J0071.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0071 '最初の誤入力部
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0072.Text, Nothing) = False Then
            J0072.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0072 '最初の誤入力部
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0076.Text, Nothing) = False Then
            J0076.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0076 '最初の誤入力部
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        J0081.Text = StrConv(J0081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0081.Text, Nothing) = False Then
            J0081.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0081 '最初の誤入力部
            End If
        Else
            J0081.Text = String.Format("{0:###,###,###,##0}", CDec(J0081.Text))
        End If
        J0082.Text = StrConv(J0082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0082.Text, Nothing) = False Then
            J0082.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0082 '最初の誤入力部
            End If
        Else
            J0082.Text = String.Format("{0:###,###,###,##0}", CDec(J0082.Text))
        End If
        J0086.Text = StrConv(J0086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0086.Text, Nothing) = False Then
            J0086.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0086 '最初の誤入力部
            End If
        Else
            J0086.Text = String.Format("{0:###,###,###,##0}", CDec(J0086.Text))
        End If
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0091.Text, Nothing) = False Then
            J0091.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0091 '最初の誤入力部
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0092.Text, Nothing) = False Then
            J0092.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0092 '最初の誤入力部
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0096.Text, Nothing) = False Then
            ' Because the reset writes "0" into the box, a second call with nothing else changed
            ' finds this box valid. That call returns True unless some other box has been given
            ' bad text since.
            J0096.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0096 '最初の誤入力部
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        J0101.Text = StrConv(J0101.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0101.Text, Nothing) = False Then
            J0101.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0101 '最初の誤入力部
            End If
        Else
            J0101.Text = String.Format("{0:###,###,###,##0}", CDec(J0101.Text))
        End If
        J0102.Text = StrConv(J0102.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0102.Text, Nothing) = False Then
            J0102.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0102 '最初の誤入力部
            End If
        Else
            J0102.Text = String.Format("{0:###,###,###,##0}", CDec(J0102.Text))
        End If
        J0106.Text = StrConv(J0106.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0106.Text, Nothing) = False Then
            J0106.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0106 '最初の誤入力部
            End If
        Else
            J0106.Text = String.Format("{0:###,###,###,##0}", CDec(J0106.Text))
        End If
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0111.Text, Nothing) = False Then
            J0111.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0111 '最初の誤入力部
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0112.Text, Nothing) = False Then
            J0112.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0112 '最初の誤入力部
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        J0113.Text = StrConv(J0113.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0113.Text, Nothing) = False Then
            J0113.Text = 0 '代入
            ' Example: if J0022 and J0113 both hold letters, both are reset to 0. FC is already
            ' True from J0022, so this block leaves FocusTXT on J0022.
            If FC = False Then
                FC = True
                FocusTXT = J0113 '最初の誤入力部
            End If
        Else
            J0113.Text = String.Format("{0:###,###,###,##0}", CDec(J0113.Text))
        End If
        J0114.Text = StrConv(J0114.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0114.Text, Nothing) = False Then
            J0114.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0114 '最初の誤入力部
            End If
        Else
            J0114.Text = String.Format("{0:###,###,###,##0}", CDec(J0114.Text))
        End If
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0115.Text, Nothing) = False Then
            J0115.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0115 '最初の誤入力部
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        J0121.Text = StrConv(J0121.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0121.Text, Nothing) = False Then
            J0121.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0121 '最初の誤入力部
            End If
        Else
            J0121.Text = String.Format("{0:###,###,###,##0}", CDec(J0121.Text))
        End If
        J0122.Text = StrConv(J0122.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0122.Text, Nothing) = False Then
            J0122.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0122 '最初の誤入力部
            End If
        Else
            J0122.Text = String.Format("{0:###,###,###,##0}", CDec(J0122.Text))
        End If
        J0123.Text = StrConv(J0123.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0123.Text, Nothing) = False Then
            J0123.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0123 '最初の誤入力部
            End If
        Else
            J0123.Text = String.Format("{0:###,###,###,##0}", CDec(J0123.Text))
        End If
        J0124.Text = StrConv(J0124.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0124.Text, Nothing) = False Then
            J0124.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0124 '最初の誤入力部
            End If
        Else
            J0124.Text = String.Format("{0:###,###,###,##0}", CDec(J0124.Text))
        End If
        J0125.Text = StrConv(J0125.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0125.Text, Nothing) = False Then
            J0125.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0125 '最初の誤入力部
            End If
        Else
            J0125.Text = String.Format("{0:###,###,###,##0}", CDec(J0125.Text))
        End If
        ' Trace for one box: "1,000,000" parses with its separators, CDec gives 1000000, and the
        ' text is written back as "1,000,000", identical to the input.
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0132.Text, Nothing) = False Then
            J0132.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0132 '最初の誤入力部
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0142.Text, Nothing) = False Then
            J0142.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0142 '最初の誤入力部
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0171.Text, Nothing) = False Then
            J0171.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0171 '最初の誤入力部
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0172.Text, Nothing) = False Then
            J0172.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0172 '最初の誤入力部
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        J0174.Text = StrConv(J0174.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0174.Text, Nothing) = False Then
            J0174.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0174 '最初の誤入力部
            End If
        Else
            J0174.Text = String.Format("{0:###,###,###,##0}", CDec(J0174.Text))
        End If
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0175.Text, Nothing) = False Then
            J0175.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0175 '最初の誤入力部
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        ' TryParse with the default style allows leading and trailing white space around digits. A
        ' box holding only spaces has no digits, so it fails and becomes "0".
        J0181.Text = StrConv(J0181.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0181.Text, Nothing) = False Then
            J0181.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0181 '最初の誤入力部
            End If
        Else
            J0181.Text = String.Format("{0:###,###,###,##0}", CDec(J0181.Text))
        End If
        J0182.Text = StrConv(J0182.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0182.Text, Nothing) = False Then
            J0182.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0182 '最初の誤入力部
            End If
        Else
            J0182.Text = String.Format("{0:###,###,###,##0}", CDec(J0182.Text))
        End If
        J0184.Text = StrConv(J0184.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0184.Text, Nothing) = False Then
            J0184.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0184 '最初の誤入力部
            End If
        Else
            J0184.Text = String.Format("{0:###,###,###,##0}", CDec(J0184.Text))
        End If
        J0185.Text = StrConv(J0185.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0185.Text, Nothing) = False Then
            J0185.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0185 '最初の誤入力部
            End If
        Else
            J0185.Text = String.Format("{0:###,###,###,##0}", CDec(J0185.Text))
        End If
        J0191.Text = StrConv(J0191.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0191.Text, Nothing) = False Then
            J0191.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0191 '最初の誤入力部
            End If
        Else
            J0191.Text = String.Format("{0:###,###,###,##0}", CDec(J0191.Text))
        End If
        J0192.Text = StrConv(J0192.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0192.Text, Nothing) = False Then
            J0192.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0192 '最初の誤入力部
            End If
        Else
            J0192.Text = String.Format("{0:###,###,###,##0}", CDec(J0192.Text))
        End If
        J0194.Text = StrConv(J0194.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0194.Text, Nothing) = False Then
            J0194.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0194 '最初の誤入力部
            End If
        Else
            J0194.Text = String.Format("{0:###,###,###,##0}", CDec(J0194.Text))
        End If
        J0195.Text = StrConv(J0195.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0195.Text, Nothing) = False Then
            J0195.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0195 '最初の誤入力部
            End If
        Else
            J0195.Text = String.Format("{0:###,###,###,##0}", CDec(J0195.Text))
        End If
        ' A decimal point is accepted by the parse, but the formatted text drops the fraction. Any
        ' digits after the point are lost from the box's text once this block runs.
        J0201.Text = StrConv(J0201.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0201.Text, Nothing) = False Then
            J0201.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0201 '最初の誤入力部
            End If
        Else
            J0201.Text = String.Format("{0:###,###,###,##0}", CDec(J0201.Text))
        End If
        J0202.Text = StrConv(J0202.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0202.Text, Nothing) = False Then
            J0202.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0202 '最初の誤入力部
            End If
        Else
            J0202.Text = String.Format("{0:###,###,###,##0}", CDec(J0202.Text))
        End If
        J0204.Text = StrConv(J0204.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0204.Text, Nothing) = False Then
            J0204.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0204 '最初の誤入力部
            End If
        Else
            J0204.Text = String.Format("{0:###,###,###,##0}", CDec(J0204.Text))
        End If
        ' J0205 is the last box. After this block every listed box holds either a grouped whole
        ' number or "0".
        J0205.Text = StrConv(J0205.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0205.Text, Nothing) = False Then
            J0205.Text = 0 '代入
            If FC = False Then
                FC = True
                FocusTXT = J0205 '最初の誤入力部
            End If
        Else
            J0205.Text = String.Format("{0:###,###,###,##0}", CDec(J0205.Text))
        End If
        ' Reached only after every box has been rewritten, so when the message appears the user
        ' already sees every bad entry replaced by 0.
        If FC = True Then
            ' One message is shown for the whole call, however many boxes failed.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Moves the cursor to the earliest failing box in block order; for example J0012 if it
            ' failed, even when later boxes failed too.
            FocusTXT.Focus()
            ' Assigning False again leaves the result unchanged. Exit Function skips the success
            ' assignment below.
            Gamen_Check = False
            Exit Function
        End If


        ' Reached only when no box failed. At that point every box holds a grouped whole number
        ' produced by the format above.
        Gamen_Check = True

    End Function

End Class
