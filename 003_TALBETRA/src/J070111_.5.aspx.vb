' Normalizes and validates the numeric amount text boxes on this page. Each box's text is
' converted from full-width to half-width characters and tested as a decimal. A box that parses is
' rewritten as a grouped whole number, and a box that fails is reset to 0. Gamen_Check walks the
' boxes in a fixed order and keeps two locals: a flag that any box failed, and the first failing
' control. Every box is processed even after a failure. If any box failed, a message is raised,
' focus goes to the first bad box, and False is returned; otherwise True.
Imports System.Data.SqlClient
Imports TALBETRA.SekininSha

Partial Public Class J070111画
    Inherits System.Web.UI.Page

    'チェック
    Private Function Gamen_Check() As Boolean

        ' Set once by the first box that fails to parse and never cleared, so it ends True if at
        ' least one box in the whole list was bad.
        Dim ErrFLAG As Boolean = False
        ' Holds only the first failing box, because each block writes it only while ErrFLAG is
        ' still False. It is non-Nothing exactly when ErrFLAG is True, and the Focus call at the
        ' end relies on that.
        Dim ErrCT As Control = Nothing

        '全角入力の場合半角にする 0.補助金の前年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' StrConv Narrow above turns full-width digits into ASCII ones before this test, so
        ' Decimal.TryParse and Decimal.Parse see half-width text. An empty or blank field is not numeric,
        ' so it is reset and counted as an error like any other bad entry.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' The Integer 0 becomes the text "0" when assigned, so a bad entry is wiped rather
            ' than kept for the user to correct; the error is still recorded below.
            J0011.Text = 0
            ' Only the first failure records itself. J0011 is checked first, so a bad J0011 always
            ' gets the focus, even when many later boxes are also bad.
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0011
            End If
        Else
            ' CDec reparses the half-width text, and the pattern groups digits in threes with no
            ' decimals. For example, "１２３４５６７" narrows to "1234567" and is shown as "1,234,567". A
            ' fractional entry such as 1234.4 is rounded to "1,234", and zero stays "0" because of
            ' the final 0 placeholder.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If

        '全角入力の場合半角にする 1.補助金の当年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        ' Decimal.TryParse uses the default number style with the current culture, which accepts
        ' group separators, surrounding spaces and a leading or trailing sign. So a value already
        ' shown as "1,234" by an earlier check passes again and is reformatted to the same text.
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ' Reached only if J0011 parsed. Otherwise ErrCT stays on J0011, and this box is
                ' only reset to "0".
                ErrCT = J0012
            End If
        Else
            ' Negative entries keep their minus sign, e.g. "-2500" becomes "-2,500", because the
            ' pattern has a single section used for both signs.
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If

        '全角入力の場合半角にする 3.過年度修正額　to　20100203
        J0014.Text = StrConv(J0014.Text, VbStrConv.Narrow)
        ' Boxes are checked in ascending control-number order, and that order alone decides which
        ' bad box receives the focus.
        If Not Decimal.TryParse(J0014.Text, Nothing) Then
            J0014.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0014
            End If
        Else
            ' The text written back contains group separators, so the box no longer holds the raw
            ' digits the user typed; running the check again parses it back to the same value.
            J0014.Text = String.Format("{0:###,###,###,##0}", CDec(J0014.Text))
        End If

        '全角入力の場合半角にする 4.（（１）から（３）の額が千円に満たない場合に、全国的な基準に合理的に接続する額）　to　20100203
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        ' Each box repeats the full pattern: narrow, test, reset, flag once, format. A box added
        ' to this list needs every step, or it will skip narrowing, resetting or the first-failure
        ' rule.
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0015
            End If
        Else
            ' More than twelve integer digits are still printed and grouped, e.g. 1234567890123
            ' becomes "1,234,567,890,123".
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If

        '全角入力の場合半角にする 5.差引額（（１）＋（２）＋（３）－（４））※増加の場合マイナス　to　20100203
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)
        ' No arithmetic between boxes happens in this method; each box is tested and formatted on
        ' its own.
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If

        '全角入力の場合半角にする 6.減額(法第７条の４第３項)　to　20100203
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)
        ' Spaces around the number are allowed by the parse and dropped by the formatting, e.g. "
        ' 42 " becomes "42".
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If

        '全角入力の場合半角にする 保育所等（計）1.補助金の前年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)
        ' This group repeats the same steps. J0031 can get the focus only if every box from J0011
        ' to J0017 parsed.
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0031
            End If
        Else
            ' A box that parsed is rewritten even when other boxes failed. After a rejected check,
            ' the page therefore shows a mix of formatted values and zeros.
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If

        '全角入力の場合半角にする 保育所等（計）2.補助金の当年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        ' Text in scientific notation such as "1e3", in parentheses such as "(500)", or with a
        ' currency symbol fails the default number style and is reset to "0".
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If

        '全角入力の場合半角にする 保育所等（計）4.（（１）から（３）の額が千円に満たない場合に、全国的な基準に合理的に接続する額）　to　20100203
        J0034.Text = StrConv(J0034.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0034.Text, Nothing) Then
            J0034.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0034
            End If
        Else
            J0034.Text = String.Format("{0:###,###,###,##0}", CDec(J0034.Text))
        End If

        '全角入力の場合半角にする 保育所等（計）5.差引額（（１）＋（２）＋（３）－（４））※増加の場合マイナス　to　20100203
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)
        ' The sign is kept as typed; no block here forces a box to be positive or negative.
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If

        '全角入力の場合半角にする 保育所等（計）6.減額(法第７条の４第３項)　to　20100203
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If

        '全角入力の場合半角にする 保育所等（計）8.収入増加額の分配額(法第７条の４第２項)　to　20100203
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)
        ' Each block reads and writes only its own box. One block's rules can affect the others
        ' only through the shared flag and the first-failure control.
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If

        '全角入力の場合半角にする 保育所等（公立）1.補助金の前年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)
        ' An entry whose magnitude exceeds the Decimal range, such as a thirty-digit number, makes
        ' TryParse return False and is treated like any other bad text.
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If

        '全角入力の場合半角にする 保育所等（公立）2.補助金の当年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If

        '全角入力の場合半角にする 保育所等（公立）4.（（１）から（３）の額が千円に満たない場合に、全国的な基準に合理的に接続する額）　to　20100203
        J0054.Text = StrConv(J0054.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0054.Text, Nothing) Then
            J0054.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0054
            End If
        Else
            J0054.Text = String.Format("{0:###,###,###,##0}", CDec(J0054.Text))
        End If

        '全角入力の場合半角にする 保育所等（公立）5.差引額（（１）＋（２）＋（３）－（４））※増加の場合マイナス　to　20100203
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)
        ' StrConv Narrow also maps full-width commas, periods, minus signs and spaces. So "－１，０００"
        ' reaches the test as "-1,000" and is accepted.
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If

        '全角入力の場合半角にする 保育所等（公立）6.減額(法第７条の４第３項)　to　20100203
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If

        '全角入力の場合半角にする 保育所等（公立）8.収入増加額の分配額(法第７条の４第２項)　to　20100203
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If

        '全角入力の場合半角にする 保育所等（私立）1.補助金の前年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        ' Order matters twice here. Narrowing must run before the test, because the parser rejects
        ' full-width digits. The reset must come before the flag check, so the box is cleared even
        ' when an earlier box already owns the focus.
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If

        '全角入力の場合半角にする 保育所等（私立）2.補助金の当年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If

        '全角入力の場合半角にする 保育所等（私立）4.（（１）から（３）の額が千円に満たない場合に、全国的な基準に合理的に接続する額）　to　20100203
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)
        ' Rounding to a whole number happens only in the displayed text. The parsed Decimal is
        ' discarded after formatting, so the box text becomes the only record of the value.
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If

        '全角入力の場合半角にする 保育所等（私立）5.差引額（（１）＋（２）＋（３）－（４））※増加の場合マイナス　to　20100203
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（計）1.補助金の前年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        ' The TryParse result argument is given as Nothing, so the parsed value is thrown away.
        ' The success branch then parses the text again with CDec. Both use the current culture,
        ' so a value that passed the test converts the same way.
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（計）2.補助金の当年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（計）4.（（１）から（３）の額が千円に満たない場合に、全国的な基準に合理的に接続する額）　to　20100203
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（計）5.差引額（（１）＋（２）＋（３）－（４））※増加の場合マイナス　to　20100203
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（公立）1.補助金の前年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        ' A blank box counts as a failure and gets "0" written back. After one rejected attempt,
        ' that reset box passes on the next run.
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（公立）2.補助金の当年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（公立）4.（（１）から（３）の額が千円に満たない場合に、全国的な基準に合理的に接続する額）　to　20100203
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（公立）5.差引額（（１）＋（２）＋（３）－（４））※増加の場合マイナス　to　20100203
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（私立）1.補助金の前年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)
        ' If the first bad box is corrected and the check runs again, focus moves to whichever box
        ' now fails first in this order.
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（私立）2.補助金の当年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（私立）3.過年度修正額　to　20100203
        J0134.Text = StrConv(J0134.Text, VbStrConv.Narrow)
        ' The parser does not check where group separators sit. For example, "12,34" parses as
        ' 1234 and is reformatted as "1,234".
        If Not Decimal.TryParse(J0134.Text, Nothing) Then
            J0134.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0134
            End If
        Else
            J0134.Text = String.Format("{0:###,###,###,##0}", CDec(J0134.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（私立）4.（（１）から（３）の額が千円に満たない場合に、全国的な基準に合理的に接続する額）　to　20100203
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（私立）5.差引額（（１）＋（２）＋（３）－（４））※増加の場合マイナス　to　20100203
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（私立）6.減額(法第７条の４第３項)　to　20100203
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If

        '全角入力の場合半角にする 認定こども園等（私立）8.収入増加額の分配額(法第７条の４第２項)　to　20100203
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)
        ' The flag is only ever set to True, so once an earlier box has failed, the remaining
        ' blocks cannot change the result; they still normalize their own text.
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If

        '全角入力の場合半角にする 　（うち、保育所型認定こども園）1.補助金の前年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)
        ' Input made only of spaces, including full-width ones, narrows to ordinary spaces and
        ' fails the test, so it becomes "0".
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If

        '全角入力の場合半角にする 　（うち、保育所型認定こども園）2.補助金の当年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0144.Text = StrConv(J0144.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0144.Text, Nothing) Then
            J0144.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0144
            End If
        Else
            J0144.Text = String.Format("{0:###,###,###,##0}", CDec(J0144.Text))
        End If

        '全角入力の場合半角にする 　（うち、保育所型認定こども園）4.（（１）から（３）の額が千円に満たない場合に、全国的な基準に合理的に接続する額）　to　20100203
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If

        '全角入力の場合半角にする 　（うち、保育所型認定こども園）5.差引額（（１）＋（２）＋（３）－（４））※増加の場合マイナス　to　20100203
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If

        '全角入力の場合半角にする 　（うち、保育所型認定こども園）6.減額(法第７条の４第３項)　to　20100203
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If

        '全角入力の場合半角にする 小規模住居型児童養育事業（計）1.補助金の前年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)
        ' A trailing minus, as in "500-", is allowed by the default style and is shown again as
        ' "-500".
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If

        '全角入力の場合半角にする 小規模住居型児童養育事業（計）2.補助金の当年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If

        '全角入力の場合半角にする 小規模住居型児童養育事業（計）4.（（１）から（３）の額が千円に満たない場合に、全国的な基準に合理的に接続する額）　to　20100203
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If

        '全角入力の場合半角にする 小規模住居型児童養育事業（計）5.差引額（（１）＋（２）＋（３）－（４））※増加の場合マイナス　to　20100203
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If

        '全角入力の場合半角にする 小規模住居型児童養育事業（計）6.減額(法第７条の４第３項)　to　20100203
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If

        '全角入力の場合半角にする 　（　私立　）1.補助金の前年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        ' A leading plus, as in "+750", also parses and is shown as "750", because the pattern
        ' prints no sign for positive values.
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If

        '全角入力の場合半角にする 　（　私立　）2.補助金の当年度事業別負担金収入額（Ｄの（１４）＋（２３）＋（２４）＋（８１）＋（８２））to　20100203
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If

        '全角入力の場合半角にする 　（　私立　）4.（（１）から（３）の額が千円に満たない場合に、全国的な基準に合理的に接続する額）　to　20100203
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If

        '全角入力の場合半角にする 　（　私立　）5.差引額（（１）＋（２）＋（３）－（４））※増加の場合マイナス　to　20100203
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If

        '全角入力の場合半角にする 　（　私立　）6.減額(法第７条の４第３項)　to　20100203
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)
        ' Last box in the order: it receives focus only if every box above it parsed.
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If ErrFLAG = False Then
                ErrFLAG = True
                ErrCT = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' Checked once after all boxes, so a single message is raised however many boxes failed.
        If ErrFLAG = True Then
            ' The message names no box, so the focus set next is the only pointer to the field
            ' that failed first.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' ErrCT is always set when ErrFLAG is True, so there is a control to focus. On a page
            ' control, Focus marks it to receive focus when the page is rendered.
            ErrCT.Focus()
            ' The boxes have already been rewritten, so a False result leaves bad boxes showing 0
            ' and good ones formatted.
            Return False
        End If
        ' True means every box parsed; the boxes have still been rewritten to their formatted
        ' text.
        Return True
    End Function

End Class
