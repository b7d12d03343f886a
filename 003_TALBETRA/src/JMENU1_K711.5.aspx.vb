' Sets up which report buttons on a menu page are visible, enabled and coloured, and handles the
' clicks for two of those buttons. Prs_ボタンCtrl recomputes control state from the 処理1 to 処理6 and 複保
' check states, gLock, gJizen, the insurer number and the g有無f2 and g有無f3 flags. Each
' CheckedChanged handler and HCD_TextChanged calls it so the page follows the current selection.
' Prs_ボタンCtrlFk is a variant that forces every flag to 1 and locks the HCD box. The click handlers
' call Prs_処理Ctrl first, then, depending on which option is checked, run setup calls and redirect,
' print, write a CSV or open a PDF.
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU1_K711
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Rebuilds the button state in layers: a reset, client-side setup, range-based visibility,
    ''' flag-based enabling, unchecking of disabled selections, then the main button's caption.
    ''' Later layers overwrite earlier ones, so the order of the blocks matters.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()

        Call Prs_ボタンCtrlOff()

        Call Prs_ClientCtrl()

        ' An empty HCD is filled from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, zero-padded to three digits (7 becomes "007"),
        ' and HNM is looked up with that code and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Prs_ボタンCtrlFk blanks HCD, so a
        ' later call to this method refills it.
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' And and AndAlso share one precedence level and are evaluated left to right, so this
        ' needs 複保 unchecked and the number within StHcd組 to 887 inclusive. 887 passes and 888
        ' does not. The block only turns the ten 有無 pairs on; this method never hides them.
        If 複保.Checked = False AndAlso gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            有無Y070111F.Visible = True : 有無Y070111.Visible = True
            有無Y070112F.Visible = True : 有無Y070112.Visible = True
            有無Y070113F.Visible = True : 有無Y070113.Visible = True
            有無Y070114F.Visible = True : 有無Y070114.Visible = True
            有無Y070115F.Visible = True : 有無Y070115.Visible = True
            有無Y070116F.Visible = True : 有無Y070116.Visible = True
            有無Y070117F.Visible = True : 有無Y070117.Visible = True
            有無Y070118F.Visible = True : 有無Y070118.Visible = True
            有無Y070119F.Visible = True : 有無Y070119.Visible = True
            有無Y07011AF.Visible = True : 有無Y07011A.Visible = True
        End If

        ' And binds tighter than Or, so this reads (処理2 checked and gLock = 0) or 処理6 checked.
        ' With 処理6 checked, gLock is ignored.
        If 処理2.Checked And gLock = 0 Or 処理6.Checked Then
            ' Within the range, all twenty 様 buttons are enabled in black regardless of their g有無
            ' flags, unlike the flag-driven block further down.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                様070111F.Enabled = True : 様070111F.ForeColor = Color.Black : 様070111.Enabled = True : 様070111.ForeColor = Color.Black
                様070112F.Enabled = True : 様070112F.ForeColor = Color.Black : 様070112.Enabled = True : 様070112.ForeColor = Color.Black
                様070113F.Enabled = True : 様070113F.ForeColor = Color.Black : 様070113.Enabled = True : 様070113.ForeColor = Color.Black
                様070114F.Enabled = True : 様070114F.ForeColor = Color.Black : 様070114.Enabled = True : 様070114.ForeColor = Color.Black
                様070115F.Enabled = True : 様070115F.ForeColor = Color.Black : 様070115.Enabled = True : 様070115.ForeColor = Color.Black
                様070116F.Enabled = True : 様070116F.ForeColor = Color.Black : 様070116.Enabled = True : 様070116.ForeColor = Color.Black
                様070117F.Enabled = True : 様070117F.ForeColor = Color.Black : 様070117.Enabled = True : 様070117.ForeColor = Color.Black
                様070118F.Enabled = True : 様070118F.ForeColor = Color.Black : 様070118.Enabled = True : 様070118.ForeColor = Color.Black
                様070119F.Enabled = True : 様070119F.ForeColor = Color.Black : 様070119.Enabled = True : 様070119.ForeColor = Color.Black
                様07011AF.Enabled = True : 様07011AF.ForeColor = Color.Black : 様07011A.Enabled = True : 様07011A.ForeColor = Color.Black
                ' Runs after the black colouring so that blue wins when gJizen is 1.
                If gJizen = 1 Then
                    様070111F.ForeColor = Color.Blue : 様070111.ForeColor = Color.Blue
                    様070112F.ForeColor = Color.Blue : 様070112.ForeColor = Color.Blue
                    様070113F.ForeColor = Color.Blue : 様070113.ForeColor = Color.Blue
                    様070114F.ForeColor = Color.Blue : 様070114.ForeColor = Color.Blue
                    様070115F.ForeColor = Color.Blue : 様070115.ForeColor = Color.Blue
                    様070116F.ForeColor = Color.Blue : 様070116.ForeColor = Color.Blue
                    様070117F.ForeColor = Color.Blue : 様070117.ForeColor = Color.Blue
                    様070118F.ForeColor = Color.Blue : 様070118.ForeColor = Color.Blue
                    様070119F.ForeColor = Color.Blue : 様070119.ForeColor = Color.Blue
                    様07011AF.ForeColor = Color.Blue : 様07011A.ForeColor = Color.Blue
                End If
            End If
        End If

        ' This reads 処理4 or 処理5 or (処理2 checked and gLock = 1). Here each 様 button is enabled only
        ' when its own flag in g有無f2 or g有無f3 equals 1.
        If 処理4.Checked Or 処理5.Checked Or 処理2.Checked And gLock = 1 Then

            If g有無f2(19) = 1 Then
                様070111F.Enabled = True : 様070111F.ForeColor = Color.Black
                ' The matching SEL_ selection box is enabled only for 処理4. The number pairs with
                ' the PriSelSet argument in the click handler; for example, 様070111F uses SEL_017
                ' and PriSelSet(17).
                If 処理4.Checked = True Then : SEL_017.Enabled = True : End If
            End If
            If g有無f2(20) = 1 Then
                様070111.Enabled = True : 様070111.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_018.Enabled = True : End If
            End If
            If g有無f2(21) = 1 Then
                様070112F.Enabled = True : 様070112F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_019.Enabled = True : End If
            End If
            If g有無f2(22) = 1 Then
                様070112.Enabled = True : 様070112.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_020.Enabled = True : End If
            End If
            If g有無f2(50) = 1 Then
                様070113F.Enabled = True : 様070113F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_021.Enabled = True : End If
            End If
            If g有無f2(51) = 1 Then
                様070113.Enabled = True : 様070113.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_022.Enabled = True : End If
            End If
            If g有無f2(66) = 1 Then
                様070114F.Enabled = True : 様070114F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_023.Enabled = True : End If
            End If
            If g有無f2(67) = 1 Then
                様070114.Enabled = True : 様070114.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_024.Enabled = True : End If
            End If
            If g有無f2(79) = 1 Then
                様070115F.Enabled = True : 様070115F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_025.Enabled = True : End If
            End If
            If g有無f2(80) = 1 Then
                様070115.Enabled = True : 様070115.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_026.Enabled = True : End If
            End If

            ' The second ten buttons read g有無f3 instead of g有無f2. Their SEL_ numbers are not
            ' contiguous with the first ten (027, 028, then 193 to 198, then 238 and 239).
            If g有無f3(1) = 1 Then
                様070116F.Enabled = True : 様070116F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_027.Enabled = True : End If
            End If
            If g有無f3(2) = 1 Then
                様070116.Enabled = True : 様070116.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_028.Enabled = True : End If
            End If

            If g有無f3(15) = 1 Then
                様070117F.Enabled = True : 様070117F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_193.Enabled = True : End If
            End If
            If g有無f3(16) = 1 Then
                様070117.Enabled = True : 様070117.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_194.Enabled = True : End If
            End If
            If g有無f3(17) = 1 Then
                様070118F.Enabled = True : 様070118F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_195.Enabled = True : End If
            End If
            If g有無f3(18) = 1 Then
                様070118.Enabled = True : 様070118.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_196.Enabled = True : End If
            End If
            If g有無f3(19) = 1 Then
                様070119F.Enabled = True : 様070119F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_197.Enabled = True : End If
            End If
            If g有無f3(20) = 1 Then
                様070119.Enabled = True : 様070119.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_198.Enabled = True : End If
            End If
            If g有無f3(60) = 1 Then
                様07011AF.Enabled = True : 様07011AF.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_238.Enabled = True : End If
            End If
            If g有無f3(61) = 1 Then
                様07011A.Enabled = True : 様07011A.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_239.Enabled = True : End If
            End If

            'チェック外す
            For I As Integer = 1 To 選択数
                ' Builds names from SEL_001 to SEL_ plus 選択数 formatted to three digits (I = 17
                ' gives "SEL_017"). Numbers with no such CheckBox on the page are skipped by the
                ' Nothing test.
                If CType(Me.Page.FindControl("SEL_" & I.ToString("000")), CheckBox) IsNot Nothing Then
                    ' Any selection box still disabled at this point loses its check, so a
                    ' greyed-out box cannot stay selected.
                    If CType(Me.Page.FindControl("SEL_" & I.ToString("000")), CheckBox).Enabled = False Then
                        CType(Me.Page.FindControl("SEL_" & I.ToString("000")), CheckBox).Checked = False
                    End If
                End If
            Next

            ' Blue is applied only to buttons whose flag enabled them above, after the black pass,
            ' so enabled buttons show blue when gJizen is 1.
            If gJizen = 1 Then
                If g有無f2(19) = 1 Then : 様070111F.ForeColor = Color.Blue : End If
                If g有無f2(20) = 1 Then : 様070111.ForeColor = Color.Blue : End If
                If g有無f2(21) = 1 Then : 様070112F.ForeColor = Color.Blue : End If
                If g有無f2(22) = 1 Then : 様070112.ForeColor = Color.Blue : End If
                If g有無f2(50) = 1 Then : 様070113F.ForeColor = Color.Blue : End If
                If g有無f2(51) = 1 Then : 様070113.ForeColor = Color.Blue : End If
                If g有無f2(66) = 1 Then : 様070114F.ForeColor = Color.Blue : End If
                If g有無f2(67) = 1 Then : 様070114.ForeColor = Color.Blue : End If
                If g有無f2(79) = 1 Then : 様070115F.ForeColor = Color.Blue : End If
                If g有無f2(80) = 1 Then : 様070115.ForeColor = Color.Blue : End If

                If g有無f3(1) = 1 Then : 様070116F.ForeColor = Color.Blue : End If
                If g有無f3(2) = 1 Then : 様070116.ForeColor = Color.Blue : End If
                If g有無f3(15) = 1 Then : 様070117F.ForeColor = Color.Blue : End If
                If g有無f3(16) = 1 Then : 様070117.ForeColor = Color.Blue : End If
                If g有無f3(17) = 1 Then : 様070118F.ForeColor = Color.Blue : End If
                If g有無f3(18) = 1 Then : 様070118.ForeColor = Color.Blue : End If
                If g有無f3(19) = 1 Then : 様070119F.ForeColor = Color.Blue : End If
                If g有無f3(20) = 1 Then : 様070119.ForeColor = Color.Blue : End If
                If g有無f3(60) = 1 Then : 様07011AF.ForeColor = Color.Blue : End If
                If g有無f3(61) = 1 Then : 様07011A.ForeColor = Color.Blue : End If

            End If
        End If

        ' Precedence gives (処理1 and gLock = 0) or (処理3 and gLock = 0) or 処理4. For 処理4 the main
        ' button is enabled even when gLock is 1.
        If 処理1.Checked And gLock = 0 Or 処理3.Checked And gLock = 0 Or 処理4.Checked Then
            一括処理.Enabled = True : 一括処理.ForeColor = Color.Navy
        End If

        ' 事業名設定 is shown only when gLock is not 1.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If

        ' lbl報告 is hidden only when gopt2 is exactly the string "1".
        If gopt2 = "1" Then
            lbl報告.Visible = False
        Else
            lbl報告.Visible = True
        End If

        ' The main button's caption depends on SelStatus: "選択処理" when it returns True, otherwise
        ' "一括処理".
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub
    ''' <summary>
    ''' Prepares the page for a multi-insurer run. It has no reset call and no range or gLock checks
    ''' before enabling buttons; it relies on the flags it forces to 1 itself.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()

        複数保険者設定.Enabled = True : 複数保険者設定.ForeColor = Color.Green
        ' HCD is disabled and shaded pale yellow (ARGB 255, 255, 192) so that no single insurer
        ' code can be entered in this mode.
        HCD.Enabled = False : HCD.BackColor = Color.FromArgb(255, 255, 192)
        HCD.Text = "" : HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        ' Sets indices 1 to 99 of all three flag arrays to 1; index 0 is untouched. Every index
        ' tested below lies in that range, so each of the twenty checks passes whenever the outer
        ' condition holds.
        For I As Integer = 1 To 99 : g有無f1(I) = 1 : g有無f2(I) = 1 : g有無f3(I) = 1 : Next

        ' Unlike Prs_ボタンCtrl, 処理2 is not a case here, and 処理6 enables buttons through the flag
        ' path without any gLock test.
        If 処理4.Checked Or 処理5.Checked Or 処理6.Checked Then

            If g有無f2(19) = 1 Then
                様070111F.Enabled = True : 様070111F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_017.Enabled = True : End If
            End If
            If g有無f2(20) = 1 Then
                様070111.Enabled = True : 様070111.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_018.Enabled = True : End If
            End If
            If g有無f2(21) = 1 Then
                様070112F.Enabled = True : 様070112F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_019.Enabled = True : End If
            End If
            If g有無f2(22) = 1 Then
                様070112.Enabled = True : 様070112.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_020.Enabled = True : End If
            End If
            If g有無f2(50) = 1 Then
                様070113F.Enabled = True : 様070113F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_021.Enabled = True : End If
            End If
            If g有無f2(51) = 1 Then
                様070113.Enabled = True : 様070113.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_022.Enabled = True : End If
            End If
            If g有無f2(66) = 1 Then
                様070114F.Enabled = True : 様070114F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_023.Enabled = True : End If
            End If
            If g有無f2(67) = 1 Then
                様070114.Enabled = True : 様070114.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_024.Enabled = True : End If
            End If
            If g有無f2(79) = 1 Then
                様070115F.Enabled = True : 様070115F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_025.Enabled = True : End If
            End If
            If g有無f2(80) = 1 Then
                様070115.Enabled = True : 様070115.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_026.Enabled = True : End If
            End If

            If g有無f3(1) = 1 Then
                様070116F.Enabled = True : 様070116F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_027.Enabled = True : End If
            End If
            If g有無f3(2) = 1 Then
                様070116.Enabled = True : 様070116.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_028.Enabled = True : End If
            End If

            If g有無f3(15) = 1 Then
                様070117F.Enabled = True : 様070117F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_193.Enabled = True : End If
            End If
            If g有無f3(16) = 1 Then
                様070117.Enabled = True : 様070117.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_194.Enabled = True : End If
            End If
            If g有無f3(17) = 1 Then
                様070118F.Enabled = True : 様070118F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_195.Enabled = True : End If
            End If
            If g有無f3(18) = 1 Then
                様070118.Enabled = True : 様070118.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_196.Enabled = True : End If
            End If
            If g有無f3(19) = 1 Then
                様070119F.Enabled = True : 様070119F.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_197.Enabled = True : End If
            End If
            If g有無f3(20) = 1 Then
                様070119.Enabled = True : 様070119.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_198.Enabled = True : End If
            End If
            If g有無f3(60) = 1 Then
                様07011AF.Enabled = True : 様07011AF.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_238.Enabled = True : End If
            End If
            If g有無f3(61) = 1 Then
                様07011A.Enabled = True : 様07011A.ForeColor = Color.Black
                If 処理4.Checked = True Then : SEL_239.Enabled = True : End If
            End If

            ' With every flag forced to 1, each of these twenty tests is true, so gJizen = 1 turns
            ' all the enabled buttons blue.
            If gJizen = 1 Then
                If g有無f2(19) = 1 Then : 様070111F.ForeColor = Color.Blue : End If
                If g有無f2(20) = 1 Then : 様070111.ForeColor = Color.Blue : End If
                If g有無f2(21) = 1 Then : 様070112F.ForeColor = Color.Blue : End If
                If g有無f2(22) = 1 Then : 様070112.ForeColor = Color.Blue : End If
                If g有無f2(50) = 1 Then : 様070113F.ForeColor = Color.Blue : End If
                If g有無f2(51) = 1 Then : 様070113.ForeColor = Color.Blue : End If
                If g有無f2(66) = 1 Then : 様070114F.ForeColor = Color.Blue : End If
                If g有無f2(67) = 1 Then : 様070114.ForeColor = Color.Blue : End If
                If g有無f2(79) = 1 Then : 様070115F.ForeColor = Color.Blue : End If
                If g有無f2(80) = 1 Then : 様070115.ForeColor = Color.Blue : End If

                If g有無f3(1) = 1 Then : 様070116F.ForeColor = Color.Blue : End If
                If g有無f3(2) = 1 Then : 様070116.ForeColor = Color.Blue : End If
                If g有無f3(15) = 1 Then : 様070117F.ForeColor = Color.Blue : End If
                If g有無f3(16) = 1 Then : 様070117.ForeColor = Color.Blue : End If
                If g有無f3(17) = 1 Then : 様070118F.ForeColor = Color.Blue : End If
                If g有無f3(18) = 1 Then : 様070118.ForeColor = Color.Blue : End If
                If g有無f3(19) = 1 Then : 様070119F.ForeColor = Color.Blue : End If
                If g有無f3(20) = 1 Then : 様070119.ForeColor = Color.Blue : End If
                If g有無f3(60) = 1 Then : 様07011AF.ForeColor = Color.Blue : End If
                If g有無f3(61) = 1 Then : 様07011A.ForeColor = Color.Blue : End If
            End If
        End If

        ' Same precedence as in Prs_ボタンCtrl: 処理4 enables the main button whatever gLock is.
        If 処理1.Checked And gLock = 0 Or 処理3.Checked And gLock = 0 Or 処理4.Checked Then
            一括処理.Enabled = True : 一括処理.ForeColor = Color.Navy
        End If

        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Each option change re-runs the full Prs_ボタンCtrl pass rather than adjusting individual
    ''' controls, so the page state always comes from one place.
    ''' </summary>
    Protected Sub 処理2_CheckedChanged(sender As Object, e As EventArgs) Handles 処理2.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理1_CheckedChanged(sender As Object, e As EventArgs) Handles 処理1.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理4_CheckedChanged(sender As Object, e As EventArgs) Handles 処理4.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理3_CheckedChanged(sender As Object, e As EventArgs) Handles 処理3.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理5_CheckedChanged(sender As Object, e As EventArgs) Handles 処理5.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理6_CheckedChanged(sender As Object, e As EventArgs) Handles 処理6.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 複保_CheckedChanged(sender As Object, e As EventArgs) Handles 複保.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Non-numeric input, or a number beyond the Integer range, falls back to the current insurer
    ''' number instead of raising an error.
    ''' </summary>
    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged

        ' The rounding bounds keep CInt from overflowing: "12.6" rounds to 13, passes, and becomes
        ' 13 below; "abc" or "1E20" is replaced by the current number before any conversion.
        If IsNumeric(HCD.Text) = False OrElse Math.Round(CDbl(HCD.Text)) > Integer.MaxValue OrElse Math.Round(CDbl(HCD.Text)) < Integer.MinValue Then HCD.Text = CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        ' The number is copied into pm, and pm is stored back into Session("Param"), so later
        ' requests read the updated insurer number.
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        Session("Param") = pm
        ' Redisplays the value zero-padded (13 becomes "013"). The same padded text goes into the
        ' HNM lookup filter.
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

        ' Prs_ボタンCtrl runs after Prs_有無Set and Prs_状況Set, so it works from whatever state those
        ' two calls leave for the new number.
        Call Prs_有無Set()
        Call Prs_状況Set()
        Call Prs_ボタンCtrl()

    End Sub

    ''' <summary>
    ''' Each branch below depends on which option is checked. Prs_処理Ctrl("7111") runs first,
    ''' whichever option is checked.
    ''' </summary>
    Protected Sub 様070111F_Click(sender As Object, e As EventArgs) Handles 様070111F.Click

        Dim i As Integer

        Call Prs_処理Ctrl("7111")

        If 処理2.Checked Then

            ' Setup calls run only when gLock is 0. With gLock = 1 the handler still redirects,
            ' but without them.
            If gLock = 0 Then
                mae.Open()
                Try
                ' JIS前07 is called sixty times with "JISY08KF711" and i from 1 to 60, then once
                ' more with "JISY08KF712" and 0. The Finally block closes mae even if a call
                ' throws.
                For i = 1 To 60

                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7111", Mn.複保F, StHcd組, 887)

                Next
                mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7111", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                ' kou's three key fields are assigned before its two update calls so that those
                ' calls run against the current year, prefecture and insurer values.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ : kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070111F更1(0, "7111")
                kou.J070111F更2(0, "7111")
                Finally
                kou.Close()
                End Try
            End If

            ' Response.Redirect with one argument ends the response, so when 処理2 is checked none
            ' of the branches below run.
            Response.Redirect("J070111F画.aspx")

        End If

        If 処理4.Checked Or 処理5.Checked Then

            ' pt is opened and its key fields are copied outside the Try. The eight steps then run
            ' in fixed order, and the Finally block closes pt on success, on failure and on the
            ' early Exit Sub.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' Only the first four steps receive Mn.複保F; the last four are called with "7111"
                ' alone.
                pt.J070111FS1(Mn.複保F, "7111")
                pt.J070111FS2(Mn.複保F, "7111")
                pt.J070111FS3(Mn.複保F, "7111")
                pt.J070111FS4(Mn.複保F, "7111")
                pt.J070111FS5("7111")
                pt.J070111FS6("7111")
                pt.J070111FS7("7111")
                pt.J070111FS8("7111")
            Catch ex As Exception
                ' A failure stops the remaining steps, is shown as a message, and nothing below
                ' runs.
                JMsgBox("準備処理　様式７－１（１－１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked Then
            ' 17 matches SEL_017, the selection box that Prs_ボタンCtrl pairs with this button.
            Call PriSelSet(17)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（１－１）附表印刷")
            ' After the print window is opened, JS印 is called, a log entry is written with the
            ' insurer name from HNM, and Prs_状況Set refreshes the status display.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式７－１（１－１）附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' The CSV file name is fixed and does not include the year or the insurer code.
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070111F1", "様式７－１（１－１）附表", "実様7-1(1-1)附" & ".csv")
        End If

        If 処理6.Checked Then
            ' The PDF path embeds gﾈﾝﾄﾞ formatted with "yyyy" and is opened through Window_Open.
            Call Window_Open("PDF/J0701011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Follows the same option branches as 様070111F_Click, but the 処理2 setup is a single JIS前07
    ''' call, and no preparation steps run before printing or CSV output.
    ''' </summary>
    Protected Sub 様070111_Click(sender As Object, e As EventArgs) Handles 様070111.Click

        Call Prs_処理Ctrl("7111")

        If 処理2.Checked Then

            If gLock = 0 Then
                mae.Open()
                Try
                ' This single call passes "JISY08K7" with index 0, where the other handler loops
                ' sixty times.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7111", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ : kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070111更(0, "7111")
                Finally
                kou.Close()
                End Try
            End If

            ' As in the other handler, the redirect ends the response, so the 処理4 to 処理6 branches
            ' are reached only when 処理2 is unchecked.
            Response.Redirect("J070111画.aspx")

        End If

        If 処理4.Checked Then
            ' 18 matches SEL_018, the selection box paired with this button.
            Call PriSelSet(18)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（１－１）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式７－１（１－１）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' The CSV output names "JY070111" and a fixed file name, both distinct from those used
            ' by the 様070111F handler.
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070111", "様式７－１（１－１）", "実様7-1(1-1)" & ".csv")
        End If

        If 処理6.Checked Then
            Call Window_Open("PDF/J0701011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

End Class
