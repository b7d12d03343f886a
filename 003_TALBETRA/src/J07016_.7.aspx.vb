' Normalizes and validates a fixed list of amount text boxes on the page. Each box is narrowed to
' half-width, tested as a decimal and then rewritten, either as grouped whole-number text or as 0,
' so the visible values change as a side effect of every call. Two locals carry state from block
' to block: a failure flag and the first box that failed. After the last box a single warning is
' shown and focus goes to that first box. The Boolean result tells the caller whether every box
' passed.
Imports System.Web
Imports System.Web.Optimization
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Imports System.Drawing.Printing

Partial Public Class J07016画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Rewrites every amount field in place and returns True only if all of them held numbers.
    ''' Every field is processed even after a failure, so the fields change even when the result is
    ''' False.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' blnError and errorObject are always set together in the same branch, so errorObject is
        ' never Nothing while blnError is True.
        Dim blnError As Boolean = False
        ' Typed as TextBox so the final Focus call needs no cast. It stays Nothing on a run where
        ' every box passes, and the code reads it only inside the failure branch.
        Dim errorObject As TextBox = Nothing

        ' The text is converted and stored back before the check, so both the numeric test and the
        ' parse work on the half-width text, and the user sees that text afterwards.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow) 'VbStrConv.Narrow = 半角変換
        ' An empty field fails this test, so a blank amount counts as an error and becomes 0
        ' instead of being skipped. A passing value gets thousands separators and no decimals:
        ' 1234567 becomes 1,234,567, 0 stays 0 because of the final 0 placeholder, and 1234.56
        ' becomes 1,235.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' The Integer 0 is stored as the text "0", and what the user typed is lost. After the
            ' warning the field shows 0, not the bad entry.
            J0011.Text = 0
            ' Only the first failing field is recorded. Later failures are still reset to 0 but do
            ' not replace it, so the order of these blocks sets which field gets focus. Moving a
            ' block changes that.
            If Not blnError Then
                blnError = True
                errorObject = J0011
            End If
        Else
            '数値の場合、カンマ編集
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If

        ' Each block below repeats the same steps for one field. A new field needs a full block in
        ' its place in the focus order, including the guard on blnError.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        ' With no style argument, TryParse uses number style and the current culture. Leading and
        ' trailing spaces, a leading minus sign, a decimal point and group separators are all
        ' accepted. Text this method wrote on an earlier run, such as "1,234,567", therefore
        ' passes again and is rewritten unchanged. An exponent such as "1E3", a currency symbol or
        ' parentheses make it fail.
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            ' Because the reset writes "0", a second run over the same page finds this box numeric
            ' and passes it. After one warning, resubmitting without an edit returns True, with 0
            ' in every box that failed before.
            J0012.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0012
            End If
        Else
            '数値の場合、カンマ編集
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If

        ' The comma in the format pattern stands for the current culture's group separator, so the
        ' text written back depends on the thread culture. Under a culture that groups with dots,
        ' 1234567 would show as "1.234.567".
        J0014.Text = StrConv(J0014.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0014.Text, Nothing) Then
            J0014.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0014
            End If
        Else
            '数値の場合、カンマ編集
            J0014.Text = String.Format("{0:###,###,###,##0}", CDec(J0014.Text))
        End If

        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0015
            End If
        Else
            '数値の場合、カンマ編集
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If

        ' Narrowing lets full-width input pass. For example, "１，０００" becomes "1,000" before the
        ' test, so it parses and is written back as "1,000".
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0016
            End If
        Else
            '数値の場合、カンマ編集
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If

        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0017
            End If
        Else
            '数値の場合、カンマ編集
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If

        ' Surrounding spaces do not cause a failure, but they are not kept either: " 500 " passes
        ' the test and the formatted text is "500". A box holding only spaces fails and is reset
        ' to 0, like an empty one.
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0031
            End If
        Else
            '数値の場合、カンマ編集
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If

        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0032
            End If
        Else
            '数値の場合、カンマ編集
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If

        J0034.Text = StrConv(J0034.Text, VbStrConv.Narrow)
        ' The minus sign may also follow the digits: "500-" parses as -500 and is rewritten as
        ' "-500".
        If Not Decimal.TryParse(J0034.Text, Nothing) Then
            J0034.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0034
            End If
        Else
            '数値の場合、カンマ編集
            J0034.Text = String.Format("{0:###,###,###,##0}", CDec(J0034.Text))
        End If

        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0035
            End If
        Else
            '数値の場合、カンマ編集
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If

        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0036
            End If
        Else
            '数値の場合、カンマ編集
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If

        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0037
            End If
        Else
            '数値の場合、カンマ編集
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If

        ' The pattern has twelve digit places, but longer values are not cut off. Extra digits are
        ' grouped the same way, so 1234567890123 becomes "1,234,567,890,123".
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0051
            End If
        Else
            '数値の場合、カンマ編集
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If

        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0052
            End If
        Else
            '数値の場合、カンマ編集
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If

        J0054.Text = StrConv(J0054.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0054.Text, Nothing) Then
            J0054.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0054
            End If
        Else
            '数値の場合、カンマ編集
            J0054.Text = String.Format("{0:###,###,###,##0}", CDec(J0054.Text))
        End If

        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0055
            End If
        Else
            '数値の場合、カンマ編集
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If

        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0056
            End If
        Else
            '数値の場合、カンマ編集
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If

        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0057
            End If
        Else
            '数値の場合、カンマ編集
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If

        ' A value larger than Decimal can hold fails TryParse and is handled like any other bad
        ' entry. The box is reset to 0 and can become the focused box.
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0071
            End If
        Else
            '数値の場合、カンマ編集
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If

        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0072
            End If
        Else
            '数値の場合、カンマ編集
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If

        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0075
            End If
        Else
            '数値の場合、カンマ編集
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If

        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0076
            End If
        Else
            '数値の場合、カンマ編集
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If


        ' Focus precedence follows this source order, not the layout of the boxes on the page. If
        ' both J0014 and J0091 fail, J0014 gets focus and J0091 is only reset to 0.
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0091
            End If
        Else
            '数値の場合、カンマ編集
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If

        ' The formatted text is written to the control's Text, which the page renders back. The
        ' user therefore sees the comma form after the postback, whether or not another box
        ' failed.
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0092
            End If
        Else
            '数値の場合、カンマ編集
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If

        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0095
            End If
        Else
            '数値の場合、カンマ編集
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If

        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0096
            End If
        Else
            '数値の場合、カンマ編集
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If

        ' Mixed text such as "12a" fails as a whole. No leading digits are kept, and the box is
        ' reset to 0.
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0111
            End If
        Else
            '数値の場合、カンマ編集
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If

        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0112
            End If
        Else
            '数値の場合、カンマ編集
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0115
            End If
        Else
            '数値の場合、カンマ編集
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If

        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0116
            End If
        Else
            '数値の場合、カンマ編集
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If

        ' TryParse does not check where group separators sit, so "1,2,3" passes as 123 and is
        ' rewritten as "123".
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0131
            End If
        Else
            '数値の場合、カンマ編集
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If


        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0132
            End If
        Else
            '数値の場合、カンマ編集
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If

        J0134.Text = StrConv(J0134.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0134.Text, Nothing) Then
            J0134.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0134
            End If
        Else
            '数値の場合、カンマ編集
            J0134.Text = String.Format("{0:###,###,###,##0}", CDec(J0134.Text))
        End If

        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0135
            End If
        Else
            '数値の場合、カンマ編集
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If

        ' A sign on its own, such as "-", or a lone separator such as "," holds no digits. It
        ' fails, and the box is reset to 0.
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0136
            End If
        Else
            '数値の場合、カンマ編集
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If

        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0137
            End If
        Else
            '数値の場合、カンマ編集
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If

        ' Each block reads and writes only its own box plus the two shared locals, so no block
        ' depends on another box's value. Removing or reordering a block affects only which box
        ' can win focus.
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0141
            End If
        Else
            '数値の場合、カンマ編集
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If

        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0142
            End If
        Else
            '数値の場合、カンマ編集
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If

        J0144.Text = StrConv(J0144.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0144.Text, Nothing) Then
            J0144.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0144
            End If
        Else
            '数値の場合、カンマ編集
            J0144.Text = String.Format("{0:###,###,###,##0}", CDec(J0144.Text))
        End If

        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0145
            End If
        Else
            '数値の場合、カンマ編集
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If

        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0146
            End If
        Else
            '数値の場合、カンマ編集
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If

        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0147
            End If
        Else
            '数値の場合、カンマ編集
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If

        ' Rounding to a whole number happens in the displayed text itself. With "2.5" the box
        ' shows "3", so any later read of the box gets 3, not 2.5.
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0161
            End If
        Else
            '数値の場合、カンマ編集
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If

        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0162
            End If
        Else
            '数値の場合、カンマ編集
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If

        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0165
            End If
        Else
            '数値の場合、カンマ編集
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If

        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0166
            End If
        Else
            '数値の場合、カンマ編集
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If

        ' Zero entered in any form, such as "000" or "0.0", passes and is written back as "0".
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0167
            End If
        Else
            '数値の場合、カンマ編集
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If

        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0171
            End If
        Else
            '数値の場合、カンマ編集
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If

        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0172
            End If
        Else
            '数値の場合、カンマ編集
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If

        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0175
            End If
        Else
            '数値の場合、カンマ編集
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If

        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0176
            End If
        Else
            '数値の場合、カンマ編集
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If

        ' This is the last box checked, so it gets focus only when every box above it passed.
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If Not blnError Then
                blnError = True
                errorObject = J0177
            End If
        Else
            '数値の場合、カンマ編集
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' One message is shown no matter how many fields failed. Only the first is marked, by
        ' focus, and the others show 0.
        If blnError Then
            ' JMsgBox is called once, with a heading and a message asking the user to check the
            ' input. The call is reached only when at least one box failed.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' errorObject always holds a field here, because it was set when blnError first became
            ' True.
            errorObject.Focus()

            ' On False, failed fields hold 0 rather than the entered text. A caller that reads the
            ' fields anyway would take those zeros as real amounts.
            Return False
        Else
            ' On True, every field holds comma-formatted whole-number text. Code that reads these
            ' values back must accept the separators.
            Return True
        End If
    End Function
End Class
