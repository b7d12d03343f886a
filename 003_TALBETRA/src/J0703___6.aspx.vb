' Server-side page code that checks and normalises a fixed set of numeric text boxes. Gamen_Check
' visits 47 boxes in a fixed order. For each box it narrows the entry to half-width characters and
' tests it as a Decimal. A box that passes is rewritten with thousands separators, and a box that
' fails is reset to 0. The first failing box is remembered, so that after every box has been
' rewritten, one message is shown, focus lands on that box and the caller gets False.
Partial Public Class J07036画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every listed box parses as a number. As a side effect it rewrites the
    ''' Text of every box, so even on a False result the valid boxes come back comma-formatted and
    ''' the invalid ones show 0. Calling it again on its own output gives the same text, because the
    ''' parse accepts the commas the format adds.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Errflag is local, so each call starts with no error recorded. It turns True at the first
        ' failure and never goes back to False within the call.
        Dim Errflag As Boolean = False
        ' ErrFocus ends up holding the first box that failed, not the last, because it is only
        ' assigned while Errflag is still False.
        Dim ErrFocus As System.Web.UI.WebControls.TextBox = Nothing

        ' The function starts out as True, and only the Return False in the error branch at the
        ' end can change that.
        Gamen_Check = True

        '文字⇒数字変換
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow) '半角変換

        ' This test relies on the half-width conversion just above it. Full-width digits such as
        ' "１２３" only count as numeric after they are narrowed to "123". An empty box also fails
        ' Decimal.TryParse, so a blank field is treated as invalid and reset to zero.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' Assigning the integer 0 to Text relies on implicit conversion and stores the string
            ' "0". That string parses, so a reset box passes on the next call unless the user
            ' edits it again.
            J0011.Text = 0
            ' Later failures are still reset to 0, but this test keeps them from moving the focus
            ' target away from the first failing box.
            If Errflag = False Then
                Errflag = True
                ' ErrFocus keeps a reference to the control itself, so the Focus call at the end
                ' targets this box directly.
                ErrFocus = J0011
            End If
        Else
            ' The custom format groups digits by three and shows no decimal places. For example,
            ' 1234567 becomes "1,234,567", and 0 stays "0" because of the final 0 placeholder. The
            ' separator used, like the parse itself, follows the current culture.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text)) 'カンマ編集
        End If

        ' J0012 goes through the same narrow, parse, then reset-or-format sequence as J0011. The
        ' blocks differ only in the box they touch, so a copied block must have every reference to
        ' its box changed, or one box would be tested and another rewritten.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow) '半角変換

        ' The parse accepts a leading minus sign, so negative entries pass and come back
        ' formatted, for example "-1,234". A number too large for Decimal makes TryParse return
        ' False and is reset to 0 like any other text.
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text)) 'カンマ編集
        End If

        ' From here the blocks repeat unchanged. Their position alone decides which box receives
        ' focus when several are wrong: if J0016 and J0031 both fail, focus goes to J0016.
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow) '半角変換

        ' Leading and trailing spaces are allowed by the parse and disappear on reformatting, so "
        ' 12 " comes back as "12". A full-width space counts the same, since the narrowing step
        ' has already turned it into a plain space.
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text)) 'カンマ編集
        End If

        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text)) 'カンマ編集
        End If

        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text)) 'カンマ編集
        End If

        ' The boxes are checked in groups that share their leading digits. Most groups hold boxes
        ' ending in 1, 2, 5, 6 and 7, and every box follows the same rules.
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text)) 'カンマ編集
        End If

        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text)) 'カンマ編集
        End If

        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text)) 'カンマ編集
        End If

        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text)) 'カンマ編集
        End If

        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text)) 'カンマ編集
        End If

        ' Each block reads its box's Text several times and writes it back either as "0" or as the
        ' formatted number. After a call, no box still holds the user's raw entry.
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text)) 'カンマ編集
        End If

        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text)) 'カンマ編集
        End If

        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text)) 'カンマ編集
        End If

        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text)) 'カンマ編集
        End If

        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text)) 'カンマ編集
        End If

        ' The J007x group, like the J009x and J011x groups after it, has no box ending in 7, so it
        ' has four blocks instead of five.
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text)) 'カンマ編集
        End If

        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text)) 'カンマ編集
        End If

        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text)) 'カンマ編集
        End If

        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text)) 'カンマ編集
        End If

        ' Every block runs regardless of earlier failures. One submit therefore resets all bad
        ' boxes to 0 at once, not just the first.
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text)) 'カンマ編集
        End If

        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text)) 'カンマ編集
        End If

        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text)) 'カンマ編集
        End If

        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text)) 'カンマ編集
        End If

        ' The J011x group is the last of the three four-box groups. From J0131 on, the groups
        ' again include a box ending in 7.
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text)) 'カンマ編集
        End If

        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text)) 'カンマ編集
        End If

        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text)) 'カンマ編集
        End If

        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text)) 'カンマ編集
        End If

        ' The parse accepts a decimal point, but the format keeps no fraction, so fractional input
        ' is rounded off when shown. For example, "0.4" comes back as "0" and "12.5" as "13".
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text)) 'カンマ編集
        End If

        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text)) 'カンマ編集
        End If

        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text)) 'カンマ編集
        End If

        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text)) 'カンマ編集
        End If

        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text)) 'カンマ編集
        End If

        ' The parse with thousands separators does not check where the commas stand, so a wrongly
        ' grouped entry such as "1,23,4" is accepted and comes back as "1,234".
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text)) 'カンマ編集
        End If

        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text)) 'カンマ編集
        End If

        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text)) 'カンマ編集
        End If

        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text)) 'カンマ編集
        End If

        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text)) 'カンマ編集
        End If

        ' The J016x and J017x groups are checked last, so a failure in them receives focus only if
        ' every earlier box parsed.
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text)) 'カンマ編集
        End If

        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text)) 'カンマ編集
        End If

        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text)) 'カンマ編集
        End If

        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text)) 'カンマ編集
        End If

        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text)) 'カンマ編集
        End If

        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text)) 'カンマ編集
        End If

        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text)) 'カンマ編集
        End If

        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text)) 'カンマ編集
        End If

        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text)) 'カンマ編集
        End If

        ' J0177 is the final box. A check added after it would take focus only when all the boxes
        ' above it pass.
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow) '半角変換

        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If Errflag = False Then
                Errflag = True
                ErrFocus = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text)) 'カンマ編集
        End If


        ' This branch runs only after every box has been rewritten, so the user sees all corrected
        ' and formatted values together with the message.
        If Errflag = True Then  'エラーの時
            ' One fixed message is shown however many boxes failed. The only pointers to the bad
            ' entries are the focus set below and the 0 left in each rejected box.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' ErrFocus is assigned in the same step that first sets Errflag, so it is never
            ' Nothing here. Focus asks ASP.NET to place the cursor in that box when the page is
            ' rendered.
            ErrFocus.Focus()
            ' Returning False reports the rejection to the caller even though the boxes have
            ' already been rewritten. When nothing failed, the function reaches End Function and
            ' returns the True set at the start.
            Return False
        End If

    End Function

End Class
