' Validates and normalises ninety numeric text boxes on a page, returning True only when every box
' holds a number. Each box goes through the same steps in a fixed order: full-width characters are
' narrowed, the text is parsed as a decimal, and the box is then either reset to 0 or rewritten
' with group separators. The only shared state is the text boxes themselves, which are changed in
' place whether the check passes or fails, plus a local flag and focus target. On failure one
' generic warning is shown and focus moves to the first failing box in checking order, so callers
' should run this before reading any of the boxes. Option Explicit On means every local name here
' must be declared before use.
Option Explicit On
Imports System
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class J06001Z画
    Inherits System.Web.UI.Page

#Region "画面入力チェック"
    '****************************************************************
    ' 機能      : 画面入力チェック()
    ' 　　　　    NG時、最初のNG項目にフォーカス設定
    ' 返り値    : True    : 正常
    '             False   : NG
    ' 機能説明  : 画面入力ﾁｪｯｸ
    ' 備考      :
    '****************************************************************
    Private Function Gamen_Check() As Boolean

        ' blnFlg turns True at the first invalid field and is never reset. After that, later
        ' fields are still narrowed, reset or formatted, but they cannot change the result or the
        ' focus target.
        Dim blnFlg As Boolean = False
        ' Holds the first invalid text box in checking order. It is only assigned in the same step
        ' that sets blnFlg to True, so whenever blnFlg is True this is not Nothing and the Focus
        ' call at the end always has a target.
        Dim objFocusMsg As TextBox = Nothing

        ' Narrowing runs before Decimal.TryParse so that digits typed in full-width form count as
        ' numbers; for example "１２３４" becomes "1234" and passes. The narrowed text is written back
        ' to the box even when the value then fails the check.
        J104201.Text = StrConv(J104201.Text, VbStrConv.Narrow)
        ' An empty box fails here too, so a blank field is reset to 0 and makes the whole check
        ' fail. A blank is not quietly accepted as zero.
        If Not Decimal.TryParse(J104201.Text, Nothing) Then
            ' The integer 0 is converted implicitly to the text "0". The user's entry is
            ' overwritten before the warning appears, so the flagged field shows 0 rather than the
            ' value that was rejected.
            J104201.Text = 0
            ' Only the first failure records the focus target; later failures leave objFocusMsg as
            ' it is, so the order of these blocks decides which field receives focus.
            If blnFlg = False Then
                ' The failure is recorded here instead of returning at once. That lets a single
                ' postback narrow and format all ninety boxes; an early return would leave every
                ' later box exactly as typed.
                blnFlg = True
                ' This is the first block in the sequence, so a failure here always takes focus,
                ' however many other boxes also fail.
                objFocusMsg = J104201
            End If
        Else
            ' CDec accepts group separators, so a value already shown as "1,234" from an
            ' earlier postback passes again and is formatted to the same text; running the check
            ' twice gives the same result. The format has no decimal places, so a fraction is
            ' rounded away in the display, e.g. "1234.4" becomes "1,234". The commas group all
            ' integer digits, e.g. 1234567 becomes "1,234,567", and the separator character comes
            ' from the current culture. The final 0 keeps a zero value visible as "0" instead of
            ' an empty string, and a leading minus is kept, e.g. "-5000" becomes "-5,000".
            J104201.Text = String.Format("{0:###,###,###,##0}", CDec(J104201.Text))
        End If
        ' Each following block repeats the same three steps for the next field. The J1 fields are
        ' checked by suffix: 01 for the 042, 047 and 048 fields, then 02 in the same order, and so
        ' on up to 15. Keep this order when adding or moving fields, because it decides which box
        ' gets focus.
        J104701.Text = StrConv(J104701.Text, VbStrConv.Narrow)
        ' Decimal.TryParse without a style argument uses NumberStyles.Number with the current
        ' culture. That accepts leading and trailing white space, a leading sign, one decimal
        ' point and group separators, so " 12 " passes and is rewritten as "12" with the spaces
        ' gone.
        If Not Decimal.TryParse(J104701.Text, Nothing) Then
            ' Text that NumberStyles.Number rejects ends up here. Examples are "1e3" (no exponent
            ' allowed), "(5)" (no parentheses), "$100" (no currency symbol) and "1.2.3" (a second
            ' decimal point); each is replaced by 0 in the same way.
            J104701.Text = 0
            If blnFlg = False Then
                blnFlg = True
                ' Worked case: J104201 holds "100" and J104701 is blank. The first block formats
                ' "100" and leaves the flag False, so this block sets the flag and takes focus,
                ' and no later failure can move it.
                objFocusMsg = J104701
            End If
        Else
            ' A leading plus sign is accepted and dropped by the format, so "+5" becomes "5".
            ' Leading zeros are dropped too, so "007" becomes "7".
            J104701.Text = String.Format("{0:###,###,###,##0}", CDec(J104701.Text))
        End If
        ' Narrowing also turns full-width signs and separators into their ASCII forms, so "－５，０００"
        ' becomes "-5,000" and then passes the parse below.
        J104801.Text = StrConv(J104801.Text, VbStrConv.Narrow)
        ' A numeral too large for Decimal, such as a thirty-digit entry, makes TryParse return
        ' False rather than throw, so the box is reset to 0 like any other non-number.
        If Not Decimal.TryParse(J104801.Text, Nothing) Then
            J104801.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104801
            End If
        Else
            ' The format keeps no decimals, so a fraction is lost for good once it is written
            ' back. "1.6" is shown as "2", and the next check reads 2, not 1.6.
            J104801.Text = String.Format("{0:###,###,###,##0}", CDec(J104801.Text))
        End If
        ' The suffix-02 row starts here with the fourth box checked. If both J104801 and J104202
        ' fail, J104801 keeps focus because it was checked first, but this block still resets
        ' J104202 to 0.
        J104202.Text = StrConv(J104202.Text, VbStrConv.Narrow)
        ' The parse does not check where group separators sit, so "12,34" is accepted as 1234 and
        ' rewritten as "1,234". The box then shows a different grouping than was typed.
        If Not Decimal.TryParse(J104202.Text, Nothing) Then
            J104202.Text = 0
            If blnFlg = False Then
                blnFlg = True
                ' Each block names its box in five places: narrowing, parsing, reset, focus and
                ' format. When a block is copied for a new field, all five must point at the same
                ' box, or a value or the focus would land on a different box.
                objFocusMsg = J104202
            End If
        Else
            ' CDec parses the text a second time because the TryParse result argument above is
            ' Nothing, so the value it parsed is discarded; this second parse is what feeds the
            ' format.
            J104202.Text = String.Format("{0:###,###,###,##0}", CDec(J104202.Text))
        End If
        ' Narrowing text that is already half-width leaves it unchanged, so a value formatted on
        ' an earlier postback, such as "1,234", reaches the parse exactly as it was shown.
        J104702.Text = StrConv(J104702.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104702.Text, Nothing) Then
            J104702.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104702
            End If
        Else
            J104702.Text = String.Format("{0:###,###,###,##0}", CDec(J104702.Text))
        End If
        ' J104802 is the sixth box checked. It can take focus only when the five boxes before it
        ' all parse.
        J104802.Text = StrConv(J104802.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104802.Text, Nothing) Then
            J104802.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104802
            End If
        Else
            J104802.Text = String.Format("{0:###,###,###,##0}", CDec(J104802.Text))
        End If
        ' The suffix-03 row starts with the seventh box. Full-width decimal points are narrowed as
        ' well, so "１．４" becomes "1.4", parses, and is shown as "1".
        J104203.Text = StrConv(J104203.Text, VbStrConv.Narrow)
        ' Both the parse and the format use the current culture. Under a culture whose decimal
        ' mark is a comma, "1,234" would parse as a value just above 1 and be shown as "1", so
        ' these boxes rely on the culture staying the same across postbacks.
        If Not Decimal.TryParse(J104203.Text, Nothing) Then
            J104203.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104203
            End If
        Else
            J104203.Text = String.Format("{0:###,###,###,##0}", CDec(J104203.Text))
        End If
        J104703.Text = StrConv(J104703.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104703.Text, Nothing) Then
            J104703.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104703
            End If
        Else
            J104703.Text = String.Format("{0:###,###,###,##0}", CDec(J104703.Text))
        End If
        J104803.Text = StrConv(J104803.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104803.Text, Nothing) Then
            J104803.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104803
            End If
        Else
            J104803.Text = String.Format("{0:###,###,###,##0}", CDec(J104803.Text))
        End If
        ' The suffix-04 row starts with the tenth box. From here on the blocks differ only in
        ' their position, and that position alone sets their priority for focus.
        J104204.Text = StrConv(J104204.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104204.Text, Nothing) Then
            J104204.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104204
            End If
        Else
            J104204.Text = String.Format("{0:###,###,###,##0}", CDec(J104204.Text))
        End If
        J104704.Text = StrConv(J104704.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104704.Text, Nothing) Then
            J104704.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104704
            End If
        Else
            J104704.Text = String.Format("{0:###,###,###,##0}", CDec(J104704.Text))
        End If
        J104804.Text = StrConv(J104804.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104804.Text, Nothing) Then
            J104804.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104804
            End If
        Else
            J104804.Text = String.Format("{0:###,###,###,##0}", CDec(J104804.Text))
        End If
        ' The suffix-05 row starts with box 13. A value with a trailing decimal point, such as
        ' "12.", still parses under NumberStyles.Number and is rewritten as "12".
        J104205.Text = StrConv(J104205.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104205.Text, Nothing) Then
            J104205.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104205
            End If
        Else
            J104205.Text = String.Format("{0:###,###,###,##0}", CDec(J104205.Text))
        End If
        J104705.Text = StrConv(J104705.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104705.Text, Nothing) Then
            J104705.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104705
            End If
        Else
            J104705.Text = String.Format("{0:###,###,###,##0}", CDec(J104705.Text))
        End If
        J104805.Text = StrConv(J104805.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104805.Text, Nothing) Then
            J104805.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104805
            End If
        Else
            J104805.Text = String.Format("{0:###,###,###,##0}", CDec(J104805.Text))
        End If
        ' The suffix-06 row starts with box 16. A lone minus sign or a lone decimal point contains
        ' no digits and fails, so "-" or "." is replaced by 0.
        J104206.Text = StrConv(J104206.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104206.Text, Nothing) Then
            J104206.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104206
            End If
        Else
            J104206.Text = String.Format("{0:###,###,###,##0}", CDec(J104206.Text))
        End If
        J104706.Text = StrConv(J104706.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104706.Text, Nothing) Then
            J104706.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104706
            End If
        Else
            J104706.Text = String.Format("{0:###,###,###,##0}", CDec(J104706.Text))
        End If
        J104806.Text = StrConv(J104806.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104806.Text, Nothing) Then
            J104806.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104806
            End If
        Else
            J104806.Text = String.Format("{0:###,###,###,##0}", CDec(J104806.Text))
        End If
        ' The suffix-07 row starts with box 19. Negative values are not rejected: "-300" passes
        ' and is shown as "-300". No lower or upper bound is applied here beyond what Decimal can
        ' hold.
        J104207.Text = StrConv(J104207.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104207.Text, Nothing) Then
            J104207.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104207
            End If
        Else
            J104207.Text = String.Format("{0:###,###,###,##0}", CDec(J104207.Text))
        End If
        J104707.Text = StrConv(J104707.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104707.Text, Nothing) Then
            J104707.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104707
            End If
        Else
            J104707.Text = String.Format("{0:###,###,###,##0}", CDec(J104707.Text))
        End If
        J104807.Text = StrConv(J104807.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104807.Text, Nothing) Then
            J104807.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104807
            End If
        Else
            J104807.Text = String.Format("{0:###,###,###,##0}", CDec(J104807.Text))
        End If
        ' The suffix-08 row starts with box 22. Zero passes like any other number and is shown as
        ' "0", so a box reset to 0 on one postback passes the check on the next one even if the
        ' user never touches it.
        J104208.Text = StrConv(J104208.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104208.Text, Nothing) Then
            J104208.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104208
            End If
        Else
            J104208.Text = String.Format("{0:###,###,###,##0}", CDec(J104208.Text))
        End If
        J104708.Text = StrConv(J104708.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104708.Text, Nothing) Then
            J104708.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104708
            End If
        Else
            J104708.Text = String.Format("{0:###,###,###,##0}", CDec(J104708.Text))
        End If
        J104808.Text = StrConv(J104808.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104808.Text, Nothing) Then
            J104808.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104808
            End If
        Else
            J104808.Text = String.Format("{0:###,###,###,##0}", CDec(J104808.Text))
        End If
        ' The suffix-09 row starts with box 25. A tab or other white space pasted around a number,
        ' for example "500" followed by a tab, is accepted and removed by the rewrite.
        J104209.Text = StrConv(J104209.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104209.Text, Nothing) Then
            J104209.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104209
            End If
        Else
            J104209.Text = String.Format("{0:###,###,###,##0}", CDec(J104209.Text))
        End If
        J104709.Text = StrConv(J104709.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104709.Text, Nothing) Then
            J104709.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104709
            End If
        Else
            J104709.Text = String.Format("{0:###,###,###,##0}", CDec(J104709.Text))
        End If
        J104809.Text = StrConv(J104809.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104809.Text, Nothing) Then
            J104809.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104809
            End If
        Else
            J104809.Text = String.Format("{0:###,###,###,##0}", CDec(J104809.Text))
        End If
        ' The suffix-10 row starts with box 28. Failures are kept only as the single flag, so the
        ' caller gets one False for the whole page and cannot tell from the return value which
        ' boxes failed or how many.
        J104210.Text = StrConv(J104210.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104210.Text, Nothing) Then
            J104210.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104210
            End If
        Else
            J104210.Text = String.Format("{0:###,###,###,##0}", CDec(J104210.Text))
        End If
        J104710.Text = StrConv(J104710.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104710.Text, Nothing) Then
            J104710.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104710
            End If
        Else
            J104710.Text = String.Format("{0:###,###,###,##0}", CDec(J104710.Text))
        End If
        J104810.Text = StrConv(J104810.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104810.Text, Nothing) Then
            J104810.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104810
            End If
        Else
            J104810.Text = String.Format("{0:###,###,###,##0}", CDec(J104810.Text))
        End If
        ' The suffix-11 row starts with box 31. Pasted text that mixes full-width and half-width
        ' digits, such as "1２3", is narrowed to "123" before it is parsed.
        J104211.Text = StrConv(J104211.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104211.Text, Nothing) Then
            J104211.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104211
            End If
        Else
            J104211.Text = String.Format("{0:###,###,###,##0}", CDec(J104211.Text))
        End If
        J104711.Text = StrConv(J104711.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104711.Text, Nothing) Then
            J104711.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104711
            End If
        Else
            J104711.Text = String.Format("{0:###,###,###,##0}", CDec(J104711.Text))
        End If
        J104811.Text = StrConv(J104811.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104811.Text, Nothing) Then
            J104811.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104811
            End If
        Else
            J104811.Text = String.Format("{0:###,###,###,##0}", CDec(J104811.Text))
        End If
        ' The suffix-12 row starts with box 34. The reset to 0 happens even when an earlier box
        ' has already failed, so after a failed check every non-numeric box shows 0, not only the
        ' focused one.
        J104212.Text = StrConv(J104212.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104212.Text, Nothing) Then
            J104212.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104212
            End If
        Else
            J104212.Text = String.Format("{0:###,###,###,##0}", CDec(J104212.Text))
        End If
        J104712.Text = StrConv(J104712.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104712.Text, Nothing) Then
            J104712.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104712
            End If
        Else
            J104712.Text = String.Format("{0:###,###,###,##0}", CDec(J104712.Text))
        End If
        J104812.Text = StrConv(J104812.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104812.Text, Nothing) Then
            J104812.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104812
            End If
        Else
            J104812.Text = String.Format("{0:###,###,###,##0}", CDec(J104812.Text))
        End If
        ' The suffix-13 row starts with box 37. A box holding only spaces has no digits and fails
        ' like an empty one, so it is reset to 0.
        J104213.Text = StrConv(J104213.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104213.Text, Nothing) Then
            J104213.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104213
            End If
        Else
            J104213.Text = String.Format("{0:###,###,###,##0}", CDec(J104213.Text))
        End If
        J104713.Text = StrConv(J104713.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104713.Text, Nothing) Then
            J104713.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104713
            End If
        Else
            J104713.Text = String.Format("{0:###,###,###,##0}", CDec(J104713.Text))
        End If
        J104813.Text = StrConv(J104813.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104813.Text, Nothing) Then
            J104813.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104813
            End If
        Else
            J104813.Text = String.Format("{0:###,###,###,##0}", CDec(J104813.Text))
        End If
        ' The suffix-14 row starts with box 40. The check reads only the Text of each box, so a
        ' box is handled the same way whether or not it is visible on the page.
        J104214.Text = StrConv(J104214.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104214.Text, Nothing) Then
            J104214.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104214
            End If
        Else
            J104214.Text = String.Format("{0:###,###,###,##0}", CDec(J104214.Text))
        End If
        J104714.Text = StrConv(J104714.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104714.Text, Nothing) Then
            J104714.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104714
            End If
        Else
            J104714.Text = String.Format("{0:###,###,###,##0}", CDec(J104714.Text))
        End If
        J104814.Text = StrConv(J104814.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104814.Text, Nothing) Then
            J104814.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104814
            End If
        Else
            J104814.Text = String.Format("{0:###,###,###,##0}", CDec(J104814.Text))
        End If
        ' The suffix-15 row starts here; J104215, J104715 and J104815 are boxes 43 to 45, the last
        ' of the J1 fields.
        J104215.Text = StrConv(J104215.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104215.Text, Nothing) Then
            J104215.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104215
            End If
        Else
            J104215.Text = String.Format("{0:###,###,###,##0}", CDec(J104215.Text))
        End If
        J104715.Text = StrConv(J104715.Text, VbStrConv.Narrow)
        ' Text that starts with a number but carries extra characters, such as "12abc", fails as a
        ' whole. The numeric prefix is not kept, and the box becomes 0.
        If Not Decimal.TryParse(J104715.Text, Nothing) Then
            J104715.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104715
            End If
        Else
            J104715.Text = String.Format("{0:###,###,###,##0}", CDec(J104715.Text))
        End If
        J104815.Text = StrConv(J104815.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J104815.Text, Nothing) Then
            J104815.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J104815
            End If
        Else
            ' J104815 is the last J1 box. If it and every earlier box pass, the flag is still
            ' False when the J2 boxes start, and the first failing J2 box will take focus.
            J104815.Text = String.Format("{0:###,###,###,##0}", CDec(J104815.Text))
        End If
        ' The 45 J2 fields follow all 45 J1 fields in the same suffix order, so any failing J1
        ' field takes focus ahead of any failing J2 field.
        J204201.Text = StrConv(J204201.Text, VbStrConv.Narrow)
        ' J204201 is box 46. It goes through the same narrowing, parsing and format as the J1
        ' boxes, so J1 and J2 values display in the same style.
        If Not Decimal.TryParse(J204201.Text, Nothing) Then
            J204201.Text = 0
            If blnFlg = False Then
                blnFlg = True
                ' Example: if J104215 holds "abc" and J204201 is blank, both boxes are reset to 0,
                ' but focus stays on J104215, which was set 45 blocks earlier.
                objFocusMsg = J204201
            End If
        Else
            J204201.Text = String.Format("{0:###,###,###,##0}", CDec(J204201.Text))
        End If
        J204701.Text = StrConv(J204701.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204701.Text, Nothing) Then
            J204701.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204701
            End If
        Else
            J204701.Text = String.Format("{0:###,###,###,##0}", CDec(J204701.Text))
        End If
        J204801.Text = StrConv(J204801.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204801.Text, Nothing) Then
            J204801.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204801
            End If
        Else
            J204801.Text = String.Format("{0:###,###,###,##0}", CDec(J204801.Text))
        End If
        ' The J2 suffix-02 row starts with box 49. If this format string is changed, it must be
        ' changed in all ninety blocks, or boxes in the same row would show their numbers
        ' differently.
        J204202.Text = StrConv(J204202.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204202.Text, Nothing) Then
            J204202.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204202
            End If
        Else
            J204202.Text = String.Format("{0:###,###,###,##0}", CDec(J204202.Text))
        End If
        J204702.Text = StrConv(J204702.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204702.Text, Nothing) Then
            J204702.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204702
            End If
        Else
            J204702.Text = String.Format("{0:###,###,###,##0}", CDec(J204702.Text))
        End If
        J204802.Text = StrConv(J204802.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204802.Text, Nothing) Then
            J204802.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204802
            End If
        Else
            J204802.Text = String.Format("{0:###,###,###,##0}", CDec(J204802.Text))
        End If
        ' The J2 suffix-03 row starts with box 52. Its reset and format follow the same rules as
        ' the matching J1 row, J104203 to J104803.
        J204203.Text = StrConv(J204203.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204203.Text, Nothing) Then
            J204203.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204203
            End If
        Else
            J204203.Text = String.Format("{0:###,###,###,##0}", CDec(J204203.Text))
        End If
        J204703.Text = StrConv(J204703.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204703.Text, Nothing) Then
            J204703.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204703
            End If
        Else
            J204703.Text = String.Format("{0:###,###,###,##0}", CDec(J204703.Text))
        End If
        J204803.Text = StrConv(J204803.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204803.Text, Nothing) Then
            J204803.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204803
            End If
        Else
            J204803.Text = String.Format("{0:###,###,###,##0}", CDec(J204803.Text))
        End If
        ' The J2 suffix-04 row starts with box 55. A value that has already been reset to 0 here
        ' passes on the next postback, as described for the J1 rows.
        J204204.Text = StrConv(J204204.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204204.Text, Nothing) Then
            J204204.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204204
            End If
        Else
            J204204.Text = String.Format("{0:###,###,###,##0}", CDec(J204204.Text))
        End If
        J204704.Text = StrConv(J204704.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204704.Text, Nothing) Then
            J204704.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204704
            End If
        Else
            J204704.Text = String.Format("{0:###,###,###,##0}", CDec(J204704.Text))
        End If
        J204804.Text = StrConv(J204804.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204804.Text, Nothing) Then
            J204804.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204804
            End If
        Else
            J204804.Text = String.Format("{0:###,###,###,##0}", CDec(J204804.Text))
        End If
        ' The J2 suffix-05 row starts with box 58. Full-width entries are narrowed exactly as in
        ' the J1 rows, so "３００" is stored back as "300".
        J204205.Text = StrConv(J204205.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204205.Text, Nothing) Then
            J204205.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204205
            End If
        Else
            J204205.Text = String.Format("{0:###,###,###,##0}", CDec(J204205.Text))
        End If
        J204705.Text = StrConv(J204705.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204705.Text, Nothing) Then
            J204705.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204705
            End If
        Else
            J204705.Text = String.Format("{0:###,###,###,##0}", CDec(J204705.Text))
        End If
        J204805.Text = StrConv(J204805.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204805.Text, Nothing) Then
            J204805.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204805
            End If
        Else
            J204805.Text = String.Format("{0:###,###,###,##0}", CDec(J204805.Text))
        End If
        ' The J2 suffix-06 row starts with box 61. It can take focus only if boxes 1 to 60 all
        ' parse.
        J204206.Text = StrConv(J204206.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204206.Text, Nothing) Then
            J204206.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204206
            End If
        Else
            J204206.Text = String.Format("{0:###,###,###,##0}", CDec(J204206.Text))
        End If
        J204706.Text = StrConv(J204706.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204706.Text, Nothing) Then
            J204706.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204706
            End If
        Else
            J204706.Text = String.Format("{0:###,###,###,##0}", CDec(J204706.Text))
        End If
        J204806.Text = StrConv(J204806.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204806.Text, Nothing) Then
            J204806.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204806
            End If
        Else
            J204806.Text = String.Format("{0:###,###,###,##0}", CDec(J204806.Text))
        End If
        ' The J2 suffix-07 row starts with box 64. A negative value such as "-1200" passes and is
        ' shown as "-1,200".
        J204207.Text = StrConv(J204207.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204207.Text, Nothing) Then
            J204207.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204207
            End If
        Else
            J204207.Text = String.Format("{0:###,###,###,##0}", CDec(J204207.Text))
        End If
        J204707.Text = StrConv(J204707.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204707.Text, Nothing) Then
            J204707.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204707
            End If
        Else
            J204707.Text = String.Format("{0:###,###,###,##0}", CDec(J204707.Text))
        End If
        J204807.Text = StrConv(J204807.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204807.Text, Nothing) Then
            J204807.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204807
            End If
        Else
            J204807.Text = String.Format("{0:###,###,###,##0}", CDec(J204807.Text))
        End If
        ' The J2 suffix-08 row starts with box 67.
        J204208.Text = StrConv(J204208.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204208.Text, Nothing) Then
            J204208.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204208
            End If
        Else
            J204208.Text = String.Format("{0:###,###,###,##0}", CDec(J204208.Text))
        End If
        J204708.Text = StrConv(J204708.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204708.Text, Nothing) Then
            J204708.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204708
            End If
        Else
            J204708.Text = String.Format("{0:###,###,###,##0}", CDec(J204708.Text))
        End If
        J204808.Text = StrConv(J204808.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204808.Text, Nothing) Then
            J204808.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204808
            End If
        Else
            J204808.Text = String.Format("{0:###,###,###,##0}", CDec(J204808.Text))
        End If
        ' The J2 suffix-09 row starts with box 70. Group separators that are already present are
        ' parsed and then regenerated, so a shown value never gains a second set of commas.
        J204209.Text = StrConv(J204209.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204209.Text, Nothing) Then
            J204209.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204209
            End If
        Else
            J204209.Text = String.Format("{0:###,###,###,##0}", CDec(J204209.Text))
        End If
        J204709.Text = StrConv(J204709.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204709.Text, Nothing) Then
            J204709.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204709
            End If
        Else
            J204709.Text = String.Format("{0:###,###,###,##0}", CDec(J204709.Text))
        End If
        J204809.Text = StrConv(J204809.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204809.Text, Nothing) Then
            J204809.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204809
            End If
        Else
            J204809.Text = String.Format("{0:###,###,###,##0}", CDec(J204809.Text))
        End If
        ' The J2 suffix-10 row starts with box 73.
        J204210.Text = StrConv(J204210.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204210.Text, Nothing) Then
            J204210.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204210
            End If
        Else
            J204210.Text = String.Format("{0:###,###,###,##0}", CDec(J204210.Text))
        End If
        J204710.Text = StrConv(J204710.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204710.Text, Nothing) Then
            J204710.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204710
            End If
        Else
            J204710.Text = String.Format("{0:###,###,###,##0}", CDec(J204710.Text))
        End If
        J204810.Text = StrConv(J204810.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204810.Text, Nothing) Then
            J204810.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204810
            End If
        Else
            J204810.Text = String.Format("{0:###,###,###,##0}", CDec(J204810.Text))
        End If
        ' The J2 suffix-11 row starts with box 76. An empty box fails here as it does everywhere
        ' else, so leaving a J2 field blank is enough to make the whole page fail.
        J204211.Text = StrConv(J204211.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204211.Text, Nothing) Then
            J204211.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204211
            End If
        Else
            J204211.Text = String.Format("{0:###,###,###,##0}", CDec(J204211.Text))
        End If
        J204711.Text = StrConv(J204711.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204711.Text, Nothing) Then
            J204711.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204711
            End If
        Else
            J204711.Text = String.Format("{0:###,###,###,##0}", CDec(J204711.Text))
        End If
        J204811.Text = StrConv(J204811.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204811.Text, Nothing) Then
            J204811.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204811
            End If
        Else
            J204811.Text = String.Format("{0:###,###,###,##0}", CDec(J204811.Text))
        End If
        ' The J2 suffix-12 row starts with box 79.
        J204212.Text = StrConv(J204212.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204212.Text, Nothing) Then
            J204212.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204212
            End If
        Else
            J204212.Text = String.Format("{0:###,###,###,##0}", CDec(J204212.Text))
        End If
        J204712.Text = StrConv(J204712.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204712.Text, Nothing) Then
            J204712.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204712
            End If
        Else
            J204712.Text = String.Format("{0:###,###,###,##0}", CDec(J204712.Text))
        End If
        J204812.Text = StrConv(J204812.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204812.Text, Nothing) Then
            J204812.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204812
            End If
        Else
            J204812.Text = String.Format("{0:###,###,###,##0}", CDec(J204812.Text))
        End If
        ' The J2 suffix-13 row starts with box 82.
        J204213.Text = StrConv(J204213.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204213.Text, Nothing) Then
            J204213.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204213
            End If
        Else
            J204213.Text = String.Format("{0:###,###,###,##0}", CDec(J204213.Text))
        End If
        J204713.Text = StrConv(J204713.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204713.Text, Nothing) Then
            J204713.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204713
            End If
        Else
            J204713.Text = String.Format("{0:###,###,###,##0}", CDec(J204713.Text))
        End If
        J204813.Text = StrConv(J204813.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204813.Text, Nothing) Then
            J204813.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204813
            End If
        Else
            J204813.Text = String.Format("{0:###,###,###,##0}", CDec(J204813.Text))
        End If
        ' The J2 suffix-14 row starts with box 85.
        J204214.Text = StrConv(J204214.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204214.Text, Nothing) Then
            J204214.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204214
            End If
        Else
            J204214.Text = String.Format("{0:###,###,###,##0}", CDec(J204214.Text))
        End If
        J204714.Text = StrConv(J204714.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204714.Text, Nothing) Then
            J204714.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204714
            End If
        Else
            J204714.Text = String.Format("{0:###,###,###,##0}", CDec(J204714.Text))
        End If
        J204814.Text = StrConv(J204814.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204814.Text, Nothing) Then
            J204814.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204814
            End If
        Else
            J204814.Text = String.Format("{0:###,###,###,##0}", CDec(J204814.Text))
        End If
        ' The J2 suffix-15 row starts with box 88, the last row checked.
        J204215.Text = StrConv(J204215.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204215.Text, Nothing) Then
            J204215.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204215
            End If
        Else
            J204215.Text = String.Format("{0:###,###,###,##0}", CDec(J204215.Text))
        End If
        J204715.Text = StrConv(J204715.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204715.Text, Nothing) Then
            J204715.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204715
            End If
        Else
            J204715.Text = String.Format("{0:###,###,###,##0}", CDec(J204715.Text))
        End If
        ' J204815 is box 90, the last one checked. It can take focus only when all 89 earlier
        ' boxes parse, and after this block the final value of the flag decides whether the
        ' warning appears and what is returned.
        J204815.Text = StrConv(J204815.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204815.Text, Nothing) Then
            J204815.Text = 0
            If blnFlg = False Then
                blnFlg = True
                objFocusMsg = J204815
            End If
        Else
            ' This is the last write to any text box before the result is decided. By the time the
            ' warning appears, every box on the page already shows its reset or formatted value.
            J204815.Text = String.Format("{0:###,###,###,##0}", CDec(J204815.Text))
        End If
        ' This is reached only after all ninety fields have been processed. By then every invalid
        ' box has been reset to 0 and every valid one formatted, whichever value is returned.
        If blnFlg = True Then
            ' The warning names no field; moving focus below is what shows the user where to look.
            JMsgBox("データチェック", "入力内容を確認して下さい。")   ' MsgboxでなくJMsgBoxに
            ' ASP.NET applies the focus when the page is rendered, so the cursor lands in the
            ' first invalid box once the postback returns, and that box now holds 0.
            objFocusMsg.Focus()
            ' False tells the caller to stop. The reset and formatted values stay in the text
            ' boxes, so the caller cannot assume the fields are unchanged after a failed check.
            Return False
        Else
            ' True means every field held a numeric value. Each one is now text with group
            ' separators, so code that reads these boxes afterwards must parse them with
            ' separators allowed, not as plain digits.
            Return True
        End If
    End Function
#End Region


End Class
