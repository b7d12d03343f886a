' Decides which menu controls are enabled, visible and colored, and what their captions say, from
' the checked 処理 option, the 複保 box, gLock, gJizen and the per-item flag arrays g有無f2/g有無f3.
' Prs_ボタンCtrl is the entry point, and the 処理1–処理5 CheckedChanged handlers re-run it. It first
' fills HCD/HNM when HCD is empty, then either hands off to Prs_ボタンCtrlFk and returns when 複保 is
' checked, or runs the normal path. Both paths work on the same 30 様07021x controls in ten groups
' of three (F, FZ and plain); each control is tied to one flag slot and, under 処理4, to one SEL_
' checkbox. Prs_ボタンCtrlFk overwrites slots 1 to 99 of the shared g有無f1/f2/f3 arrays with 1, so
' that change stays visible to any later call that reads them.
Imports System.Drawing
Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K721
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Recomputes the whole control state from scratch on every call, reading all 処理 boxes, 複保,
    ''' gLock and gJizen itself, so callers pass nothing in and the order in which options were
    ''' clicked does not matter.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()

        ' These two run before anything else. Apart from HCD, 複数保険者設定, 事業名設定 and the unchecking
        ' loop, every change below only enables a control, makes it visible or recolors it.
        ' Controls that no branch below reaches therefore keep whatever state they already had
        ' when these calls return.
        Call Prs_ボタンCtrlOff()
        Call Prs_ClientCtrl()


        '☆保険者名　　：保険者名のｾｯﾄ
        If HCD.Text = "" Then
            ' ToString("000") zero-pads the number to at least three digits, so 5 becomes "005"
            ' and 123 stays "123". HCD is therefore never empty after this block.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The condition passed to cm.Refer is built by plain concatenation, so with HCD "005"
            ' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 it reads "HCD = 005 and TCD = 13". The value is inserted
            ' unquoted.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' Multiple-insurer mode takes over completely. Prs_ボタンCtrlFk clears HCD again, so this
        ' fill only lasts for the normal path or until the next call.
        If 複保.Checked = True Then
            Call Prs_ボタンCtrlFk()
            ' Returning here skips the HCD re-enable, the 有無 visibility block, the SEL_ unchecking
            ' loop and the 一括処理 caption update at the end. In 複保 mode, 一括処理.Text therefore keeps
            ' whatever caption it had before.
            Exit Sub            '複数保険者処理はここで強制終了
        End If

        '　通常処理　通常処理　通常処理　通常処理　通常処理　通常処理　通常処理　通常処理　通常処理　通常処理　通常処理　
        HCD.Enabled = True
        ' Restores the white background and the enabled state that Prs_ボタンCtrlFk switches off, so
        ' unticking 複保 makes HCD editable again.
        HCD.BackColor = Color.White
        複数保険者設定.Enabled = False
        複数保険者設定.ForeColor = Color.Gray

        '☆保険者名　　：保険者名のｾｯﾄ
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' The range test is inclusive at both ends: if StHcd組 were 880, numbers 880 to 887 pass
        ' and 888 fails. Because a checked 複保 has already returned, only the range test decides
        ' here. The block shows all 30 有無 controls and never hides any.
        If 複保.Checked = False AndAlso (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then     '利用者情報で複数事業所のとき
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

        'CHKBOXは処理2で生成
        If (処理2.Checked = True And gLock = 0) Or (処理6.Checked = True) Then
            ' Needs both the mode condition and the same inclusive range test. 処理6 qualifies
            ' whatever gLock is, while 処理2 qualifies only when gLock is 0. Unlike the flag-driven
            ' block further down, this one enables all 30 様 controls without looking at
            ' g有無f2/g有無f3.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then     '利用者情報で複数事業所のとき
                様070211F.Enabled = True
                様070211F.ForeColor = Color.Black
                様070211FZ.Enabled = True
                様070211FZ.ForeColor = Color.Black
                様070211.Enabled = True
                様070211.ForeColor = Color.Black
                様070212F.Enabled = True
                様070212F.ForeColor = Color.Black
                様070212FZ.Enabled = True
                様070212FZ.ForeColor = Color.Black
                様070212.Enabled = True
                様070212.ForeColor = Color.Black
                様070213F.Enabled = True
                様070213F.ForeColor = Color.Black
                様070213FZ.Enabled = True
                様070213FZ.ForeColor = Color.Black
                様070213.Enabled = True
                様070213.ForeColor = Color.Black
                様070214F.Enabled = True
                様070214F.ForeColor = Color.Black
                様070214FZ.Enabled = True
                様070214FZ.ForeColor = Color.Black
                様070214.Enabled = True
                様070214.ForeColor = Color.Black
                様070215F.Enabled = True
                様070215F.ForeColor = Color.Black
                様070215FZ.Enabled = True
                様070215FZ.ForeColor = Color.Black
                様070215.Enabled = True
                様070215.ForeColor = Color.Black
                様070216F.Enabled = True
                様070216F.ForeColor = Color.Black
                様070216FZ.Enabled = True
                様070216FZ.ForeColor = Color.Black
                様070216.Enabled = True
                様070216.ForeColor = Color.Black
                様070217F.Enabled = True
                様070217F.ForeColor = Color.Black
                様070217FZ.Enabled = True
                様070217FZ.ForeColor = Color.Black
                様070217.Enabled = True
                様070217.ForeColor = Color.Black
                様070218F.Enabled = True
                様070218F.ForeColor = Color.Black
                様070218FZ.Enabled = True
                様070218FZ.ForeColor = Color.Black
                様070218.Enabled = True
                様070218.ForeColor = Color.Black
                様070219F.Enabled = True
                様070219F.ForeColor = Color.Black
                様070219FZ.Enabled = True
                様070219FZ.ForeColor = Color.Black
                様070219.Enabled = True
                様070219.ForeColor = Color.Black
                様07021AF.Enabled = True
                様07021AF.ForeColor = Color.Black
                様07021AFZ.Enabled = True
                様07021AFZ.ForeColor = Color.Black
                様07021A.Enabled = True
                様07021A.ForeColor = Color.Black
                ' Must stay after the black assignments above, because it overwrites them. With
                ' gJizen = 1 every control just enabled ends up blue, and any other value leaves
                ' them black.
                If gJizen = 1 Then
                    様070211F.ForeColor = Color.Blue
                    様070211FZ.ForeColor = Color.Blue
                    様070211.ForeColor = Color.Blue
                    様070212F.ForeColor = Color.Blue
                    様070212FZ.ForeColor = Color.Blue
                    様070212.ForeColor = Color.Blue
                    様070213F.ForeColor = Color.Blue
                    様070213FZ.ForeColor = Color.Blue
                    様070213.ForeColor = Color.Blue
                    様070214F.ForeColor = Color.Blue
                    様070214FZ.ForeColor = Color.Blue
                    様070214.ForeColor = Color.Blue
                    様070215F.ForeColor = Color.Blue
                    様070215FZ.ForeColor = Color.Blue
                    様070215.ForeColor = Color.Blue
                    様070216F.ForeColor = Color.Blue
                    様070216FZ.ForeColor = Color.Blue
                    様070216.ForeColor = Color.Blue
                    様070217F.ForeColor = Color.Blue
                    様070217FZ.ForeColor = Color.Blue
                    様070217.ForeColor = Color.Blue
                    様070218F.ForeColor = Color.Blue
                    様070218FZ.ForeColor = Color.Blue
                    様070218.ForeColor = Color.Blue
                    様070219F.ForeColor = Color.Blue
                    様070219FZ.ForeColor = Color.Blue
                    様070219.ForeColor = Color.Blue
                    様07021AF.ForeColor = Color.Blue
                    様07021AFZ.ForeColor = Color.Blue
                    様07021A.ForeColor = Color.Blue

                End If
            End If
        End If

        ' 処理2 lands here only when gLock is 1; 処理2 with gLock 0 takes the block above instead.
        ' Each control is enabled only when its flag slot holds exactly 1, so 0 or any other value
        ' leaves it unchanged. The paired SEL_ checkbox is enabled only when 処理4 is the option
        ' checked.
        If (処理4.Checked = True) Or (処理5.Checked = True) Or (処理2.Checked = True And gLock = 1) Then
            ' Group 070211 and the F half of 070212 use g有無f2 slots 23–28, paired with
            ' SEL_038–SEL_043 in order. For example, g有無f2(25) = 1 under 処理4 enables 様070211 and
            ' SEL_040.
            If g有無f2(23) = 1 Then
                様070211F.Enabled = True
                様070211F.ForeColor = Color.Black
                ' Under 処理5 or 処理2 the SEL_ boxes are never enabled here. The unchecking loop
                ' below will then clear any of them that are still disabled.
                If 処理4.Checked = True Then
                    SEL_038.Enabled = True
                End If
            End If
            If g有無f2(24) = 1 Then
                様070211FZ.Enabled = True
                様070211FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_039.Enabled = True
                End If
            End If
            If g有無f2(25) = 1 Then
                様070211.Enabled = True
                様070211.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_040.Enabled = True
                End If
            End If
            If g有無f2(26) = 1 Then
                様070212F.Enabled = True
                様070212F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_041.Enabled = True
                End If
            End If
            If g有無f2(27) = 1 Then
                様070212FZ.Enabled = True
                様070212FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_042.Enabled = True
                End If
            End If
            If g有無f2(28) = 1 Then
                様070212.Enabled = True
                様070212.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_043.Enabled = True
                End If
            End If

            ' The flag slots are not contiguous: 070213 reads g有無f2 52–54 while its SEL_ numbers
            ' simply continue at 044–046. Changing a slot here means changing the same slot in the
            ' blue-color block and in Prs_ボタンCtrlFk.
            If g有無f2(52) = 1 Then
                様070213F.Enabled = True
                様070213F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_044.Enabled = True
                End If
            End If
            If g有無f2(53) = 1 Then
                様070213FZ.Enabled = True
                様070213FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_045.Enabled = True
                End If
            End If
            If g有無f2(54) = 1 Then
                様070213.Enabled = True
                様070213.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_046.Enabled = True
                End If
            End If

            ' 070214 reads g有無f2 68–70 with SEL_047–SEL_049, and 070215 below reads 81–83 with
            ' SEL_050–SEL_052.
            If g有無f2(68) = 1 Then
                様070214F.Enabled = True
                様070214F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_047.Enabled = True
                End If
            End If
            If g有無f2(69) = 1 Then
                様070214FZ.Enabled = True
                様070214FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_048.Enabled = True
                End If
            End If
            If g有無f2(70) = 1 Then
                様070214.Enabled = True
                様070214.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_049.Enabled = True
                End If
            End If

            If g有無f2(81) = 1 Then
                様070215F.Enabled = True
                様070215F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_050.Enabled = True
                End If
            End If
            If g有無f2(82) = 1 Then
                様070215FZ.Enabled = True
                様070215FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_051.Enabled = True
                End If
            End If
            If g有無f2(83) = 1 Then
                様070215.Enabled = True
                様070215.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_052.Enabled = True
                End If
            End If

            ' From 070216 onward the flags come from g有無f3 instead of g有無f2. Here slots 3–5 pair
            ' with SEL_053–SEL_055.
            If g有無f3(3) = 1 Then
                様070216F.Enabled = True
                様070216F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_053.Enabled = True
                End If
            End If
            If g有無f3(4) = 1 Then
                様070216FZ.Enabled = True
                様070216FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_054.Enabled = True
                End If
            End If
            If g有無f3(5) = 1 Then
                様070216.Enabled = True
                様070216.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_055.Enabled = True
                End If
            End If
            ' The SEL_ numbering jumps here. 070217–070219 use g有無f3 slots 21–29 contiguously and
            ' pair with SEL_199–SEL_207.
            If g有無f3(21) = 1 Then
                様070217F.Enabled = True
                様070217F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_199.Enabled = True
                End If
            End If
            If g有無f3(22) = 1 Then
                様070217FZ.Enabled = True
                様070217FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_200.Enabled = True
                End If
            End If
            If g有無f3(23) = 1 Then
                様070217.Enabled = True
                様070217.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_201.Enabled = True
                End If
            End If

            If g有無f3(24) = 1 Then
                様070218F.Enabled = True
                様070218F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_202.Enabled = True
                End If
            End If
            If g有無f3(25) = 1 Then
                様070218FZ.Enabled = True
                様070218FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_203.Enabled = True
                End If
            End If
            If g有無f3(26) = 1 Then
                様070218.Enabled = True
                様070218.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_204.Enabled = True
                End If
            End If

            If g有無f3(27) = 1 Then
                様070219F.Enabled = True
                様070219F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_205.Enabled = True
                End If
            End If
            If g有無f3(28) = 1 Then
                様070219FZ.Enabled = True
                様070219FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_206.Enabled = True
                End If
            End If
            If g有無f3(29) = 1 Then
                様070219.Enabled = True
                様070219.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_207.Enabled = True
                End If
            End If

            ' The last group, 07021A, reads g有無f3 62–64 and pairs with SEL_240–SEL_242.
            If g有無f3(62) = 1 Then
                様07021AF.Enabled = True
                様07021AF.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_240.Enabled = True
                End If
            End If
            If g有無f3(63) = 1 Then
                様07021AFZ.Enabled = True
                様07021AFZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_241.Enabled = True
                End If
            End If
            If g有無f3(64) = 1 Then
                様07021A.Enabled = True
                様07021A.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_242.Enabled = True
                End If
            End If

            ' Only runs in the flag-driven modes. It visits SEL_001 up to SEL_ followed by 選択数 in
            ' three-digit form, so a checkbox numbered above 選択数 (for example SEL_240 when 選択数 is
            ' 200) is never visited.
            Dim i As Integer
            For i = 1 To 選択数
                ' The id is rebuilt from the counter, e.g. i = 38 gives "SEL_038". A lookup that
                ' returns Nothing is skipped, so gaps in the numbering cause no
                ' NullReferenceException.
                If CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox) IsNot Nothing Then
                    ' Any SEL_ checkbox still disabled at this point loses its check, whether it
                    ' was disabled by its flag, by a mode other than 処理4, or earlier. A box
                    ' therefore never stays checked while it cannot be changed.
                    If CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Enabled = False Then
                        CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Checked = False
                    End If
                End If
            Next

            ' Each flag test from the enabling block is repeated. Only controls switched on by
            ' their flag turn blue, and the rest keep their current color.
            If gJizen = 1 Then
                If g有無f2(23) = 1 Then
                    様070211F.ForeColor = Color.Blue
                End If
                If g有無f2(24) = 1 Then
                    様070211FZ.ForeColor = Color.Blue
                End If
                If g有無f2(25) = 1 Then
                    様070211.ForeColor = Color.Blue
                End If
                If g有無f2(26) = 1 Then
                    様070212F.ForeColor = Color.Blue
                End If
                If g有無f2(27) = 1 Then
                    様070212FZ.ForeColor = Color.Blue
                End If
                If g有無f2(28) = 1 Then
                    様070212.ForeColor = Color.Blue
                End If

                If g有無f2(52) = 1 Then
                    様070213F.ForeColor = Color.Blue
                End If
                If g有無f2(53) = 1 Then
                    様070213FZ.ForeColor = Color.Blue
                End If
                If g有無f2(54) = 1 Then
                    様070213.ForeColor = Color.Blue
                End If

                If g有無f2(68) = 1 Then
                    様070214F.ForeColor = Color.Blue
                End If
                If g有無f2(69) = 1 Then
                    様070214FZ.ForeColor = Color.Blue
                End If
                If g有無f2(70) = 1 Then
                    様070214.ForeColor = Color.Blue
                End If

                If g有無f2(81) = 1 Then
                    様070215F.ForeColor = Color.Blue
                End If
                If g有無f2(82) = 1 Then
                    様070215FZ.ForeColor = Color.Blue
                End If
                If g有無f2(83) = 1 Then
                    様070215.ForeColor = Color.Blue
                End If

                If g有無f3(3) = 1 Then
                    様070216F.ForeColor = Color.Blue
                End If
                If g有無f3(4) = 1 Then
                    様070216FZ.ForeColor = Color.Blue
                End If
                If g有無f3(5) = 1 Then
                    様070216.ForeColor = Color.Blue
                End If

                If g有無f3(21) = 1 Then
                    様070217F.ForeColor = Color.Blue
                End If
                If g有無f3(22) = 1 Then
                    様070217FZ.ForeColor = Color.Blue
                End If
                If g有無f3(23) = 1 Then
                    様070217.ForeColor = Color.Blue
                End If

                If g有無f3(24) = 1 Then
                    様070218F.ForeColor = Color.Blue
                End If
                If g有無f3(25) = 1 Then
                    様070218FZ.ForeColor = Color.Blue
                End If
                If g有無f3(26) = 1 Then
                    様070218.ForeColor = Color.Blue
                End If

                If g有無f3(27) = 1 Then
                    様070219F.ForeColor = Color.Blue
                End If
                If g有無f3(28) = 1 Then
                    様070219FZ.ForeColor = Color.Blue
                End If
                If g有無f3(29) = 1 Then
                    様070219.ForeColor = Color.Blue
                End If


                If g有無f3(62) = 1 Then
                    様07021AF.ForeColor = Color.Blue
                End If
                If g有無f3(63) = 1 Then
                    様07021AFZ.ForeColor = Color.Blue
                End If
                If g有無f3(64) = 1 Then
                    様07021A.ForeColor = Color.Blue
                End If
            End If
        End If

        ' gLock = 1 blocks 処理1 and 処理3 but not 処理4. For example, 処理3 with gLock 1 leaves 一括処理 in
        ' whatever state it already had. This code only ever enables the button, never disables
        ' it.
        If (処理1.Checked = True And gLock = 0) Or _
           (処理3.Checked = True And gLock = 0) Or (処理4.Checked = True) Then
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy
        End If

        ' Only the exact value 1 hides 事業名設定; 0 or any other gLock value shows it.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If

        ' The caption depends only on SelStatus() returning True ("選択処理") or not ("一括処理"). Only
        ' the normal path reaches this line.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If


    End Sub
    ''' <summary>
    ''' Sets up multiple-insurer mode and is reached only from Prs_ボタンCtrl when 複保 is checked. It
    ''' locks HCD, forces every item flag on, then enables controls much like the normal flag-driven
    ''' block but with its own mode test.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()
        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Color.Green
        HCD.Enabled = False
        ' A disabled HCD gets a pale yellow background (255,255,192) instead of the white the
        ' normal path sets.
        HCD.BackColor = Color.FromArgb(255, 255, 192)
        ' Clearing HCD means the next Prs_ボタンCtrl call with 複保 unticked refills HCD and HNM from
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at its top.
        HCD.Text = ""
        HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        '複数保険者は表示は全て
        Dim i As Integer
        ' Slots 1 to 99 cover every flag index this file tests (the highest is 83), so every
        ' g有無f2/g有無f3 test below passes. The arrays are shared, and Prs_ボタンCtrl's normal path
        ' reads them afterwards without reloading them here.
        For i = 1 To 99
            g有無f1(i) = 1
            g有無f2(i) = 1
            g有無f3(i) = 1
        Next


        ' This mode test differs from the normal path: it includes 処理6, ignores 処理2, and does not
        ' look at gLock. Because all flags are now 1, all 30 様 controls are enabled under any of
        ' these modes.
        If (処理4.Checked = True) Or (処理5.Checked = True) Or (処理6.Checked = True) Then
            ' Same control-to-slot and SEL_ pairing as the normal path (g有無f2 23–28, 52–54, 68–70,
            ' 81–83; g有無f3 3–5, 21–29, 62–64). SEL_ boxes are enabled only under 処理4, and this
            ' path has no loop that unchecks disabled boxes.
            If g有無f2(23) = 1 Then
                様070211F.Enabled = True
                様070211F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_038.Enabled = True
                End If
            End If
            If g有無f2(24) = 1 Then
                様070211FZ.Enabled = True
                様070211FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_039.Enabled = True
                End If
            End If
            If g有無f2(25) = 1 Then
                様070211.Enabled = True
                様070211.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_040.Enabled = True
                End If
            End If
            If g有無f2(26) = 1 Then
                様070212F.Enabled = True
                様070212F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_041.Enabled = True
                End If
            End If
            If g有無f2(27) = 1 Then
                様070212FZ.Enabled = True
                様070212FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_042.Enabled = True
                End If
            End If
            If g有無f2(28) = 1 Then
                様070212.Enabled = True
                様070212.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_043.Enabled = True
                End If
            End If

            If g有無f2(52) = 1 Then
                様070213F.Enabled = True
                様070213F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_044.Enabled = True
                End If
            End If
            If g有無f2(53) = 1 Then
                様070213FZ.Enabled = True
                様070213FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_045.Enabled = True
                End If
            End If
            If g有無f2(54) = 1 Then
                様070213.Enabled = True
                様070213.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_046.Enabled = True
                End If
            End If

            If g有無f2(68) = 1 Then
                様070214F.Enabled = True
                様070214F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_047.Enabled = True
                End If
            End If
            If g有無f2(69) = 1 Then
                様070214FZ.Enabled = True
                様070214FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_048.Enabled = True
                End If
            End If
            If g有無f2(70) = 1 Then
                様070214.Enabled = True
                様070214.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_049.Enabled = True
                End If
            End If

            If g有無f2(81) = 1 Then
                様070215F.Enabled = True
                様070215F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_050.Enabled = True
                End If
            End If
            If g有無f2(82) = 1 Then
                様070215FZ.Enabled = True
                様070215FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_051.Enabled = True
                End If
            End If
            If g有無f2(83) = 1 Then
                様070215.Enabled = True
                様070215.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_052.Enabled = True
                End If
            End If

            If g有無f3(3) = 1 Then
                様070216F.Enabled = True
                様070216F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_053.Enabled = True
                End If
            End If
            If g有無f3(4) = 1 Then
                様070216FZ.Enabled = True
                様070216FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_054.Enabled = True
                End If
            End If
            If g有無f3(5) = 1 Then
                様070216.Enabled = True
                様070216.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_055.Enabled = True
                End If
            End If
            If g有無f3(21) = 1 Then
                様070217F.Enabled = True
                様070217F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_199.Enabled = True
                End If
            End If
            If g有無f3(22) = 1 Then
                様070217FZ.Enabled = True
                様070217FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_200.Enabled = True
                End If
            End If
            If g有無f3(23) = 1 Then
                様070217.Enabled = True
                様070217.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_201.Enabled = True
                End If
            End If

            If g有無f3(24) = 1 Then
                様070218F.Enabled = True
                様070218F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_202.Enabled = True
                End If
            End If
            If g有無f3(25) = 1 Then
                様070218FZ.Enabled = True
                様070218FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_203.Enabled = True
                End If
            End If
            If g有無f3(26) = 1 Then
                様070218.Enabled = True
                様070218.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_204.Enabled = True
                End If
            End If

            If g有無f3(27) = 1 Then
                様070219F.Enabled = True
                様070219F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_205.Enabled = True
                End If
            End If
            If g有無f3(28) = 1 Then
                様070219FZ.Enabled = True
                様070219FZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_206.Enabled = True
                End If
            End If
            If g有無f3(29) = 1 Then
                様070219.Enabled = True
                様070219.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_207.Enabled = True
                End If
            End If


            If g有無f3(62) = 1 Then
                様07021AF.Enabled = True
                様07021AF.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_240.Enabled = True
                End If
            End If
            If g有無f3(63) = 1 Then
                様07021AFZ.Enabled = True
                様07021AFZ.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_241.Enabled = True
                End If
            End If
            If g有無f3(64) = 1 Then
                様07021A.Enabled = True
                様07021A.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_242.Enabled = True
                End If
            End If

            ' With every flag at 1, each of these tests passes, so under gJizen = 1 all 30
            ' controls end up blue. They must come after the black assignments above.
            If gJizen = 1 Then
                If g有無f2(23) = 1 Then
                    様070211F.ForeColor = Color.Blue
                End If
                If g有無f2(24) = 1 Then
                    様070211FZ.ForeColor = Color.Blue
                End If
                If g有無f2(25) = 1 Then
                    様070211.ForeColor = Color.Blue
                End If
                If g有無f2(26) = 1 Then
                    様070212F.ForeColor = Color.Blue
                End If
                If g有無f2(27) = 1 Then
                    様070212FZ.ForeColor = Color.Blue
                End If
                If g有無f2(28) = 1 Then
                    様070212.ForeColor = Color.Blue
                End If

                If g有無f2(52) = 1 Then
                    様070213F.ForeColor = Color.Blue
                End If
                If g有無f2(53) = 1 Then
                    様070213FZ.ForeColor = Color.Blue
                End If
                If g有無f2(54) = 1 Then
                    様070213.ForeColor = Color.Blue
                End If

                If g有無f2(68) = 1 Then
                    様070214F.ForeColor = Color.Blue
                End If
                If g有無f2(69) = 1 Then
                    様070214FZ.ForeColor = Color.Blue
                End If
                If g有無f2(70) = 1 Then
                    様070214.ForeColor = Color.Blue
                End If

                If g有無f2(81) = 1 Then
                    様070215F.ForeColor = Color.Blue
                End If
                If g有無f2(82) = 1 Then
                    様070215FZ.ForeColor = Color.Blue
                End If
                If g有無f2(83) = 1 Then
                    様070215.ForeColor = Color.Blue
                End If

                If g有無f3(3) = 1 Then
                    様070216F.ForeColor = Color.Blue
                End If
                If g有無f3(4) = 1 Then
                    様070216FZ.ForeColor = Color.Blue
                End If
                If g有無f3(5) = 1 Then
                    様070216.ForeColor = Color.Blue
                End If

                If g有無f3(21) = 1 Then
                    様070217F.ForeColor = Color.Blue
                End If
                If g有無f3(22) = 1 Then
                    様070217FZ.ForeColor = Color.Blue
                End If
                If g有無f3(23) = 1 Then
                    様070217.ForeColor = Color.Blue
                End If

                If g有無f3(24) = 1 Then
                    様070218F.ForeColor = Color.Blue
                End If
                If g有無f3(25) = 1 Then
                    様070218FZ.ForeColor = Color.Blue
                End If
                If g有無f3(26) = 1 Then
                    様070218.ForeColor = Color.Blue
                End If

                If g有無f3(27) = 1 Then
                    様070219F.ForeColor = Color.Blue
                End If
                If g有無f3(28) = 1 Then
                    様070219FZ.ForeColor = Color.Blue
                End If
                If g有無f3(29) = 1 Then
                    様070219.ForeColor = Color.Blue
                End If


                If g有無f3(62) = 1 Then
                    様07021AF.ForeColor = Color.Blue
                End If
                If g有無f3(63) = 1 Then
                    様07021AFZ.ForeColor = Color.Blue
                End If
                If g有無f3(64) = 1 Then
                    様07021A.ForeColor = Color.Blue
                End If
            End If
        End If

        ' Same 一括処理 enabling rule as the normal path. Its caption is not updated in this mode.
        If (処理1.Checked = True And gLock = 0) Or _
           (処理3.Checked = True And gLock = 0) Or (処理4.Checked = True) Then
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy
        End If

        ' Same rule as the normal path: only gLock = 1 hides 事業名設定.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' Every 処理1–処理5 change re-runs the full recompute. sender and e are unused because Prs_ボタンCtrl
    ''' reads all option states itself.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(sender As Object, e As EventArgs) Handles 処理1.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Switching to 処理2 takes the enable-all block when gLock is 0, or the flag-driven block with
    ''' unchecking when gLock is 1.
    ''' </summary>
    Protected Sub 処理2_CheckedChanged(sender As Object, e As EventArgs) Handles 処理2.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' 処理3 affects only whether 一括処理 is enabled, and then only while gLock is 0.
    ''' </summary>
    Protected Sub 処理3_CheckedChanged(sender As Object, e As EventArgs) Handles 処理3.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' 処理4 is the only option that enables SEL_ checkboxes and enables 一括処理 regardless of gLock.
    ''' </summary>
    Protected Sub 処理4_CheckedChanged(sender As Object, e As EventArgs) Handles 処理4.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' 処理5 takes the flag-driven block but enables no SEL_ boxes, so the normal path's loop
    ''' unchecks every SEL_ box that is still disabled.
    ''' </summary>
    Protected Sub 処理5_CheckedChanged(sender As Object, e As EventArgs) Handles 処理5.CheckedChanged
        Prs_ボタンCtrl()
    End Sub


End Class
