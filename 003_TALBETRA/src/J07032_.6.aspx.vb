' Validates and reformats a fixed set of numeric text boxes on this page. Each box is converted
' from full-width to half-width characters and parsed as a decimal. It is then rewritten either as
' a comma-grouped whole number or, if it does not parse, as "0". Checking never stops early: every
' box is normalised, and only the first failing box in the fixed block order is remembered. After
' the pass, any failure shows one message box, moves focus to that box and returns False;
' otherwise the function returns True.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Partial Public Class J07032画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every listed box held text that parses. It also rewrites every box's
    ''' Text as a side effect, whatever the result. Running it twice in a row gives the same text,
    ''' because a formatted value such as "12,345" parses and formats to itself.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Means "an error has already been found". It changes from False to True at most once and
        ' then stays True, and that is what keeps FocusCtrl pinned to the first failure.
        Dim NextFlg As Boolean = False      '問題があればTRUE
        ' Stays Nothing when every box is valid. It is used only when NextFlg is True, and every
        ' path that sets NextFlg sets this first, so Focus is never called on Nothing.
        Dim FocusCtrl As TextBox = Nothing      'フォーカス設定対象のコントロール

        ' Must run before Decimal.TryParse so that full-width input such as "１２３" is seen as the digits
        ' "123" and passes. The narrowed text written here is always overwritten below, either by
        ' the formatted number or by "0".
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)          '半角変換
        ' Decimal.TryParse returns False for an empty string, so a blank box is treated as invalid and
        ' becomes 0 with the warning. It does accept text with thousands separators. A value
        ' already formatted by an earlier postback, such as "1,234,567", therefore passes again.
        If Decimal.TryParse(J0011.Text, Nothing) = False Then
            ' Invalid text is replaced rather than kept, so after a failed check the box shows 0
            ' instead of what was typed. For example, both "abc" and an empty box become "0".
            J0011.Text = CStr(0)
            ' Only the first failure claims focus. Later invalid boxes are still reset to 0, but
            ' FocusCtrl keeps pointing at the earlier box.
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0011
            End If
        Else
            ' Worked example: "１２３４５６７" narrows to "1234567", parses, and is written back as
            ' "1,234,567". The pattern has no decimal places, so a fraction is rounded to a whole
            ' number, e.g. "1234.4" becomes "1,234". Zero prints as "0" through the final 0
            ' placeholder, and a leading sign survives, so "-500" stays "-500".
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        ' The narrow, parse, then format-or-zero sequence repeats unchanged for each box below.
        ' The order of the blocks is the order in which a failing box wins focus, so moving a
        ' block changes which control is focused when several are invalid.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0012.Text, Nothing) = False Then
            J0012.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        ' Blocks for the same box family differ only in the control they touch. Adding a box means
        ' copying a whole block and replacing the name in all four places: narrow, parse, zero or
        ' format, and focus.
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0015.Text, Nothing) = False Then
            J0015.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0016.Text, Nothing) = False Then
            J0016.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        ' Last box of the first run. The runs are J0011–J0017, J0031–J0037 and so on, and each
        ' uses the suffixes 1, 2, 5, 6 and sometimes 7.
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0017.Text, Nothing) = False Then
            J0017.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        ' The second run starts here and follows the same suffix pattern as the first. Its boxes
        ' rank after all of the first run for focus.
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0031.Text, Nothing) = False Then
            J0031.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0032.Text, Nothing) = False Then
            J0032.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0035.Text, Nothing) = False Then
            J0035.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0036.Text, Nothing) = False Then
            J0036.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0037.Text, Nothing) = False Then
            J0037.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        ' Third run. If a box here and one in an earlier run are both invalid, the earlier run's
        ' box gets focus.
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0051.Text, Nothing) = False Then
            J0051.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0052.Text, Nothing) = False Then
            J0052.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0055.Text, Nothing) = False Then
            J0055.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0056.Text, Nothing) = False Then
            J0056.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0057.Text, Nothing) = False Then
            J0057.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        ' Fourth run. It has only the 1, 2, 5 and 6 suffixes, with no J0077 block, so it ends at
        ' J0076.
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0071.Text, Nothing) = False Then
            J0071.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0072.Text, Nothing) = False Then
            J0072.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0075.Text, Nothing) = False Then
            J0075.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0076.Text, Nothing) = False Then
            J0076.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        ' Fifth run, also without a ...7 box, so it ends at J0096.
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0091.Text, Nothing) = False Then
            J0091.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0092.Text, Nothing) = False Then
            J0092.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0095.Text, Nothing) = False Then
            J0095.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0096.Text, Nothing) = False Then
            J0096.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        ' Sixth run, again without a ...7 box, so it ends at J0116.
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0111.Text, Nothing) = False Then
            J0111.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0112.Text, Nothing) = False Then
            J0112.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0115.Text, Nothing) = False Then
            J0115.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0116.Text, Nothing) = False Then
            J0116.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        ' Seventh run. The ...7 suffix returns here with J0137.
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0131.Text, Nothing) = False Then
            J0131.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0132.Text, Nothing) = False Then
            J0132.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0135.Text, Nothing) = False Then
            J0135.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0136.Text, Nothing) = False Then
            J0136.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0137.Text, Nothing) = False Then
            J0137.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        ' Eighth run, with five boxes from J0141 to J0147.
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0141.Text, Nothing) = False Then
            J0141.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0142.Text, Nothing) = False Then
            J0142.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0145.Text, Nothing) = False Then
            J0145.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0146.Text, Nothing) = False Then
            J0146.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0147.Text, Nothing) = False Then
            J0147.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        ' Ninth run, with five boxes from J0161 to J0167.
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0161.Text, Nothing) = False Then
            J0161.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0162.Text, Nothing) = False Then
            J0162.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0165.Text, Nothing) = False Then
            J0165.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0166.Text, Nothing) = False Then
            J0166.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0167.Text, Nothing) = False Then
            J0167.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        ' Tenth and last run. Its boxes have the lowest priority for focus.
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0171.Text, Nothing) = False Then
            J0171.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0172.Text, Nothing) = False Then
            J0172.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0175.Text, Nothing) = False Then
            J0175.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0176.Text, Nothing) = False Then
            J0176.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        ' Final box checked. A failure here gets focus only if every block above passed.
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)          '半角変換
        If Decimal.TryParse(J0177.Text, Nothing) = False Then
            J0177.Text = CStr(0)
            If NextFlg = False Then
                NextFlg = True
                FocusCtrl = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' Reached only after every box has been processed, so a single message covers all failures
        ' instead of one message per box.
        If NextFlg = True Then
            ' The title and text are Japanese for a data check and a request to review the input.
            ' The message does not name the failing box, so the focus move on the next line is
            ' what points the user at it.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first invalid box in block order. For example, if both J0036 and
            ' J0016 fail, J0016 is focused because its block runs first.
            FocusCtrl.Focus()
            ' False reports that at least one box failed. By now every box has already been
            ' rewritten, including the 0 placed in each failed box, so the caller sees normalised
            ' text either way.
            Return False
        End If
        ' True only when no box failed. Every box then holds comma-grouped whole-number text such
        ' as "1,234,567" or "0".
        Return True
    End Function

End Class
