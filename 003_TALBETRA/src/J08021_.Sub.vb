' Validates and normalises a fixed set of numeric text boxes on one page before registration, as a
' partial piece of that page's class. Gamen_Check walks the boxes in a fixed order. Each box is
' narrowed to half-width text and tested with Decimal.TryParse. It is then either reset to 0 or
' rewritten as a whole number with group separators. An error flag and a reference to the first
' failing box are shared across the whole walk, so the earliest failing box in code order is the
' one focused at the end. The caller gets False after a message when any box failed, and True
' otherwise; in both cases every listed box has had its text rewritten.
Imports System.Data.Sql
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J08021画
    Inherits System.Web.UI.Page

#Region "Gamen"
    ''' <summary>
    ''' 画面情報チェック（登録）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean

        ' errflg starts False and turns True at the first failure, and nothing resets it. It
        ' therefore both reports the overall result and guards errobj against being overwritten by
        ' later failures.
        Dim errflg As Boolean = False
        ' errobj is only dereferenced at the end when errflg is True. Every block sets errflg and
        ' errobj together, so it is never Nothing at that point.
        Dim errobj As TextBox = Nothing

        '**********************************
        '*１．数値項目の入力ﾁｪｯｸ
        '**********************************
        'J0011
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow) '半角変換
        ' The narrowing above has to come before this test, so that full-width digits and signs
        ' are judged as half-width text. Decimal.TryParse returns False for an empty string. A blank
        ' field therefore counts as an error and is set to 0, the same as any other non-numeric
        ' entry.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' Assigning the Integer 0 to Text stores the string "0". The bad input is discarded,
            ' so the box shows 0 when the page comes back, while the function still reports
            ' failure.
            J0011.Text = 0
            ' Only the first failure records the focus target. For example, if J0012 and J0031
            ' both fail, errobj stays on J0012 because it is checked earlier.
            If errflg = False Then
                errflg = True
                errobj = J0011
            End If
        Else
            ' The pattern has no decimal places, so a fraction is rounded to a whole number and
            ' group separators are inserted. Examples: "1234567" becomes "1,234,567", "1234.4"
            ' becomes "1,234", "-5000" becomes "-5,000", and "0" stays "0" because of the final 0
            ' placeholder. Extra digits beyond the placeholders are still written, so the pattern
            ' is no length limit.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If

        'J0012
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow) '半角変換
        ' Rewritten text stays valid on the next submit. Decimal.TryParse without a style uses
        ' NumberStyles.Number, which accepts the current culture's group separator. A "1,234,567"
        ' written on an earlier pass therefore parses again instead of failing.
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If

        'J0015
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow) '半角変換
        ' Each block is independent and touches only its own box. Adding a field means adding
        ' another block, and its position in the sequence decides its priority for focus when
        ' several boxes fail.
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If

        'J0016
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow) '半角変換
        ' After narrowing, a full-width entry such as "１２３４" is read as "1234" and comes back as
        ' "1,234". Full-width commas and minus signs are narrowed the same way before parsing.
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If

        'J0017
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If

        'J0031
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow) '半角変換
        ' No range or sign rule is applied here. Any value Decimal accepts passes, including
        ' negatives and fractions; only text that does not parse is rejected and reset.
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If

        'J0032
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If

        'J0035
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow) '半角変換
        ' Input larger than Decimal can hold makes TryParse return False. Such a value is treated
        ' like any other invalid entry and replaced with 0.
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If

        'J0036
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If

        'J0037
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If

        'J0051
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow) '半角変換
        ' Every block runs even after an error has been found. All boxes are therefore normalised
        ' or reset in one pass, rather than only those before the first failure.
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If

        'J0052
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If

        'J0055
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow) '半角変換
        ' NumberStyles.Number allows leading and trailing white space. An entry such as " 12 "
        ' passes and is rewritten as "12", so the stored text never keeps surrounding spaces.
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If

        'J0056
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If

        'J0057
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If

        'J0071
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow) '半角変換
        ' Exponent notation such as "1E3" fails, because NumberStyles.Number does not include
        ' exponents, and is reset to 0. Currency symbols fail the same way.
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If

        'J0072
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If

        'J0075
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If

        'J0076
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If

        'J0091
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow) '半角変換
        ' CDec here follows a successful TryParse on the same text in the same culture. The
        ' conversion is expected to succeed, and the blocks add no separate handling for it.
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If

        'J0092
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If

        'J0095
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If

        'J0096
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If

        'J0111
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow) '半角変換
        ' Parentheses around a number are not part of NumberStyles.Number, so "(100)" is rejected
        ' and reset to 0. A leading or trailing minus sign is accepted.
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If

        'J0112
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If

        'J0115
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If

        'J0116
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If

        'J0131
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow) '半角変換
        ' TryParse's parsed value is discarded (Nothing is passed for it), so the text is parsed a
        ' second time by CDec for formatting. Both calls read the same narrowed text.
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If

        'J0132
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If

        'J0135
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If

        'J0136
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If

        'J0137
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If

        'J0141
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow) '半角変換
        ' A box that already held "0" from an earlier failed submit now parses as 0 and formats as
        ' "0". A resubmitted page therefore no longer reports that box as an error.
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If

        'J0142
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If

        'J0145
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If

        'J0146
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If

        'J0147
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If

        'J0161
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow) '半角変換
        ' Formatting and parsing both use the current culture. A culture whose group separator
        ' differs would write a different separator, but that text would still parse on the next
        ' pass in the same culture.
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If

        'J0162
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If

        'J0165
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If

        ' J0166
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If

        ' J0167
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If

        'J0171
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow) '半角変換
        ' The last group follows the same order of narrow, test, then reset or reformat. Moving a
        ' block changes which box gets focus, not whether an error is reported.
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If

        'J0172
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If

        'J0175
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If

        ' J0176
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If

        ' J0177
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow) '半角変換
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If errflg = False Then
                errflg = True
                errobj = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' This check happens only after every box has been processed, so the message appears once
        ' per call, however many boxes failed.
        If errflg = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus asks the page to place the cursor on the first failing box when it is next
            ' rendered. The following False lets the caller skip registration.
            errobj.Focus()
            Return False
        End If

        ' On True, every listed box holds a separator-formatted whole number that parses with the
        ' current culture. Callers can therefore read these fields back as numbers without further
        ' checks.
        Return True

    End Function

#End Region

End Class
