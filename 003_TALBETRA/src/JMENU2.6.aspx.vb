' Puts the JMENU2 menu page into a locked state in which none of its items can be used. The one
' routine turns off a long fixed list of menu controls, each paired with an indicator control, and
' then works through a run of numbered selection checkboxes found by ID. Color comes from
' System.Drawing because ForeColor on web controls takes a Color value. CheckBox comes from
' System.Web.UI.WebControls and is the type the selection controls are cast to. The routine only
' ever disables, greys or hides, so calling it twice leaves the page exactly as calling it once
' does.
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Web.UI.WebControls

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Most entries come as a trio: the control is disabled, its text is set to gray, and a partner
    ''' indicator control is hidden. The partner's name is the control's name with its leading
    ''' character swapped for 有無 and a letter: 様 names pair with 有無Y, 年 names pair with 有無N, and 交
    ''' names pair with 有無K. For example, 様0500 pairs with 有無Y0500 and 年C1 pairs with 有無NC1. Setting
    ''' ForeColor emits an inline color on the rendered element, so the gray look does not depend on
    ''' how a browser draws disabled controls. A new menu entry is locked along with the rest only
    ''' once its trio is added to this list. 一括処理 is disabled and greyed but has no partner to hide.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()

        様03.Enabled = False
        様03.ForeColor = Color.Gray
        有無Y03.Visible = False

        様04.Enabled = False
        様04.ForeColor = Color.Gray
        有無Y04.Visible = False

        年B.Enabled = False
        年B.ForeColor = Color.Gray
        有無NB.Visible = False

        年C1.Enabled = False
        年C1.ForeColor = Color.Gray
        有無NC1.Visible = False

        年C2.Enabled = False
        年C2.ForeColor = Color.Gray
        有無NC2.Visible = False

        年C3.Enabled = False
        年C3.ForeColor = Color.Gray
        有無NC3.Visible = False

        年CB.Enabled = False
        年CB.ForeColor = Color.Gray
        有無NCB.Visible = False


        年G.Enabled = False
        年G.ForeColor = Color.Gray
        有無NG.Visible = False

        様0500.Enabled = False
        様0500.ForeColor = Color.Gray
        有無Y0500.Visible = False

        様0500H.Enabled = False
        様0500H.ForeColor = Color.Gray
        有無Y0500H.Visible = False

        様0501.Enabled = False
        様0501.ForeColor = Color.Gray
        有無Y0501.Visible = False

        様0501H.Enabled = False
        様0501H.ForeColor = Color.Gray
        有無Y0501H.Visible = False

        様0502.Enabled = False
        様0502.ForeColor = Color.Gray
        有無Y0502.Visible = False

        様0502H.Enabled = False
        様0502H.ForeColor = Color.Gray
        有無Y0502H.Visible = False

        様070110F.Enabled = False
        様070110F.ForeColor = Color.Gray
        有無Y070110F.Visible = False

        様070110FZ.Enabled = False
        様070110FZ.ForeColor = Color.Gray
        有無Y070110FZ.Visible = False


        様070110.Enabled = False
        様070110.ForeColor = Color.Gray
        有無Y070110.Visible = False

        様07011K.Enabled = False
        様07011K.ForeColor = Color.Gray
        有無Y07011K.Visible = False


        様070130F.Enabled = False
        様070130F.ForeColor = Color.Gray
        有無Y070130F.Visible = False

        様070130.Enabled = False
        様070130.ForeColor = Color.Gray
        有無Y070130.Visible = False

        様070150F.Enabled = False
        様070150F.ForeColor = Color.Gray
        有無Y070150F.Visible = False

        様070150.Enabled = False
        様070150.ForeColor = Color.Gray
        有無Y070150.Visible = False

        様070160F.Enabled = False
        様070160F.ForeColor = Color.Gray
        有無Y070160F.Visible = False

        様070160.Enabled = False
        様070160.ForeColor = Color.Gray
        有無Y070160.Visible = False

        様070210F.Enabled = False
        様070210F.ForeColor = Color.Gray
        有無Y070210F.Visible = False

        様070210FZ.Enabled = False
        様070210FZ.ForeColor = Color.Gray
        有無Y070210FZ.Visible = False

        様070210.Enabled = False
        様070210.ForeColor = Color.Gray
        有無Y070210.Visible = False

        様07021K.Enabled = False
        様07021K.ForeColor = Color.Gray
        有無Y07021K.Visible = False


        様070220F.Enabled = False
        様070220F.ForeColor = Color.Gray
        有無Y070220F.Visible = False

        様070220.Enabled = False
        様070220.ForeColor = Color.Gray
        有無Y070220.Visible = False

        様07022K.Enabled = False
        様07022K.ForeColor = Color.Gray
        有無Y07022K.Visible = False

        様070230F.Enabled = False
        様070230F.ForeColor = Color.Gray
        有無Y070230F.Visible = False

        様070230.Enabled = False
        様070230.ForeColor = Color.Gray
        有無Y070230.Visible = False

        様070240F.Enabled = False
        様070240F.ForeColor = Color.Gray
        有無Y070240F.Visible = False

        様070240.Enabled = False
        様070240.ForeColor = Color.Gray
        有無Y070240.Visible = False

        様070250F.Enabled = False
        様070250F.ForeColor = Color.Gray
        有無Y070250F.Visible = False

        様070250.Enabled = False
        様070250.ForeColor = Color.Gray
        有無Y070250.Visible = False

        様070260F.Enabled = False
        様070260F.ForeColor = Color.Gray
        有無Y070260F.Visible = False

        様070260.Enabled = False
        様070260.ForeColor = Color.Gray
        有無Y070260.Visible = False

        様070310F.Enabled = False
        様070310F.ForeColor = Color.Gray
        有無Y070310F.Visible = False

        様070310.Enabled = False
        様070310.ForeColor = Color.Gray
        有無Y070310.Visible = False

        様07031K.Enabled = False
        様07031K.ForeColor = Color.Gray
        有無Y07031K.Visible = False

        様070320F.Enabled = False
        様070320F.ForeColor = Color.Gray
        有無Y070320F.Visible = False
        様070320.Enabled = False
        様070320.ForeColor = Color.Gray
        有無Y070320.Visible = False

        様07032K.Enabled = False
        様07032K.ForeColor = Color.Gray
        有無Y07032K.Visible = False

        様070330F.Enabled = False
        様070330F.ForeColor = Color.Gray
        有無Y070330F.Visible = False
        様070330.Enabled = False
        様070330.ForeColor = Color.Gray
        有無Y070330.Visible = False

        様070340F.Enabled = False
        様070340F.ForeColor = Color.Gray
        有無Y070340F.Visible = False
        様070340.Enabled = False
        様070340.ForeColor = Color.Gray
        有無Y070340.Visible = False

        様070350F.Enabled = False
        様070350F.ForeColor = Color.Gray
        有無Y070350F.Visible = False
        様070350.Enabled = False
        様070350.ForeColor = Color.Gray
        有無Y070350.Visible = False

        様070360F.Enabled = False
        様070360F.ForeColor = Color.Gray
        有無Y070360F.Visible = False
        様070360.Enabled = False
        様070360.ForeColor = Color.Gray
        有無Y070360.Visible = False

        様070410F.Enabled = False
        様070410F.ForeColor = Color.Gray
        有無Y070410F.Visible = False

        様070410.Enabled = False
        様070410.ForeColor = Color.Gray
        有無Y070410.Visible = False

        様07041K.Enabled = False
        様07041K.ForeColor = Color.Gray
        有無Y07041K.Visible = False

        様070430F.Enabled = False
        様070430F.ForeColor = Color.Gray
        有無Y070430F.Visible = False
        様070430.Enabled = False
        様070430.ForeColor = Color.Gray
        有無Y070430.Visible = False

        様070450F.Enabled = False
        様070450F.ForeColor = Color.Gray
        有無Y070450F.Visible = False
        様070450.Enabled = False
        様070450.ForeColor = Color.Gray
        有無Y070450.Visible = False

        様070460F.Enabled = False
        様070460F.ForeColor = Color.Gray
        有無Y070460F.Visible = False
        様070460.Enabled = False
        様070460.ForeColor = Color.Gray
        有無Y070460.Visible = False

        様080100F.Enabled = False
        様080100F.ForeColor = Color.Gray
        有無Y080100F.Visible = False

        様080100.Enabled = False
        様080100.ForeColor = Color.Gray
        有無Y080100.Visible = False

        様080210F.Enabled = False
        様080210F.ForeColor = Color.Gray
        有無Y080210F.Visible = False
        様080210FZ.Enabled = False
        様080210FZ.ForeColor = Color.Gray
        有無Y080210FZ.Visible = False

        様080210.Enabled = False
        様080210.ForeColor = Color.Gray
        有無Y080210.Visible = False

        様080220F.Enabled = False
        様080220F.ForeColor = Color.Gray
        有無Y080220F.Visible = False

        様080220.Enabled = False
        様080220.ForeColor = Color.Gray
        有無Y080220.Visible = False

        様080310F.Enabled = False
        様080310F.ForeColor = Color.Gray
        有無Y080310F.Visible = False

        様080310.Enabled = False
        様080310.ForeColor = Color.Gray
        有無Y080310.Visible = False

        様080320F.Enabled = False
        様080320F.ForeColor = Color.Gray
        有無Y080320F.Visible = False

        様080320.Enabled = False
        様080320.ForeColor = Color.Gray
        有無Y080320.Visible = False

        '追加

        様080400F.Enabled = False
        様080400F.ForeColor = Color.Gray
        有無Y080400F.Visible = False
        様080400.Enabled = False
        様080400.ForeColor = Color.Gray
        有無Y080400.Visible = False


        様060010.Enabled = False
        様060010.ForeColor = Color.Gray
        有無Y060010.Visible = False

        様060010Z.Enabled = False
        様060010Z.ForeColor = Color.Gray
        有無Y060010Z.Visible = False

        様060020.Enabled = False
        様060020.ForeColor = Color.Gray
        有無Y060020.Visible = False

        様060030.Enabled = False
        様060030.ForeColor = Color.Gray
        有無Y060030.Visible = False

        様060040.Enabled = False
        様060040.ForeColor = Color.Gray
        有無Y060040.Visible = False

        様060050.Enabled = False
        様060050.ForeColor = Color.Gray
        有無Y060050.Visible = False

        様060060.Enabled = False
        様060060.ForeColor = Color.Gray
        有無Y060060.Visible = False

        様0600B0.Enabled = False
        様0600B0.ForeColor = Color.Gray
        有無Y0600B0.Visible = False

        様060110.Enabled = False
        様060110.ForeColor = Color.Gray
        有無Y060110.Visible = False

        様060110Z.Enabled = False
        様060110Z.ForeColor = Color.Gray
        有無Y060110Z.Visible = False

        様060111.Enabled = False
        様060111.ForeColor = Color.Gray
        有無Y060111.Visible = False

        様060111Z.Enabled = False
        様060111Z.ForeColor = Color.Gray
        有無Y060111Z.Visible = False

        様060112.Enabled = False
        様060112.ForeColor = Color.Gray
        有無Y060112.Visible = False

        様060112Z.Enabled = False
        様060112Z.ForeColor = Color.Gray
        有無Y060112Z.Visible = False

        様060113.Enabled = False
        様060113.ForeColor = Color.Gray
        有無Y060113.Visible = False

        様060113Z.Enabled = False
        様060113Z.ForeColor = Color.Gray
        有無Y060113Z.Visible = False

        様060114.Enabled = False
        様060114.ForeColor = Color.Gray
        有無Y060114.Visible = False

        様060114Z.Enabled = False
        様060114Z.ForeColor = Color.Gray
        有無Y060114Z.Visible = False

        様060120.Enabled = False
        様060120.ForeColor = Color.Gray
        有無Y060120.Visible = False

        様060121.Enabled = False
        様060121.ForeColor = Color.Gray
        有無Y060121.Visible = False

        様060122.Enabled = False
        様060122.ForeColor = Color.Gray
        有無Y060122.Visible = False

        様060123.Enabled = False
        様060123.ForeColor = Color.Gray
        有無Y060123.Visible = False

        様060124.Enabled = False
        様060124.ForeColor = Color.Gray
        有無Y060124.Visible = False

        様060210.Enabled = False
        様060210.ForeColor = Color.Gray
        有無Y060210.Visible = False
        様060210Z.Enabled = False
        様060210Z.ForeColor = Color.Gray
        有無Y060210Z.Visible = False

        様060220.Enabled = False
        様060220.ForeColor = Color.Gray
        有無Y060220.Visible = False

        様060310.Enabled = False
        様060310.ForeColor = Color.Gray
        有無Y060310.Visible = False
        様060310Z.Enabled = False
        様060310Z.ForeColor = Color.Gray
        有無Y060310Z.Visible = False

        様060320.Enabled = False
        様060320.ForeColor = Color.Gray
        有無Y060320.Visible = False

        様060400.Enabled = False
        様060400.ForeColor = Color.Gray
        有無Y060400.Visible = False


        様090010.Enabled = False
        様090010.ForeColor = Color.Gray
        有無Y090010.Visible = False

        様090020.Enabled = False
        様090020.ForeColor = Color.Gray
        有無Y090020.Visible = False

        様090030.Enabled = False
        様090030.ForeColor = Color.Gray
        有無Y090030.Visible = False

        様090040.Enabled = False
        様090040.ForeColor = Color.Gray
        有無Y090040.Visible = False

        様090050.Enabled = False
        様090050.ForeColor = Color.Gray
        有無Y090050.Visible = False

        様090060.Enabled = False
        様090060.ForeColor = Color.Gray
        有無Y090060.Visible = False

        様090110.Enabled = False
        様090110.ForeColor = Color.Gray
        有無Y090110.Visible = False

        様090111.Enabled = False
        様090111.ForeColor = Color.Gray
        有無Y090111.Visible = False

        様090112.Enabled = False
        様090112.ForeColor = Color.Gray
        有無Y090112.Visible = False

        様090120.Enabled = False
        様090120.ForeColor = Color.Gray
        有無Y090120.Visible = False

        様090121.Enabled = False
        様090121.ForeColor = Color.Gray
        有無Y090121.Visible = False

        様090122.Enabled = False
        様090122.ForeColor = Color.Gray
        有無Y090122.Visible = False

        様090210.Enabled = False
        様090210.ForeColor = Color.Gray
        有無Y090210.Visible = False

        様090220.Enabled = False
        様090220.ForeColor = Color.Gray
        有無Y090220.Visible = False

        様10.Enabled = False
        様10.ForeColor = Color.Gray
        有無Y10.Visible = False

        様1101.Enabled = False
        様1101.ForeColor = Color.Gray
        有無Y1101.Visible = False

        様1102.Enabled = False
        様1102.ForeColor = Color.Gray
        有無Y1102.Visible = False

        様21.Enabled = False
        様21.ForeColor = Color.Gray
        有無Y21.Visible = False

        様0100.Enabled = False
        様0100.ForeColor = Color.Gray
        有無Y0100.Visible = False

        様0102.Enabled = False
        様0102.ForeColor = Color.Gray
        有無Y0102.Visible = False

        '2011/07/07追加 帳簿一覧
        交0404.Enabled = False
        交0404.ForeColor = Color.Gray
        有無K0404.Visible = False

        交0404B.Enabled = False
        交0404B.ForeColor = Color.Gray
        有無K0404B.Visible = False

        交0405.Enabled = False
        交0405.ForeColor = Color.Gray
        有無K0405.Visible = False

        交0405B.Enabled = False
        交0405B.ForeColor = Color.Gray
        有無K0405B.Visible = False

        一括処理.Enabled = False
        一括処理.ForeColor = Color.Gray
        ' Visits the numbered selection checkboxes from 1 up to the count held in 選択数. The format
        ' string "000" pads the number to at least three digits, so i = 7 builds "SEL_007" and i =
        ' 42 builds "SEL_042". From 1000 upward the number is written in full, so 1000 gives
        ' "SEL_1000". If 選択数 is zero or negative, the loop body never runs and no checkbox is
        ' touched. The controls must carry IDs that match this pattern exactly, or the loop will
        ' not reach them.
        For i As Integer = 1 To 選択数 Step 1
            ' Page.FindControl searches only the page's own naming container. A checkbox placed
            ' inside another naming container, such as a content placeholder or a repeater item,
            ' is not found by its bare ID and is skipped silently. DirectCast passes Nothing
            ' through unchanged, so the IsNot Nothing test safely skips missing IDs. If a control
            ' with a matching ID exists but is not a CheckBox, DirectCast throws an
            ' InvalidCastException instead of skipping it. The same ID is built again in the calls
            ' below, so any change to the naming format must be made in all three places.
            If DirectCast(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                ' Disables each checkbox that was found, whatever the state of 処理4, so the user
                ' cannot change any selection while the page is locked. This matches the locking
                ' of the menu controls above.
                DirectCast(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False
                ' The checked state of the selection checkboxes depends on 処理4. When 処理4 is
                ' checked, the existing ticks are kept but cannot be changed. When it is
                ' unchecked, the ticks are cleared as well. Comparing Checked with True gives the
                ' same result as testing Not Checked.
                If 処理4.Checked <> True Then
                    ' Clears the tick, so after a lock with 処理4 off every found selection checkbox
                    ' ends up both disabled and unchecked. For example, if SEL_003 was ticked and
                    ' 処理4 is off, SEL_003 is left disabled with no tick.
                    DirectCast(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                End If
            End If
        Next

    End Sub

End Class
