' Checks and rewrites a fixed grid of numeric text boxes on a web page, then reports whether every
' box held a number. The one function walks 126 boxes in a fixed order. Each box's text is
' converted to half-width and tested as a Decimal, then replaced with either "0" or a
' comma-grouped whole number. Suffixes 01 to 14 have five boxes each and suffixes 15 to 28 have
' four. The message and the focus move happen only after every box has been rewritten, so the page
' shows normalized text whichever result is returned. The Boolean result tells the caller whether
' any box had to be reset.
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient
Imports System.Web
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class J08032F画
    Inherits System.Web.UI.Page

#Region "■     関数(固有) -------------------------------------------------------------"

    ''' <summary> 
    ''' 【関数名】入力データチェック
    ''' </summary> 
    ''' <remarks></remarks> 
    Private Function Gamen_Check() As Boolean
        ' Every entry field goes through the same steps: convert to half-width, test, then either
        ' reset it to 0 or rewrite it with thousands separators. All fields are rewritten even
        ' when the check fails, so the caller always sees normalized text. flg becomes True at the
        ' first invalid field and is never reset, so later blocks also use it to tell whether a
        ' focus target has already been chosen.
        Dim flg As Boolean = False
        ' Holds the first invalid field in check order. It is set in the same step that sets flg,
        ' so it is never Nothing while flg is True.
        Dim focusTxt As Web.UI.WebControls.TextBox = Nothing

        '入力可能画面項目正規化

        J001101.Text = StrConv(J001101.Text, 8)
        ' An empty field fails Decimal.TryParse, so a blank entry counts as invalid and is set to 0 like
        ' any other bad text. Decimal.TryParse accepts group separators, so a value already shown as
        ' "1,234" by an earlier pass is accepted again.
        If Not Decimal.TryParse(J001101.Text, Nothing) Then
            ' The integer 0 is stored as the text "0". A bad field does not stop the checks: every
            ' later field is still tested and normalized in this same call.
            J001101.Text = 0
            ' Only the first invalid field becomes the focus target. Later invalid fields are
            ' zeroed without changing it.
            If flg = False Then
                ' Setting flg here, and never clearing it, makes every later "If flg = False" test
                ' skip, so focusTxt keeps this first failing box. Any box added to the check order
                ' must go through the same guard. Without it, that box could take focus from a box
                ' that comes earlier in the order.
                flg = True
                ' focusTxt holds the control itself, not its text, so the final Focus call acts on
                ' the box as it stands after being rewritten. Example: a user types "abc" in
                ' J001101; the box ends up showing "0" and still receives focus at the end.
                focusTxt = J001101
            End If
        Else
            ' Decimal.Parse reads the text under the current culture and, like Decimal.TryParse, accepts
            ' group separators, so a second pass gives the same result: "1,234" parses to 1234 and
            ' is written back as "1,234". The final 0 in the pattern makes zero show as "0"
            ' instead of an empty string. The pattern has no decimal part, so a fraction is
            ' rounded to a whole number, e.g. "1234.4" becomes "1,234". Grouping repeats past the
            ' pattern's length, e.g. "1234567890123" becomes "1,234,567,890,123". A negative value
            ' keeps its sign, e.g. "-5" stays "-5".
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        End If
        ' The fields are checked suffix by suffix, from 01 to 28. Within each suffix the order is
        ' J0011, J0012, J0014, J0015, then J0016. This order decides which field gets focus when
        ' several are invalid.
        J001201.Text = StrConv(J001201.Text, 8)
        ' Converting to half-width before the test is what lets full-width digits typed through a
        ' Japanese input method pass. Example: "１２３４" becomes "1234", passes TryParse and is shown
        ' as "1,234". Decimal.TryParse reads only ASCII digits, so without StrConv the same entry
        ' would fail and be reset to 0.
        If Not Decimal.TryParse(J001201.Text, Nothing) Then
            ' Because a bad box is replaced with "0" rather than left as typed, every box holds
            ' parseable text afterwards. On the next call this box passes and is formatted as "0".
            ' A box that failed once therefore does not fail again unless the user changes it.
            J001201.Text = 0
            ' The guard tests flg rather than focusTxt. Both give the same answer because the two
            ' are always set together. Example: if J001101 already failed, a failure here still
            ' zeroes J001201, but focusTxt stays on J001101.
            If flg = False Then
                flg = True
                focusTxt = J001201
            End If
        Else
            ' The rewritten text replaces what was typed, so a fraction is gone from the screen as
            ' well as from the display format. Example: "1234.6" becomes "1,235". Any later code
            ' that reads this Text property sees only the rounded, grouped whole number.
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        End If
        ' Full-width separators are narrowed as well, so "１，２３４" becomes "1,234" and passes. A
        ' full-width space narrows to an ordinary space. Leading or trailing spaces do not by
        ' themselves make the box fail, because the default parsing style of Decimal.TryParse
        ' allows white space at both ends.
        J001401.Text = StrConv(J001401.Text, 8)
        If Not Decimal.TryParse(J001401.Text, Nothing) Then
            J001401.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001401
            End If
        Else
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        End If
        ' Decimal.TryParse without a style argument uses NumberStyles.Number, which has no
        ' currency, exponent or parenthesis flags. So "$100", "1E3" and "(5)" all fail here and
        ' are shown as "0". Signed input such as "+5" or "-5" passes.
        J001501.Text = StrConv(J001501.Text, 8)
        If Not Decimal.TryParse(J001501.Text, Nothing) Then
            J001501.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001501
            End If
        Else
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        End If
        ' The parser does not check where group separators sit, so "1,2,3" is read as 123 and
        ' shown again as "123". The format step is what puts the commas back every three digits
        ' from the right.
        J001601.Text = StrConv(J001601.Text, 8)
        If Not Decimal.TryParse(J001601.Text, Nothing) Then
            J001601.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001601
            End If
        Else
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        End If
        ' Leading zeros are dropped by the rewrite. Example: "000120" parses to 120 and is shown
        ' as "120".
        J001102.Text = StrConv(J001102.Text, 8)
        If Not Decimal.TryParse(J001102.Text, Nothing) Then
            J001102.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001102
            End If
        Else
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        End If
        J001202.Text = StrConv(J001202.Text, 8)
        If Not Decimal.TryParse(J001202.Text, Nothing) Then
            J001202.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001202
            End If
        Else
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        End If
        J001402.Text = StrConv(J001402.Text, 8)
        If Not Decimal.TryParse(J001402.Text, Nothing) Then
            J001402.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001402
            End If
        Else
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        End If

        ' A value outside the Decimal range makes TryParse return False instead of throwing.
        ' Example: a string of thirty nines is larger than the largest Decimal, about 7.9 times
        ' ten to the 28th. This box is then reset to "0" and may become the focus target, and CDec
        ' is never reached for that input.
        J001502.Text = StrConv(J001502.Text, 8)
        If Not Decimal.TryParse(J001502.Text, Nothing) Then
            J001502.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001502
            End If
        Else
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        End If
        J001602.Text = StrConv(J001602.Text, 8)
        If Not Decimal.TryParse(J001602.Text, Nothing) Then
            J001602.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001602
            End If
        Else
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        End If
        ' Both the parse and the format use the current culture of the thread running the request.
        ' Under a culture whose decimal mark is a comma, "1,5" is read differently than under one
        ' that uses a period. The text shown therefore depends on that culture as well as on what
        ' was typed.
        J001103.Text = StrConv(J001103.Text, 8)
        If Not Decimal.TryParse(J001103.Text, Nothing) Then
            J001103.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001103
            End If
        Else
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        End If
        J001203.Text = StrConv(J001203.Text, 8)
        If Not Decimal.TryParse(J001203.Text, Nothing) Then
            J001203.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001203
            End If
        Else
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        End If
        J001403.Text = StrConv(J001403.Text, 8)
        If Not Decimal.TryParse(J001403.Text, Nothing) Then
            J001403.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001403
            End If
        Else
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        End If
        J001503.Text = StrConv(J001503.Text, 8)
        If Not Decimal.TryParse(J001503.Text, Nothing) Then
            J001503.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001503
            End If
        Else
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        End If
        J001603.Text = StrConv(J001603.Text, 8)
        If Not Decimal.TryParse(J001603.Text, Nothing) Then
            J001603.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001603
            End If
        Else
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        End If
        ' Text with two decimal points, letters or inner spaces fails as a whole. Examples are
        ' "1.2.3", "12a" and "1 2", each of which becomes "0". Nothing is kept from the part that
        ' looked valid, so the user has to retype the number after the message.
        J001104.Text = StrConv(J001104.Text, 8)
        If Not Decimal.TryParse(J001104.Text, Nothing) Then
            J001104.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001104
            End If
        Else
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        End If
        J001204.Text = StrConv(J001204.Text, 8)
        If Not Decimal.TryParse(J001204.Text, Nothing) Then
            J001204.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001204
            End If
        Else
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        End If
        J001404.Text = StrConv(J001404.Text, 8)
        If Not Decimal.TryParse(J001404.Text, Nothing) Then
            J001404.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001404
            End If
        Else
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        End If
        J001504.Text = StrConv(J001504.Text, 8)
        If Not Decimal.TryParse(J001504.Text, Nothing) Then
            J001504.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001504
            End If
        Else
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        End If
        J001604.Text = StrConv(J001604.Text, 8)
        If Not Decimal.TryParse(J001604.Text, Nothing) Then
            J001604.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001604
            End If
        Else
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        End If
        ' Each block reads and writes only its own text box and shares nothing with the others
        ' except flg and focusTxt. Moving a block changes which box gets focus when several fail.
        ' It changes neither the rewritten text of any box nor the value returned.
        J001105.Text = StrConv(J001105.Text, 8)
        If Not Decimal.TryParse(J001105.Text, Nothing) Then
            J001105.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001105
            End If
        Else
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        End If
        J001205.Text = StrConv(J001205.Text, 8)
        If Not Decimal.TryParse(J001205.Text, Nothing) Then
            J001205.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001205
            End If
        Else
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        End If
        J001405.Text = StrConv(J001405.Text, 8)
        If Not Decimal.TryParse(J001405.Text, Nothing) Then
            J001405.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001405
            End If
        Else
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        End If
        J001505.Text = StrConv(J001505.Text, 8)
        If Not Decimal.TryParse(J001505.Text, Nothing) Then
            J001505.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001505
            End If
        Else
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        End If
        J001605.Text = StrConv(J001605.Text, 8)
        If Not Decimal.TryParse(J001605.Text, Nothing) Then
            J001605.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001605
            End If
        Else
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        End If
        ' Narrowing also converts the full-width minus sign, so "－５００" becomes "-500" and is kept
        ' as "-500". This function rejects no value for being negative. Only text that cannot be
        ' read as a number is reset.
        J001106.Text = StrConv(J001106.Text, 8)
        If Not Decimal.TryParse(J001106.Text, Nothing) Then
            J001106.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001106
            End If
        Else
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        End If
        J001206.Text = StrConv(J001206.Text, 8)
        If Not Decimal.TryParse(J001206.Text, Nothing) Then
            J001206.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001206
            End If
        Else
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        End If
        J001406.Text = StrConv(J001406.Text, 8)
        If Not Decimal.TryParse(J001406.Text, Nothing) Then
            J001406.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001406
            End If
        Else
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        End If
        J001506.Text = StrConv(J001506.Text, 8)
        If Not Decimal.TryParse(J001506.Text, Nothing) Then
            J001506.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001506
            End If
        Else
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        End If
        J001606.Text = StrConv(J001606.Text, 8)
        If Not Decimal.TryParse(J001606.Text, Nothing) Then
            J001606.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001606
            End If
        Else
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        End If
        ' The result depends only on whether any box failed, not on how many failed. One bad box
        ' among the 126 returns False, exactly as 126 bad boxes would.
        J001107.Text = StrConv(J001107.Text, 8)
        If Not Decimal.TryParse(J001107.Text, Nothing) Then
            J001107.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001107
            End If
        Else
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        End If
        J001207.Text = StrConv(J001207.Text, 8)
        If Not Decimal.TryParse(J001207.Text, Nothing) Then
            J001207.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001207
            End If
        Else
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        End If
        J001407.Text = StrConv(J001407.Text, 8)
        If Not Decimal.TryParse(J001407.Text, Nothing) Then
            J001407.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001407
            End If
        Else
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        End If
        J001507.Text = StrConv(J001507.Text, 8)
        If Not Decimal.TryParse(J001507.Text, Nothing) Then
            J001507.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001507
            End If
        Else
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        End If
        J001607.Text = StrConv(J001607.Text, 8)
        If Not Decimal.TryParse(J001607.Text, Nothing) Then
            J001607.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001607
            End If
        Else
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        End If
        ' A box that holds only spaces, half-width or full-width, fails like an empty one because
        ' there is no digit to read. An untouched blank box therefore counts as an error and is
        ' shown as "0".
        J001108.Text = StrConv(J001108.Text, 8)
        If Not Decimal.TryParse(J001108.Text, Nothing) Then
            J001108.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001108
            End If
        Else
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        End If
        J001208.Text = StrConv(J001208.Text, 8)
        If Not Decimal.TryParse(J001208.Text, Nothing) Then
            J001208.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001208
            End If
        Else
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        End If
        J001408.Text = StrConv(J001408.Text, 8)
        If Not Decimal.TryParse(J001408.Text, Nothing) Then
            J001408.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001408
            End If
        Else
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        End If
        J001508.Text = StrConv(J001508.Text, 8)
        If Not Decimal.TryParse(J001508.Text, Nothing) Then
            J001508.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001508
            End If
        Else
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        End If
        J001608.Text = StrConv(J001608.Text, 8)
        If Not Decimal.TryParse(J001608.Text, Nothing) Then
            J001608.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001608
            End If
        Else
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        End If
        ' A reset box and a box that really held zero both end up showing "0". The screen alone
        ' cannot tell the user which boxes were reset. Only the focused box marks where the first
        ' failure was.
        J001109.Text = StrConv(J001109.Text, 8)
        If Not Decimal.TryParse(J001109.Text, Nothing) Then
            J001109.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001109
            End If
        Else
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        End If
        J001209.Text = StrConv(J001209.Text, 8)
        If Not Decimal.TryParse(J001209.Text, Nothing) Then
            J001209.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001209
            End If
        Else
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        End If
        J001409.Text = StrConv(J001409.Text, 8)
        If Not Decimal.TryParse(J001409.Text, Nothing) Then
            J001409.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001409
            End If
        Else
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        End If
        J001509.Text = StrConv(J001509.Text, 8)
        If Not Decimal.TryParse(J001509.Text, Nothing) Then
            J001509.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001509
            End If
        Else
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        End If
        J001609.Text = StrConv(J001609.Text, 8)
        If Not Decimal.TryParse(J001609.Text, Nothing) Then
            J001609.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001609
            End If
        Else
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        End If
        ' A small fraction passes and then vanishes from the display. Example: "0.3" parses, is
        ' rounded by the whole-number pattern to "0" and raises no error. It looks the same as a
        ' reset box, but it does not make the function return False.
        J001110.Text = StrConv(J001110.Text, 8)
        If Not Decimal.TryParse(J001110.Text, Nothing) Then
            J001110.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001110
            End If
        Else
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        End If
        J001210.Text = StrConv(J001210.Text, 8)
        If Not Decimal.TryParse(J001210.Text, Nothing) Then
            J001210.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001210
            End If
        Else
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        End If
        J001410.Text = StrConv(J001410.Text, 8)
        If Not Decimal.TryParse(J001410.Text, Nothing) Then
            J001410.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001410
            End If
        Else
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        End If
        J001510.Text = StrConv(J001510.Text, 8)
        If Not Decimal.TryParse(J001510.Text, Nothing) Then
            J001510.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001510
            End If
        Else
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        End If
        J001610.Text = StrConv(J001610.Text, 8)
        If Not Decimal.TryParse(J001610.Text, Nothing) Then
            J001610.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001610
            End If
        Else
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        End If
        ' Within one suffix the J0011 box is checked first and the J0014 box comes two places
        ' later. Example: if J001411 and J001111 both fail, J001111 takes focus and J001411 is
        ' only zeroed.
        J001111.Text = StrConv(J001111.Text, 8)
        If Not Decimal.TryParse(J001111.Text, Nothing) Then
            J001111.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001111
            End If
        Else
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        End If
        J001211.Text = StrConv(J001211.Text, 8)
        If Not Decimal.TryParse(J001211.Text, Nothing) Then
            J001211.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001211
            End If
        Else
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        End If
        J001411.Text = StrConv(J001411.Text, 8)
        If Not Decimal.TryParse(J001411.Text, Nothing) Then
            J001411.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001411
            End If
        Else
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        End If
        J001511.Text = StrConv(J001511.Text, 8)
        If Not Decimal.TryParse(J001511.Text, Nothing) Then
            J001511.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001511
            End If
        Else
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        End If
        J001611.Text = StrConv(J001611.Text, 8)
        If Not Decimal.TryParse(J001611.Text, Nothing) Then
            J001611.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001611
            End If
        Else
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        End If
        ' Characters with no half-width form stay as they are after StrConv, and any such
        ' character makes the whole box fail. Example: "100円" keeps its last character, TryParse
        ' rejects it, and the box becomes "0" rather than "100".
        J001112.Text = StrConv(J001112.Text, 8)
        If Not Decimal.TryParse(J001112.Text, Nothing) Then
            J001112.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001112
            End If
        Else
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        End If
        J001212.Text = StrConv(J001212.Text, 8)
        If Not Decimal.TryParse(J001212.Text, Nothing) Then
            J001212.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001212
            End If
        Else
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        End If
        J001412.Text = StrConv(J001412.Text, 8)
        If Not Decimal.TryParse(J001412.Text, Nothing) Then
            J001412.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001412
            End If
        Else
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        End If
        J001512.Text = StrConv(J001512.Text, 8)
        If Not Decimal.TryParse(J001512.Text, Nothing) Then
            J001512.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001512
            End If
        Else
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        End If
        J001612.Text = StrConv(J001612.Text, 8)
        If Not Decimal.TryParse(J001612.Text, Nothing) Then
            J001612.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001612
            End If
        Else
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        End If
        ' The function keeps no state between calls. It reads and writes only these text boxes and
        ' its two local variables, so each call starts again with flg False and focusTxt Nothing.
        J001113.Text = StrConv(J001113.Text, 8)
        If Not Decimal.TryParse(J001113.Text, Nothing) Then
            J001113.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001113
            End If
        Else
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        End If
        J001213.Text = StrConv(J001213.Text, 8)
        If Not Decimal.TryParse(J001213.Text, Nothing) Then
            J001213.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001213
            End If
        Else
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        End If
        J001413.Text = StrConv(J001413.Text, 8)
        If Not Decimal.TryParse(J001413.Text, Nothing) Then
            J001413.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001413
            End If
        Else
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        End If
        J001513.Text = StrConv(J001513.Text, 8)
        If Not Decimal.TryParse(J001513.Text, Nothing) Then
            J001513.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001513
            End If
        Else
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        End If
        J001613.Text = StrConv(J001613.Text, 8)
        If Not Decimal.TryParse(J001613.Text, Nothing) Then
            J001613.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001613
            End If
        Else
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        End If
        ' A tab counts as white space for Decimal.TryParse, so a value pasted with a trailing tab
        ' still passes. Tabs between digits are different: they make the box fail and it is reset
        ' to "0".
        J001114.Text = StrConv(J001114.Text, 8)
        If Not Decimal.TryParse(J001114.Text, Nothing) Then
            J001114.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001114
            End If
        Else
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        End If
        J001214.Text = StrConv(J001214.Text, 8)
        If Not Decimal.TryParse(J001214.Text, Nothing) Then
            J001214.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001214
            End If
        Else
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        End If
        J001414.Text = StrConv(J001414.Text, 8)
        If Not Decimal.TryParse(J001414.Text, Nothing) Then
            J001414.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001414
            End If
        Else
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        End If
        J001514.Text = StrConv(J001514.Text, 8)
        If Not Decimal.TryParse(J001514.Text, Nothing) Then
            J001514.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001514
            End If
        Else
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        End If
        J001614.Text = StrConv(J001614.Text, 8)
        If Not Decimal.TryParse(J001614.Text, Nothing) Then
            J001614.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001614
            End If
        Else
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        End If
        ' From suffix 15 on, only the J0011, J0012, J0014 and J0015 fields are checked. The J0016
        ' block last appears for suffix 14.
        J001115.Text = StrConv(J001115.Text, 8)
        ' Counting the check order: suffixes 01 to 14 give 14 times 5, or 70 boxes. Suffixes 15 to
        ' 28 give 14 times 4, or 56 more, which makes 126 boxes checked in every call.
        If Not Decimal.TryParse(J001115.Text, Nothing) Then
            J001115.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001115
            End If
        Else
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        End If
        J001215.Text = StrConv(J001215.Text, 8)
        If Not Decimal.TryParse(J001215.Text, Nothing) Then
            J001215.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001215
            End If
        Else
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        End If
        J001415.Text = StrConv(J001415.Text, 8)
        If Not Decimal.TryParse(J001415.Text, Nothing) Then
            J001415.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001415
            End If
        Else
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        End If
        J001515.Text = StrConv(J001515.Text, 8)
        If Not Decimal.TryParse(J001515.Text, Nothing) Then
            J001515.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001515
            End If
        Else
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        End If
        ' A decimal point at either end is accepted. Example: ".75" parses to 0.75 and is shown as
        ' "1", and "12." parses to 12 and is shown as "12". Neither counts as an error.
        J001116.Text = StrConv(J001116.Text, 8)
        If Not Decimal.TryParse(J001116.Text, Nothing) Then
            J001116.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001116
            End If
        Else
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        End If
        J001216.Text = StrConv(J001216.Text, 8)
        If Not Decimal.TryParse(J001216.Text, Nothing) Then
            J001216.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001216
            End If
        Else
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        End If
        J001416.Text = StrConv(J001416.Text, 8)
        If Not Decimal.TryParse(J001416.Text, Nothing) Then
            J001416.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001416
            End If
        Else
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        End If
        J001516.Text = StrConv(J001516.Text, 8)
        If Not Decimal.TryParse(J001516.Text, Nothing) Then
            J001516.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001516
            End If
        Else
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        End If
        ' StrConv with this setting also narrows full-width letters and katakana. Such text fails
        ' the test and is replaced with "0" straight away, so those changes never stay on screen.
        J001117.Text = StrConv(J001117.Text, 8)
        If Not Decimal.TryParse(J001117.Text, Nothing) Then
            J001117.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001117
            End If
        Else
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        End If
        J001217.Text = StrConv(J001217.Text, 8)
        If Not Decimal.TryParse(J001217.Text, Nothing) Then
            J001217.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001217
            End If
        Else
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        End If
        J001417.Text = StrConv(J001417.Text, 8)
        If Not Decimal.TryParse(J001417.Text, Nothing) Then
            J001417.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001417
            End If
        Else
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        End If
        J001517.Text = StrConv(J001517.Text, 8)
        If Not Decimal.TryParse(J001517.Text, Nothing) Then
            J001517.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001517
            End If
        Else
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        End If
        ' A sign or a decimal point on its own, such as "-" or ".", has no digit and fails. The
        ' box is shown as "0" and, if no earlier box failed, it becomes the focus target.
        J001118.Text = StrConv(J001118.Text, 8)
        If Not Decimal.TryParse(J001118.Text, Nothing) Then
            J001118.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001118
            End If
        Else
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        End If
        J001218.Text = StrConv(J001218.Text, 8)
        If Not Decimal.TryParse(J001218.Text, Nothing) Then
            J001218.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001218
            End If
        Else
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        End If
        J001418.Text = StrConv(J001418.Text, 8)
        If Not Decimal.TryParse(J001418.Text, Nothing) Then
            J001418.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001418
            End If
        Else
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        End If
        J001518.Text = StrConv(J001518.Text, 8)
        If Not Decimal.TryParse(J001518.Text, Nothing) Then
            J001518.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001518
            End If
        Else
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        End If
        ' Separators and a fraction can appear together. Example: "2,000.25" passes, is read as
        ' 2000.25 and is rewritten as "2,000". Only the comma grouping survives, not the fraction.
        J001119.Text = StrConv(J001119.Text, 8)
        If Not Decimal.TryParse(J001119.Text, Nothing) Then
            J001119.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001119
            End If
        Else
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        End If
        J001219.Text = StrConv(J001219.Text, 8)
        If Not Decimal.TryParse(J001219.Text, Nothing) Then
            J001219.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001219
            End If
        Else
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        End If
        J001419.Text = StrConv(J001419.Text, 8)
        If Not Decimal.TryParse(J001419.Text, Nothing) Then
            J001419.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001419
            End If
        Else
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        End If
        J001519.Text = StrConv(J001519.Text, 8)
        If Not Decimal.TryParse(J001519.Text, Nothing) Then
            J001519.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001519
            End If
        Else
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        End If
        ' Every box that passes ends up with comma grouping. Any code that later reads these Text
        ' values back as numbers has to accept commas, as Decimal.TryParse does, or it will reject
        ' text that this function produced itself.
        J001120.Text = StrConv(J001120.Text, 8)
        If Not Decimal.TryParse(J001120.Text, Nothing) Then
            J001120.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001120
            End If
        Else
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        End If
        J001220.Text = StrConv(J001220.Text, 8)
        If Not Decimal.TryParse(J001220.Text, Nothing) Then
            J001220.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001220
            End If
        Else
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        End If
        J001420.Text = StrConv(J001420.Text, 8)
        If Not Decimal.TryParse(J001420.Text, Nothing) Then
            J001420.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001420
            End If
        Else
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        End If
        J001520.Text = StrConv(J001520.Text, 8)
        If Not Decimal.TryParse(J001520.Text, Nothing) Then
            J001520.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001520
            End If
        Else
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        End If
        ' Order across the suffix boundary: if J001614 and J001115 both fail, J001614 takes focus
        ' because suffix 14 is checked before suffix 15. Within a suffix, the J0016 box comes
        ' after the J0015 box.
        J001121.Text = StrConv(J001121.Text, 8)
        If Not Decimal.TryParse(J001121.Text, Nothing) Then
            J001121.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001121
            End If
        Else
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        End If
        J001221.Text = StrConv(J001221.Text, 8)
        If Not Decimal.TryParse(J001221.Text, Nothing) Then
            J001221.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001221
            End If
        Else
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        End If
        J001421.Text = StrConv(J001421.Text, 8)
        If Not Decimal.TryParse(J001421.Text, Nothing) Then
            J001421.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001421
            End If
        Else
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        End If
        J001521.Text = StrConv(J001521.Text, 8)
        If Not Decimal.TryParse(J001521.Text, Nothing) Then
            J001521.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001521
            End If
        Else
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        End If
        ' A leading plus sign is accepted and then dropped. Example: "+300" passes, and the
        ' pattern writes no sign for positive values, so the box shows "300".
        J001122.Text = StrConv(J001122.Text, 8)
        If Not Decimal.TryParse(J001122.Text, Nothing) Then
            J001122.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001122
            End If
        Else
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        End If
        J001222.Text = StrConv(J001222.Text, 8)
        If Not Decimal.TryParse(J001222.Text, Nothing) Then
            J001222.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001222
            End If
        Else
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        End If
        J001422.Text = StrConv(J001422.Text, 8)
        If Not Decimal.TryParse(J001422.Text, Nothing) Then
            J001422.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001422
            End If
        Else
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        End If
        J001522.Text = StrConv(J001522.Text, 8)
        If Not Decimal.TryParse(J001522.Text, Nothing) Then
            J001522.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001522
            End If
        Else
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        End If
        ' Grouping that follows another convention still passes because separator positions are
        ' not checked. Example: "12,34,567" is read as 1234567 and comes back as "1,234,567".
        J001123.Text = StrConv(J001123.Text, 8)
        If Not Decimal.TryParse(J001123.Text, Nothing) Then
            J001123.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001123
            End If
        Else
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        End If
        J001223.Text = StrConv(J001223.Text, 8)
        If Not Decimal.TryParse(J001223.Text, Nothing) Then
            J001223.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001223
            End If
        Else
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        End If
        J001423.Text = StrConv(J001423.Text, 8)
        If Not Decimal.TryParse(J001423.Text, Nothing) Then
            J001423.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001423
            End If
        Else
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        End If
        J001523.Text = StrConv(J001523.Text, 8)
        If Not Decimal.TryParse(J001523.Text, Nothing) Then
            J001523.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001523
            End If
        Else
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        End If
        ' The function has no early exit. Every StrConv, parse and write step for all 126 boxes
        ' runs whether the first box fails or none do, so the work done and the boxes rewritten
        ' are the same in every case.
        J001124.Text = StrConv(J001124.Text, 8)
        If Not Decimal.TryParse(J001124.Text, Nothing) Then
            J001124.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001124
            End If
        Else
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        End If
        J001224.Text = StrConv(J001224.Text, 8)
        If Not Decimal.TryParse(J001224.Text, Nothing) Then
            J001224.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001224
            End If
        Else
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        End If
        J001424.Text = StrConv(J001424.Text, 8)
        If Not Decimal.TryParse(J001424.Text, Nothing) Then
            J001424.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001424
            End If
        Else
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        End If
        J001524.Text = StrConv(J001524.Text, 8)
        If Not Decimal.TryParse(J001524.Text, Nothing) Then
            J001524.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001524
            End If
        Else
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        End If
        ' In a passing block the Text property is read after StrConv has stored the narrowed
        ' value. That is why neither TryParse nor CDec ever sees full-width digits. The property
        ' is written twice: once with the narrowed text and once with the formatted number.
        J001125.Text = StrConv(J001125.Text, 8)
        If Not Decimal.TryParse(J001125.Text, Nothing) Then
            J001125.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001125
            End If
        Else
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        End If
        J001225.Text = StrConv(J001225.Text, 8)
        If Not Decimal.TryParse(J001225.Text, Nothing) Then
            J001225.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001225
            End If
        Else
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        End If
        J001425.Text = StrConv(J001425.Text, 8)
        If Not Decimal.TryParse(J001425.Text, Nothing) Then
            J001425.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001425
            End If
        Else
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        End If
        J001525.Text = StrConv(J001525.Text, 8)
        If Not Decimal.TryParse(J001525.Text, Nothing) Then
            J001525.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001525
            End If
        Else
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        End If
        ' Full trace: "２５，０００．９" narrows to "25,000.9", passes TryParse and is read as 25000.9.
        ' The whole-number pattern then rounds it, and the box shows "25,001".
        J001126.Text = StrConv(J001126.Text, 8)
        If Not Decimal.TryParse(J001126.Text, Nothing) Then
            J001126.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001126
            End If
        Else
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        End If
        J001226.Text = StrConv(J001226.Text, 8)
        If Not Decimal.TryParse(J001226.Text, Nothing) Then
            J001226.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001226
            End If
        Else
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        End If
        J001426.Text = StrConv(J001426.Text, 8)
        If Not Decimal.TryParse(J001426.Text, Nothing) Then
            J001426.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001426
            End If
        Else
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        End If
        J001526.Text = StrConv(J001526.Text, 8)
        If Not Decimal.TryParse(J001526.Text, Nothing) Then
            J001526.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001526
            End If
        Else
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        End If
        ' After a False result the screen already shows "0" in place of each bad entry. A caller
        ' that went on and read the boxes despite False would get those zeros, not what the user
        ' typed.
        J001127.Text = StrConv(J001127.Text, 8)
        If Not Decimal.TryParse(J001127.Text, Nothing) Then
            J001127.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001127
            End If
        Else
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        End If
        J001227.Text = StrConv(J001227.Text, 8)
        If Not Decimal.TryParse(J001227.Text, Nothing) Then
            J001227.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001227
            End If
        Else
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        End If
        J001427.Text = StrConv(J001427.Text, 8)
        If Not Decimal.TryParse(J001427.Text, Nothing) Then
            J001427.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001427
            End If
        Else
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        End If
        J001527.Text = StrConv(J001527.Text, 8)
        If Not Decimal.TryParse(J001527.Text, Nothing) Then
            J001527.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001527
            End If
        Else
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        End If
        ' Each box is tested only on its own text. No block compares a box with another box or
        ' with any total, so values that disagree with each other still lead to True.
        J001128.Text = StrConv(J001128.Text, 8)
        If Not Decimal.TryParse(J001128.Text, Nothing) Then
            J001128.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001128
            End If
        Else
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        End If
        J001228.Text = StrConv(J001228.Text, 8)
        If Not Decimal.TryParse(J001228.Text, Nothing) Then
            J001228.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001228
            End If
        Else
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        End If
        J001428.Text = StrConv(J001428.Text, 8)
        If Not Decimal.TryParse(J001428.Text, Nothing) Then
            J001428.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001428
            End If
        Else
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        End If
        ' This is the last field in check order, so it gets focus only when no earlier field was
        ' invalid.
        J001528.Text = StrConv(J001528.Text, 8)
        If Not Decimal.TryParse(J001528.Text, Nothing) Then
            J001528.Text = 0
            If flg = False Then
                flg = True
                focusTxt = J001528
            End If
        Else
            ' The last box ends in the same grouped form. After this point no box in the grid
            ' still holds raw typed text: each shows either "0" or a formatted whole number.
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        End If

        ' This runs only after every field has been normalized. When the message appears, each
        ' invalid field already shows 0 and each valid one shows its formatted value.
        If flg = True Then
            ' The message is shown once per call however many boxes failed. The focus move that
            ' follows is also made once. No block calls Focus or JMsgBox itself, so neither
            ' happens until the whole grid has been processed.
            JMsgBox("データチェック", "入力内容を確認して下さい。")  '入力内容エラー時、エラーメッセージ表示(Messege.js)
            ' focusTxt is not Nothing here because it was set together with flg. Focus goes to the
            ' first invalid field in check order. For example, if J001201 and J001102 both fail,
            ' J001201 gets focus because suffix 01 is checked before suffix 02.
            focusTxt.Focus()                    'フォーカス設定
            ' Assigning to the function name sets the return value. False tells the caller that at
            ' least one field was reset to 0.
            Gamen_Check = False
        Else
            ' True means every field held a numeric value. The fields now hold their reformatted
            ' text rather than what was typed.
            Gamen_Check = True
        End If

    End Function

#End Region

End Class
