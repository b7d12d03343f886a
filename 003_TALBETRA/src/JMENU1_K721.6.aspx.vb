' Drives the menu state of a report page: which of thirty report items (ten codes, each in F, FZ
' and plain form) are visible, enabled and coloured, which SEL checkboxes can be ticked, and the
' state and caption of the batch button. Prs_ボタンCtrl is the refresh that every mode-control
' handler calls. It runs Prs_ボタンCtrlOff and Prs_ClientCtrl first and fills in the insurer code and
' name if HCD is blank. It then switches items on according to the mode, the insurer range, the
' lock state gLock and the availability arrays g有無f2 and g有無f3. Prs_ボタンCtrlFk prepares the
' multi-insurer view: it blanks HCD and sets flags 1 to 99 to 1. Both methods share these globals,
' so a later Prs_ボタンCtrl run sees the flags that Prs_ボタンCtrlFk left and refills HCD.
Imports System.Web.UI.WebControls
Imports System.Web.Configuration

Partial Public Class JMENU1_K721
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Refreshes the report menu for the current mode, lock state and insurer. Each step below only
    ''' sets Enabled or Visible to True, or sets a colour. None sets anything back to False, so the
    ''' result depends on the state these steps start from.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        ' Keep these two calls ahead of the steps below, which build on whatever state they leave.
        Call Prs_ボタンCtrlOff()
        ' Because this runs after Prs_ボタンCtrlOff, that call cannot undo what Prs_ClientCtrl sets
        ' during this refresh, while the steps below can still change it.
        Call Prs_ClientCtrl()

        ' Filled only when empty, so an insurer already shown is kept. Prs_ボタンCtrlFk blanks HCD,
        ' so the next call here puts the current insurer back.
        If HCD.Text = "" Then
            ' Pads to at least three digits, e.g. 7 becomes "007". A value over 999 keeps all its
            ' digits.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The lookup filter is built from the padded text, e.g. "HCD = 007".
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If


        ' The optional items are shown only in single-insurer mode. Nothing here hides them again
        ' when 複保 is checked.
        If 複保.Checked = False Then
            ' Both bounds are inclusive, so 887 is in range and 888 is not.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                有無Y070211F.Visible = True
                有無Y070211FZ.Visible = True
                有無Y070211.Visible = True
                有無Y070212F.Visible = True
                有無Y070212FZ.Visible = True
                有無Y070212.Visible = True
                有無Y070213F.Visible = True
                有無Y070213FZ.Visible = True
                有無Y070213.Visible = True
                有無Y070214F.Visible = True
                有無Y070214FZ.Visible = True
                有無Y070214.Visible = True

                有無Y070215F.Visible = True
                有無Y070215FZ.Visible = True
                有無Y070215.Visible = True
                有無Y070216F.Visible = True
                有無Y070216FZ.Visible = True
                有無Y070216.Visible = True
                有無Y070217F.Visible = True
                有無Y070217FZ.Visible = True
                有無Y070217.Visible = True
                有無Y070218F.Visible = True
                有無Y070218FZ.Visible = True
                有無Y070218.Visible = True
                有無Y070219F.Visible = True
                有無Y070219FZ.Visible = True
                有無Y070219.Visible = True
                有無Y07021AF.Visible = True
                有無Y07021AFZ.Visible = True
                有無Y07021A.Visible = True
            End If
        End If

        ' And binds tighter than Or, so this reads (処理2 and unlocked) or 処理6. 処理6 passes whatever
        ' the lock state. VB And and Or do not short-circuit, so every operand is evaluated.
        If 処理2.Checked And gLock = 0 Or 処理6.Checked = True Then
            ' Inside this branch every item is enabled without checking the availability flags.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                '★手入力項目は常に様交換保険証はクリアーされるので以下とする。
                様070211F.Enabled = True
                様070211F.ForeColor = Drawing.Color.Black
                様070211FZ.Enabled = True
                様070211FZ.ForeColor = Drawing.Color.Black
                様070211.Enabled = True
                様070211.ForeColor = Drawing.Color.Black
                様070212F.Enabled = True
                様070212F.ForeColor = Drawing.Color.Black
                様070212FZ.Enabled = True
                様070212FZ.ForeColor = Drawing.Color.Black
                様070212.Enabled = True
                様070212.ForeColor = Drawing.Color.Black
                様070213F.Enabled = True
                様070213F.ForeColor = Drawing.Color.Black
                様070213FZ.Enabled = True
                様070213FZ.ForeColor = Drawing.Color.Black
                様070213.Enabled = True
                様070213.ForeColor = Drawing.Color.Black
                様070214F.Enabled = True
                様070214F.ForeColor = Drawing.Color.Black
                様070214FZ.Enabled = True
                様070214FZ.ForeColor = Drawing.Color.Black
                様070214.Enabled = True
                様070214.ForeColor = Drawing.Color.Black

                様070215F.Enabled = True
                様070215F.ForeColor = Drawing.Color.Black
                様070215FZ.Enabled = True
                様070215FZ.ForeColor = Drawing.Color.Black
                様070215.Enabled = True
                様070215.ForeColor = Drawing.Color.Black
                様070216F.Enabled = True
                様070216F.ForeColor = Drawing.Color.Black
                様070216FZ.Enabled = True
                様070216FZ.ForeColor = Drawing.Color.Black
                様070216.Enabled = True
                様070216.ForeColor = Drawing.Color.Black
                様070217F.Enabled = True
                様070217F.ForeColor = Drawing.Color.Black
                様070217FZ.Enabled = True
                様070217FZ.ForeColor = Drawing.Color.Black
                様070217.Enabled = True
                様070217.ForeColor = Drawing.Color.Black
                様070218F.Enabled = True
                様070218F.ForeColor = Drawing.Color.Black
                様070218FZ.Enabled = True
                様070218FZ.ForeColor = Drawing.Color.Black
                様070218.Enabled = True
                様070218.ForeColor = Drawing.Color.Black
                様070219F.Enabled = True
                様070219F.ForeColor = Drawing.Color.Black
                様070219FZ.Enabled = True
                様070219FZ.ForeColor = Drawing.Color.Black
                様070219.Enabled = True
                様070219.ForeColor = Drawing.Color.Black

                様07021AF.Enabled = True
                様07021AF.ForeColor = Drawing.Color.Black
                様07021AFZ.Enabled = True
                様07021AFZ.ForeColor = Drawing.Color.Black
                様07021A.Enabled = True
                様07021A.ForeColor = Drawing.Color.Black

                ' Must stay after the black settings above, since blue replaces them. Here all
                ' thirty items turn blue, available or not.
                If gJizen = 1 Then 'ヘルプから表示の時は長さを無視して表示
                    様070211F.ForeColor = Drawing.Color.Blue
                    様070211FZ.ForeColor = Drawing.Color.Blue
                    様070211.ForeColor = Drawing.Color.Blue
                    様070212F.ForeColor = Drawing.Color.Blue
                    様070212FZ.ForeColor = Drawing.Color.Blue
                    様070212.ForeColor = Drawing.Color.Blue
                    様070213F.ForeColor = Drawing.Color.Blue
                    様070213FZ.ForeColor = Drawing.Color.Blue
                    様070213.ForeColor = Drawing.Color.Blue
                    様070214F.ForeColor = Drawing.Color.Blue
                    様070214FZ.ForeColor = Drawing.Color.Blue
                    様070214.ForeColor = Drawing.Color.Blue
                    様070215F.ForeColor = Drawing.Color.Blue
                    様070215FZ.ForeColor = Drawing.Color.Blue
                    様070215.ForeColor = Drawing.Color.Blue
                    様070216F.ForeColor = Drawing.Color.Blue
                    様070216FZ.ForeColor = Drawing.Color.Blue
                    様070216.ForeColor = Drawing.Color.Blue
                    様070217F.ForeColor = Drawing.Color.Blue
                    様070217FZ.ForeColor = Drawing.Color.Blue
                    様070217.ForeColor = Drawing.Color.Blue
                    様070218F.ForeColor = Drawing.Color.Blue
                    様070218FZ.ForeColor = Drawing.Color.Blue
                    様070218.ForeColor = Drawing.Color.Blue
                    様070219F.ForeColor = Drawing.Color.Blue
                    様070219FZ.ForeColor = Drawing.Color.Blue
                    様070219.ForeColor = Drawing.Color.Blue
                    様07021AF.ForeColor = Drawing.Color.Blue
                    様07021AFZ.ForeColor = Drawing.Color.Blue
                    様07021A.ForeColor = Drawing.Color.Blue
                End If
            End If
        End If


        ' Covers mode 4, mode 5 and locked mode 2. Unlike the branch above, each item is enabled
        ' only when its availability flag is 1, and there is no insurer range test.
        If 処理4.Checked = True Or 処理5.Checked = True Or (処理2.Checked = True And gLock = 1) Then
            ' The flag indexes are not contiguous. g有無f2 uses 23–28, 52–54, 68–70 and 81–83, and
            ' g有無f3 uses 3–5, 21–29 and 62–64. Each pairs with one label and one SEL checkbox, in
            ' the order given.
            If g有無f2(23) = 1 Then
                様070211F.Enabled = True
                様070211F.ForeColor = Drawing.Color.Black
                ' The selection checkbox is enabled only in mode 4. In mode 5 and locked mode 2
                ' the label turns black but its checkbox is left as it was.
                If 処理4.Checked = True Then
                    ' With 処理4 ticked and g有無f2(23) = 1, 様070211F turns black and SEL_038 becomes
                    ' tickable. With 処理5 ticked instead, only the label changes, and SEL_038 keeps
                    ' its earlier state; if it is still disabled, the loop further down clears its
                    ' tick.
                    SEL_038.Enabled = True
                End If
            End If
            ' Items come in groups of three per code, F, FZ and plain, and within a group the flag
            ' indexes rise by one, here 23, 24 and 25.
            If g有無f2(24) = 1 Then
                様070211FZ.Enabled = True
                様070211FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    ' Adding an item means adding its flag test, label and SEL line here, in the
                    ' blue pass below, and in both passes of Prs_ボタンCtrlFk; otherwise these places
                    ' fall out of step.
                    SEL_039.Enabled = True
                End If
            End If
            ' Only the value 1 counts as available. A flag of 0, 2 or any other number leaves
            ' 様070211 and SEL_040 untouched by this branch.
            If g有無f2(25) = 1 Then
                様070211.Enabled = True
                様070211.ForeColor = Drawing.Color.Black
                ' The mode test sits inside each flag block, so a label can turn black while its
                ' checkbox stays disabled, but a checkbox is never enabled here without its label.
                If 処理4.Checked = True Then
                    SEL_040.Enabled = True
                End If
            End If
            ' Opens the 070212 group, flags 26 to 28, which map to SEL_041 to SEL_043.
            If g有無f2(26) = 1 Then
                様070212F.Enabled = True
                様070212F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_041.Enabled = True
                End If
            End If
            ' With 処理2 ticked and gLock = 1, g有無f2(27) = 1 turns 様070212FZ black and enabled, but
            ' SEL_042 is not enabled because 処理4 is not ticked.
            If g有無f2(27) = 1 Then
                様070212FZ.Enabled = True
                様070212FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_042.Enabled = True
                End If
            End If
            ' Ends the first unbroken run. In this run g有無f2 indexes 23 to 28 map to SEL_038 to
            ' SEL_043, so the SEL number is the flag index plus 15; for example, 28 gives 43.
            If g有無f2(28) = 1 Then
                様070212.Enabled = True
                様070212.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_043.Enabled = True
                End If
            End If
            ' The g有無f2 indexes jump here from 28 to 52, while the SEL numbers carry on from 043
            ' to 044.
            If g有無f2(52) = 1 Then
                様070213F.Enabled = True
                様070213F.ForeColor = Drawing.Color.Black
                ' The offset changes for the 52 to 54 run: the SEL number is the flag index minus
                ' 8, so 52 gives SEL_044 and 54 gives SEL_046.
                If 処理4.Checked = True Then
                    SEL_044.Enabled = True
                End If
            End If
            If g有無f2(53) = 1 Then
                様070213FZ.Enabled = True
                様070213FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_045.Enabled = True
                End If
            End If
            ' When g有無f2(54) is 0, this branch touches neither 様070213 nor SEL_046. If SEL_046 is
            ' still disabled, the loop below removes any tick on it.
            If g有無f2(54) = 1 Then
                様070213.Enabled = True
                様070213.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_046.Enabled = True
                End If
            End If
            ' For the 68 to 70 run the SEL number is the flag index minus 21, so 68 gives SEL_047
            ' and 70 gives SEL_049.
            If g有無f2(68) = 1 Then
                様070214F.Enabled = True
                様070214F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_047.Enabled = True
                End If
            End If
            If g有無f2(69) = 1 Then
                様070214FZ.Enabled = True
                様070214FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_048.Enabled = True
                End If
            End If
            If g有無f2(70) = 1 Then
                様070214.Enabled = True
                様070214.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_049.Enabled = True
                End If

            End If
            ' For the 81 to 83 run the SEL number is the flag index minus 31, so 81 gives SEL_050
            ' and 83 gives SEL_052, the last item driven by g有無f2.
            If g有無f2(81) = 1 Then
                様070215F.Enabled = True
                様070215F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_050.Enabled = True
                End If
            End If
            If g有無f2(82) = 1 Then
                様070215FZ.Enabled = True
                様070215FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_051.Enabled = True
                End If
            End If
            ' g有無f2(83) is the highest g有無f2 index read here, so the array must reach at least
            ' index 83 before this branch runs, or an IndexOutOfRangeException is thrown.
            If g有無f2(83) = 1 Then
                様070215.Enabled = True
                様070215.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_052.Enabled = True
                End If
            End If
            ' From here the flags come from g有無f3 rather than g有無f2.
            If g有無f3(3) = 1 Then
                様070216F.Enabled = True
                様070216F.ForeColor = Drawing.Color.Black
                ' g有無f3 indexes 3 to 5 map to SEL_053 to SEL_055, which is the flag index plus 50.
                If 処理4.Checked = True Then
                    SEL_053.Enabled = True
                End If
            End If
            If g有無f3(4) = 1 Then
                様070216FZ.Enabled = True
                様070216FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_054.Enabled = True
                End If
            End If
            ' Closes the 070216 group. The next test jumps to g有無f3(21), so this method never
            ' reads indexes 6 to 20.
            If g有無f3(5) = 1 Then
                様070216.Enabled = True
                様070216.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_055.Enabled = True
                End If
            End If

            ' The SEL numbers jump here from 055 to 199.
            If g有無f3(21) = 1 Then
                様070217F.Enabled = True
                様070217F.ForeColor = Drawing.Color.Black
                ' For g有無f3 21 to 29 the SEL number is the flag index plus 178, so 21 gives
                ' SEL_199 and 29 gives SEL_207.
                If 処理4.Checked = True Then
                    SEL_199.Enabled = True
                End If
            End If
            If g有無f3(22) = 1 Then
                様070217FZ.Enabled = True
                様070217FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_200.Enabled = True
                End If
            End If

            ' g有無f3 indexes 21 to 29 run unbroken across three codes, 070217, 070218 and 070219,
            ' with three flags each.
            If g有無f3(23) = 1 Then
                様070217.Enabled = True
                様070217.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_201.Enabled = True
                End If
            End If

            If g有無f3(24) = 1 Then
                様070218F.Enabled = True
                様070218F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_202.Enabled = True
                End If
            End If
            ' When every g有無f3 flag is 1, as Prs_ボタンCtrlFk leaves them, each test in this group
            ' passes.
            If g有無f3(25) = 1 Then
                様070218FZ.Enabled = True
                様070218FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_203.Enabled = True
                End If
            End If

            If g有無f3(26) = 1 Then
                様070218.Enabled = True
                様070218.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_204.Enabled = True
                End If
            End If

            ' With gJizen = 1 and g有無f3(27) = 1, 様070219F is set black here and then blue in the
            ' pass below, so it ends blue.
            If g有無f3(27) = 1 Then
                様070219F.Enabled = True
                様070219F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_205.Enabled = True
                End If
            End If
            If g有無f3(28) = 1 Then
                様070219FZ.Enabled = True
                様070219FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_206.Enabled = True
                End If
            End If

            If g有無f3(29) = 1 Then
                様070219.Enabled = True
                様070219.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_207.Enabled = True
                End If
            End If

            ' The SEL numbers jump here from 207 to 240.
            If g有無f3(62) = 1 Then
                様07021AF.Enabled = True
                様07021AF.ForeColor = Drawing.Color.Black
                ' The offset of 178 applies again here, so 62 gives SEL_240 and 64 gives SEL_242.
                If 処理4.Checked = True Then
                    SEL_240.Enabled = True
                End If
            End If
            ' g有無f3(64) just below is the highest g有無f3 index read, so that array must reach at
            ' least index 64.
            If g有無f3(63) = 1 Then
                様07021AFZ.Enabled = True
                様07021AFZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_241.Enabled = True
                End If
            End If

            ' This is the last of the thirty items. With 処理4 ticked and every flag 1, the branch
            ' enables SEL_038 to SEL_055, SEL_199 to SEL_207 and SEL_240 to SEL_242, thirty
            ' checkboxes in all.
            If g有無f3(64) = 1 Then
                様07021A.Enabled = True
                様07021A.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_242.Enabled = True
                End If
            End If

            ' Clears the tick on every disabled checkbox so that no selection the user can no
            ' longer change survives into the batch action. Names are built with three digits,
            ' e.g. i = 38 gives "SEL_038". Numbers above 選択数 are never visited.
            For i = 1 To 選択数 '高さ311の所
                ' Numbers with no matching checkbox on the page are skipped.
                If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                    ' This loop sits inside the mode 4, 5 and locked mode 2 branch, so in other
                    ' modes disabled checkboxes keep their ticks when SelStatus runs. If 選択数 were
                    ' 207, SEL_240 to SEL_242 would not be visited. A control with a SEL name that
                    ' is not a CheckBox makes CType throw InvalidCastException.
                    If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False Then
                        ' Only Checked changes here, and Enabled stays False. SelStatus is called
                        ' after this loop, so it sees the page with these ticks already cleared.
                        CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                    End If
                End If
            Next
            ' Must follow the black settings above. Unlike the first blue pass, only available
            ' items turn blue, so unavailable ones keep their previous colour.
            If gJizen = 1 Then ''ヘルプから表示の時は長さを無視して表示
                ' The blue pass repeats the flag tests of the enable pass with the same indexes.
                ' If one mapping changes, the other must change with it, or an item could turn
                ' blue while still disabled.
                If g有無f2(23) = 1 Then
                    様070211F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(24) = 1 Then
                    様070211FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(25) = 1 Then
                    様070211.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(26) = 1 Then
                    様070212F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(27) = 1 Then
                    様070212FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(28) = 1 Then
                    様070212.ForeColor = Drawing.Color.Blue
                End If
                ' Each flag test decides the colour only when gJizen is 1. With any other value
                ' the whole block is skipped and the black set above stands.
                If g有無f2(52) = 1 Then
                    様070213F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(53) = 1 Then
                    様070213FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(54) = 1 Then
                    様070213.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(68) = 1 Then
                    様070214F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(69) = 1 Then
                    様070214FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(70) = 1 Then
                    様070214.ForeColor = Drawing.Color.Blue
                End If
                ' These are the same flags, 81 to 83, as in the enable pass, so 様070215F can turn
                ' blue here only if it was also enabled just above.
                If g有無f2(81) = 1 Then
                    様070215F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(82) = 1 Then
                    様070215FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(83) = 1 Then
                    様070215.ForeColor = Drawing.Color.Blue
                End If
                ' Switches to g有無f3 at the same point as the enable pass, with index 3 for
                ' 様070216F.
                If g有無f3(3) = 1 Then
                    様070216F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(4) = 1 Then
                    様070216FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(5) = 1 Then
                    様070216.ForeColor = Drawing.Color.Blue
                End If

                If g有無f3(21) = 1 Then
                    様070217F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(22) = 1 Then
                    様070217FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(23) = 1 Then
                    様070217.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(24) = 1 Then
                    様070218F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(25) = 1 Then
                    様070218FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(26) = 1 Then
                    様070218.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(27) = 1 Then
                    様070219F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(28) = 1 Then
                    様070219FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(29) = 1 Then
                    様070219.ForeColor = Drawing.Color.Blue
                End If

                ' A label whose g有無f3(62) is 0 is neither enabled above nor made blue here, so its
                ' colour is whatever it had before this branch.
                If g有無f3(62) = 1 Then
                    様07021AF.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(63) = 1 Then
                    様07021AFZ.ForeColor = Drawing.Color.Blue
                End If

                If g有無f3(64) = 1 Then
                    様07021A.ForeColor = Drawing.Color.Blue
                End If
            End If

        End If
        ''◆高さ３ ＆ 高さ３１０又は３１１------------------------------------------------------
        If (処理1.Checked = True Or 処理3.Checked = True) And gLock = 0 Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If
        ' The business-name setting is hidden while locked.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If

        ' gopt2 is compared as text, so only the string "1" hides the report label.
        If gopt2 = "1" Then
            ' The comparison is exact, so any other text, such as "0" or "01", leaves the label
            ' shown.
            lbl報告.Visible = False
        Else
            ' Unlike most steps in this method, this sets visibility both ways, so each refresh
            ' decides it afresh from gopt2 rather than keeping the earlier state.
            lbl報告.Visible = True
        End If

        ' Runs last, after the branch above has cleared the ticks on disabled checkboxes.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub

    ''' <summary>
    ''' Sets the page up for multi-insurer processing. No single insurer is shown, and every item is
    ''' treated as available.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()
        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Drawing.Color.Green
        ' The insurer code cannot be typed while several insurers are processed. The pale yellow
        ' background marks the field as read-only.
        HCD.Enabled = False
        ' The three-argument FromArgb takes red, green and blue and makes the colour fully opaque.
        HCD.BackColor = Drawing.Color.FromArgb(255, 255, 192)
        ' Left blank on purpose: Prs_ボタンCtrl refills HCD with the current insurer only when it is
        ' empty.
        HCD.Text = ""
        ' A fixed caption takes the place of the looked-up insurer name. It stays until
        ' Prs_ボタンCtrl runs with HCD still blank, which replaces it with the name for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""
        ''ヘルプデスク保険者　の時を設定-----------------------------------------
        For i = 1 To 99
            ' Sets indexes 1 to 99 of all three arrays to 1, so every flag test below passes.
            ' Index 0 is not touched. Prs_ボタンCtrl reads the same arrays, so unless they are reset
            ' in between, every item there also tests as available.
            g有無f1(i) = 1
            ' Each of the three arrays needs an upper bound of at least 99, or this loop throws
            ' IndexOutOfRangeException.
            g有無f2(i) = 1
            ' In this file g有無f2 is read up to index 83 and g有無f3 up to index 64, so the loop
            ' covers every index tested here.
            g有無f3(i) = 1
        Next
        ''---------------------------------------------------------------------
        ''◆高さ３ ＆ 高さ３１０又は３１１------------------------------------------------------
        If 処理4.Checked = True Or 処理5.Checked = True Or 処理6.Checked = True Then
            ' Unlike Prs_ボタンCtrl, modes 4, 5 and 6 are handled here, mode 2 is not, and the lock
            ' state is not consulted.
            If g有無f2(23) = 1 Then
                様070211F.Enabled = True
                様070211F.ForeColor = Drawing.Color.Black
                ' As in Prs_ボタンCtrl, the selection checkbox is enabled only in mode 4.
                If 処理4.Checked = True Then
                    ' In mode 5 or 6 the label turns black but SEL_038 is not enabled. This method
                    ' has no clearing loop, so a tick on a disabled SEL_038 is kept.
                    SEL_038.Enabled = True
                End If
            End If
            ' Every flag from 1 to 99 was set to 1 above, so this test and each one after it
            ' passes. They change the outcome only if that loop is altered.
            If g有無f2(24) = 1 Then
                様070211FZ.Enabled = True
                様070211FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_039.Enabled = True
                End If
            End If
            If g有無f2(25) = 1 Then
                様070211.Enabled = True
                様070211.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_040.Enabled = True
                End If
            End If
            If g有無f2(26) = 1 Then
                様070212F.Enabled = True
                様070212F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_041.Enabled = True
                End If
            End If
            If g有無f2(27) = 1 Then
                様070212FZ.Enabled = True
                様070212FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_042.Enabled = True
                End If
            End If
            If g有無f2(28) = 1 Then
                様070212.Enabled = True
                様070212.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_043.Enabled = True
                End If
            End If
            ' With 処理6 ticked, 様070213F ends enabled and black, and SEL_044 is left as it was.
            If g有無f2(52) = 1 Then
                様070213F.Enabled = True
                様070213F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_044.Enabled = True
                End If
            End If
            If g有無f2(53) = 1 Then
                様070213FZ.Enabled = True
                様070213FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_045.Enabled = True
                End If
            End If
            If g有無f2(54) = 1 Then
                様070213.Enabled = True
                様070213.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_046.Enabled = True
                End If
            End If
            If g有無f2(68) = 1 Then
                様070214F.Enabled = True
                様070214F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_047.Enabled = True
                End If
            End If
            If g有無f2(69) = 1 Then
                様070214FZ.Enabled = True
                様070214FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_048.Enabled = True
                End If
            End If
            If g有無f2(70) = 1 Then
                様070214.Enabled = True
                様070214.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_049.Enabled = True
                End If

            End If
            If g有無f2(81) = 1 Then
                様070215F.Enabled = True
                様070215F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_050.Enabled = True
                End If
            End If
            ' Since every flag is 1, the result here depends only on the ticked mode: mode 4 also
            ' enables SEL_051, while modes 5 and 6 do not.
            If g有無f2(82) = 1 Then
                様070215FZ.Enabled = True
                様070215FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_051.Enabled = True
                End If
            End If
            If g有無f2(83) = 1 Then
                様070215.Enabled = True
                様070215.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_052.Enabled = True
                End If
            End If
            If g有無f3(3) = 1 Then
                様070216F.Enabled = True
                様070216F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_053.Enabled = True
                End If
            End If
            If g有無f3(4) = 1 Then
                様070216FZ.Enabled = True
                様070216FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_054.Enabled = True
                End If
            End If
            If g有無f3(5) = 1 Then
                様070216.Enabled = True
                様070216.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_055.Enabled = True
                End If
            End If

            ' Uses the same mapping as Prs_ボタンCtrl: g有無f3(21) pairs with SEL_199, the flag index
            ' plus 178.
            If g有無f3(21) = 1 Then
                様070217F.Enabled = True
                様070217F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_199.Enabled = True
                End If
            End If

            If g有無f3(22) = 1 Then
                様070217FZ.Enabled = True
                様070217FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_200.Enabled = True
                End If
            End If

            If g有無f3(23) = 1 Then
                様070217.Enabled = True
                様070217.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_201.Enabled = True
                End If
            End If

            If g有無f3(24) = 1 Then
                様070218F.Enabled = True
                様070218F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_202.Enabled = True
                End If

            End If
            If g有無f3(25) = 1 Then
                様070218FZ.Enabled = True
                様070218FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_203.Enabled = True
                End If

            End If
            ' Apart from blank lines, each block in this method matches its counterpart in
            ' Prs_ボタンCtrl, so a change to an item's flag index must be made in both methods.
            If g有無f3(26) = 1 Then
                様070218.Enabled = True
                様070218.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_204.Enabled = True
                End If

            End If

            If g有無f3(27) = 1 Then
                様070219F.Enabled = True
                様070219F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_205.Enabled = True
                End If
            End If
            If g有無f3(28) = 1 Then
                様070219FZ.Enabled = True
                様070219FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_206.Enabled = True
                End If
            End If

            If g有無f3(29) = 1 Then
                様070219.Enabled = True
                様070219.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_207.Enabled = True
                End If
            End If

            If g有無f3(62) = 1 Then
                様07021AF.Enabled = True
                様07021AF.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_240.Enabled = True
                End If

            End If
            If g有無f3(63) = 1 Then
                様07021AFZ.Enabled = True
                様07021AFZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_241.Enabled = True
                End If
            End If

            ' After this test, in mode 4 all thirty labels are enabled and black and all thirty
            ' SEL checkboxes are enabled, because every flag is 1.
            If g有無f3(64) = 1 Then
                様07021A.Enabled = True
                様07021A.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_242.Enabled = True
                End If

            End If


            ' Must follow the black settings above. Because every flag was set to 1 earlier, every
            ' item turns blue when gJizen is 1.
            If gJizen = 1 Then ''ヘルプから表示の時は長さを無視して表示
                ' These tests repeat the enable pass and all of them pass, so the whole blue block
                ' acts as a plain test of gJizen.
                If g有無f2(23) = 1 Then
                    様070211F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(24) = 1 Then
                    様070211FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(25) = 1 Then
                    様070211.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(26) = 1 Then
                    様070212F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(27) = 1 Then
                    様070212FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(28) = 1 Then
                    様070212.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(52) = 1 Then
                    様070213F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(53) = 1 Then
                    様070213FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(54) = 1 Then
                    様070213.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(68) = 1 Then
                    様070214F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(69) = 1 Then
                    様070214FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(70) = 1 Then
                    様070214.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(81) = 1 Then
                    様070215F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(82) = 1 Then
                    様070215FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(83) = 1 Then
                    様070215.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(3) = 1 Then
                    様070216F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(4) = 1 Then
                    様070216FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(5) = 1 Then
                    様070216.ForeColor = Drawing.Color.Blue
                End If

                If g有無f3(21) = 1 Then
                    様070217F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(22) = 1 Then
                    様070217FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(23) = 1 Then
                    様070217.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(24) = 1 Then
                    様070218F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(25) = 1 Then
                    様070218FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(26) = 1 Then
                    様070218.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(27) = 1 Then
                    様070219F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(28) = 1 Then
                    様070219FZ.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(29) = 1 Then
                    様070219.ForeColor = Drawing.Color.Blue
                End If

                If g有無f3(62) = 1 Then
                    様07021AF.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(63) = 1 Then
                    様07021AFZ.ForeColor = Drawing.Color.Blue
                End If

                If g有無f3(64) = 1 Then
                    様07021A.ForeColor = Drawing.Color.Blue
                End If
            End If

        End If
        ''◆高さ３ ＆ 高さ３１０又は３１１------------------------------------------------------
        If 処理1.Checked = True And gLock = 0 Or 処理3.Checked = True And gLock = 0 Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If
        ' The business-name setting is hidden while locked, as in Prs_ボタンCtrl.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If
    End Sub


    '------------------------------------------------------------------------------------------
    '   処理選択時処理 
    '------------------------------------------------------------------------------------------
    Protected Sub 処理1_CheckedChanged(sender As Object, e As EventArgs) Handles 処理1.CheckedChanged
        ' Every mode change reruns the whole refresh, so the menu state follows only the current
        ' selections, not which button was pressed.
        Call Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' Mode 2 takes the unfiltered branch of Prs_ボタンCtrl while gLock is 0 and the flag-filtered
    ''' branch while gLock is 1. A gLock value other than 0 or 1 matches neither branch.
    ''' </summary>
    Protected Sub 処理2_CheckedChanged(sender As Object, e As EventArgs) Handles 処理2.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' Mode 3, like mode 1, only enables 一括処理 while gLock is 0, and it enables none of the thirty
    ''' items.
    ''' </summary>
    Protected Sub 処理3_CheckedChanged(sender As Object, e As EventArgs) Handles 処理3.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' Within Prs_ボタンCtrl, mode 4 is the only mode that enables SEL checkboxes, and it enables 一括処理
    ''' whatever gLock is.
    ''' </summary>
    Protected Sub 処理4_CheckedChanged(sender As Object, e As EventArgs) Handles 処理4.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' Mode 5 enables the available labels without their SEL checkboxes and does not enable 一括処理
    ''' through Prs_ボタンCtrl.
    ''' </summary>
    Protected Sub 処理5_CheckedChanged(sender As Object, e As EventArgs) Handles 処理5.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' Mode 6 enables all thirty labels while the insurer code is in range, locked or not, which
    ''' follows from the And-before-Or grouping in Prs_ボタンCtrl.
    ''' </summary>
    Protected Sub 処理6_CheckedChanged(sender As Object, e As EventArgs) Handles 処理6.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' The multi-insurer checkbox also calls Prs_ボタンCtrl, not Prs_ボタンCtrlFk.
    ''' </summary>
    Protected Sub 複保_CheckedChanged(sender As Object, e As EventArgs) Handles 複保.CheckedChanged
        ' Prs_ボタンCtrl reads 複保 only for the 有無Y visibility test and never makes those items
        ' visible while it is checked. The all-1 flag setup of Prs_ボタンCtrlFk does not run from
        ' here.
        Call Prs_ボタンCtrl()
    End Sub

End Class
