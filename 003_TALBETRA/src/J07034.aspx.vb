' Validates and normalizes a fixed list of numeric text boxes on this page in one pass. For each
' box, Gamen_Check converts the text from full-width to half-width characters and tests it as a
' decimal. A valid value is rewritten with group separators; an invalid one is replaced by 0. The
' first box that fails becomes the focus target, but every box is still processed, so all bad
' entries are reset and all good ones reformatted in the same call. If any box failed, a message
' is shown, focus moves to that first failing box and False is returned; otherwise True is
' returned.
Imports System.Data.SqlClient

Partial Public Class J07034画
    Inherits System.Web.UI.Page

    '========================================================================================
    '機能      :画面チェック
    '　　　　　:入力項目が数値かチェックする
    '
    '戻り値    :True=エラー無し , False=エラー有り
    '========================================================================================
    Private Function Gamen_Check() As Boolean
        ' Assigned only in the same branch that sets blnHissu, so it is never Nothing when
        ' Focus.Focus() runs at the end. Because only the first assignment sticks, the box
        ' earliest in the check order wins: if J0012 and J0135 are both bad, focus goes to J0012.
        Dim Focus As System.Web.UI.WebControls.TextBox = Nothing '初期フォーカス
        ' Latched to True by the first failing box and never reset. It both records that an error
        ' exists and stops later failures from moving the focus target.
        Dim blnHissu As Boolean = False     '必須フラグ

        '-----------------------------
        ' 合計列等
        '-----------------------------
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow, 0)
        ' The narrowing on the line above must come first, because this parse, using the default
        ' number style and current culture, would reject full-width digits such as １２３ but accepts
        ' the narrowed 123. Passing Nothing discards the parsed result, so CDec reparses the text
        ' in the Else branch.
        If Decimal.TryParse(J0011.Text, Nothing) = False Then
            ' An empty box also fails the parse, so blank input counts as an error. The box is
            ' overwritten with 0, which becomes the string "0", so the rejected text is lost and
            ' the box shows 0 when the page comes back.
            J0011.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                ' Only the first failure sets the flag and the focus target. Later failures still
                ' get their text reset to 0, but Focus keeps pointing at the earliest bad box.
                blnHissu = True
                Focus = J0011
            End If
        Else
            ' Formats the accepted value with group separators and no decimal places. For example,
            ' 1234567.6 becomes 1,234,568, 0 stays 0 and -1500 becomes -1,500. The output contains
            ' the culture's group separator, which TryParse accepts, so running this check again
            ' on an already formatted box passes and gives the same text.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        ' Each block below repeats the same narrow, parse, then reset-or-format sequence for one
        ' box. The order of the blocks is the order in which a failing box claims the focus, so
        ' reordering them changes which box the user lands on.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0012.Text, Nothing) = False Then
            J0012.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        ' The numbering skips from J0012 to J0015. Only boxes with a block in this method are
        ' narrowed, validated and formatted, so adding a box means copying a whole block,
        ' including its flag test.
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0015.Text, Nothing) = False Then
            J0015.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0016.Text, Nothing) = False Then
            J0016.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0017.Text, Nothing) = False Then
            J0017.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        ' The J003x boxes repeat the pattern. Each block must keep its blnHissu = False guard;
        ' without it, a later failing box would take the focus away from an earlier one.
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0031.Text, Nothing) = False Then
            J0031.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0032.Text, Nothing) = False Then
            J0032.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow, 0)
        ' A value beyond the Decimal range, or one in exponent notation such as 1E5, fails this
        ' parse and is treated like any other invalid entry: the box is reset to 0 and flagged.
        If Decimal.TryParse(J0035.Text, Nothing) = False Then
            J0035.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0036.Text, Nothing) = False Then
            J0036.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0037.Text, Nothing) = False Then
            J0037.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0051.Text, Nothing) = False Then
            J0051.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0052.Text, Nothing) = False Then
            J0052.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow, 0)
        ' The default number style accepts a trailing sign, so 500- parses and is formatted below
        ' as -500. Parentheses or a currency symbol such as $ make the parse fail and the box is
        ' reset to 0.
        If Decimal.TryParse(J0055.Text, Nothing) = False Then
            J0055.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0056.Text, Nothing) = False Then
            J0056.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0057.Text, Nothing) = False Then
            J0057.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        ' The J007x group has four blocks and no J0077, as do the J009x and J011x groups; the
        ' other groups have five. The flag and focus handling is the same in every group.
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0071.Text, Nothing) = False Then
            J0071.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0072.Text, Nothing) = False Then
            J0072.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0075.Text, Nothing) = False Then
            J0075.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0076.Text, Nothing) = False Then
            J0076.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow, 0)
        ' Surrounding spaces pass the parse and disappear when the value is reformatted, so " 42 "
        ' comes back as 42. Full-width spaces are first made half-width by StrConv.
        If Decimal.TryParse(J0091.Text, Nothing) = False Then
            J0091.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0092.Text, Nothing) = False Then
            J0092.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0095.Text, Nothing) = False Then
            J0095.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0096.Text, Nothing) = False Then
            J0096.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0111.Text, Nothing) = False Then
            J0111.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow, 0)
        ' A fractional value is accepted, but the format has no decimal places, so 12.4 is written
        ' back as 12. The fraction is dropped from the box text itself, not only from the display.
        If Decimal.TryParse(J0112.Text, Nothing) = False Then
            J0112.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0115.Text, Nothing) = False Then
            J0115.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0116.Text, Nothing) = False Then
            J0116.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0131.Text, Nothing) = False Then
            J0131.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0132.Text, Nothing) = False Then
            J0132.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0135.Text, Nothing) = False Then
            J0135.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0136.Text, Nothing) = False Then
            J0136.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0137.Text, Nothing) = False Then
            J0137.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        ' There is no range check here or in any other block, so negative amounts and zero are
        ' treated as valid and only the parse decides success.
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0141.Text, Nothing) = False Then
            J0141.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0142.Text, Nothing) = False Then
            J0142.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0145.Text, Nothing) = False Then
            J0145.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0146.Text, Nothing) = False Then
            J0146.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0147.Text, Nothing) = False Then
            J0147.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        ' The blocks are independent, with no early return before the final flag test. An invalid
        ' entry in one box never stops later boxes from being narrowed and formatted.
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0161.Text, Nothing) = False Then
            J0161.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0162.Text, Nothing) = False Then
            J0162.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0165.Text, Nothing) = False Then
            J0165.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0166.Text, Nothing) = False Then
            J0166.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0167.Text, Nothing) = False Then
            J0167.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0171.Text, Nothing) = False Then
            J0171.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0172.Text, Nothing) = False Then
            J0172.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0175.Text, Nothing) = False Then
            J0175.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0176.Text, Nothing) = False Then
            J0176.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        ' This is the last box in the check order, so it receives focus only when it is the only
        ' failing box.
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J0177.Text, Nothing) = False Then
            J0177.Text = 0
            '繰り返し行時の必須チェック有りのフラグ と 入力箇所が見つからない
            If blnHissu = False Then
                blnHissu = True
                Focus = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If
        '必須エラーメッセージ
        If blnHissu = True Then
            ' Shown once for the whole check, however many boxes failed. The message does not name
            ' a box, so the focus move on the next line is what points the user to the first bad
            ' entry.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus is never Nothing here because it was set together with blnHissu. In ASP.NET
            ' the focus request takes effect when the page is rendered back to the browser.
            Focus.Focus()
            ' When False is returned, the box texts have already been rewritten: failed boxes hold
            ' 0 and valid ones are formatted. This method therefore changes the page's values
            ' whether it passes or not.
            Return False  'エラー有り
        End If
        ' Reached only when every box parsed. Each box now holds its formatted value, which CDec
        ' can read back because it accepts the group separators.
        Return True       'エラー無し
    End Function

End Class
