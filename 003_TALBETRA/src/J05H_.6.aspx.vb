' Validates and normalizes the page's numeric text boxes. For each box in a fixed order,
' Gamen_Check narrows full-width characters and tests whether the text parses as a Decimal. A box
' that fails is reset to 0; a box that passes is rewritten as a rounded, comma-grouped whole
' number. Every box is processed even after a failure, but only the first failing box is
' remembered. After the last box, one message is shown and focus moves to that first failing box,
' and the Boolean result tells the caller whether every box held a number.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class J05H画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every listed box parsed, and False after showing the message
    ''' otherwise. In both cases it rewrites the Text of each box, so the caller and the browser see
    ''' the normalized values whether or not the check passes.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' The function name serves as the result variable. It stays False unless the final branch
        ' finds no failure.
        Gamen_Check = False
        ' Set to True at the first failure and never cleared, so later failures cannot move the
        ' focus target.
        Dim Err_flg As Boolean = False
        ' Stays Nothing when all boxes parse. It is assigned in the same step that first sets
        ' Err_flg, so it is never Nothing when Err_flg is True at the end.
        Dim Err_obj As TextBox = Nothing

        '数値チェック（文字）
        J0012.Text = StrConv(J0012.Text, vbNarrow, 0)
        ' StrConv with vbNarrow first turns full-width digits into half-width ones, so "１２３"
        ' becomes "123" and parses here. Decimal.TryParse uses the current culture and its default
        ' number style. That style accepts surrounding spaces, a leading sign, a decimal point and
        ' group separators, while text with letters fails. Passing Nothing as the result throws
        ' the parsed value away, so only the True or False outcome is used.
        If Decimal.TryParse(J0012.Text, Nothing) = False Then
            ' The Integer 0 is converted to the string "0", so a failed box shows 0 in place of
            ' what was typed.
            J0012.Text = 0
            ' Only the first failure in box order is recorded. For example, if J0022 and J0071
            ' both fail, both are reset to "0", but focus later goes to J0022.
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0012
            End If
        Else
            ' Valid text is parsed again and written back with group separators and no decimal
            ' places. For example, "1234567" becomes "1,234,567", "12.6" is rounded to "13", and 0
            ' stays "0" because of the final 0 placeholder. Negative numbers pass and keep their
            ' sign, so "-1500" gives "-1,500". Values longer than the pattern keep all their
            ' digits and grouping, so 1234567890123 gives "1,234,567,890,123". Decimal.TryParse and
            ' Decimal.Parse both accept group separators, so text formatted on an earlier postback
            ' passes this check again unchanged. Parsing and formatting both use the current
            ' culture, so the separator characters follow the server's culture settings.
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        '数値チェック（文字）
        J0022.Text = StrConv(J0022.Text, vbNarrow, 0)
        ' A blank J0022 fails here like any other bad text, is reset to "0", and becomes the focus
        ' target only if J0012 passed.
        If Decimal.TryParse(J0022.Text, Nothing) = False Then
            J0022.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0022
            End If
        Else
            ' CDec parses the text a second time because the value from TryParse was not kept.
            J0022.Text = String.Format("{0:###,###,###,##0}", CDec(J0022.Text))
        End If
        '数値チェック（文字）
        J0032.Text = StrConv(J0032.Text, vbNarrow, 0)
        ' Surrounding spaces are accepted by the parse and dropped by the format, so " 42 " comes
        ' back as "42".
        If Decimal.TryParse(J0032.Text, Nothing) = False Then
            J0032.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        '数値チェック（文字）
        J0042.Text = StrConv(J0042.Text, vbNarrow, 0)
        ' Empty text does not parse, so a blank box never passes. It is filled with "0" and makes
        ' the whole result False.
        If Decimal.TryParse(J0042.Text, Nothing) = False Then
            J0042.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0042
            End If
        Else
            J0042.Text = String.Format("{0:###,###,###,##0}", CDec(J0042.Text))
        End If
        '数値チェック（文字）
        J0071.Text = StrConv(J0071.Text, vbNarrow, 0)
        ' A value too large for Decimal, such as a thirty-digit number, fails TryParse and is
        ' handled like any other invalid text.
        If Decimal.TryParse(J0071.Text, Nothing) = False Then
            J0071.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        '数値チェック（文字）
        J0072.Text = StrConv(J0072.Text, vbNarrow, 0)
        ' A box reset to "0" on a failed call parses on the next call and is then formatted as
        ' "0". Running the check again without edits therefore passes for that box.
        If Decimal.TryParse(J0072.Text, Nothing) = False Then
            J0072.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        '数値チェック（文字）
        J0076.Text = StrConv(J0076.Text, vbNarrow, 0)
        If Decimal.TryParse(J0076.Text, Nothing) = False Then
            J0076.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        '数値チェック（文字）
        J0081.Text = StrConv(J0081.Text, vbNarrow, 0)
        ' Full-width separators are narrowed too, so "１，２３４" becomes "1,234" before parsing and
        ' passes.
        If Decimal.TryParse(J0081.Text, Nothing) = False Then
            J0081.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0081
            End If
        Else
            J0081.Text = String.Format("{0:###,###,###,##0}", CDec(J0081.Text))
        End If
        '数値チェック（文字）
        J0082.Text = StrConv(J0082.Text, vbNarrow, 0)
        ' A currency symbol is not part of the default number style, so "¥100" fails and the box
        ' is reset to "0".
        If Decimal.TryParse(J0082.Text, Nothing) = False Then
            J0082.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0082
            End If
        Else
            J0082.Text = String.Format("{0:###,###,###,##0}", CDec(J0082.Text))
        End If
        '数値チェック（文字）
        J0086.Text = StrConv(J0086.Text, vbNarrow, 0)
        ' Leading zeros disappear in the format, so "007" is written back as "7".
        If Decimal.TryParse(J0086.Text, Nothing) = False Then
            J0086.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0086
            End If
        Else
            J0086.Text = String.Format("{0:###,###,###,##0}", CDec(J0086.Text))
        End If
        '数値チェック（文字）
        J0091.Text = StrConv(J0091.Text, vbNarrow, 0)
        ' An exponent is not allowed by the default number style, so "1E3" fails rather than being
        ' read as 1000.
        If Decimal.TryParse(J0091.Text, Nothing) = False Then
            J0091.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        '数値チェック（文字）
        J0092.Text = StrConv(J0092.Text, vbNarrow, 0)
        If Decimal.TryParse(J0092.Text, Nothing) = False Then
            J0092.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        '数値チェック（文字）
        J0096.Text = StrConv(J0096.Text, vbNarrow, 0)
        If Decimal.TryParse(J0096.Text, Nothing) = False Then
            J0096.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        '数値チェック（文字）
        J0101.Text = StrConv(J0101.Text, vbNarrow, 0)
        If Decimal.TryParse(J0101.Text, Nothing) = False Then
            J0101.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0101
            End If
        Else
            J0101.Text = String.Format("{0:###,###,###,##0}", CDec(J0101.Text))
        End If
        '数値チェック（文字）
        J0102.Text = StrConv(J0102.Text, vbNarrow, 0)
        If Decimal.TryParse(J0102.Text, Nothing) = False Then
            J0102.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0102
            End If
        Else
            J0102.Text = String.Format("{0:###,###,###,##0}", CDec(J0102.Text))
        End If
        '数値チェック（文字）
        J0106.Text = StrConv(J0106.Text, vbNarrow, 0)
        If Decimal.TryParse(J0106.Text, Nothing) = False Then
            J0106.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0106
            End If
        Else
            J0106.Text = String.Format("{0:###,###,###,##0}", CDec(J0106.Text))
        End If
        '数値チェック（文字）
        J0111.Text = StrConv(J0111.Text, vbNarrow, 0)
        If Decimal.TryParse(J0111.Text, Nothing) = False Then
            J0111.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        '数値チェック（文字）
        J0112.Text = StrConv(J0112.Text, vbNarrow, 0)
        ' A leading plus sign is accepted and dropped by the format, so "+5" becomes "5".
        If Decimal.TryParse(J0112.Text, Nothing) = False Then
            J0112.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        '数値チェック（文字）
        J0113.Text = StrConv(J0113.Text, vbNarrow, 0)
        If Decimal.TryParse(J0113.Text, Nothing) = False Then
            J0113.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0113
            End If
        Else
            J0113.Text = String.Format("{0:###,###,###,##0}", CDec(J0113.Text))
        End If
        '数値チェック（文字）
        J0114.Text = StrConv(J0114.Text, vbNarrow, 0)
        If Decimal.TryParse(J0114.Text, Nothing) = False Then
            J0114.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0114
            End If
        Else
            J0114.Text = String.Format("{0:###,###,###,##0}", CDec(J0114.Text))
        End If
        '数値チェック（文字）
        J0115.Text = StrConv(J0115.Text, vbNarrow, 0)
        ' Decimal values halfway between two integers round away from zero in this format, so
        ' "0.5" becomes "1" and "2.5" becomes "3".
        If Decimal.TryParse(J0115.Text, Nothing) = False Then
            J0115.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        '数値チェック（文字）
        J0121.Text = StrConv(J0121.Text, vbNarrow, 0)
        If Decimal.TryParse(J0121.Text, Nothing) = False Then
            J0121.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0121
            End If
        Else
            J0121.Text = String.Format("{0:###,###,###,##0}", CDec(J0121.Text))
        End If
        '数値チェック（文字）
        J0122.Text = StrConv(J0122.Text, vbNarrow, 0)
        If Decimal.TryParse(J0122.Text, Nothing) = False Then
            J0122.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0122
            End If
        Else
            J0122.Text = String.Format("{0:###,###,###,##0}", CDec(J0122.Text))
        End If
        '数値チェック（文字）
        J0123.Text = StrConv(J0123.Text, vbNarrow, 0)
        If Decimal.TryParse(J0123.Text, Nothing) = False Then
            J0123.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0123
            End If
        Else
            J0123.Text = String.Format("{0:###,###,###,##0}", CDec(J0123.Text))
        End If
        '数値チェック（文字）
        J0124.Text = StrConv(J0124.Text, vbNarrow, 0)
        If Decimal.TryParse(J0124.Text, Nothing) = False Then
            J0124.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0124
            End If
        Else
            J0124.Text = String.Format("{0:###,###,###,##0}", CDec(J0124.Text))
        End If
        '数値チェック（文字）
        J0125.Text = StrConv(J0125.Text, vbNarrow, 0)
        If Decimal.TryParse(J0125.Text, Nothing) = False Then
            J0125.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0125
            End If
        Else
            J0125.Text = String.Format("{0:###,###,###,##0}", CDec(J0125.Text))
        End If
        '数値チェック（文字）
        J0132.Text = StrConv(J0132.Text, vbNarrow, 0)
        ' The position of a block in this sequence decides which failing box gets focus. Adding a
        ' box earlier in the list gives it priority, but the message and the Boolean result do not
        ' depend on position.
        If Decimal.TryParse(J0132.Text, Nothing) = False Then
            J0132.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        '数値チェック（文字）
        J0142.Text = StrConv(J0142.Text, vbNarrow, 0)
        If Decimal.TryParse(J0142.Text, Nothing) = False Then
            J0142.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        '数値チェック（文字）
        J0171.Text = StrConv(J0171.Text, vbNarrow, 0)
        If Decimal.TryParse(J0171.Text, Nothing) = False Then
            J0171.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        '数値チェック（文字）
        J0172.Text = StrConv(J0172.Text, vbNarrow, 0)
        If Decimal.TryParse(J0172.Text, Nothing) = False Then
            J0172.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        '数値チェック（文字）
        J0174.Text = StrConv(J0174.Text, vbNarrow, 0)
        If Decimal.TryParse(J0174.Text, Nothing) = False Then
            J0174.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0174
            End If
        Else
            J0174.Text = String.Format("{0:###,###,###,##0}", CDec(J0174.Text))
        End If
        '数値チェック（文字）
        J0175.Text = StrConv(J0175.Text, vbNarrow, 0)
        If Decimal.TryParse(J0175.Text, Nothing) = False Then
            J0175.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        '数値チェック（文字）
        J0181.Text = StrConv(J0181.Text, vbNarrow, 0)
        ' Boxes that pass are left holding grouped text such as "1,234". Code that reads them
        ' afterwards must convert them in a way that accepts group separators; a plain integer
        ' parse with default settings rejects the comma.
        If Decimal.TryParse(J0181.Text, Nothing) = False Then
            J0181.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0181
            End If
        Else
            J0181.Text = String.Format("{0:###,###,###,##0}", CDec(J0181.Text))
        End If
        '数値チェック（文字）
        J0182.Text = StrConv(J0182.Text, vbNarrow, 0)
        If Decimal.TryParse(J0182.Text, Nothing) = False Then
            J0182.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0182
            End If
        Else
            J0182.Text = String.Format("{0:###,###,###,##0}", CDec(J0182.Text))
        End If
        '数値チェック（文字）
        J0184.Text = StrConv(J0184.Text, vbNarrow, 0)
        If Decimal.TryParse(J0184.Text, Nothing) = False Then
            J0184.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0184
            End If
        Else
            J0184.Text = String.Format("{0:###,###,###,##0}", CDec(J0184.Text))
        End If
        '数値チェック（文字）
        J0185.Text = StrConv(J0185.Text, vbNarrow, 0)
        If Decimal.TryParse(J0185.Text, Nothing) = False Then
            J0185.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0185
            End If
        Else
            J0185.Text = String.Format("{0:###,###,###,##0}", CDec(J0185.Text))
        End If
        '数値チェック（文字）
        J0191.Text = StrConv(J0191.Text, vbNarrow, 0)
        If Decimal.TryParse(J0191.Text, Nothing) = False Then
            J0191.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0191
            End If
        Else
            J0191.Text = String.Format("{0:###,###,###,##0}", CDec(J0191.Text))
        End If
        '数値チェック（文字）
        J0192.Text = StrConv(J0192.Text, vbNarrow, 0)
        If Decimal.TryParse(J0192.Text, Nothing) = False Then
            J0192.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0192
            End If
        Else
            J0192.Text = String.Format("{0:###,###,###,##0}", CDec(J0192.Text))
        End If
        '数値チェック（文字）
        J0194.Text = StrConv(J0194.Text, vbNarrow, 0)
        If Decimal.TryParse(J0194.Text, Nothing) = False Then
            J0194.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0194
            End If
        Else
            J0194.Text = String.Format("{0:###,###,###,##0}", CDec(J0194.Text))
        End If
        '数値チェック（文字）
        J0195.Text = StrConv(J0195.Text, vbNarrow, 0)
        If Decimal.TryParse(J0195.Text, Nothing) = False Then
            J0195.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0195
            End If
        Else
            J0195.Text = String.Format("{0:###,###,###,##0}", CDec(J0195.Text))
        End If
        '数値チェック（文字）
        J0201.Text = StrConv(J0201.Text, vbNarrow, 0)
        If Decimal.TryParse(J0201.Text, Nothing) = False Then
            J0201.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0201
            End If
        Else
            J0201.Text = String.Format("{0:###,###,###,##0}", CDec(J0201.Text))
        End If
        '数値チェック（文字）
        J0202.Text = StrConv(J0202.Text, vbNarrow, 0)
        If Decimal.TryParse(J0202.Text, Nothing) = False Then
            J0202.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0202
            End If
        Else
            J0202.Text = String.Format("{0:###,###,###,##0}", CDec(J0202.Text))
        End If
        '数値チェック（文字）
        J0204.Text = StrConv(J0204.Text, vbNarrow, 0)
        If Decimal.TryParse(J0204.Text, Nothing) = False Then
            J0204.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0204
            End If
        Else
            J0204.Text = String.Format("{0:###,###,###,##0}", CDec(J0204.Text))
        End If
        '数値チェック（文字）
        J0205.Text = StrConv(J0205.Text, vbNarrow, 0)
        ' J0205 is the last box checked. After its block, Err_flg and Err_obj hold their final
        ' values for the decision below.
        If Decimal.TryParse(J0205.Text, Nothing) = False Then
            J0205.Text = 0
            If Err_flg = False Then
                Err_flg = True
                Err_obj = J0205
            End If
        Else
            J0205.Text = String.Format("{0:###,###,###,##0}", CDec(J0205.Text))
        End If

        ' Checked once, after every box has been processed, so the message appears at most once
        ' per call however many boxes failed.
        If Err_flg = True Then
            ' JMsgBox receives a title and a message asking the user to review the input. How it
            ' is displayed is decided outside this method.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus on a server TextBox asks the page to place the cursor in that box when the
            ' response renders. Here that is the first failing box in the order of the checks
            ' above.
            Err_obj.Focus()
            Gamen_Check = False
        Else
            ' Reached only when no box failed, so every box now shows its grouped whole-number
            ' form.
            Gamen_Check = True
        End If
        ' Return hands back the value already stored in the function name, so both ways of setting
        ' the result agree.
        Return (Gamen_Check)
    End Function


End Class
