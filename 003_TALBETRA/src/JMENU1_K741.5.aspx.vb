' This code-behind drives a menu page for the ten pairs of form buttons from 様070411F/様070411 to
' 様07041AF/様07041A. Prs_ボタンCtrl enables and colours each button from the checked 処理 option, gLock,
' gJizen, the insurer-number range and one per-button flag in g有無f2 or g有無f3. Prs_ボタンCtrlFk does
' the same for multi-insurer mode after setting every flag to 1. Every option change and every HCD
' edit reruns Prs_ボタンCtrl. The click handlers branch on the same options: prepare and redirect to
' an entry page, print, set a CSV name, or open a formula PDF. Shared state lives in page-level
' g-fields, pm and Session("Param").
Imports System.Data.OleDb
Imports System.Web.UI.WebControls
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class JMENU1_K741
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Rebuilds the button state after every option or insurer change. Every Enabled assignment in
    ''' this method sets True, so only the calls at its start give buttons their disabled starting
    ''' state.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        Prs_ボタンCtrlOff()
        Prs_ClientCtrl()

        '１．保険者設定
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' The range is closed at both ends: 887 itself qualifies and 888 does not, and the same
        ' bounds recur below and in the click handlers. This method only ever sets these labels
        ' visible; it never hides them again.
        If 複保.Checked = False AndAlso (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then
            有無Y070411F.Visible = True
            有無Y070411.Visible = True
            有無Y070412F.Visible = True
            有無Y070412.Visible = True
            有無Y070413F.Visible = True
            有無Y070413.Visible = True
            有無Y070414F.Visible = True
            有無Y070414.Visible = True
            有無Y070415F.Visible = True
            有無Y070415.Visible = True
            有無Y070416F.Visible = True
            有無Y070416.Visible = True
            有無Y070417F.Visible = True
            有無Y070417.Visible = True
            有無Y070418F.Visible = True
            有無Y070418.Visible = True
            有無Y070419F.Visible = True
            有無Y070419.Visible = True
            有無Y07041AF.Visible = True
            有無Y07041A.Visible = True
        End If

        '５．様式７－４（１－１）
        If ((処理2.Checked = True And gLock = 0) Or (処理6.Checked = True)) AndAlso (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then
            様070411F.Enabled = True
            様070411F.ForeColor = System.Drawing.Color.Black
            様070411.Enabled = True
            様070411.ForeColor = System.Drawing.Color.Black

            様070412F.Enabled = True
            様070412F.ForeColor = System.Drawing.Color.Black
            様070412.Enabled = True
            様070412.ForeColor = System.Drawing.Color.Black

            様070413F.Enabled = True
            様070413F.ForeColor = System.Drawing.Color.Black
            様070413.Enabled = True
            様070413.ForeColor = System.Drawing.Color.Black

            様070414F.Enabled = True
            様070414F.ForeColor = System.Drawing.Color.Black
            様070414.Enabled = True
            様070414.ForeColor = System.Drawing.Color.Black

            様070415F.Enabled = True
            様070415F.ForeColor = System.Drawing.Color.Black
            様070415.Enabled = True
            様070415.ForeColor = System.Drawing.Color.Black

            様070416F.Enabled = True
            様070416F.ForeColor = System.Drawing.Color.Black
            様070416.Enabled = True
            様070416.ForeColor = System.Drawing.Color.Black

            様070417F.Enabled = True
            様070417F.ForeColor = System.Drawing.Color.Black
            様070417.Enabled = True
            様070417.ForeColor = System.Drawing.Color.Black

            様070418F.Enabled = True
            様070418F.ForeColor = System.Drawing.Color.Black
            様070418.Enabled = True
            様070418.ForeColor = System.Drawing.Color.Black

            様070419F.Enabled = True
            様070419F.ForeColor = System.Drawing.Color.Black
            様070419.Enabled = True
            様070419.ForeColor = System.Drawing.Color.Black

            様07041AF.Enabled = True
            様07041AF.ForeColor = System.Drawing.Color.Black
            様07041A.Enabled = True
            様07041A.ForeColor = System.Drawing.Color.Black

            ' This recolouring must come after the black assignments above; otherwise black would
            ' overwrite the blue that marks the gJizen = 1 state.
            If gJizen = 1 Then
                様070411F.ForeColor = System.Drawing.Color.Blue
                様070411.ForeColor = System.Drawing.Color.Blue
                様070412F.ForeColor = System.Drawing.Color.Blue
                様070412.ForeColor = System.Drawing.Color.Blue
                様070413F.ForeColor = System.Drawing.Color.Blue
                様070413.ForeColor = System.Drawing.Color.Blue
                様070414F.ForeColor = System.Drawing.Color.Blue
                様070414.ForeColor = System.Drawing.Color.Blue
                様070415F.ForeColor = System.Drawing.Color.Blue
                様070415.ForeColor = System.Drawing.Color.Blue
                様070416F.ForeColor = System.Drawing.Color.Blue
                様070416.ForeColor = System.Drawing.Color.Blue
                様070417F.ForeColor = System.Drawing.Color.Blue
                様070417.ForeColor = System.Drawing.Color.Blue
                様070418F.ForeColor = System.Drawing.Color.Blue
                様070418.ForeColor = System.Drawing.Color.Blue
                様070419F.ForeColor = System.Drawing.Color.Blue
                様070419.ForeColor = System.Drawing.Color.Blue
                様07041AF.ForeColor = System.Drawing.Color.Blue
                様07041A.ForeColor = System.Drawing.Color.Blue
            End If
        End If

        ' From here each button is enabled by its own flag. Buttons 様070411F to 様070415 read g有無f2
        ' at 41–44, 61, 62, 77, 78, 90 and 91. Buttons 様070416F to 様07041A read g有無f3 at 12, 13
        ' and 48–53, 71 and 72. A flag counts only when it is exactly 1.
        If (処理4.Checked = True Or 処理5.Checked = True) Or (処理2.Checked = True And gLock = 1) Then

            ' The flag also enables the matching selection checkbox, but only under 処理4. SEL_116
            ' belongs to this button because 様070411F_Click later passes 116 to PriSelSet. 様070411
            ' pairs with SEL_117 and PriSelSet(117) in the same way.
            If g有無f2(41) = 1 Then
                様070411F.Enabled = True
                様070411F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_116.Enabled = True
                End If
            End If
            If g有無f2(42) = 1 Then
                様070411.Enabled = True
                様070411.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_117.Enabled = True
                End If
            End If
            If g有無f2(43) = 1 Then
                様070412F.Enabled = True
                様070412F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_118.Enabled = True
                End If
            End If
            If g有無f2(44) = 1 Then
                様070412.Enabled = True
                様070412.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_119.Enabled = True
                End If
            End If
            If g有無f2(61) = 1 Then
                様070413F.Enabled = True
                様070413F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_120.Enabled = True
                End If
            End If
            If g有無f2(62) = 1 Then
                様070413.Enabled = True
                様070413.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_121.Enabled = True
                End If
            End If
            If g有無f2(77) = 1 Then
                様070414F.Enabled = True
                様070414F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_122.Enabled = True
                End If
            End If
            If g有無f2(78) = 1 Then
                様070414.Enabled = True
                様070414.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_123.Enabled = True
                End If
            End If
            If g有無f2(90) = 1 Then
                様070415F.Enabled = True
                様070415F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_124.Enabled = True
                End If
            End If
            If g有無f2(91) = 1 Then
                様070415.Enabled = True
                様070415.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_125.Enabled = True
                End If
            End If
            If g有無f3(12) = 1 Then
                様070416F.Enabled = True
                様070416F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_126.Enabled = True
                End If
            End If
            If g有無f3(13) = 1 Then
                様070416.Enabled = True
                様070416.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_127.Enabled = True
                End If
            End If
            If g有無f3(48) = 1 Then
                様070417F.Enabled = True
                様070417F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_226.Enabled = True
                End If
            End If
            If g有無f3(49) = 1 Then
                様070417.Enabled = True
                様070417.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_227.Enabled = True
                End If
            End If
            If g有無f3(50) = 1 Then
                様070418F.Enabled = True
                様070418F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_228.Enabled = True
                End If
            End If
            If g有無f3(51) = 1 Then
                様070418.Enabled = True
                様070418.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_229.Enabled = True
                End If
            End If
            If g有無f3(52) = 1 Then
                様070419F.Enabled = True
                様070419F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_230.Enabled = True
                End If
            End If
            If g有無f3(53) = 1 Then
                様070419.Enabled = True
                様070419.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_231.Enabled = True
                End If
            End If
            If g有無f3(71) = 1 Then
                様07041AF.Enabled = True
                様07041AF.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_249.Enabled = True
                End If
            End If
            If g有無f3(72) = 1 Then
                様07041A.Enabled = True
                様07041A.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_250.Enabled = True
                End If
            End If

            ' Checkbox IDs are built as "SEL_" plus a three-digit number, so 7 gives SEL_007 and
            ' 250 gives SEL_250. Only numbers up to 選択数 are visited. Missing IDs are skipped
            ' because DirectCast of Nothing yields Nothing. Any control found under such an ID
            ' must be a CheckBox, or DirectCast throws.
            Dim INum As Integer
            For INum = 1 To 選択数
                If DirectCast(Page.FindControl("SEL_" & INum.ToString("000")), CheckBox) IsNot Nothing Then
                    ' A checkbox that stayed disabled after the flag checks above is unticked. A
                    ' selection left over from an earlier option or insurer therefore cannot
                    ' survive into SelStatus or printing.
                    If DirectCast(Page.FindControl("SEL_" & INum.ToString("000")), CheckBox).Enabled = False Then
                        DirectCast(Page.FindControl("SEL_" & INum.ToString("000")), CheckBox).Checked = False
                    End If
                End If
            Next

            ' Unlike the block at 95, only buttons whose flag is 1 turn blue here; the others keep
            ' whatever colour they already had.
            If gJizen = 1 Then
                If g有無f2(41) = 1 Then 様070411F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(42) = 1 Then 様070411.ForeColor = System.Drawing.Color.Blue
                If g有無f2(43) = 1 Then 様070412F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(44) = 1 Then 様070412.ForeColor = System.Drawing.Color.Blue
                If g有無f2(61) = 1 Then 様070413F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(62) = 1 Then 様070413.ForeColor = System.Drawing.Color.Blue
                If g有無f2(77) = 1 Then 様070414F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(78) = 1 Then 様070414.ForeColor = System.Drawing.Color.Blue
                If g有無f2(90) = 1 Then 様070415F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(91) = 1 Then 様070415.ForeColor = System.Drawing.Color.Blue
                If g有無f3(12) = 1 Then 様070416F.ForeColor = System.Drawing.Color.Blue
                If g有無f3(13) = 1 Then 様070416.ForeColor = System.Drawing.Color.Blue
                If g有無f3(48) = 1 Then 様070417F.ForeColor = System.Drawing.Color.Blue
                If g有無f3(49) = 1 Then 様070417.ForeColor = System.Drawing.Color.Blue
                If g有無f3(50) = 1 Then 様070418F.ForeColor = System.Drawing.Color.Blue
                If g有無f3(51) = 1 Then 様070418.ForeColor = System.Drawing.Color.Blue
                If g有無f3(52) = 1 Then 様070419F.ForeColor = System.Drawing.Color.Blue
                If g有無f3(53) = 1 Then 様070419.ForeColor = System.Drawing.Color.Blue
                If g有無f3(71) = 1 Then 様07041AF.ForeColor = System.Drawing.Color.Blue
                If g有無f3(72) = 1 Then 様07041A.ForeColor = System.Drawing.Color.Blue
            End If
        End If
        ' 処理1 and 処理3 need gLock = 0, while 処理4 enables the batch button regardless of the lock.
        If (処理1.Checked = True And gLock = 0) Or (処理3.Checked = True And gLock = 0) Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If

        ' The button is hidden only when gLock is exactly 1; any other value, not just 0, shows
        ' it.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If

        ' gopt2 is compared as the string "1", so a value such as " 1" or "01" leaves the label
        ' visible.
        If gopt2 = "1" Then
            lbl報告.Visible = False
        Else
            lbl報告.Visible = True
        End If
        ' The caption depends on SelStatus, so it must be evaluated after the checkbox clearing
        ' above has run.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub
    ''' <summary>
    ''' Sets up multi-insurer mode. HCD is locked and blanked, and HNM shows a fixed caption. All
    ''' flags are forced on, and the same per-button enabling then runs without the insurer-range
    ''' and gLock tests that Prs_ボタンCtrl applies. 処理6 is also accepted here, and disabled checkboxes
    ''' are not unticked in this method.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()
        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Drawing.Color.Green
        HCD.Enabled = False
        ' The pale-yellow background, RGB 255,255,192, goes with the disabled state of HCD.
        HCD.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        HCD.Text = ""
        HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""
        Dim INum As Integer
        ' Indices 1 to 99 are set and index 0 is left as it was. The highest indices tested below
        ' are 91 in g有無f2 and 72 in g有無f3, so every flag test that follows passes.
        For INum = 1 To 99
            g有無f1(INum) = 1
            g有無f2(INum) = 1
            g有無f3(INum) = 1
        Next

        ' Because every flag is now 1, each of the twenty buttons is enabled whenever this
        ' condition holds. Their checkboxes are enabled only under 処理4.
        If (処理4.Checked = True Or 処理5.Checked = True) Or 処理6.Checked = True Then
            If g有無f2(41) = 1 Then
                様070411F.Enabled = True
                様070411F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_116.Enabled = True
                End If
            End If
            If g有無f2(42) = 1 Then
                様070411.Enabled = True
                様070411.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_117.Enabled = True
                End If
            End If
            If g有無f2(43) = 1 Then
                様070412F.Enabled = True
                様070412F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_118.Enabled = True
                End If
            End If
            If g有無f2(44) = 1 Then
                様070412.Enabled = True
                様070412.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_119.Enabled = True
                End If
            End If
            If g有無f2(61) = 1 Then
                様070413F.Enabled = True
                様070413F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_120.Enabled = True
                End If
            End If
            If g有無f2(62) = 1 Then
                様070413.Enabled = True
                様070413.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_121.Enabled = True
                End If
            End If
            If g有無f2(77) = 1 Then
                様070414F.Enabled = True
                様070414F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_122.Enabled = True
                End If
            End If
            If g有無f2(78) = 1 Then
                様070414.Enabled = True
                様070414.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_123.Enabled = True
                End If
            End If
            If g有無f2(90) = 1 Then
                様070415F.Enabled = True
                様070415F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_124.Enabled = True
                End If
            End If
            If g有無f2(91) = 1 Then
                様070415.Enabled = True
                様070415.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_125.Enabled = True
                End If
            End If
            If g有無f3(12) = 1 Then
                様070416F.Enabled = True
                様070416F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_126.Enabled = True
                End If
            End If
            If g有無f3(13) = 1 Then
                様070416.Enabled = True
                様070416.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_127.Enabled = True
                End If
            End If
            If g有無f3(48) = 1 Then
                様070417F.Enabled = True
                様070417F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_226.Enabled = True
                End If
            End If
            If g有無f3(49) = 1 Then
                様070417.Enabled = True
                様070417.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_227.Enabled = True
                End If
            End If
            If g有無f3(50) = 1 Then
                様070418F.Enabled = True
                様070418F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_228.Enabled = True
                End If
            End If
            If g有無f3(51) = 1 Then
                様070418.Enabled = True
                様070418.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_229.Enabled = True
                End If
            End If
            If g有無f3(52) = 1 Then
                様070419F.Enabled = True
                様070419F.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_230.Enabled = True
                End If
            End If
            If g有無f3(53) = 1 Then
                様070419.Enabled = True
                様070419.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_231.Enabled = True
                End If
            End If
            If g有無f3(71) = 1 Then
                様07041AF.Enabled = True
                様07041AF.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_249.Enabled = True
                End If
            End If
            If g有無f3(72) = 1 Then
                様07041A.Enabled = True
                様07041A.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_250.Enabled = True
                End If
            End If
            ' The same blue marking as in Prs_ボタンCtrl; here it covers all twenty buttons, since
            ' every flag is 1.
            If gJizen = 1 Then
                If g有無f2(41) = 1 Then 様070411F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(42) = 1 Then 様070411.ForeColor = System.Drawing.Color.Blue
                If g有無f2(43) = 1 Then 様070412F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(44) = 1 Then 様070412.ForeColor = System.Drawing.Color.Blue
                If g有無f2(61) = 1 Then 様070413F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(62) = 1 Then 様070413.ForeColor = System.Drawing.Color.Blue
                If g有無f2(77) = 1 Then 様070414F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(78) = 1 Then 様070414.ForeColor = System.Drawing.Color.Blue
                If g有無f2(90) = 1 Then 様070415F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(91) = 1 Then 様070415.ForeColor = System.Drawing.Color.Blue
                If g有無f3(12) = 1 Then 様070416F.ForeColor = System.Drawing.Color.Blue
                If g有無f3(13) = 1 Then 様070416.ForeColor = System.Drawing.Color.Blue
                If g有無f3(48) = 1 Then 様070417F.ForeColor = System.Drawing.Color.Blue
                If g有無f3(49) = 1 Then 様070417.ForeColor = System.Drawing.Color.Blue
                If g有無f3(50) = 1 Then 様070418F.ForeColor = System.Drawing.Color.Blue
                If g有無f3(51) = 1 Then 様070418.ForeColor = System.Drawing.Color.Blue
                If g有無f3(52) = 1 Then 様070419F.ForeColor = System.Drawing.Color.Blue
                If g有無f3(53) = 1 Then 様070419.ForeColor = System.Drawing.Color.Blue
                If g有無f3(71) = 1 Then 様07041AF.ForeColor = System.Drawing.Color.Blue
                If g有無f3(72) = 1 Then 様07041A.ForeColor = System.Drawing.Color.Blue
            End If
        End If
        ' This uses the same rule as Prs_ボタンCtrl for the batch button.
        If (処理1.Checked = True And gLock = 0) Or (処理3.Checked = True And gLock = 0) Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Each option control reruns the full button pass. The 処理 options and 複保 all call Prs_ボタンCtrl,
    ''' not the multi-insurer variant.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(sender As Object, e As EventArgs) Handles 処理1.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理2_CheckedChanged(sender As Object, e As EventArgs) Handles 処理2.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理3_CheckedChanged(sender As Object, e As EventArgs) Handles 処理3.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理4_CheckedChanged(sender As Object, e As EventArgs) Handles 処理4.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理5_CheckedChanged(sender As Object, e As EventArgs) Handles 処理5.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理6_CheckedChanged(sender As Object, e As EventArgs) Handles 処理6.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Toggling 複保 matters because the visibility block in Prs_ボタンCtrl runs only while 複保 is
    ''' unchecked.
    ''' </summary>
    Protected Sub 複保_CheckedChanged(sender As Object, e As EventArgs) Handles 複保.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged

        ' Non-numeric input, or a number beyond the Integer range, is replaced by the current
        ' insurer number, so the assignments below never receive plain text or an overflow.
        If IsNumeric(HCD.Text) = False OrElse Math.Round(CDbl(HCD.Text)) > Integer.MaxValue OrElse Math.Round(CDbl(HCD.Text)) < Integer.MinValue Then
            ' Falling back to the current value makes the assignments below effectively a no-op
            ' for bad input: the box ends up showing the previous number, padded again.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        End If
        ' The number is kept in three places: the page field, pm, and pm stored in Session. The
        ' value therefore survives the next postback.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        Session("Param") = pm

        ' Re-padding normalises what was typed, so "7" becomes "007" before it is concatenated
        ' into the name lookup.
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        ' Prs_有無Set and Prs_状況Set run before Prs_ボタンCtrl, so the button pass sees whatever flags
        ' and state they leave for the new insurer.
        Prs_有無Set()
        Prs_状況Set()

        Prs_ボタンCtrl()

    End Sub

    ''' <summary>
    ''' Prs_処理Ctrl runs first for form code "7411". Then each checked option triggers its own
    ''' independent If block. The 処理2 branch ends in a redirect, so the later blocks do not run
    ''' after it.
    ''' </summary>
    Protected Sub 様070411F_Click(sender As Object, e As EventArgs) Handles 様070411F.Click
        Dim INum As Integer = 0
        Prs_処理Ctrl("7411")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' The first preparation call runs 36 times, with INum 1 to 36, against
                ' "JISY08KF741". Then one more call is made against "JISY08KF742" with 0 in that
                ' position, giving 37 calls in all.
                For INum = 1 To 36
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, INum, "7411", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7411", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                ' The page's year, prefecture and insurer values are copied into kou before the
                ' update calls, which run after these assignments.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The two updates run in order, 更1 then 更2, both with 0 and form code "7411".
                kou.J070411F更1(0, "7411")
                kou.J070411F更2(0, "7411")
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect happens whenever 処理2 is checked, even when gLock = 1 skips the
            ' preparation. Response.Redirect with a single argument ends the response, so no later
            ' block in this handler runs.
            Response.Redirect("J070411F画.aspx")
        End If
        ' The eight preparation steps run for both print and CSV. If one throws, the rest are
        ' skipped and the message is shown, and pt is closed in every case. The print or CSV below
        ' is then skipped too.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            ' pt receives the page's prefecture, insurer, year-month, year and gdiv before the
            ' eight calls below. Only the first four of those calls also take Mn.複保F.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070411FS1(Mn.複保F, "7411")
                pt.J070411FS2(Mn.複保F, "7411")
                pt.J070411FS3(Mn.複保F, "7411")
                pt.J070411FS4(Mn.複保F, "7411")
                pt.J070411FS5("7411")
                pt.J070411FS6("7411")
                pt.J070411FS7("7411")
                pt.J070411FS8("7411")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－４（１－１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        ' PriSelSet(116) matches checkbox SEL_116, which Prs_ボタンCtrl enables for this button under
        ' 処理4. The print page is then opened, jan.JS印 runs, a log line is written, and Prs_状況Set
        ' refreshes the status.
        If 処理4.Checked = True Then
            PriSelSet(116)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－１）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－１）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The CSV path needs no preparation of its own here because the pt block above has
            ' already run for 処理5.
            CSVFILE_NAME_SET(Mn.複保F, "JY070411F1", "様式７－４（１－１）附表", "実様7-4(1-1)附.csv")
        End If
        If 処理6.Checked = True Then
            ' The PDF name uses the four-digit year of gﾈﾝﾄﾞ, producing "PDF/J0704011F_" followed
            ' by that year and ".pdf".
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' This is the plain counterpart of 様070411F_Click for the same form code "7411". It makes one
    ''' preparation call against "JISY08K7" and one update, has no pt preparation block before
    ''' printing or CSV, and uses checkbox number 117.
    ''' </summary>
    Protected Sub 様070411_Click(sender As Object, e As EventArgs) Handles 様070411.Click

        Prs_処理Ctrl("7411")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Unlike the F variant, there is a single call with 0 in the position that the F
                ' variant fills from its 1-to-36 loop.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7411", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7411")
                Finally
                kou.Close()
                End Try
            End If
            ' As in the F variant, the redirect runs even when gLock = 1, and it ends the
            ' response, so the print, CSV and PDF blocks never run together with 処理2.
            Response.Redirect("J070411画.aspx")
        End If
        If 処理4.Checked = True Then
            ' Selection 117 pairs with SEL_117, which is enabled for this button through flag
            ' g有無f2(42) under 処理4.
            PriSelSet(117)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070411", "様式７－４（１－１）", "実様7-4(1-1).csv")
        End If
        If 処理6.Checked = True Then
            ' The PDF is named from the four-digit year of gﾈﾝﾄﾞ, as in the F variant, but without
            ' the trailing F in the name.
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

End Class
