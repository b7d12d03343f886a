' Checks and tidies the numeric text boxes of the J08022画 page, rewriting each box's Text in
' place. Gamen_Check handles the boxes one after another in a fixed order. For each box it first
' converts the text to half-width characters. Text that does not parse as a decimal is replaced
' with 0, and text that does parse is rewritten as a comma-grouped whole number. Every box is
' processed even after a failure, but only the first failing box is remembered; once all are done,
' one message is shown, focus goes to that box and False is returned, otherwise True.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J08022画
    Inherits Page

    ''' <summary>
    ''' 画面チェック
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' Holds the return value and is set only after all boxes are processed, from err alone, so
        ' it is False exactly when at least one box failed to parse.
        Dim okng As Boolean
        ' Turns True at the first box that fails and never goes back to False; later failing boxes
        ' are still reset to 0, but the err = False guard in each block keeps them from replacing
        ' errfocus.
        Dim err As Boolean = False
        ' Stays Nothing unless err is set, and every block sets the two together, so errfocus
        ' holds a box whenever err is True and the Focus call at the end has a target.
        Dim errfocus As TextBox = Nothing


        ' StrConv with Narrow turns full-width digits, signs, commas and points into half-width
        ' ones, so "１２３４" becomes "1234"; this must come first because Decimal parsing only
        ' recognises half-width digits.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        ' With the default number style and the current culture, TryParse accepts group
        ' separators, a sign, a decimal point and surrounding spaces. Text already formatted by an
        ' earlier check, such as "1,234", therefore passes again, while empty or blank text fails.
        ' The parsed value is thrown away here, and the Else branch parses again with CDec.
        If Decimal.TryParse(J0011.Text, Nothing) = False Then                 '判定
            ' The Integer 0 becomes the string "0" on assignment, so the bad input is replaced
            ' rather than kept for the user to correct; if the page is checked again without an
            ' edit, this box then passes as 0.
            J0011.Text = 0                                 '空白設定
            ' Boxes are checked in the order written here, and the first failure wins the focus;
            ' for example, if J0012 and J0031 both fail, errfocus ends as J0012.
            If err = False Then
                err = True
                errfocus = J0011
            End If
        Else
            ' The custom format groups digits by threes and has no decimal places, so the value is
            ' rounded to a whole number: "1234567" gives "1,234,567", "12.5" gives "13" and
            ' "-1234" gives "-1,234". The final 0 placeholder makes zero show as "0" rather than
            ' an empty string.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))    'カンマ編集
        End If

        ' Each block reads and writes only its own box, so adding or dropping a box means copying
        ' or removing one whole block; the block's position sets that box's focus priority.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0012.Text, Nothing) = False Then                 '判定
            J0012.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))    'カンマ編集
        End If

        ' A blank box counts as a failure just like letters do, so every box in this method must
        ' hold a number for the check to return True.
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0015.Text, Nothing) = False Then                 '判定
            J0015.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))    'カンマ編集
        End If

        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0016.Text, Nothing) = False Then                 '判定
            J0016.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))    'カンマ編集
        End If

        ' CDec in the Else branch parses with the same current culture that TryParse used, so text
        ' that TryParse has just accepted converts here without an exception.
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0017.Text, Nothing) = False Then                 '判定
            J0017.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))    'カンマ編集
        End If

        ' Decimal holds up to about 7.9 × 10^28; a longer digit string makes TryParse return
        ' False, so the box is reset to 0 and flagged like any other bad input.
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0031.Text, Nothing) = False Then                 '判定
            J0031.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))    'カンマ編集
        End If

        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0032.Text, Nothing) = False Then                 '判定
            J0032.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))    'カンマ編集
        End If

        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0035.Text, Nothing) = False Then                 '判定
            J0035.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))    'カンマ編集
        End If

        ' Digits beyond the placeholders in the format are still printed, so 1234567890123 comes
        ' out in full as "1,234,567,890,123".
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0036.Text, Nothing) = False Then                 '判定
            J0036.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))    'カンマ編集
        End If

        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0037.Text, Nothing) = False Then                 '判定
            J0037.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))    'カンマ編集
        End If

        ' Rounding in the format goes half away from zero, so "2.5" becomes "3" and "-2.5" becomes
        ' "-3"; "0.4" becomes "0".
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0051.Text, Nothing) = False Then                 '判定
            J0051.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))    'カンマ編集
        End If

        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0052.Text, Nothing) = False Then                 '判定
            J0052.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))    'カンマ編集
        End If

        ' Surrounding spaces, including full-width ones after the Narrow conversion, are accepted
        ' by the parse and disappear from the formatted text, so " 12 " is stored back as "12".
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0055.Text, Nothing) = False Then                 '判定
            J0055.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))    'カンマ編集
        End If

        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0056.Text, Nothing) = False Then                 '判定
            J0056.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))    'カンマ編集
        End If

        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0057.Text, Nothing) = False Then                 '判定
            J0057.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))    'カンマ編集
        End If

        ' The rounded, grouped string replaces what the user typed, so any later read of this box
        ' sees the whole-number text, for example "13" instead of "12.5".
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0071.Text, Nothing) = False Then                 '判定
            J0071.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))    'カンマ編集
        End If

        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0072.Text, Nothing) = False Then                 '判定
            J0072.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))    'カンマ編集
        End If

        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0075.Text, Nothing) = False Then                 '判定
            J0075.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))    'カンマ編集
        End If

        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0076.Text, Nothing) = False Then                 '判定
            J0076.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))    'カンマ編集
        End If

        ' A box that already failed once holds "0", so it converts to "0" and passes; only text
        ' the user has newly typed can make this box fail again.
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0091.Text, Nothing) = False Then                 '判定
            J0091.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))    'カンマ編集
        End If

        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0092.Text, Nothing) = False Then                 '判定
            J0092.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))    'カンマ編集
        End If

        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0095.Text, Nothing) = False Then                 '判定
            J0095.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))    'カンマ編集
        End If

        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0096.Text, Nothing) = False Then                 '判定
            J0096.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))    'カンマ編集
        End If

        ' A leading sign is kept through both steps: "-500" parses, and the format gives "-500",
        ' because the negative value keeps its minus sign in a single-section format.
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0111.Text, Nothing) = False Then                 '判定
            J0111.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))    'カンマ編集
        End If

        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0112.Text, Nothing) = False Then                 '判定
            J0112.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))    'カンマ編集
        End If

        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0115.Text, Nothing) = False Then                 '判定
            J0115.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))    'カンマ編集
        End If

        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0116.Text, Nothing) = False Then                 '判定
            J0116.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If

        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0131.Text, Nothing) = False Then                 '判定
            J0131.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))    'カンマ編集
        End If

        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0132.Text, Nothing) = False Then                 '判定
            J0132.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))    'カンマ編集
        End If

        ' Conversion, parsing and formatting all act on this one box only, so a failure here does
        ' not stop the boxes after it from being converted and formatted.
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0135.Text, Nothing) = False Then                 '判定
            J0135.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))    'カンマ編集
        End If

        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0136.Text, Nothing) = False Then                 '判定
            J0136.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))    'カンマ編集
        End If

        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0137.Text, Nothing) = False Then                 '判定
            J0137.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))    'カンマ編集
        End If

        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0141.Text, Nothing) = False Then                 '判定
            J0141.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))    'カンマ編集
        End If

        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0142.Text, Nothing) = False Then                 '判定
            J0142.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))    'カンマ編集
        End If

        ' The order of the blocks matches the order in which focus priority falls, from J0011
        ' first to J0177 last; moving a block changes which box gets focus when several fail.
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0145.Text, Nothing) = False Then                 '判定
            J0145.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))    'カンマ編集
        End If

        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0146.Text, Nothing) = False Then                 '判定
            J0146.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))    'カンマ編集
        End If

        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0147.Text, Nothing) = False Then                 '判定
            J0147.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))    'カンマ編集
        End If

        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0161.Text, Nothing) = False Then                 '判定
            J0161.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))    'カンマ編集
        End If

        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0162.Text, Nothing) = False Then                 '判定
            J0162.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))    'カンマ編集
        End If

        ' Reset boxes still take part in the focus rule below: the first one reset in this
        ' sequence is the one the user is sent to.
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0165.Text, Nothing) = False Then                 '判定
            J0165.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))    'カンマ編集
        End If

        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0166.Text, Nothing) = False Then                 '判定
            J0166.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))    'カンマ編集
        End If

        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0167.Text, Nothing) = False Then                 '判定
            J0167.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))    'カンマ編集
        End If

        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0171.Text, Nothing) = False Then                 '判定
            J0171.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))    'カンマ編集
        End If

        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0172.Text, Nothing) = False Then                 '判定
            J0172.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))    'カンマ編集
        End If

        ' "1,2,3" also passes the parse, because group separators are not checked for position;
        ' the format then rewrites it as "123".
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0175.Text, Nothing) = False Then                 '判定
            J0175.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))    'カンマ編集
        End If

        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0176.Text, Nothing) = False Then                 '判定
            J0176.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))    'カンマ編集
        End If

        ' This is the last box checked, so it gets focus only when every box before it parsed.
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)   'テキスト内を半角に変換
        If Decimal.TryParse(J0177.Text, Nothing) = False Then                 '判定
            J0177.Text = 0                                 '空白設定
            If err = False Then
                err = True
                errfocus = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))    'カンマ編集
        End If

        ' This runs only after every box has been converted and rewritten, so one message covers
        ' any number of failures and all valid boxes are already formatted.
        If err = True Then
            ' The message names no box, and each failed box now shows 0, so the focus move below
            ' is the only pointer to where input went wrong.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Control.Focus makes the page put the cursor on the first failing box when it is next
            ' rendered in the browser.
            errfocus.Focus()
            okng = False
        Else
            ' No box failed, so every box now holds a comma-grouped whole number that the caller
            ' can read back with CDec.
            okng = True
        End If

        ' A caller should go on with the entered values only when this is True; with False, the
        ' message and focus have already been set up.
        Return okng
    End Function
End Class
