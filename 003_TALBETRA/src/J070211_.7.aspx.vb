' Normalises, checks and reformats the amount text boxes on an entry page, then reports whether
' every one of them held a number. Gamen_Check visits 47 boxes in a fixed order, and each box goes
' through the same steps: it is converted to half-width, tested with Decimal.TryParse, and then
' either reset to 0 or rewritten with group separators. Two locals, the error flag and the first
' failing box, are shared by every block and carry the outcome to the end. At the end a single
' message and a focus call report any failure. The caller gets True or False, and it also gets the
' rewritten box text in both cases.
Imports System
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J070211画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Normalises and checks every amount box before saving. Returns True only when every box held
    ''' numeric text. Every box is rewritten either way, so after a failed check the user sees the
    ''' cleaned values.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' Set at the first failing box and never cleared, so the result is False if any one box
        ' fails.
        Dim Errflg As Boolean = False
        ' Holds the first failing box in the order the blocks below run, not in screen layout
        ' order. It is set whenever Errflg is True, which the Focus call at the end relies on.
        Dim objErrControl As TextBox = Nothing

        ' Full-width digits, signs and commas are made half-width first, because the check and
        ' Decimal.Parse only see the converted text. Moving this below the check would reject
        ' amounts typed in full-width form.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' An empty box fails here, so a blank amount counts as an error and is replaced with 0
        ' rather than passing.
        If Decimal.TryParse(J0011.Text, Nothing) = False Then
            ' The Integer 0 becomes the text "0" through implicit conversion. The box keeps this
            ' value after the error, so saving again without edits passes for this box.
            J0011.Text = 0
            ' Only the first failure is recorded. Later bad boxes are still reset to 0 but do not
            ' take focus.
            If Errflg = False Then
                ' J0011 is the first block, so this guard always passes when J0011 fails, and
                ' J0011 then keeps the focus no matter which other boxes fail later.
                Errflg = True
                ' objErrControl is declared as TextBox, so each block can store its own box here
                ' without a cast, and the final Focus call works the same way for any of them.
                objErrControl = J0011
            End If
        Else
            ' Rewrites a valid amount with the current culture's group separators and no decimal
            ' places. For example, 1234567 becomes "1,234,567", and 1234567.4 becomes "1,234,567"
            ' because the fraction is rounded away. Zero stays "0" through the final 0
            ' placeholder. The leading # placeholders take any extra digits, so amounts longer
            ' than twelve digits are not cut. The output parses again on the next check, so
            ' repeated saves keep the same text.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        ' Each block from here repeats the same convert, check, reset-or-reformat steps for one
        ' box. A box added to the page is only checked if it gets its own block. The block's
        ' position decides whether that box takes focus ahead of the others.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        ' Decimal.TryParse uses the current culture with number style rules. It accepts spaces at
        ' either end, a leading or trailing sign, one decimal point and group separators, but not
        ' letters, currency symbols, parentheses or an exponent. So "1,234" and "-50" pass, while
        ' "12a" and "1e3" fail and become 0. The parsed value is discarded here, and the Else
        ' branch parses the text again with CDec.
        If Decimal.TryParse(J0012.Text, Nothing) = False Then
            ' After a reset, whatever the user typed is gone and the box reads 0. The user has to
            ' retype the amount rather than correct it.
            J0012.Text = 0
            ' If an earlier box has already failed, this test is False. J0012 then only gets its
            ' text reset, and objErrControl keeps pointing at the earlier box.
            If Errflg = False Then
                Errflg = True
                objErrControl = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        ' Within each group of ten, only the numbers ending in 1, 2, 5, 6 and 7 get a block. A box
        ' with any other number in that range is neither converted nor checked by this function.
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0015.Text, Nothing) = False Then
            J0015.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0015
            End If
        Else
            ' An amount too large for Decimal fails TryParse above and takes the reset path. So
            ' this CDec only ever sees text that TryParse has just accepted under the same
            ' culture.
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0016.Text, Nothing) = False Then
            J0016.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0017.Text, Nothing) = False Then
            J0017.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        ' The J003x group repeats the J001x pattern with the same five endings. A failure here
        ' takes focus only if every box in J001x passed.
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0031.Text, Nothing) = False Then
            J0031.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0032.Text, Nothing) = False Then
            J0032.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0035.Text, Nothing) = False Then
            J0035.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0036.Text, Nothing) = False Then
            J0036.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0037.Text, Nothing) = False Then
            J0037.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        ' A fractional entry such as "1234.56" passes the check but is written back as "1,235",
        ' because the format keeps no decimal places. The text saved after a second round trip
        ' therefore holds the rounded whole amount.
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0051.Text, Nothing) = False Then
            J0051.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0052.Text, Nothing) = False Then
            J0052.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0055.Text, Nothing) = False Then
            J0055.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0056.Text, Nothing) = False Then
            J0056.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0057.Text, Nothing) = False Then
            J0057.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        ' The J007x, J009x and J011x groups have no block for a box ending in 7. Each of those
        ' three groups checks only the boxes ending in 1, 2, 5 and 6.
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0071.Text, Nothing) = False Then
            J0071.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0072.Text, Nothing) = False Then
            J0072.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0075.Text, Nothing) = False Then
            J0075.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0076.Text, Nothing) = False Then
            J0076.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0091.Text, Nothing) = False Then
            J0091.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0091
            End If
        Else
            ' The group separator positions are not checked by TryParse. An entry such as "1,2,3"
            ' parses as 123 and is rewritten here as "123", so misplaced commas are silently
            ' corrected rather than reported.
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0092.Text, Nothing) = False Then
            J0092.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0095.Text, Nothing) = False Then
            J0095.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0096.Text, Nothing) = False Then
            J0096.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0111.Text, Nothing) = False Then
            J0111.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0112.Text, Nothing) = False Then
            J0112.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0115.Text, Nothing) = False Then
            J0115.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0116.Text, Nothing) = False Then
            J0116.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0131.Text, Nothing) = False Then
            J0131.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0132.Text, Nothing) = False Then
            J0132.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0135.Text, Nothing) = False Then
            J0135.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0136.Text, Nothing) = False Then
            J0136.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        ' J0137 brings back the ending 7. The J013x, J014x, J016x and J017x groups each check five
        ' boxes, matching the first three groups.
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0137.Text, Nothing) = False Then
            J0137.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0141.Text, Nothing) = False Then
            J0141.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0142.Text, Nothing) = False Then
            J0142.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0145.Text, Nothing) = False Then
            J0145.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0146.Text, Nothing) = False Then
            J0146.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        ' J0147 is checked after every J013x box. If J0131 and J0147 both fail, J0131 takes the
        ' focus, and J0147 only reads 0.
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0147.Text, Nothing) = False Then
            J0147.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0161.Text, Nothing) = False Then
            J0161.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0162.Text, Nothing) = False Then
            J0162.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0165.Text, Nothing) = False Then
            J0165.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0166.Text, Nothing) = False Then
            J0166.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0167.Text, Nothing) = False Then
            J0167.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0171.Text, Nothing) = False Then
            J0171.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0172.Text, Nothing) = False Then
            J0172.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0175.Text, Nothing) = False Then
            J0175.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0176.Text, Nothing) = False Then
            J0176.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        ' J0177 is the last block, so it can take focus only when all 46 boxes above it passed.
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0177.Text, Nothing) = False Then
            J0177.Text = 0
            If Errflg = False Then
                Errflg = True
                objErrControl = J0177
            End If
        Else
            ' For example, with "12345" in J0011 and "abc" in J0012, the call returns False. J0011
            ' then shows "12,345", J0012 shows "0" and has the focus, and the message is raised
            ' once.
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' One message covers all failures, and every failing box already reads 0 at this point.
        If Errflg = True Then
            ' JMsgBox receives two Japanese strings: a heading meaning data check, and a request
            ' to check the entered contents. It is reached only after every block has run, so the
            ' message appears after all the boxes have been rewritten.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus on a server control takes effect when the page renders, so the cursor lands in
            ' the first failing box after the round trip.
            objErrControl.Focus()
            ' Assigning to the function name sets the return value without leaving the function,
            ' and End Function then returns it. The caller receives False along with boxes that
            ' now all hold parseable text.
            Gamen_Check = False
        Else
            ' This branch is reached only when no block set Errflg. In that case no message is
            ' shown, focus is not moved, and every box holds its amount reformatted with group
            ' separators.
            Gamen_Check = True
        End If
    End Function

End Class
