' Checks and normalizes the numeric amount text boxes of one ASP.NET page in a single server-side
' pass, all inside the one method Gamen_Check. The method visits 162 boxes in a fixed order:
' suffix by suffix from 01 to 36, and within each suffix the boxes named J0011, J0012, J0014,
' J0015 and, for suffixes 01 to 18, also J0016. Each box is converted to half-width text and
' parsed as a Decimal. It is then either rewritten with thousands separators or reset to 0. Two
' locals carry state across the blocks: a flag raised by the first failure, and the control that
' failed first. Only after every box has been handled does the method show one message, move focus
' to that control and return False, or return True when every box parsed.
Imports System.IO    'StreamWriterに必要
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J070221F画
    Inherits System.Web.UI.Page

    'チェック
    Private Function Gamen_Check() As Boolean

        ' Checks every amount box on the page in a fixed order and returns True only when all of
        ' them hold a number. The pass never stops at the first bad entry, so every box is
        ' converted, reformatted or reset to 0 in the same postback. rErrFlg becomes True at the
        ' first invalid box and never goes back to False.
        Dim rErrFlg As Boolean = False
        ' Holds the first invalid box, which is the one that gets focus. It is Nothing until
        ' rErrFlg is set, and the two are always set together.
        Dim oErrObj As TextBox = Nothing

        ' Full-width digits and symbols become half-width before the check, so an entry such as
        ' "１２３４" is read as "1234". The converted text is written back to the box, so the user
        ' sees the half-width form even if nothing else changes.
        J001101.Text = StrConv(J001101.Text, vbNarrow, 0)
        ' An empty box fails Decimal.TryParse, so it is reset to 0 and counts as an error like any other
        ' bad entry. A blank box therefore triggers the message and can take focus.
        If Not Decimal.TryParse(J001101.Text, Nothing) Then
            ' Assigning the Integer 0 to the Text property relies on an implicit conversion to the
            ' string "0". This compiles only while Option Strict is off. The user's invalid text
            ' is discarded here and is not shown again.
            J001101.Text = 0
            ' Only the first invalid box in block order is kept, because later blocks skip this
            ' branch once rErrFlg is True. Later bad boxes are still reset to 0 but do not take
            ' focus. Reordering the blocks changes which box receives focus.
            If Not rErrFlg Then
                rErrFlg = True
                ' oErrObj keeps a reference to the control itself, not its text, so the later
                ' Focus call targets this box, which by then shows 0.
                oErrObj = J001101
            End If
        Else
            ' Valid entries are rewritten with group separators. For example, 1234567 becomes
            ' "1,234,567" and -1234 becomes "-1,234". The format has no decimal places, so a
            ' fraction is rounded away: 1234.6 becomes "1,235". The final 0 placeholder makes a
            ' zero amount show as "0" instead of an empty box. Grouping continues past the digits
            ' written in the pattern, so 12345678901234 becomes "12,345,678,901,234". Parse and
            ' format both use the current culture, so text written here passes the same check when
            ' the page is checked again.
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        End If
        ' Every block below repeats the same four steps for the next box: convert to half-width,
        ' test, reset or reformat, and record the first error. A change to one block has to be
        ' made in all of them, or boxes on the same page will be normalized differently.
        J001201.Text = StrConv(J001201.Text, vbNarrow, 0)
        ' J001201 is the second box visited and can take focus only if J001101 passed. Example:
        ' "５００" narrows to "500", parses, and is written back as "500".
        If Not Decimal.TryParse(J001201.Text, Nothing) Then
            ' Because the box now holds "0", submitting again without editing passes this block,
            ' and the box then counts as a valid zero amount.
            J001201.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                ' oErrObj is assigned only while the flag is still False, so if J001101 already
                ' failed, this box does not replace it as the focus target.
                oErrObj = J001201
            End If
        Else
            ' CDec reads the narrowed text again with the same current-culture rules, so it yields
            ' the value that TryParse just accepted.
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        End If
        ' After J001201 the sequence goes straight to J001401, and no J0013 box is visited
        ' anywhere. Example: "１２，３４５" narrows to "12,345" and is rewritten unchanged as "12,345".
        J001401.Text = StrConv(J001401.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001401.Text, Nothing) Then
            J001401.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001401
            End If
        Else
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        End If
        ' Leading and trailing spaces are allowed by the default number style, so "  42 " passes
        ' and is written back as "42".
        J001501.Text = StrConv(J001501.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001501.Text, Nothing) Then
            J001501.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001501
            End If
        Else
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        End If
        ' J001601 closes the suffix-01 group. A full-width minus narrows too, so "－８００" becomes
        ' "-800" and is formatted as "-800".
        J001601.Text = StrConv(J001601.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001601.Text, Nothing) Then
            J001601.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001601
            End If
        Else
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        End If
        ' The suffix-02 group starts here, visited as J001102, J001202, J001402, J001502, J001602,
        ' so every suffix-01 box ranks ahead of these for focus.
        J001102.Text = StrConv(J001102.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001102.Text, Nothing) Then
            J001102.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001102
            End If
        Else
            ' The text is built from the Decimal rather than from the input, so characters the
            ' parse accepts, such as surrounding spaces or a plus sign, do not survive.
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        End If
        ' A trailing sign is accepted by the default number style, so "800-" parses as -800 and is
        ' rewritten as "-800".
        J001202.Text = StrConv(J001202.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001202.Text, Nothing) Then
            J001202.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001202
            End If
        Else
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        End If
        ' A leading plus is dropped by the format. "+15" parses as 15, and the box then shows
        ' "15".
        J001402.Text = StrConv(J001402.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001402.Text, Nothing) Then
            J001402.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001402
            End If
        Else
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        End If
        ' The parse does not check where group separators sit, so "1,2,3" parses as 123 and is
        ' rewritten as "123".
        J001502.Text = StrConv(J001502.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001502.Text, Nothing) Then
            J001502.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001502
            End If
        Else
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        End If
        ' Fractions below one half vanish in the format. "0.49" parses but is shown as "0", which
        ' then reads as zero on the next check.
        J001602.Text = StrConv(J001602.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001602.Text, Nothing) Then
            J001602.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001602
            End If
        Else
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        End If
        ' Suffix-03 group: J001103, J001203, J001403, J001503, J001603 in that order. Each is
        ' reached even if an earlier box already failed.
        J001103.Text = StrConv(J001103.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001103.Text, Nothing) Then
            J001103.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001103
            End If
        Else
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        End If
        ' An exponent is not part of the default number style. "1e5" fails, the box is reset to 0
        ' and, if it is the first failure, takes focus.
        J001203.Text = StrConv(J001203.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001203.Text, Nothing) Then
            J001203.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001203
            End If
        Else
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        End If
        ' A currency symbol is rejected as well. "$300" fails, and J001403 is set to 0 instead of
        ' showing 300.
        J001403.Text = StrConv(J001403.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001403.Text, Nothing) Then
            J001403.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001403
            End If
        Else
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        End If
        ' Parentheses are not read as a negative sign. "(500)" fails and the box is reset to 0.
        J001503.Text = StrConv(J001503.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001503.Text, Nothing) Then
            J001503.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001503
            End If
        Else
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        End If
        ' Text with two decimal points, such as "12.5.3", fails the parse and the box becomes 0.
        J001603.Text = StrConv(J001603.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001603.Text, Nothing) Then
            J001603.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001603
            End If
        Else
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        End If
        ' The suffix-04 group starts with J001104. Its five boxes follow the same 1, 2, 4, 5, 6
        ' order that every group up to suffix 18 uses.
        J001104.Text = StrConv(J001104.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001104.Text, Nothing) Then
            J001104.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001104
            End If
        Else
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        End If
        ' Kanji are not changed by the half-width conversion, so "１０万" narrows to "10万", fails,
        ' and the box is reset to 0.
        J001204.Text = StrConv(J001204.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001204.Text, Nothing) Then
            J001204.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001204
            End If
        Else
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        End If
        ' A value larger than a Decimal can hold, such as twenty-nine nines, makes TryParse return
        ' False, so the box becomes 0 and no overflow is raised.
        J001404.Text = StrConv(J001404.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001404.Text, Nothing) Then
            J001404.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001404
            End If
        Else
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        End If
        ' Leading zeros are dropped by the format. "000123" parses as 123 and is written back as
        ' "123".
        J001504.Text = StrConv(J001504.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001504.Text, Nothing) Then
            J001504.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001504
            End If
        Else
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        End If
        ' Text already formatted by an earlier check, such as "1,234", parses back to 1234 and is
        ' rewritten identically, so repeated checks leave it unchanged.
        J001604.Text = StrConv(J001604.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001604.Text, Nothing) Then
            J001604.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001604
            End If
        Else
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        End If
        ' The suffix-05 group starts here. An invalid J001105 ranks ahead of every later box for
        ' focus but does not stop J001205 to J001605 from being normalized.
        J001105.Text = StrConv(J001105.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001105.Text, Nothing) Then
            J001105.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001105
            End If
        Else
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        End If
        ' A full-width period narrows to ".", so "１２．３" becomes "12.3", parses, and is shown as
        ' "12".
        J001205.Text = StrConv(J001205.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001205.Text, Nothing) Then
            J001205.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001205
            End If
        Else
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        End If
        ' A space inside the number is not allowed, so "1 000" fails and J001405 is reset to 0.
        J001405.Text = StrConv(J001405.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001405.Text, Nothing) Then
            J001405.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001405
            End If
        Else
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        End If
        ' A lone "-" has no digits, so it fails the parse and the box becomes 0.
        J001505.Text = StrConv(J001505.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001505.Text, Nothing) Then
            J001505.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001505
            End If
        Else
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        End If
        J001605.Text = StrConv(J001605.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001605.Text, Nothing) Then
            J001605.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001605
            End If
        Else
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        End If
        ' Suffix-06 group: J001106, J001206, J001406, J001506, J001606 are visited in that order,
        ' after all suffix-05 boxes.
        J001106.Text = StrConv(J001106.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001106.Text, Nothing) Then
            J001106.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001106
            End If
        Else
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        End If
        ' A fraction just under the next whole number rounds up, so "999.7" is shown as "1,000".
        J001206.Text = StrConv(J001206.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001206.Text, Nothing) Then
            J001206.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001206
            End If
        Else
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        End If
        ' A missing integer part is accepted, so ".7" parses as 0.7 and the box then shows "1".
        J001406.Text = StrConv(J001406.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001406.Text, Nothing) Then
            J001406.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001406
            End If
        Else
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        End If
        ' A trailing decimal point is accepted, so "7." parses as 7 and is rewritten as "7".
        J001506.Text = StrConv(J001506.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001506.Text, Nothing) Then
            J001506.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001506
            End If
        Else
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        End If
        ' Separators in unusual places are accepted and regrouped. "12,34" parses as 1234 and is
        ' shown as "1,234".
        J001606.Text = StrConv(J001606.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001606.Text, Nothing) Then
            J001606.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001606
            End If
        Else
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        End If
        ' The suffix-07 group starts here. As in every group, each box gets a new Text on every
        ' call, whether its entry is valid or not.
        J001107.Text = StrConv(J001107.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001107.Text, Nothing) Then
            J001107.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001107
            End If
        Else
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        End If
        ' A hexadecimal entry such as "0x10" is not a decimal number, so it fails and J001207
        ' shows 0.
        J001207.Text = StrConv(J001207.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001207.Text, Nothing) Then
            J001207.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001207
            End If
        Else
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        End If
        ' Half-width katakana produced by the conversion are not digits, so such an entry fails
        ' and the box is set to 0.
        J001407.Text = StrConv(J001407.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001407.Text, Nothing) Then
            J001407.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001407
            End If
        Else
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        End If
        ' A large valid amount keeps every digit. "１２３４５６７８９" narrows, parses and is shown as
        ' "123,456,789".
        J001507.Text = StrConv(J001507.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001507.Text, Nothing) Then
            J001507.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001507
            End If
        Else
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        End If
        ' J001607 is the last box in the suffix-07 group, so it takes focus only when every box
        ' visited before it parsed.
        J001607.Text = StrConv(J001607.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001607.Text, Nothing) Then
            J001607.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001607
            End If
        Else
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        End If
        ' The suffix-08 group repeats the pattern for J001108 to J001608. A failed entry in any of
        ' them is replaced by 0 on the page, so the user has to type it again.
        J001108.Text = StrConv(J001108.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001108.Text, Nothing) Then
            J001108.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001108
            End If
        Else
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        End If
        ' A negative amount keeps its sign through the format, so "-2500" becomes "-2,500".
        J001208.Text = StrConv(J001208.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001208.Text, Nothing) Then
            J001208.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001208
            End If
        Else
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        End If
        ' Zero entered as "０" narrows to "0" and stays "0", because the last placeholder in the
        ' pattern is a 0.
        J001408.Text = StrConv(J001408.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001408.Text, Nothing) Then
            J001408.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001408
            End If
        Else
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        End If
        ' Mixed full-width and half-width digits are both handled, so "1２3" narrows to "123" and
        ' is shown as "123".
        J001508.Text = StrConv(J001508.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001508.Text, Nothing) Then
            J001508.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001508
            End If
        Else
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        End If
        ' If J001608 is the first bad box, the user sees the message with focus here, and every
        ' later box has already been reset or reformatted.
        J001608.Text = StrConv(J001608.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001608.Text, Nothing) Then
            J001608.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001608
            End If
        Else
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        End If
        ' The suffix-09 group starts here. A failure in these five boxes moves focus only when
        ' every box with suffixes 01 to 08 was valid.
        J001109.Text = StrConv(J001109.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001109.Text, Nothing) Then
            J001109.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001109
            End If
        Else
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        End If
        ' One million entered as "1000000" is shown as "1,000,000".
        J001209.Text = StrConv(J001209.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001209.Text, Nothing) Then
            J001209.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001209
            End If
        Else
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        End If
        ' Whitespace only, such as "   ", fails in the same way as an empty box, and the box is
        ' reset to 0.
        J001409.Text = StrConv(J001409.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001409.Text, Nothing) Then
            J001409.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001409
            End If
        Else
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        End If
        ' Full-width digits with a full-width comma, such as "３，０００", narrow to "3,000" and are
        ' written back as "3,000".
        J001509.Text = StrConv(J001509.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001509.Text, Nothing) Then
            J001509.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001509
            End If
        Else
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        End If
        ' J001609 ends the suffix-09 group, and the next block moves on to suffix 10.
        J001609.Text = StrConv(J001609.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001609.Text, Nothing) Then
            J001609.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001609
            End If
        Else
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        End If
        ' Suffix-10 group: J001110, J001210, J001410, J001510, J001610, starting at the 46th box
        ' visited.
        J001110.Text = StrConv(J001110.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001110.Text, Nothing) Then
            J001110.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001110
            End If
        Else
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        End If
        ' A negative fraction keeps its sign when it rounds to a whole number, so "-12.8" is shown
        ' as "-13".
        J001210.Text = StrConv(J001210.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001210.Text, Nothing) Then
            J001210.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001210
            End If
        Else
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        End If
        ' Letters after the digits, as in "100円", make the whole entry fail, so the box shows 0
        ' rather than 100.
        J001410.Text = StrConv(J001410.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001410.Text, Nothing) Then
            J001410.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001410
            End If
        Else
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        End If
        ' An amount with two decimal places, "1234.56", loses its fraction and is shown as
        ' "1,235".
        J001510.Text = StrConv(J001510.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001510.Text, Nothing) Then
            J001510.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001510
            End If
        Else
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        End If
        ' J001610 is the 50th box, so it can take focus only when none of the 49 boxes visited
        ' before it failed.
        J001610.Text = StrConv(J001610.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001610.Text, Nothing) Then
            J001610.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001610
            End If
        Else
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        End If
        ' The suffix-11 group starts here. J001111 is the 51st box, so whether it takes focus
        ' depends on the 50 boxes before it.
        J001111.Text = StrConv(J001111.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001111.Text, Nothing) Then
            J001111.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001111
            End If
        Else
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        End If
        ' A full-width plus "＋" narrows to "+", so "＋７" is read as 7 and shown as "7".
        J001211.Text = StrConv(J001211.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001211.Text, Nothing) Then
            J001211.Text = 0
            ' A box reset to 0 here is not revisited in this call, so its 0 is what the page shows
            ' after the postback, even when another box holds focus.
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001211
            End If
        Else
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        End If
        ' A sign on both ends, as in "-5-", fails the parse and the box is reset to 0.
        J001411.Text = StrConv(J001411.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001411.Text, Nothing) Then
            J001411.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001411
            End If
        Else
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        End If
        ' Long amounts keep their grouping, so "１００００００００００" becomes "10,000,000,000".
        J001511.Text = StrConv(J001511.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001511.Text, Nothing) Then
            J001511.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001511
            End If
        Else
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        End If
        ' J001611 is the 55th box. It is reset to 0 on failure whether or not an earlier box
        ' already failed.
        J001611.Text = StrConv(J001611.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001611.Text, Nothing) Then
            J001611.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001611
            End If
        Else
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        End If
        ' Suffix-12 group, visited in the order J001112, J001212, J001412, J001512, J001612.
        J001112.Text = StrConv(J001112.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001112.Text, Nothing) Then
            J001112.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001112
            End If
        Else
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        End If
        ' Full-width digits with a half-width comma, such as "２,５００", narrow and are shown as
        ' "2,500".
        J001212.Text = StrConv(J001212.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001212.Text, Nothing) Then
            J001212.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001212
            End If
        Else
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        End If
        ' "0.0" parses as zero and is written back as "0".
        J001412.Text = StrConv(J001412.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001412.Text, Nothing) Then
            J001412.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001412
            End If
        Else
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        End If
        ' The format has no decimals, so "15.25" and "15" both end up as "15" on the page.
        J001512.Text = StrConv(J001512.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001512.Text, Nothing) Then
            J001512.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001512
            End If
        Else
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        End If
        ' J001612 is the 60th box. A failure here still leads to the message only after the whole
        ' pass has finished.
        J001612.Text = StrConv(J001612.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001612.Text, Nothing) Then
            J001612.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001612
            End If
        Else
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        End If
        ' The suffix-13 group starts with J001113, the 61st box visited.
        J001113.Text = StrConv(J001113.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001113.Text, Nothing) Then
            J001113.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001113
            End If
        Else
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        End If
        ' Full-width digits with a full-width minus at the end, such as "５０－", narrow to "50-" and
        ' are shown as "-50".
        J001213.Text = StrConv(J001213.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001213.Text, Nothing) Then
            J001213.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001213
            End If
        Else
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        End If
        ' An entry of letters only, such as "abc", fails and the box shows 0.
        J001413.Text = StrConv(J001413.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001413.Text, Nothing) Then
            J001413.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001413
            End If
        Else
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        End If
        ' "999999" is shown as "999,999", with one separator for each group of three digits.
        J001513.Text = StrConv(J001513.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001513.Text, Nothing) Then
            J001513.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001513
            End If
        Else
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        End If
        ' J001613 closes suffix 13, and the next block starts suffix 14.
        J001613.Text = StrConv(J001613.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001613.Text, Nothing) Then
            J001613.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001613
            End If
        Else
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        End If
        ' The suffix-14 group starts with J001114, the 66th box. An error here takes focus only
        ' when boxes 1 to 65 were all valid.
        J001114.Text = StrConv(J001114.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001114.Text, Nothing) Then
            J001114.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001114
            End If
        Else
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        End If
        ' A half-width entry such as "42" passes through the conversion unchanged and is written
        ' back as "42".
        J001214.Text = StrConv(J001214.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001214.Text, Nothing) Then
            J001214.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001214
            End If
        Else
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        End If
        ' No arithmetic is evaluated, so "10/2" fails and the box becomes 0.
        J001414.Text = StrConv(J001414.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001414.Text, Nothing) Then
            J001414.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001414
            End If
        Else
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        End If
        ' "1000.4" rounds down and shows "1,000".
        J001514.Text = StrConv(J001514.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001514.Text, Nothing) Then
            J001514.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001514
            End If
        Else
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        End If
        ' J001614 is the 70th box visited and the last of suffix 14.
        J001614.Text = StrConv(J001614.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001614.Text, Nothing) Then
            J001614.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001614
            End If
        Else
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        End If
        ' Suffix-15 group: J001115, J001215, J001415, J001515, J001615.
        J001115.Text = StrConv(J001115.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001115.Text, Nothing) Then
            J001115.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001115
            End If
        Else
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        End If
        ' The percent sign is not accepted, so "50%" fails and the box shows 0.
        J001215.Text = StrConv(J001215.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001215.Text, Nothing) Then
            J001215.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001215
            End If
        Else
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        End If
        ' Full-width digits that are already grouped, such as "１，０００，０００", end up as "1,000,000".
        J001415.Text = StrConv(J001415.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001415.Text, Nothing) Then
            J001415.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001415
            End If
        Else
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        End If
        ' A small negative amount such as "-1" is kept and shown as "-1".
        J001515.Text = StrConv(J001515.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001515.Text, Nothing) Then
            J001515.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001515
            End If
        Else
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        End If
        ' J001615 is the 75th box and the last of suffix 15.
        J001615.Text = StrConv(J001615.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001615.Text, Nothing) Then
            J001615.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001615
            End If
        Else
            J001615.Text = String.Format("{0:###,###,###,##0}", CDec(J001615.Text))
        End If
        ' The suffix-16 group is reached after all 75 earlier boxes, whether or not they were
        ' valid.
        J001116.Text = StrConv(J001116.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001116.Text, Nothing) Then
            J001116.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001116
            End If
        Else
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        End If
        ' Where the culture uses a comma to group digits, "12,5" is read as 125 and shown as
        ' "125", not twelve and a half.
        J001216.Text = StrConv(J001216.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001216.Text, Nothing) Then
            J001216.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001216
            End If
        Else
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        End If
        ' Every valid entry is reformatted, so the typed text stays exactly as entered only if it
        ' already matched the pattern.
        J001416.Text = StrConv(J001416.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001416.Text, Nothing) Then
            J001416.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001416
            End If
        Else
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        End If
        ' An amount over a trillion, such as "1234567890123", is shown as "1,234,567,890,123".
        J001516.Text = StrConv(J001516.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001516.Text, Nothing) Then
            J001516.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001516
            End If
        Else
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        End If
        ' J001616 is the 80th box visited.
        J001616.Text = StrConv(J001616.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001616.Text, Nothing) Then
            J001616.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001616
            End If
        Else
            J001616.Text = String.Format("{0:###,###,###,##0}", CDec(J001616.Text))
        End If
        ' Suffix-17 group: J001117 through J001617, starting at the 81st box.
        J001117.Text = StrConv(J001117.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001117.Text, Nothing) Then
            J001117.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001117
            End If
        Else
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        End If
        ' Where the period is the decimal mark, "1.000" is read as one and shown as "1", not
        ' "1,000".
        J001217.Text = StrConv(J001217.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001217.Text, Nothing) Then
            J001217.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001217
            End If
        Else
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        End If
        ' A bare decimal point "." has no digits, so it fails and the box becomes 0.
        J001417.Text = StrConv(J001417.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001417.Text, Nothing) Then
            J001417.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001417
            End If
        Else
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        End If
        ' "7,500.00" parses as 7500 and is shown as "7,500".
        J001517.Text = StrConv(J001517.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001517.Text, Nothing) Then
            J001517.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001517
            End If
        Else
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        End If
        ' J001617 is the 85th box and ends suffix 17.
        J001617.Text = StrConv(J001617.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001617.Text, Nothing) Then
            J001617.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001617
            End If
        Else
            J001617.Text = String.Format("{0:###,###,###,##0}", CDec(J001617.Text))
        End If
        ' Suffix 18 is the last group with five boxes: J001118, J001218, J001418, J001518 and
        ' J001618.
        J001118.Text = StrConv(J001118.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001118.Text, Nothing) Then
            J001118.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001118
            End If
        Else
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        End If
        ' A full-width entry with a fraction, such as "３．９", becomes "3.9" and is shown as "4".
        J001218.Text = StrConv(J001218.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001218.Text, Nothing) Then
            J001218.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001218
            End If
        Else
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        End If
        ' A doubled minus, "--5", fails and the box is reset to 0.
        J001418.Text = StrConv(J001418.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001418.Text, Nothing) Then
            J001418.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001418
            End If
        Else
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        End If
        ' "100000" is shown as "100,000".
        J001518.Text = StrConv(J001518.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001518.Text, Nothing) Then
            J001518.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001518
            End If
        Else
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        End If
        ' J001618 is the 90th box. No J0016 box is visited after this one.
        J001618.Text = StrConv(J001618.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001618.Text, Nothing) Then
            J001618.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001618
            End If
        Else
            J001618.Text = String.Format("{0:###,###,###,##0}", CDec(J001618.Text))
        End If
        ' From suffix 19 through suffix 36, each group has four boxes in the order J0011, J0012,
        ' J0014, J0015, with no J0016 box.
        J001119.Text = StrConv(J001119.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001119.Text, Nothing) Then
            J001119.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001119
            End If
        Else
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        End If
        ' "25.49" rounds down and is shown as "25".
        J001219.Text = StrConv(J001219.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001219.Text, Nothing) Then
            J001219.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001219
            End If
        Else
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        End If
        ' "25.51" rounds up and is shown as "26".
        J001419.Text = StrConv(J001419.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001419.Text, Nothing) Then
            J001419.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001419
            End If
        Else
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        End If
        ' J001519 ends the four-box suffix-19 group and is the 94th box visited.
        J001519.Text = StrConv(J001519.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001519.Text, Nothing) Then
            J001519.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001519
            End If
        Else
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        End If
        ' Suffix-20 group: J001120, J001220, J001420, J001520.
        J001120.Text = StrConv(J001120.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001120.Text, Nothing) Then
            J001120.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001120
            End If
        Else
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        End If
        ' A lone full-width comma "，" narrows to ",", has no digits, and fails, so the box becomes
        ' 0.
        J001220.Text = StrConv(J001220.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001220.Text, Nothing) Then
            J001220.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001220
            End If
        Else
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        End If
        ' "3000" becomes "3,000".
        J001420.Text = StrConv(J001420.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001420.Text, Nothing) Then
            J001420.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001420
            End If
        Else
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        End If
        ' J001520 is the 98th box.
        J001520.Text = StrConv(J001520.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001520.Text, Nothing) Then
            J001520.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001520
            End If
        Else
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        End If
        ' The suffix-21 group starts at the 99th box, J001121.
        J001121.Text = StrConv(J001121.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001121.Text, Nothing) Then
            J001121.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001121
            End If
        Else
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        End If
        ' "0000" parses as zero and shows "0".
        J001221.Text = StrConv(J001221.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001221.Text, Nothing) Then
            J001221.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001221
            End If
        Else
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        End If
        J001421.Text = StrConv(J001421.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001421.Text, Nothing) Then
            J001421.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001421
            End If
        Else
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        End If
        ' J001521 is the 102nd box.
        J001521.Text = StrConv(J001521.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001521.Text, Nothing) Then
            J001521.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001521
            End If
        Else
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        End If
        ' The suffix-22 group starts with J001122, the 103rd box.
        J001122.Text = StrConv(J001122.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001122.Text, Nothing) Then
            J001122.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001122
            End If
        Else
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        End If
        ' "12345.9" is shown as "12,346".
        J001222.Text = StrConv(J001222.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001222.Text, Nothing) Then
            J001222.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001222
            End If
        Else
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        End If
        ' A word in hiragana, such as "なし", is not changed by the narrow conversion and fails, so
        ' the box shows 0.
        J001422.Text = StrConv(J001422.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001422.Text, Nothing) Then
            J001422.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001422
            End If
        Else
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        End If
        ' J001522 is the 106th box.
        J001522.Text = StrConv(J001522.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001522.Text, Nothing) Then
            J001522.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001522
            End If
        Else
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        End If
        ' Suffix-23 group: J001123, J001223, J001423, J001523, starting at the 107th box.
        J001123.Text = StrConv(J001123.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001123.Text, Nothing) Then
            J001123.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001123
            End If
        Else
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        End If
        ' "-0.6" rounds to minus one and is shown as "-1".
        J001223.Text = StrConv(J001223.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001223.Text, Nothing) Then
            J001223.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001223
            End If
        Else
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        End If
        ' "5,000,000" is already in the target form and stays "5,000,000".
        J001423.Text = StrConv(J001423.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001423.Text, Nothing) Then
            J001423.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001423
            End If
        Else
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        End If
        ' J001523 is the 110th box.
        J001523.Text = StrConv(J001523.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001523.Text, Nothing) Then
            J001523.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001523
            End If
        Else
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        End If
        ' The suffix-24 group starts at the 111th box, J001124.
        J001124.Text = StrConv(J001124.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001124.Text, Nothing) Then
            J001124.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001124
            End If
        Else
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        End If
        ' "１e３" narrows to "1e3" and fails because exponents are not accepted, so the box becomes
        ' 0.
        J001224.Text = StrConv(J001224.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001224.Text, Nothing) Then
            J001224.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001224
            End If
        Else
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        End If
        ' "64.2" is shown as "64".
        J001424.Text = StrConv(J001424.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001424.Text, Nothing) Then
            J001424.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001424
            End If
        Else
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        End If
        ' J001524 is the 114th box.
        J001524.Text = StrConv(J001524.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001524.Text, Nothing) Then
            J001524.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001524
            End If
        Else
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        End If
        ' The suffix-25 group has four boxes and starts with J001125, the 115th box.
        J001125.Text = StrConv(J001125.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001125.Text, Nothing) Then
            J001125.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001125
            End If
        Else
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        End If
        ' "1,000-" combines grouping with a trailing sign, parses as -1000, and is shown as
        ' "-1,000".
        J001225.Text = StrConv(J001225.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001225.Text, Nothing) Then
            J001225.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001225
            End If
        Else
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        End If
        ' "８８８８" becomes "8,888".
        J001425.Text = StrConv(J001425.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001425.Text, Nothing) Then
            J001425.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001425
            End If
        Else
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        End If
        ' J001525 is the 118th box.
        J001525.Text = StrConv(J001525.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001525.Text, Nothing) Then
            J001525.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001525
            End If
        Else
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        End If
        ' The suffix-26 group starts at the 119th box, J001126.
        J001126.Text = StrConv(J001126.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001126.Text, Nothing) Then
            J001126.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001126
            End If
        Else
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        End If
        ' "0.99" rounds up and is shown as "1".
        J001226.Text = StrConv(J001226.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001226.Text, Nothing) Then
            J001226.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001226
            End If
        Else
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        End If
        ' "+0" parses as zero and shows "0".
        J001426.Text = StrConv(J001426.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001426.Text, Nothing) Then
            J001426.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001426
            End If
        Else
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        End If
        ' J001526 is the 122nd box.
        J001526.Text = StrConv(J001526.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001526.Text, Nothing) Then
            J001526.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001526
            End If
        Else
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        End If
        ' The suffix-27 group starts with J001127, the 123rd box.
        J001127.Text = StrConv(J001127.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001127.Text, Nothing) Then
            J001127.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001127
            End If
        Else
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        End If
        ' "1.5e2" fails on the exponent and the box becomes 0.
        J001227.Text = StrConv(J001227.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001227.Text, Nothing) Then
            J001227.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001227
            End If
        Else
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        End If
        ' "２０２０２０" becomes "202,020".
        J001427.Text = StrConv(J001427.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001427.Text, Nothing) Then
            J001427.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001427
            End If
        Else
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        End If
        ' J001527 is the 126th box.
        J001527.Text = StrConv(J001527.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001527.Text, Nothing) Then
            J001527.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001527
            End If
        Else
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        End If
        ' The suffix-28 group starts at the 127th box, J001128.
        J001128.Text = StrConv(J001128.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001128.Text, Nothing) Then
            J001128.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001128
            End If
        Else
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        End If
        ' "-99999.9" rounds away from the fraction and is shown as "-100,000".
        J001228.Text = StrConv(J001228.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001228.Text, Nothing) Then
            J001228.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001228
            End If
        Else
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        End If
        ' "12 34", with a space inside, fails and the box shows 0.
        J001428.Text = StrConv(J001428.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001428.Text, Nothing) Then
            J001428.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001428
            End If
        Else
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        End If
        ' J001528 is the 130th box.
        J001528.Text = StrConv(J001528.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001528.Text, Nothing) Then
            J001528.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001528
            End If
        Else
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        End If
        ' The suffix-29 group starts at the 131st box, J001129.
        J001129.Text = StrConv(J001129.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001129.Text, Nothing) Then
            J001129.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001129
            End If
        Else
            J001129.Text = String.Format("{0:###,###,###,##0}", CDec(J001129.Text))
        End If
        ' "７７７．７" narrows to "777.7" and is shown as "778".
        J001229.Text = StrConv(J001229.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001229.Text, Nothing) Then
            J001229.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001229
            End If
        Else
            J001229.Text = String.Format("{0:###,###,###,##0}", CDec(J001229.Text))
        End If
        ' "#" is not part of a number, so "#100" fails and the box becomes 0.
        J001429.Text = StrConv(J001429.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001429.Text, Nothing) Then
            J001429.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001429
            End If
        Else
            J001429.Text = String.Format("{0:###,###,###,##0}", CDec(J001429.Text))
        End If
        ' J001529 is the 134th box.
        J001529.Text = StrConv(J001529.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001529.Text, Nothing) Then
            J001529.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001529
            End If
        Else
            J001529.Text = String.Format("{0:###,###,###,##0}", CDec(J001529.Text))
        End If
        ' Suffix-30 group: J001130, J001230, J001430, J001530, starting at the 135th box.
        J001130.Text = StrConv(J001130.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001130.Text, Nothing) Then
            J001130.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001130
            End If
        Else
            J001130.Text = String.Format("{0:###,###,###,##0}", CDec(J001130.Text))
        End If
        ' "10,000" stays "10,000".
        J001230.Text = StrConv(J001230.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001230.Text, Nothing) Then
            J001230.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001230
            End If
        Else
            J001230.Text = String.Format("{0:###,###,###,##0}", CDec(J001230.Text))
        End If
        ' Spaces around a signed number are allowed, so "  -7  " passes and is shown as "-7".
        J001430.Text = StrConv(J001430.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001430.Text, Nothing) Then
            J001430.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001430
            End If
        Else
            J001430.Text = String.Format("{0:###,###,###,##0}", CDec(J001430.Text))
        End If
        ' J001530 is the 138th box.
        J001530.Text = StrConv(J001530.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001530.Text, Nothing) Then
            J001530.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001530
            End If
        Else
            J001530.Text = String.Format("{0:###,###,###,##0}", CDec(J001530.Text))
        End If
        ' The suffix-31 group starts at the 139th box, J001131.
        J001131.Text = StrConv(J001131.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001131.Text, Nothing) Then
            J001131.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001131
            End If
        Else
            J001131.Text = String.Format("{0:###,###,###,##0}", CDec(J001131.Text))
        End If
        ' "3.14159" is shown as "3".
        J001231.Text = StrConv(J001231.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001231.Text, Nothing) Then
            J001231.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001231
            End If
        Else
            J001231.Text = String.Format("{0:###,###,###,##0}", CDec(J001231.Text))
        End If
        ' "*50" fails and the box becomes 0.
        J001431.Text = StrConv(J001431.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001431.Text, Nothing) Then
            J001431.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001431
            End If
        Else
            J001431.Text = String.Format("{0:###,###,###,##0}", CDec(J001431.Text))
        End If
        ' J001531 is the 142nd box.
        J001531.Text = StrConv(J001531.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001531.Text, Nothing) Then
            J001531.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001531
            End If
        Else
            J001531.Text = String.Format("{0:###,###,###,##0}", CDec(J001531.Text))
        End If
        ' The suffix-32 group starts at the 143rd box, J001132.
        J001132.Text = StrConv(J001132.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001132.Text, Nothing) Then
            J001132.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001132
            End If
        Else
            J001132.Text = String.Format("{0:###,###,###,##0}", CDec(J001132.Text))
        End If
        ' "６５５３６" becomes "65,536".
        J001232.Text = StrConv(J001232.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001232.Text, Nothing) Then
            J001232.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001232
            End If
        Else
            J001232.Text = String.Format("{0:###,###,###,##0}", CDec(J001232.Text))
        End If
        ' "50.01" is shown as "50".
        J001432.Text = StrConv(J001432.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001432.Text, Nothing) Then
            J001432.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001432
            End If
        Else
            J001432.Text = String.Format("{0:###,###,###,##0}", CDec(J001432.Text))
        End If
        ' J001532 is the 146th box.
        J001532.Text = StrConv(J001532.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001532.Text, Nothing) Then
            J001532.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001532
            End If
        Else
            J001532.Text = String.Format("{0:###,###,###,##0}", CDec(J001532.Text))
        End If
        ' The suffix-33 group starts at the 147th box, J001133.
        J001133.Text = StrConv(J001133.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001133.Text, Nothing) Then
            J001133.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001133
            End If
        Else
            J001133.Text = String.Format("{0:###,###,###,##0}", CDec(J001133.Text))
        End If
        ' "1000000000" becomes "1,000,000,000".
        J001233.Text = StrConv(J001233.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001233.Text, Nothing) Then
            J001233.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001233
            End If
        Else
            J001233.Text = String.Format("{0:###,###,###,##0}", CDec(J001233.Text))
        End If
        ' "?" fails and the box shows 0.
        J001433.Text = StrConv(J001433.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001433.Text, Nothing) Then
            J001433.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001433
            End If
        Else
            J001433.Text = String.Format("{0:###,###,###,##0}", CDec(J001433.Text))
        End If
        ' J001533 is the 150th box.
        J001533.Text = StrConv(J001533.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001533.Text, Nothing) Then
            J001533.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001533
            End If
        Else
            J001533.Text = String.Format("{0:###,###,###,##0}", CDec(J001533.Text))
        End If
        ' The suffix-34 group starts at the 151st box, J001134.
        J001134.Text = StrConv(J001134.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001134.Text, Nothing) Then
            J001134.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001134
            End If
        Else
            J001134.Text = String.Format("{0:###,###,###,##0}", CDec(J001134.Text))
        End If
        ' "－１，２００" narrows to "-1,200" and stays "-1,200".
        J001234.Text = StrConv(J001234.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001234.Text, Nothing) Then
            J001234.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001234
            End If
        Else
            J001234.Text = String.Format("{0:###,###,###,##0}", CDec(J001234.Text))
        End If
        ' "4.4" is shown as "4".
        J001434.Text = StrConv(J001434.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001434.Text, Nothing) Then
            J001434.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001434
            End If
        Else
            J001434.Text = String.Format("{0:###,###,###,##0}", CDec(J001434.Text))
        End If
        ' J001534 is the 154th box.
        J001534.Text = StrConv(J001534.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001534.Text, Nothing) Then
            J001534.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001534
            End If
        Else
            J001534.Text = String.Format("{0:###,###,###,##0}", CDec(J001534.Text))
        End If
        ' The suffix-35 group starts at the 155th box, J001135.
        J001135.Text = StrConv(J001135.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001135.Text, Nothing) Then
            J001135.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001135
            End If
        Else
            J001135.Text = String.Format("{0:###,###,###,##0}", CDec(J001135.Text))
        End If
        ' "９９" becomes "99".
        J001235.Text = StrConv(J001235.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001235.Text, Nothing) Then
            J001235.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001235
            End If
        Else
            J001235.Text = String.Format("{0:###,###,###,##0}", CDec(J001235.Text))
        End If
        ' "12..0" fails and the box shows 0.
        J001435.Text = StrConv(J001435.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001435.Text, Nothing) Then
            J001435.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001435
            End If
        Else
            J001435.Text = String.Format("{0:###,###,###,##0}", CDec(J001435.Text))
        End If
        ' J001535 is the 158th box.
        J001535.Text = StrConv(J001535.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001535.Text, Nothing) Then
            J001535.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001535
            End If
        Else
            J001535.Text = String.Format("{0:###,###,###,##0}", CDec(J001535.Text))
        End If
        ' Suffix 36 is the last group. Its four boxes are the 159th to 162nd visited, so they take
        ' focus only when every earlier box passed.
        J001136.Text = StrConv(J001136.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001136.Text, Nothing) Then
            J001136.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001136
            End If
        Else
            J001136.Text = String.Format("{0:###,###,###,##0}", CDec(J001136.Text))
        End If
        ' "250000" becomes "250,000".
        J001236.Text = StrConv(J001236.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001236.Text, Nothing) Then
            J001236.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001236
            End If
        Else
            J001236.Text = String.Format("{0:###,###,###,##0}", CDec(J001236.Text))
        End If
        ' "-3.7" is shown as "-4".
        J001436.Text = StrConv(J001436.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001436.Text, Nothing) Then
            J001436.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001436
            End If
        Else
            J001436.Text = String.Format("{0:###,###,###,##0}", CDec(J001436.Text))
        End If
        ' J001536 is the 162nd and last box. After it, the flag is read once to decide the
        ' message, the focus and the return value.
        J001536.Text = StrConv(J001536.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J001536.Text, Nothing) Then
            J001536.Text = 0
            If Not rErrFlg Then
                rErrFlg = True
                oErrObj = J001536
            End If
        Else
            J001536.Text = String.Format("{0:###,###,###,##0}", CDec(J001536.Text))
        End If

        ' The check runs only after every box has been handled. By this point all invalid boxes
        ' already show 0 and all valid ones are reformatted, whether or not an error occurred.
        If rErrFlg Then
            ' JavaScriptにエラーメッセージを出力する
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' oErrObj cannot be Nothing here, because it is assigned in the same branch that sets
            ' rErrFlg. Focus takes effect in the browser once the page is rendered, after the
            ' message script has been output.
            oErrObj.Focus()
            ' False tells the caller that at least one box was invalid and has been reset to 0.
            Gamen_Check = False
        Else
            ' True is returned only when every box passed, so every box now holds formatted
            ' half-width text.
            Gamen_Check = True
        End If


    End Function

End Class
