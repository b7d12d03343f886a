' Disables and grays out a fixed set of command buttons on this page, then does the same to the
' numbered selection checkboxes. The buttons are addressed directly by name and are all handled
' the same way. The checkboxes are found at run time by building their IDs from a counter that
' runs up to 選択数. Whether those checkboxes also lose their ticks depends on the current state of
' 処理4, so 処理4 and 選択数 must be set before this runs. Nothing here re-enables a control or restores
' its color; that has to happen somewhere else.
Imports System.Web.UI.WebControls

Partial Public Class JMENU3
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Puts every listed control into the same state: Enabled = False, which stops the control from
    ''' raising its click on the server, and ForeColor = Gray as the visual cue. To add a button to
    ''' the locked set, add one more line of this pattern. The order of the lines does not matter,
    ''' because no line reads what another line set.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()

        年B県.Enabled = False : 年B県.ForeColor = Drawing.Color.Gray
        年B市.Enabled = False : 年B市.ForeColor = Drawing.Color.Gray
        年B組.Enabled = False : 年B組.ForeColor = Drawing.Color.Gray

        年C1県.Enabled = False : 年C1県.ForeColor = Drawing.Color.Gray
        年C1市.Enabled = False : 年C1市.ForeColor = Drawing.Color.Gray
        年C1組.Enabled = False : 年C1組.ForeColor = Drawing.Color.Gray

        年C2県.Enabled = False : 年C2県.ForeColor = Drawing.Color.Gray
        年C2市.Enabled = False : 年C2市.ForeColor = Drawing.Color.Gray
        年C2組.Enabled = False : 年C2組.ForeColor = Drawing.Color.Gray

        年C3県.Enabled = False : 年C3県.ForeColor = Drawing.Color.Gray
        年C3市.Enabled = False : 年C3市.ForeColor = Drawing.Color.Gray
        年C3組.Enabled = False : 年C3組.ForeColor = Drawing.Color.Gray

        年CB県.Enabled = False : 年CB県.ForeColor = Drawing.Color.Gray
        年CB市.Enabled = False : 年CB市.ForeColor = Drawing.Color.Gray
        年CB組.Enabled = False : 年CB組.ForeColor = Drawing.Color.Gray

        別0401.Enabled = False : 別0401.ForeColor = Drawing.Color.Gray
        別0402.Enabled = False : 別0402.ForeColor = Drawing.Color.Gray
        別0403.Enabled = False : 別0403.ForeColor = Drawing.Color.Gray
        別0404.Enabled = False : 別0404.ForeColor = Drawing.Color.Gray
        別0405.Enabled = False : 別0405.ForeColor = Drawing.Color.Gray
        別0406.Enabled = False : 別0406.ForeColor = Drawing.Color.Gray
        別0407.Enabled = False : 別0407.ForeColor = Drawing.Color.Gray
        別0408.Enabled = False : 別0408.ForeColor = Drawing.Color.Gray
        別0409.Enabled = False : 別0409.ForeColor = Drawing.Color.Gray

        別0412.Enabled = False : 別0412.ForeColor = Drawing.Color.Gray
        別0413.Enabled = False : 別0413.ForeColor = Drawing.Color.Gray
        別0414.Enabled = False : 別0414.ForeColor = Drawing.Color.Gray
        別0415.Enabled = False : 別0415.ForeColor = Drawing.Color.Gray
        別0417.Enabled = False : 別0417.ForeColor = Drawing.Color.Gray
        別0418.Enabled = False : 別0418.ForeColor = Drawing.Color.Gray
        別0419.Enabled = False : 別0419.ForeColor = Drawing.Color.Gray
        別0420.Enabled = False : 別0420.ForeColor = Drawing.Color.Gray

        別0501.Enabled = False : 別0501.ForeColor = Drawing.Color.Gray
        別05021.Enabled = False : 別05021.ForeColor = Drawing.Color.Gray
        別05022.Enabled = False : 別05022.ForeColor = Drawing.Color.Gray
        別05023.Enabled = False : 別05023.ForeColor = Drawing.Color.Gray
        別05024.Enabled = False : 別05024.ForeColor = Drawing.Color.Gray
        別05025.Enabled = False : 別05025.ForeColor = Drawing.Color.Gray
        別05026.Enabled = False : 別05026.ForeColor = Drawing.Color.Gray

        別0503.Enabled = False : 別0503.ForeColor = Drawing.Color.Gray
        別0504.Enabled = False : 別0504.ForeColor = Drawing.Color.Gray
        別0505.Enabled = False : 別0505.ForeColor = Drawing.Color.Gray
        別0506.Enabled = False : 別0506.ForeColor = Drawing.Color.Gray
        別0507.Enabled = False : 別0507.ForeColor = Drawing.Color.Gray
        別0508.Enabled = False : 別0508.ForeColor = Drawing.Color.Gray
        別0509.Enabled = False : 別0509.ForeColor = Drawing.Color.Gray
        別0510.Enabled = False : 別0510.ForeColor = Drawing.Color.Gray
        別0511.Enabled = False : 別0511.ForeColor = Drawing.Color.Gray
        別0512.Enabled = False : 別0512.ForeColor = Drawing.Color.Gray
        別0513.Enabled = False : 別0513.ForeColor = Drawing.Color.Gray

        別0601市.Enabled = False : 別0601市.ForeColor = Drawing.Color.Gray
        別0601組.Enabled = False : 別0601組.ForeColor = Drawing.Color.Gray

        別0602市.Enabled = False : 別0602市.ForeColor = Drawing.Color.Gray
        別0602組.Enabled = False : 別0602組.ForeColor = Drawing.Color.Gray

        別0801.Enabled = False : 別0801.ForeColor = Drawing.Color.Gray
        別0802.Enabled = False : 別0802.ForeColor = Drawing.Color.Gray

        年G.Enabled = False : 年G.ForeColor = Drawing.Color.Gray

        様05.Enabled = False : 様05.ForeColor = Drawing.Color.Gray
        様05H.Enabled = False : 様05H.ForeColor = Drawing.Color.Gray

        様07011.Enabled = False : 様07011.ForeColor = Drawing.Color.Gray
        様07013.Enabled = False : 様07013.ForeColor = Drawing.Color.Gray
        様07015.Enabled = False : 様07015.ForeColor = Drawing.Color.Gray
        様07016.Enabled = False : 様07016.ForeColor = Drawing.Color.Gray

        様07021.Enabled = False : 様07021.ForeColor = Drawing.Color.Gray
        様07022.Enabled = False : 様07022.ForeColor = Drawing.Color.Gray
        様07023.Enabled = False : 様07023.ForeColor = Drawing.Color.Gray
        様07024.Enabled = False : 様07024.ForeColor = Drawing.Color.Gray
        様07025.Enabled = False : 様07025.ForeColor = Drawing.Color.Gray
        様07026.Enabled = False : 様07026.ForeColor = Drawing.Color.Gray

        様07031.Enabled = False : 様07031.ForeColor = Drawing.Color.Gray
        様07032.Enabled = False : 様07032.ForeColor = Drawing.Color.Gray
        様07033.Enabled = False : 様07033.ForeColor = Drawing.Color.Gray
        様07034.Enabled = False : 様07034.ForeColor = Drawing.Color.Gray
        様07035.Enabled = False : 様07035.ForeColor = Drawing.Color.Gray
        様07036.Enabled = False : 様07036.ForeColor = Drawing.Color.Gray

        様07041.Enabled = False : 様07041.ForeColor = Drawing.Color.Gray
        様07043.Enabled = False : 様07043.ForeColor = Drawing.Color.Gray
        様07045.Enabled = False : 様07045.ForeColor = Drawing.Color.Gray
        様07046.Enabled = False : 様07046.ForeColor = Drawing.Color.Gray

        様06B.Enabled = False : 様06B.ForeColor = Drawing.Color.Gray

        様0901.Enabled = False : 様0901.ForeColor = Drawing.Color.Gray
        様0902.Enabled = False : 様0902.ForeColor = Drawing.Color.Gray
        様0903.Enabled = False : 様0903.ForeColor = Drawing.Color.Gray
        様0904.Enabled = False : 様0904.ForeColor = Drawing.Color.Gray
        様0905.Enabled = False : 様0905.ForeColor = Drawing.Color.Gray
        様0906.Enabled = False : 様0906.ForeColor = Drawing.Color.Gray

        様10.Enabled = False : 様10.ForeColor = Drawing.Color.Gray

        様01.Enabled = False : 様01.ForeColor = Drawing.Color.Gray

        交0401.Enabled = False : 交0401.ForeColor = Drawing.Color.Gray
        交0401B.Enabled = False : 交0401B.ForeColor = Drawing.Color.Gray

        集計保険者.Enabled = False : 集計保険者.ForeColor = Drawing.Color.Gray

        一括処理.Enabled = False : 一括処理.ForeColor = Drawing.Color.Gray

        ' Runs once for each selection checkbox, from 1 to 選択数. If 選択数 is zero or negative, the
        ' loop body never runs and no checkbox is touched. The counter is formatted with "000", so
        ' jj = 7 gives the ID "SEL_007". Once jj reaches 1000, the ID gains a fourth digit, as in
        ' "SEL_1000".
        For jj = 1 To 選択数
            ' Page.FindControl looks up the ID among the page's controls. Each ID from SEL_001 up
            ' to 選択数 must exist as a CheckBox. If no control is found, CType returns Nothing and
            ' setting Enabled throws a NullReferenceException. If the control found is not a
            ' CheckBox, CType throws an InvalidCastException instead.
            CType(Page.FindControl("SEL_" & jj.ToString("000")), CheckBox).Enabled = False
            ' Reads 処理4 again on every pass, so its state when this method is called decides the
            ' outcome for every checkbox. When 処理4 is checked, the existing ticks stay in place
            ' and only become read-only. When it is unchecked, the ticks are also cleared.
            If 処理4.Checked = False Then
                ' Looks the control up a second time rather than reusing the one found on the line
                ' above. The same ID is used, so the same checkbox is unticked, and the same rule
                ' applies: a missing or non-CheckBox control fails here as well.
                CType(Page.FindControl("SEL_" & jj.ToString("000")), CheckBox).Checked = False
            End If
        Next

    End Sub

End Class
