' Puts a menu page into a fully locked state by disabling every menu button it knows about and
' every numbered selection checkbox. Each 様, 年 or 交 button is disabled and recolored gray, and the
' 有無 control paired with it is hidden, so a locked button never shows its indicator next to it.
' 一括処理 has no paired indicator, so it is only disabled and grayed. The checkbox pass relies on two
' page members that this method only reads: the 選択数 count, which sets how many SEL_ controls to
' visit, and the 処理4 checkbox, whose state decides whether existing ticks survive. Option Strict
' On is why each FindControl result is converted with CType before CheckBox members are used.
Option Strict On
Imports System.Web.Services
Imports System.Web.UI.WebControls
Imports TALBETRA.CMN_LIB

Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Changes state in one direction only: nothing here enables a control, shows an indicator or
    ''' restores a color, so anything that unlocks the page has to undo each of these settings
    ''' itself. The buttons are handled in fixed groups of three statements (disable, gray the text,
    ''' hide the matching 有無 control). A new menu button should get all three lines here, or it will
    ''' stay clickable, keep its normal color, or leave its indicator showing while the rest of the
    ''' page is locked. The order of the statements does not matter, because no statement reads a
    ''' value that another one sets.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()

        様03.Enabled = False
        様03.ForeColor = Drawing.Color.Gray
        有無Y03.Visible = False
        様04.Enabled = False
        様04.ForeColor = Drawing.Color.Gray
        有無Y04.Visible = False
        年B.Enabled = False
        年B.ForeColor = Drawing.Color.Gray
        有無NB.Visible = False
        年C1.Enabled = False
        年C1.ForeColor = Drawing.Color.Gray
        有無NC1.Visible = False
        年C2.Enabled = False
        年C2.ForeColor = Drawing.Color.Gray
        有無NC2.Visible = False
        年C3.Enabled = False
        年C3.ForeColor = Drawing.Color.Gray
        有無NC3.Visible = False
        年CB.Enabled = False
        年CB.ForeColor = Drawing.Color.Gray
        有無NCB.Visible = False
        年G.Enabled = False
        年G.ForeColor = Drawing.Color.Gray
        有無NG.Visible = False

        様0500.Enabled = False
        様0500.ForeColor = Drawing.Color.Gray
        有無Y0500.Visible = False
        様0500H.Enabled = False
        様0500H.ForeColor = Drawing.Color.Gray
        有無Y0500H.Visible = False
        様0501.Enabled = False
        様0501.ForeColor = Drawing.Color.Gray
        有無Y0501.Visible = False
        様0501H.Enabled = False
        様0501H.ForeColor = Drawing.Color.Gray
        有無Y0501H.Visible = False
        様0502.Enabled = False
        様0502.ForeColor = Drawing.Color.Gray
        有無Y0502.Visible = False
        様0502H.Enabled = False
        様0502H.ForeColor = Drawing.Color.Gray
        有無Y0502H.Visible = False

        様070110F.Enabled = False
        様070110F.ForeColor = Drawing.Color.Gray
        有無Y070110F.Visible = False
        様070110FZ.Enabled = False
        様070110FZ.ForeColor = Drawing.Color.Gray
        有無Y070110FZ.Visible = False
        様070110.Enabled = False
        様070110.ForeColor = Drawing.Color.Gray
        有無Y070110.Visible = False
        様07011K.Enabled = False
        様07011K.ForeColor = Drawing.Color.Gray
        有無Y07011K.Visible = False
        様070130F.Enabled = False
        様070130F.ForeColor = Drawing.Color.Gray
        有無Y070130F.Visible = False
        様070130.Enabled = False
        様070130.ForeColor = Drawing.Color.Gray
        有無Y070130.Visible = False

        様070150F.Enabled = False
        様070150F.ForeColor = Drawing.Color.Gray
        有無Y070150F.Visible = False
        様070150.Enabled = False
        様070150.ForeColor = Drawing.Color.Gray
        有無Y070150.Visible = False
        様070160F.Enabled = False
        様070160F.ForeColor = Drawing.Color.Gray
        有無Y070160F.Visible = False
        様070160.Enabled = False
        様070160.ForeColor = Drawing.Color.Gray
        有無Y070160.Visible = False

        様070210F.Enabled = False
        様070210F.ForeColor = Drawing.Color.Gray
        有無Y070210F.Visible = False
        様070210FZ.Enabled = False
        様070210FZ.ForeColor = Drawing.Color.Gray
        有無Y070210FZ.Visible = False
        様070210.Enabled = False
        様070210.ForeColor = Drawing.Color.Gray
        有無Y070210.Visible = False
        様07021K.Enabled = False
        様07021K.ForeColor = Drawing.Color.Gray
        有無Y07021K.Visible = False
        様070220F.Enabled = False
        様070220F.ForeColor = Drawing.Color.Gray
        有無Y070220F.Visible = False
        様070220.Enabled = False
        様070220.ForeColor = Drawing.Color.Gray
        有無Y070220.Visible = False
        様07022K.Enabled = False
        様07022K.ForeColor = Drawing.Color.Gray
        有無Y07022K.Visible = False
        様070230F.Enabled = False
        様070230F.ForeColor = Drawing.Color.Gray
        有無Y070230F.Visible = False
        様070230.Enabled = False
        様070230.ForeColor = Drawing.Color.Gray
        有無Y070230.Visible = False

        様070240F.Enabled = False
        様070240F.ForeColor = Drawing.Color.Gray
        有無Y070240F.Visible = False
        様070240.Enabled = False
        様070240.ForeColor = Drawing.Color.Gray
        有無Y070240.Visible = False

        様070250F.Enabled = False
        様070250F.ForeColor = Drawing.Color.Gray
        有無Y070250F.Visible = False
        様070250.Enabled = False
        様070250.ForeColor = Drawing.Color.Gray
        有無Y070250.Visible = False
        様070260F.Enabled = False
        様070260F.ForeColor = Drawing.Color.Gray
        有無Y070260F.Visible = False
        様070260.Enabled = False
        様070260.ForeColor = Drawing.Color.Gray
        有無Y070260.Visible = False

        様070310F.Enabled = False
        様070310F.ForeColor = Drawing.Color.Gray
        有無Y070310F.Visible = False
        様070310.Enabled = False
        様070310.ForeColor = Drawing.Color.Gray
        有無Y070310.Visible = False
        様07031K.Enabled = False
        様07031K.ForeColor = Drawing.Color.Gray
        有無Y07031K.Visible = False
        様070320F.Enabled = False
        様070320F.ForeColor = Drawing.Color.Gray
        有無Y070320F.Visible = False
        様070320.Enabled = False
        様070320.ForeColor = Drawing.Color.Gray
        有無Y070320.Visible = False
        様07032K.Enabled = False
        様07032K.ForeColor = Drawing.Color.Gray
        有無Y07032K.Visible = False
        様070330F.Enabled = False
        様070330F.ForeColor = Drawing.Color.Gray
        有無Y070330F.Visible = False
        様070330.Enabled = False
        様070330.ForeColor = Drawing.Color.Gray
        有無Y070330.Visible = False

        様070340F.Enabled = False
        様070340F.ForeColor = Drawing.Color.Gray
        有無Y070340F.Visible = False
        様070340.Enabled = False
        様070340.ForeColor = Drawing.Color.Gray
        有無Y070340.Visible = False

        様070350F.Enabled = False
        様070350F.ForeColor = Drawing.Color.Gray
        有無Y070350F.Visible = False
        様070350.Enabled = False
        様070350.ForeColor = Drawing.Color.Gray
        有無Y070350.Visible = False

        様070360F.Enabled = False
        様070360F.ForeColor = Drawing.Color.Gray
        有無Y070360F.Visible = False
        様070360.Enabled = False
        様070360.ForeColor = Drawing.Color.Gray
        有無Y070360.Visible = False

        様070410F.Enabled = False
        様070410F.ForeColor = Drawing.Color.Gray
        有無Y070410F.Visible = False
        様070410.Enabled = False
        様070410.ForeColor = Drawing.Color.Gray
        有無Y070410.Visible = False
        様07041K.Enabled = False
        様07041K.ForeColor = Drawing.Color.Gray
        有無Y07041K.Visible = False
        様070430F.Enabled = False
        様070430F.ForeColor = Drawing.Color.Gray
        有無Y070430F.Visible = False
        様070430.Enabled = False
        様070430.ForeColor = Drawing.Color.Gray
        有無Y070430.Visible = False

        様070450F.Enabled = False
        様070450F.ForeColor = Drawing.Color.Gray
        有無Y070450F.Visible = False
        様070450.Enabled = False
        様070450.ForeColor = Drawing.Color.Gray
        有無Y070450.Visible = False

        様070460F.Enabled = False
        様070460F.ForeColor = Drawing.Color.Gray
        有無Y070460F.Visible = False
        様070460.Enabled = False
        様070460.ForeColor = Drawing.Color.Gray
        有無Y070460.Visible = False

        様080100F.Enabled = False
        様080100F.ForeColor = Drawing.Color.Gray
        有無Y080100F.Visible = False
        様080100.Enabled = False
        様080100.ForeColor = Drawing.Color.Gray
        有無Y080100.Visible = False

        様080210F.Enabled = False
        様080210F.ForeColor = Drawing.Color.Gray
        有無Y080210F.Visible = False
        様080210FZ.Enabled = False
        様080210FZ.ForeColor = Drawing.Color.Gray
        有無Y080210FZ.Visible = False
        様080210.Enabled = False
        様080210.ForeColor = Drawing.Color.Gray
        有無Y080210.Visible = False

        様080220F.Enabled = False
        様080220F.ForeColor = Drawing.Color.Gray
        有無Y080220F.Visible = False
        様080220.Enabled = False
        様080220.ForeColor = Drawing.Color.Gray
        有無Y080220.Visible = False

        様080310F.Enabled = False
        様080310F.ForeColor = Drawing.Color.Gray
        有無Y080310F.Visible = False
        様080310.Enabled = False
        様080310.ForeColor = Drawing.Color.Gray
        有無Y080310.Visible = False

        様080320F.Enabled = False
        様080320F.ForeColor = Drawing.Color.Gray
        有無Y080320F.Visible = False
        様080320.Enabled = False
        様080320.ForeColor = Drawing.Color.Gray
        有無Y080320.Visible = False

        様080400F.Enabled = False
        様080400F.ForeColor = Drawing.Color.Gray
        有無Y080400F.Visible = False
        様080400.Enabled = False
        様080400.ForeColor = Drawing.Color.Gray
        有無Y080400.Visible = False

        様060010.Enabled = False
        様060010.ForeColor = Drawing.Color.Gray
        有無Y060010.Visible = False
        様060010Z.Enabled = False
        様060010Z.ForeColor = Drawing.Color.Gray
        有無Y060010Z.Visible = False
        様060020.Enabled = False
        様060020.ForeColor = Drawing.Color.Gray
        有無Y060020.Visible = False
        様060030.Enabled = False
        様060030.ForeColor = Drawing.Color.Gray
        有無Y060030.Visible = False
        様060040.Enabled = False
        様060040.ForeColor = Drawing.Color.Gray
        有無Y060040.Visible = False
        様060050.Enabled = False
        様060050.ForeColor = Drawing.Color.Gray
        有無Y060050.Visible = False

        様060060.Enabled = False
        様060060.ForeColor = Drawing.Color.Gray
        有無Y060060.Visible = False

        様0600B0.Enabled = False
        様0600B0.ForeColor = Drawing.Color.Gray
        有無Y0600B0.Visible = False

        様060110.Enabled = False
        様060110.ForeColor = Drawing.Color.Gray
        有無Y060110.Visible = False
        様060110Z.Enabled = False
        様060110Z.ForeColor = Drawing.Color.Gray
        有無Y060110Z.Visible = False
        様060111.Enabled = False
        様060111.ForeColor = Drawing.Color.Gray
        有無Y060111.Visible = False
        様060111Z.Enabled = False
        様060111Z.ForeColor = Drawing.Color.Gray
        有無Y060111Z.Visible = False
        様060112.Enabled = False
        様060112.ForeColor = Drawing.Color.Gray
        有無Y060112.Visible = False
        様060112Z.Enabled = False
        様060112Z.ForeColor = Drawing.Color.Gray
        有無Y060112Z.Visible = False
        様060113.Enabled = False
        様060113.ForeColor = Drawing.Color.Gray
        有無Y060113.Visible = False
        様060113Z.Enabled = False
        様060113Z.ForeColor = Drawing.Color.Gray
        有無Y060113Z.Visible = False
        様060114.Enabled = False
        様060114.ForeColor = Drawing.Color.Gray
        有無Y060114.Visible = False
        様060114Z.Enabled = False
        様060114Z.ForeColor = Drawing.Color.Gray
        有無Y060114Z.Visible = False
        様060120.Enabled = False
        様060120.ForeColor = Drawing.Color.Gray
        有無Y060120.Visible = False
        様060121.Enabled = False
        様060121.ForeColor = Drawing.Color.Gray
        有無Y060121.Visible = False
        様060122.Enabled = False
        様060122.ForeColor = Drawing.Color.Gray
        有無Y060122.Visible = False
        様060123.Enabled = False
        様060123.ForeColor = Drawing.Color.Gray
        有無Y060123.Visible = False
        様060124.Enabled = False
        様060124.ForeColor = Drawing.Color.Gray
        有無Y060124.Visible = False
        様060210.Enabled = False
        様060210.ForeColor = Drawing.Color.Gray
        有無Y060210.Visible = False
        様060210Z.Enabled = False
        様060210Z.ForeColor = Drawing.Color.Gray
        有無Y060210Z.Visible = False
        様060220.Enabled = False
        様060220.ForeColor = Drawing.Color.Gray
        有無Y060220.Visible = False
        様060310.Enabled = False
        様060310.ForeColor = Drawing.Color.Gray
        有無Y060310.Visible = False
        様060310Z.Enabled = False
        様060310Z.ForeColor = Drawing.Color.Gray
        有無Y060310Z.Visible = False
        様060320.Enabled = False
        様060320.ForeColor = Drawing.Color.Gray
        有無Y060320.Visible = False
        様060400.Enabled = False
        様060400.ForeColor = Drawing.Color.Gray
        有無Y060400.Visible = False


        様090010.Enabled = False
        様090010.ForeColor = Drawing.Color.Gray
        有無Y090010.Visible = False
        様090020.Enabled = False
        様090020.ForeColor = Drawing.Color.Gray
        有無Y090020.Visible = False
        様090030.Enabled = False
        様090030.ForeColor = Drawing.Color.Gray
        有無Y090030.Visible = False
        様090040.Enabled = False
        様090040.ForeColor = Drawing.Color.Gray
        有無Y090040.Visible = False
        様090050.Enabled = False
        様090050.ForeColor = Drawing.Color.Gray
        有無Y090050.Visible = False

        様090060.Enabled = False
        様090060.ForeColor = Drawing.Color.Gray
        有無Y090060.Visible = False

        様090110.Enabled = False
        様090110.ForeColor = Drawing.Color.Gray
        有無Y090110.Visible = False
        様090111.Enabled = False
        様090111.ForeColor = Drawing.Color.Gray
        有無Y090111.Visible = False
        様090112.Enabled = False
        様090112.ForeColor = Drawing.Color.Gray
        有無Y090112.Visible = False
        様090120.Enabled = False
        様090120.ForeColor = Drawing.Color.Gray
        有無Y090120.Visible = False
        様090121.Enabled = False
        様090121.ForeColor = Drawing.Color.Gray
        有無Y090121.Visible = False
        様090122.Enabled = False
        様090122.ForeColor = Drawing.Color.Gray
        有無Y090122.Visible = False
        様090210.Enabled = False
        様090210.ForeColor = Drawing.Color.Gray
        有無Y090210.Visible = False
        様090220.Enabled = False
        様090220.ForeColor = Drawing.Color.Gray
        有無Y090220.Visible = False

        様10.Enabled = False
        様10.ForeColor = Drawing.Color.Gray
        有無Y10.Visible = False

        様1101.Enabled = False
        様1101.ForeColor = Drawing.Color.Gray
        有無Y1101.Visible = False
        様1102.Enabled = False
        様1102.ForeColor = Drawing.Color.Gray
        有無Y1102.Visible = False

        様21.Enabled = False
        様21.ForeColor = Drawing.Color.Gray
        有無Y21.Visible = False

        様0100.Enabled = False
        様0100.ForeColor = Drawing.Color.Gray
        有無Y0100.Visible = False
        様0102.Enabled = False
        様0102.ForeColor = Drawing.Color.Gray
        有無Y0102.Visible = False

        交0404.Enabled = False
        交0404.ForeColor = Drawing.Color.Gray
        有無K0404.Visible = False
        交0404B.Enabled = False
        交0404B.ForeColor = Drawing.Color.Gray
        有無K0404B.Visible = False
        交0405.Enabled = False
        交0405.ForeColor = Drawing.Color.Gray
        有無K0405.Visible = False
        交0405B.Enabled = False
        交0405B.ForeColor = Drawing.Color.Gray
        有無K0405B.Visible = False

        一括処理.Enabled = False
        一括処理.ForeColor = Drawing.Color.Gray

        ' Visits the selection checkboxes 1 through 選択数 inclusive and builds each ID with a
        ' three-digit, zero-padded number. For example, i = 7 gives "SEL_007", i = 12 gives
        ' "SEL_012" and i = 123 gives "SEL_123". The "000" format sets a minimum width only, so i
        ' = 1000 gives "SEL_1000". If 選択数 is zero or negative, the loop body never runs and no
        ' checkbox is changed. Because the upper bound is read from 選択数, checkboxes numbered above
        ' it are left as they are.
        For i = 1 To 選択数
            ' Skips any number in the range that has no control with the matching ID, so gaps in
            ' the SEL_ numbering are tolerated. CType does not return Nothing for a control of the
            ' wrong type, though. A control with a matching ID that is not a CheckBox makes the
            ' conversion throw, so every SEL_ ID in the range must belong to a CheckBox or be
            ' absent. The same FindControl lookup is repeated for each access below, and every
            ' repeat resolves to the same control as this test.
            If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                ' Disables every checkbox that was found, whatever the state of 処理4. After this
                ' pass the user cannot change any selection until other code enables the
                ' checkboxes again.
                CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False
                ' Only the tick mark depends on 処理4. When 処理4 is checked, the existing selections
                ' are kept and shown disabled. When it is unchecked, every selection is cleared as
                ' well as locked. For example, if SEL_003 is ticked and 処理4 is checked, SEL_003
                ' ends up ticked and disabled. If 処理4 is unchecked, it ends up unticked and
                ' disabled.
                If 処理4.Checked = False Then
                    ' Clears the checkbox's Checked value on the server side, so any code that
                    ' reads the SEL_ checkboxes later in the same request sees no selection. This
                    ' runs only after the checkbox has already been disabled above.
                    CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                End If
            End If
        Next i

    End Sub


End Class
