' Normalizes and validates the numeric entry boxes on this page in one pass, with each box handled
' in a fixed statement order. Each box's text is narrowed to half-width characters and tested as a
' Decimal. Valid entries are rewritten as whole numbers, with thousands separators except in two
' boxes, and invalid entries are replaced with 0. The blocks share only two locals: an error flag
' and the first box that failed. When any box fails, JMsgBox is called with a heading and a
' message, the first failed box gets the focus, and the function returns False. The Text values
' are changed in place, so any code that reads these boxes after the call sees the rewritten
' values.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.ReportingServices
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.AspNet.FriendlyUrls
Imports System.Web.Configuration
Imports Common.Common
Imports Common.CommonDBA
Imports Microsoft.ReportViewer.WebForms
Imports Microsoft.VisualBasic.CompilerServices

Partial Public Class J06032画
    Inherits System.Web.UI.Page

    ' ********************************************************************************
    ' * ＩＴＭＳ
    ' *  処理名：ゲージデータチェック処理
    ' *  機能　：ゲージデータのチェックを行う
    ' *  備考　：
    ' *  ------------------------------------------------------------------------------
    ' *  作成日：2017/11/20
    ' *  更新日：
    ' * ********************************************************************************
    Private Function Gamen_Check() As Boolean
        'エラーフラグ
        Dim errFlg As Boolean = False
        ' Stays Nothing until the first field fails. It is read only when errFlg is True, and
        ' errFlg is set in the same statement as errObj, so the Focus call below never sees
        ' Nothing.
        Dim errObj As TextBox
        ' Returns True only when every field below holds a number. Each box's Text is rewritten
        ' either way, so a False result still leaves valid fields reformatted and invalid ones set
        ' to 0.
        Gamen_Check = False

        'データチェック
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow, 0)
        ' Full-width characters typed through a Japanese IME are turned half-width first, so "１２３"
        ' is checked as "123". An empty or blank box is not numeric, so it counts as an error, not
        ' as zero.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' The Integer 0 becomes the string "0" by implicit conversion. The rejected entry is
            ' replaced, not kept for the user to correct.
            J0011.Text = 0
            ' Only the first failing field, in the order of these blocks, is remembered. Later
            ' failures are still reset to 0 but do not take the focus, so moving a block changes
            ' which box is focused when several fail.
            If Not errFlg Then : errFlg = True : errObj = J0011 : End If
        Else
            ' Decimal.Parse accepts the group separators this pattern writes in the current
            ' culture, so a value already shown as "1,234" passes and comes out unchanged when the
            ' check runs again on a later postback. Fractions are rounded to a whole number:
            ' "1234567.6" becomes "1,234,568" and "-1234" becomes "-1,234". Values with more
            ' digits than the pattern keep all of them, and the grouping continues to the left.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If

        '  入力タイミング　2019/04/01　正誤表No.217　ADD START
        J0019.Text = StrConv(J0019.Text, VbStrConv.Narrow, 0)
        ' Decimal.TryParse uses the current culture and its default number style. That style
        ' allows surrounding spaces, a sign, a decimal point and group separators, but no
        ' exponent, currency sign or parentheses, so "1e3" and "(5)" both fail here. The parsed
        ' value goes to a discarded temporary, and the Else branch parses the text again with
        ' CDec.
        If Not Decimal.TryParse(J0019.Text, Nothing) Then
            ' A failed box now holds "0", which parses and formats as "0". If the user posts back
            ' again without editing, this box passes the next time the check runs.
            J0019.Text = 0
            ' errFlg is never cleared inside this method. After any block fails, the result is
            ' False whatever the later blocks find.
            If Not errFlg Then : errFlg = True : errObj = J0019 : End If
        Else
            ' Unlike the grouped fields, this one is written without separators. "1,234" is stored
            ' as "1234" and "12.7" as "13". The final 0 placeholder makes a zero value print as
            ' "0", not as an empty string.
            J0019.Text = String.Format("{0:#0}", CDec(J0019.Text))
        End If
        '  入力タイミング　2019/04/01　正誤表No.217　ADD E N D

        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow, 0)
        ' TryParse also returns False for a value outside the Decimal range, which is about 7.9 ×
        ' 10^28. A 30-digit entry is therefore reset to 0 like text, instead of reaching CDec.
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            ' The reset happens before the focus is chosen, so the box that gets the focus already
            ' shows 0 when the page returns.
            J0015.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J0015 : End If
        Else
            ' The # positions suppress leading zeros: "０００７" is narrowed to "0007", passes, and is
            ' written as "7". "９８７６５４" becomes "987,654".
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If

        ' Narrowing must come before the TryParse line, because TryParse accepts only ASCII
        ' digits. Without it, a full-width entry such as "２０１９" would fail the check and be reset
        ' to 0.
        J0020.Text = StrConv(J0020.Text, VbStrConv.Narrow, 0)
        ' Nothing bounds the value or forbids a fraction here. "3.2" passes and is silently
        ' written as "3", so a fractional entry is never reported to the user, only rounded.
        If Not Decimal.TryParse(J0020.Text, Nothing) Then
            J0020.Text = 0
            ' The colons join three statements on one line. Splitting them into separate lines
            ' without the End If block would change which assignments depend on the flag.
            If Not errFlg Then : errFlg = True : errObj = J0020 : End If
        Else
            ' The pattern "0" gives the same result as "#0" above: a whole number with no
            ' separators, so "2,019" becomes "2019".
            J0020.Text = String.Format("{0:0}", CDec(J0020.Text))
        End If

        ' A full-width comma or minus sign is narrowed as well, so "－１，２３４" reaches TryParse as
        ' "-1,234" and passes.
        J0024.Text = StrConv(J0024.Text, VbStrConv.Narrow, 0)
        ' Only the form of the number is checked, not its size or sign. Negative and very large
        ' values pass as long as they fit in a Decimal.
        If Not Decimal.TryParse(J0024.Text, Nothing) Then
            J0024.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J0024 : End If
        Else
            ' "12345.49" is written as "12,345". The fraction is lost from the box itself, not
            ' only from the display.
            J0024.Text = String.Format("{0:###,###,###,##0}", CDec(J0024.Text))
        End If

        ' ************************************************************************
        ' ************************************************************************
        J1212.Text = StrConv(J1212.Text, VbStrConv.Narrow, 0)
        ' Each of the sections below repeats boxes ending in 12, 17 and 18, under the prefixes
        ' J12, J22, J32 and J42. Each box is checked on its own, and no value is compared with
        ' another.
        If Not Decimal.TryParse(J1212.Text, Nothing) Then
            J1212.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J1212 : End If
        Else
            ' The pattern groups digits by threes from the right: 1234567890 becomes
            ' "1,234,567,890". The trailing 0 makes a zero value print as "0".
            J1212.Text = String.Format("{0:###,###,###,##0}", CDec(J1212.Text))
        End If

        J1217.Text = StrConv(J1217.Text, VbStrConv.Narrow, 0)
        ' Group separators are accepted in any position, so "1,2,3" passes TryParse and is written
        ' back as "123".
        If Not Decimal.TryParse(J1217.Text, Nothing) Then
            J1217.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J1217 : End If
        Else
            ' Running the format on a value that is already formatted, such as "45,000", gives the
            ' same text. Repeated postbacks therefore do not drift.
            J1217.Text = String.Format("{0:###,###,###,##0}", CDec(J1217.Text))
        End If

        J1218.Text = StrConv(J1218.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J1218.Text, Nothing) Then
            J1218.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J1218 : End If
        Else
            ' An entry that is only a sign or a decimal point, such as "-" or ".", fails TryParse
            ' and is reset to 0.
            J1218.Text = String.Format("{0:###,###,###,##0}", CDec(J1218.Text))
        End If

        ' The boxes from here run by suffix first: J204201, J204701 and J204801, then the 02
        ' boxes, and so on up to 07. If J204701 and J204202 both fail, J204701 gets the focus
        ' because its block runs first.
        J204201.Text = StrConv(J204201.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J204201.Text, Nothing) Then
            J204201.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204201 : End If
        Else
            ' Spaces around the digits are allowed by TryParse and dropped by the format, so " 12
            ' " is stored as "12".
            J204201.Text = String.Format("{0:###,###,###,##0}", CDec(J204201.Text))
        End If

        J204701.Text = StrConv(J204701.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J204701.Text, Nothing) Then
            J204701.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204701 : End If
        Else
            J204701.Text = String.Format("{0:###,###,###,##0}", CDec(J204701.Text))
        End If

        J204801.Text = StrConv(J204801.Text, VbStrConv.Narrow, 0)
        ' A full-width space typed around the digits is also narrowed to an ordinary space, and is
        ' then allowed as surrounding white space in the same way.
        If Not Decimal.TryParse(J204801.Text, Nothing) Then
            J204801.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204801 : End If
        Else
            J204801.Text = String.Format("{0:###,###,###,##0}", CDec(J204801.Text))
        End If

        J204202.Text = StrConv(J204202.Text, VbStrConv.Narrow, 0)
        ' The 02 group starts here, in the same 2042, 2047, 2048 order. Adding a box means placing
        ' its block where its focus priority should fall.
        If Not Decimal.TryParse(J204202.Text, Nothing) Then
            J204202.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204202 : End If
        Else
            J204202.Text = String.Format("{0:###,###,###,##0}", CDec(J204202.Text))
        End If

        J204702.Text = StrConv(J204702.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J204702.Text, Nothing) Then
            J204702.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204702 : End If
        Else
            J204702.Text = String.Format("{0:###,###,###,##0}", CDec(J204702.Text))
        End If

        J204802.Text = StrConv(J204802.Text, VbStrConv.Narrow, 0)
        ' Every block writes the Text whether or not it fails. A check that returns False has
        ' still changed the valid boxes on the page.
        If Not Decimal.TryParse(J204802.Text, Nothing) Then
            J204802.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204802 : End If
        Else
            J204802.Text = String.Format("{0:###,###,###,##0}", CDec(J204802.Text))
        End If

        J204203.Text = StrConv(J204203.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J204203.Text, Nothing) Then
            J204203.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204203 : End If
        Else
            J204203.Text = String.Format("{0:###,###,###,##0}", CDec(J204203.Text))
        End If

        J204703.Text = StrConv(J204703.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J204703.Text, Nothing) Then
            J204703.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204703 : End If
        Else
            J204703.Text = String.Format("{0:###,###,###,##0}", CDec(J204703.Text))
        End If

        J204803.Text = StrConv(J204803.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J204803.Text, Nothing) Then
            J204803.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204803 : End If
        Else
            J204803.Text = String.Format("{0:###,###,###,##0}", CDec(J204803.Text))
        End If

        J204204.Text = StrConv(J204204.Text, VbStrConv.Narrow, 0)
        ' The 04 group follows the same three-box pattern. A failure here takes the focus only if
        ' no box in the 01 to 03 groups has failed.
        If Not Decimal.TryParse(J204204.Text, Nothing) Then
            J204204.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204204 : End If
        Else
            J204204.Text = String.Format("{0:###,###,###,##0}", CDec(J204204.Text))
        End If

        J204704.Text = StrConv(J204704.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J204704.Text, Nothing) Then
            J204704.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204704 : End If
        Else
            J204704.Text = String.Format("{0:###,###,###,##0}", CDec(J204704.Text))
        End If

        J204804.Text = StrConv(J204804.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J204804.Text, Nothing) Then
            J204804.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204804 : End If
        Else
            J204804.Text = String.Format("{0:###,###,###,##0}", CDec(J204804.Text))
        End If

        J204205.Text = StrConv(J204205.Text, VbStrConv.Narrow, 0)
        ' Any text with letters mixed in, such as "12a", fails as a whole, and the digits are not
        ' kept.
        If Not Decimal.TryParse(J204205.Text, Nothing) Then
            J204205.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204205 : End If
        Else
            J204205.Text = String.Format("{0:###,###,###,##0}", CDec(J204205.Text))
        End If

        J204705.Text = StrConv(J204705.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J204705.Text, Nothing) Then
            J204705.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204705 : End If
        Else
            J204705.Text = String.Format("{0:###,###,###,##0}", CDec(J204705.Text))
        End If

        J204805.Text = StrConv(J204805.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J204805.Text, Nothing) Then
            J204805.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204805 : End If
        Else
            J204805.Text = String.Format("{0:###,###,###,##0}", CDec(J204805.Text))
        End If

        J204206.Text = StrConv(J204206.Text, VbStrConv.Narrow, 0)
        ' The 06 group is checked after all of 01 to 05, even though it may appear elsewhere on
        ' the page.
        If Not Decimal.TryParse(J204206.Text, Nothing) Then
            J204206.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204206 : End If
        Else
            J204206.Text = String.Format("{0:###,###,###,##0}", CDec(J204206.Text))
        End If

        J204706.Text = StrConv(J204706.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J204706.Text, Nothing) Then
            J204706.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204706 : End If
        Else
            J204706.Text = String.Format("{0:###,###,###,##0}", CDec(J204706.Text))
        End If

        J204806.Text = StrConv(J204806.Text, VbStrConv.Narrow, 0)
        ' CDec in the Else branch runs only after TryParse succeeded on the same narrowed text, so
        ' the conversion has parseable input.
        If Not Decimal.TryParse(J204806.Text, Nothing) Then
            J204806.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204806 : End If
        Else
            J204806.Text = String.Format("{0:###,###,###,##0}", CDec(J204806.Text))
        End If

        J204207.Text = StrConv(J204207.Text, VbStrConv.Narrow, 0)
        ' The 07 group is the last of the J20 series. Its boxes are followed by the J22 section
        ' that starts the same series again.
        If Not Decimal.TryParse(J204207.Text, Nothing) Then
            J204207.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204207 : End If
        Else
            J204207.Text = String.Format("{0:###,###,###,##0}", CDec(J204207.Text))
        End If

        J204707.Text = StrConv(J204707.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J204707.Text, Nothing) Then
            J204707.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204707 : End If
        Else
            J204707.Text = String.Format("{0:###,###,###,##0}", CDec(J204707.Text))
        End If

        J204807.Text = StrConv(J204807.Text, VbStrConv.Narrow, 0)
        ' After this block, a failure in any J20 series box has already fixed the focus target for
        ' the rest of the method.
        If Not Decimal.TryParse(J204807.Text, Nothing) Then
            J204807.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J204807 : End If
        Else
            J204807.Text = String.Format("{0:###,###,###,##0}", CDec(J204807.Text))
        End If

        ' ************************************************************************ START 機種追加 2022/08/02 --------->
        J2212.Text = StrConv(J2212.Text, VbStrConv.Narrow, 0)
        ' The blocks from here on follow the same steps: narrow, check, then reset or format. A
        ' block's place in this list decides whether its box takes the focus when more than one
        ' field fails.
        If Not Decimal.TryParse(J2212.Text, Nothing) Then
            J2212.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J2212 : End If
        Else
            J2212.Text = String.Format("{0:###,###,###,##0}", CDec(J2212.Text))
        End If

        J2217.Text = StrConv(J2217.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J2217.Text, Nothing) Then
            J2217.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J2217 : End If
        Else
            J2217.Text = String.Format("{0:###,###,###,##0}", CDec(J2217.Text))
        End If

        J2218.Text = StrConv(J2218.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J2218.Text, Nothing) Then
            J2218.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J2218 : End If
        Else
            J2218.Text = String.Format("{0:###,###,###,##0}", CDec(J2218.Text))
        End If

        ' The J30 series repeats the interleaved order of the J20 series: suffix 01 for 3042, 3047
        ' and 3048, then 02, and so on.
        J304201.Text = StrConv(J304201.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304201.Text, Nothing) Then
            J304201.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304201 : End If
        Else
            J304201.Text = String.Format("{0:###,###,###,##0}", CDec(J304201.Text))
        End If

        J304701.Text = StrConv(J304701.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304701.Text, Nothing) Then
            J304701.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304701 : End If
        Else
            ' For example, "２５００" is narrowed to "2500" and written as "2,500". "-2500.7" becomes
            ' "-2,501".
            J304701.Text = String.Format("{0:###,###,###,##0}", CDec(J304701.Text))
        End If

        J304801.Text = StrConv(J304801.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304801.Text, Nothing) Then
            J304801.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304801 : End If
        Else
            J304801.Text = String.Format("{0:###,###,###,##0}", CDec(J304801.Text))
        End If

        J304202.Text = StrConv(J304202.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304202.Text, Nothing) Then
            J304202.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304202 : End If
        Else
            J304202.Text = String.Format("{0:###,###,###,##0}", CDec(J304202.Text))
        End If

        J304702.Text = StrConv(J304702.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304702.Text, Nothing) Then
            J304702.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304702 : End If
        Else
            ' Like every grouped box, this one keeps all its digits past the last # position.
            ' 12345678901234 is written as "12,345,678,901,234".
            J304702.Text = String.Format("{0:###,###,###,##0}", CDec(J304702.Text))
        End If

        J304802.Text = StrConv(J304802.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304802.Text, Nothing) Then
            J304802.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304802 : End If
        Else
            J304802.Text = String.Format("{0:###,###,###,##0}", CDec(J304802.Text))
        End If

        J304203.Text = StrConv(J304203.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304203.Text, Nothing) Then
            J304203.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304203 : End If
        Else
            J304203.Text = String.Format("{0:###,###,###,##0}", CDec(J304203.Text))
        End If

        J304703.Text = StrConv(J304703.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304703.Text, Nothing) Then
            J304703.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304703 : End If
        Else
            J304703.Text = String.Format("{0:###,###,###,##0}", CDec(J304703.Text))
        End If

        J304803.Text = StrConv(J304803.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304803.Text, Nothing) Then
            J304803.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304803 : End If
        Else
            ' Because formatting rounds to a whole number, a value that passed with a fraction is
            ' stored here without it. A later check then sees only the rounded value.
            J304803.Text = String.Format("{0:###,###,###,##0}", CDec(J304803.Text))
        End If

        J304204.Text = StrConv(J304204.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304204.Text, Nothing) Then
            J304204.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304204 : End If
        Else
            J304204.Text = String.Format("{0:###,###,###,##0}", CDec(J304204.Text))
        End If

        J304704.Text = StrConv(J304704.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304704.Text, Nothing) Then
            J304704.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304704 : End If
        Else
            J304704.Text = String.Format("{0:###,###,###,##0}", CDec(J304704.Text))
        End If

        J304804.Text = StrConv(J304804.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304804.Text, Nothing) Then
            J304804.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304804 : End If
        Else
            J304804.Text = String.Format("{0:###,###,###,##0}", CDec(J304804.Text))
        End If

        J304205.Text = StrConv(J304205.Text, VbStrConv.Narrow, 0)
        ' The 05 group of the J30 series is checked here, after the boxes ending 01 to 04.
        If Not Decimal.TryParse(J304205.Text, Nothing) Then
            J304205.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304205 : End If
        Else
            J304205.Text = String.Format("{0:###,###,###,##0}", CDec(J304205.Text))
        End If

        J304705.Text = StrConv(J304705.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304705.Text, Nothing) Then
            J304705.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304705 : End If
        Else
            J304705.Text = String.Format("{0:###,###,###,##0}", CDec(J304705.Text))
        End If

        J304805.Text = StrConv(J304805.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304805.Text, Nothing) Then
            J304805.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304805 : End If
        Else
            J304805.Text = String.Format("{0:###,###,###,##0}", CDec(J304805.Text))
        End If

        J304206.Text = StrConv(J304206.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304206.Text, Nothing) Then
            J304206.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304206 : End If
        Else
            ' A value outside the Decimal range is caught by TryParse above, so this CDec does not
            ' receive it.
            J304206.Text = String.Format("{0:###,###,###,##0}", CDec(J304206.Text))
        End If

        J304706.Text = StrConv(J304706.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304706.Text, Nothing) Then
            J304706.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304706 : End If
        Else
            J304706.Text = String.Format("{0:###,###,###,##0}", CDec(J304706.Text))
        End If

        J304806.Text = StrConv(J304806.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304806.Text, Nothing) Then
            J304806.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304806 : End If
        Else
            J304806.Text = String.Format("{0:###,###,###,##0}", CDec(J304806.Text))
        End If

        J304207.Text = StrConv(J304207.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304207.Text, Nothing) Then
            J304207.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304207 : End If
        Else
            J304207.Text = String.Format("{0:###,###,###,##0}", CDec(J304207.Text))
        End If

        J304707.Text = StrConv(J304707.Text, VbStrConv.Narrow, 0)
        ' This is the last but one box of the J30 series. Its failure takes the focus only if
        ' every earlier block passed.
        If Not Decimal.TryParse(J304707.Text, Nothing) Then
            J304707.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304707 : End If
        Else
            J304707.Text = String.Format("{0:###,###,###,##0}", CDec(J304707.Text))
        End If

        J304807.Text = StrConv(J304807.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J304807.Text, Nothing) Then
            J304807.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J304807 : End If
        Else
            ' After the final J30 box, only the J32 and J42 sections remain before the error
            ' branch.
            J304807.Text = String.Format("{0:###,###,###,##0}", CDec(J304807.Text))
        End If

        ' ************************************************************************
        ' ************************************************************************
        J3212.Text = StrConv(J3212.Text, VbStrConv.Narrow, 0)
        ' The J32 section repeats the J12 pattern with the same suffixes 12, 17 and 18, each
        ' formatted with separators.
        If Not Decimal.TryParse(J3212.Text, Nothing) Then
            J3212.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J3212 : End If
        Else
            J3212.Text = String.Format("{0:###,###,###,##0}", CDec(J3212.Text))
        End If

        J3217.Text = StrConv(J3217.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J3217.Text, Nothing) Then
            J3217.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J3217 : End If
        Else
            J3217.Text = String.Format("{0:###,###,###,##0}", CDec(J3217.Text))
        End If

        J3218.Text = StrConv(J3218.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J3218.Text, Nothing) Then
            J3218.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J3218 : End If
        Else
            J3218.Text = String.Format("{0:###,###,###,##0}", CDec(J3218.Text))
        End If
        ' ************************************************************************
        ' ************************************************************************
        J4212.Text = StrConv(J4212.Text, VbStrConv.Narrow, 0)
        ' The J42 section is the last to be checked, so its boxes get the focus only when they are
        ' the only ones that fail.
        If Not Decimal.TryParse(J4212.Text, Nothing) Then
            J4212.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J4212 : End If
        Else
            J4212.Text = String.Format("{0:###,###,###,##0}", CDec(J4212.Text))
        End If

        J4217.Text = StrConv(J4217.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J4217.Text, Nothing) Then
            J4217.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J4217 : End If
        Else
            J4217.Text = String.Format("{0:###,###,###,##0}", CDec(J4217.Text))
        End If

        J4218.Text = StrConv(J4218.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J4218.Text, Nothing) Then
            J4218.Text = 0
            If Not errFlg Then : errFlg = True : errObj = J4218 : End If
        Else
            ' This is the final box. After it, errFlg and errObj reflect every block, and the
            ' error branch below reads them.
            J4218.Text = String.Format("{0:###,###,###,##0}", CDec(J4218.Text))
        End If
        ' ************************************************************************ E N D 機種追加 2022/08/02 <---------
        ' エラーの場合
        If errFlg then
            '入力内容を確認して下さい。
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            'フォーカスをセット
            errObj.Focus()
            ' Leaving here keeps the False set at the top. The reformatted and reset values are
            ' already in the boxes and are sent back to the browser along with the warning.
            Return False
        End If

        ' Reached only when no field failed, so every box now holds a formatted number.
        Gamen_Check = True
    End Function


End Class
