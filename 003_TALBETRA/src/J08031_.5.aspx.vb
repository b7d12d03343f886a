' Reads each amount textbox on the page, converts full-width characters to half-width, and checks
' that the text parses as a decimal. A value that parses is rewritten in place as a grouped whole
' number. A value that does not parse is reset to 0, and the first such box is remembered. After
' every field has been processed, one message is shown, focus moves to that first bad box, and the
' function returns False; otherwise it returns True. Because it rewrites the boxes' Text, callers
' that read these boxes afterwards see the normalized values, not the raw input.
Imports System.Web.UI.WebControls

Partial Public Class J08031画
    Inherits System.Web.UI.Page

    '    '------------------------------------------------------------------------------------------------------------
    '    ' 画面チェック
    '    '------------------------------------------------------------------------------------------------------------
    Private Function Gamen_Check() As Boolean
        ' Returns True only when every listed box parsed. The work is split in two passes. In the
        ' first, the blocks below run in order and never stop early, so every box is normalized
        ' and every bad box is zeroed even after an error is found. In the second, the result is
        ' decided once, at the end.
        Dim ErrFlg As Boolean
        ErrFlg = False

        ' Holds the first box that failed, so the user lands on the earliest problem in the order
        ' checked. It stays Nothing whenever ErrFlg stays False, and it is dereferenced only when
        ' ErrFlg is True, when it has always been assigned.
        Dim ErrObj As TextBox = Nothing

        ' 区間
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' The parsed value is discarded and only the success flag is used; the number is re-read
        ' with CDec in the Else branch. TryParse uses the default number style and the current
        ' culture. That style accepts surrounding spaces, a leading sign, a decimal point and
        ' thousands separators, so text already formatted as "1,234" by an earlier run passes
        ' again. Empty or blank text fails and takes the error branch.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' The Integer 0 is converted to the string "0". This clears the bad input so the box
            ' still holds something numeric, but the function as a whole still reports failure for
            ' this call.
            J0011.Text = 0
            ' Only the first failure sets the flag and target. Later failures in this call zero
            ' their boxes but leave ErrObj pointing at the earlier box.
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0011
            End If
        Else
            ' The custom format has no decimal places, so fractions are rounded and grouped by the
            ' culture's separator. For example, "1234.5" becomes "1,235", "-2000" becomes "-2,000"
            ' and "0" stays "0" because of the final 0 placeholder. A later reader of this box
            ' gets the rounded, comma-grouped text rather than the number typed.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If

        ' 公用車等
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If

        ' 走行通勤
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        ' Input typed with full-width digits, such as "１２３", has already been narrowed to "123"
        ' before this test, so it is treated as valid.
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If

        ' 集荷・配達
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)
        ' A zeroed box here does not affect the boxes checked after it. Each block reads and
        ' writes only its own control.
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If

        ' 回送他
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If

        ' 区間
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If

        ' 公用車等
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If

        ' 走行通勤
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If

        ' 集荷・配達
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If

        ' 回送他
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If

        ' 区間
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If

        ' 公用車等
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If

        ' 走行通勤
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If

        ' 集荷・配達
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If

        ' 回送他
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If

        ' 区間
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If

        ' 公用車等
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If

        ' 走行通勤
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If

        ' 集荷・配達
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If

        ' 区間
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If

        ' 公用車等
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If

        ' 走行通勤
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If

        ' 集荷・配達
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If

        ' 区間
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If

        ' 公用車等
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If

        ' 走行通勤
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If

        ' 集荷・配達
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If

        ' 区間
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If

        ' 公用車等
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If

        ' 走行通勤
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If

        ' 集荷・配達
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If

        ' 回送他
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If


        ' 区間
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If

        ' 公用車等
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If

        ' 走行通勤
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If

        ' 集荷・配達
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If

        ' 回送他
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If


        ' 区間
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If

        ' 公用車等
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If

        ' 走行通勤
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If

        ' 集荷・配達
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If

        ' 回送他
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If

        ' 区間
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If

        ' 公用車等
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If

        ' 走行通勤
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If

        ' 集荷・配達
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If

        ' 回送
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                ErrObj = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' The decision is made once, after all boxes are rewritten, so the user sees each bad
        ' entry already zeroed when the message appears.
        If ErrFlg = True Then
            ' Called with a caption and message text only; it does not name the failing box, and
            ' focus is the only pointer to it.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Safe to dereference here, since ErrFlg being True guarantees that ErrObj was
            ' assigned in the same block that set the flag.
            ErrObj.Focus()
            ' Assigning to the function name and then exiting returns False without reaching the
            ' success assignment below.
            Gamen_Check = False
            Exit Function
        End If

        ' Reached only when no block set ErrFlg, so every box now holds grouped whole-number text.
        Gamen_Check = True
    End Function

End Class
