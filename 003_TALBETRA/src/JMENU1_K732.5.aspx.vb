' Code-behind for one menu page of a form set: it switches on and colours the buttons for twenty
' 様0703xx form entries, and handles clicks on two of them. Prs_ボタンCtrl decides what to switch on
' from the checked 処理 mode, the lock value gLock, the insurer number range, the per-form flags in
' g有無f2 and g有無f3, and gJizen. Every mode checkbox and 複保 calls it again on change, and
' HCD_TextChanged calls it after storing a new insurer number. Prs_ボタンCtrlFk sets up a
' multi-insurer state by forcing every flag to 1. The click handlers use the same mode checkboxes:
' they prepare and redirect, run preparation steps and then print, export a CSV, or open a PDF.
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Web.UI.WebControls

Partial Public Class JMENU1_K732
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Only switches things on: apart from 事業名設定, lbl報告 and the 一括処理 caption, nothing below sets
    ''' Enabled or Visible to False. So any control not reached keeps the state left by
    ''' Prs_ボタンCtrlOff and Prs_ClientCtrl, and those two calls must stay first.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        Prs_ボタンCtrlOff()
        Prs_ClientCtrl()

        ' An empty HCD is refilled with the current insurer number in three digits, for example 5
        ' becomes "005". HNM then gets the cm.Refer result for table 保険者マスタ and column HNM, with
        ' the condition "HCD = 005 and TCD = " plus the prefecture number.
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If


        ' The 有無 controls are made visible only when 複保 is unchecked and the insurer number lies
        ' from StHcd組 to 400 + 487 inclusive. For example, 890 fails the upper bound and leaves
        ' them as they were.
        If 複保.Checked Then
        Else
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= (400 + 487) Then
                有無Y070321F.Visible = True
                有無Y070321.Visible = True
                有無Y070322F.Visible = True
                有無Y070322.Visible = True
                有無Y070323F.Visible = True
                有無Y070323.Visible = True
                有無Y070324F.Visible = True
                有無Y070324.Visible = True
                有無Y070325F.Visible = True
                有無Y070325.Visible = True
                有無Y070326F.Visible = True
                有無Y070326.Visible = True
                有無Y070327F.Visible = True
                有無Y070327.Visible = True
                有無Y070328F.Visible = True
                有無Y070328.Visible = True
                有無Y070329F.Visible = True
                有無Y070329.Visible = True
                有無Y07032AF.Visible = True
                有無Y07032A.Visible = True
            End If
        End If


        ' First enabling path: 処理2 while unlocked, or 処理6 with any lock value, together with the
        ' same insurer range. Every one of the twenty buttons is enabled here with no flag check,
        ' unlike the path that starts at 95.
        If ((処理2.Checked And gLock = 0) Or 処理6.Checked) AndAlso (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= (400 + 487)) Then

            様070321F.Enabled = True : 様070321F.ForeColor = Color.Black
            様070321.Enabled = True : 様070321.ForeColor = Color.Black
            様070322F.Enabled = True : 様070322F.ForeColor = Color.Black
            様070322.Enabled = True : 様070322.ForeColor = Color.Black
            様070323F.Enabled = True : 様070323F.ForeColor = Color.Black
            様070323.Enabled = True : 様070323.ForeColor = Color.Black
            様070324F.Enabled = True : 様070324F.ForeColor = Color.Black
            様070324.Enabled = True : 様070324.ForeColor = Color.Black
            様070325F.Enabled = True : 様070325F.ForeColor = Color.Black
            様070325.Enabled = True : 様070325.ForeColor = Color.Black
            様070326F.Enabled = True : 様070326F.ForeColor = Color.Black
            様070326.Enabled = True : 様070326.ForeColor = Color.Black
            様070327F.Enabled = True : 様070327F.ForeColor = Color.Black
            様070327.Enabled = True : 様070327.ForeColor = Color.Black
            様070328F.Enabled = True : 様070328F.ForeColor = Color.Black
            様070328.Enabled = True : 様070328.ForeColor = Color.Black
            様070329F.Enabled = True : 様070329F.ForeColor = Color.Black
            様070329.Enabled = True : 様070329.ForeColor = Color.Black
            様07032AF.Enabled = True : 様07032AF.ForeColor = Color.Black
            様07032A.Enabled = True : 様07032A.ForeColor = Color.Black

            ' Must come after the black assignments above, because it overwrites them. With gJizen
            ' = 1 the result is blue.
            If gJizen = 1 Then
                様070321F.ForeColor = Color.Blue
                様070321.ForeColor = Color.Blue
                様070322F.ForeColor = Color.Blue
                様070322.ForeColor = Color.Blue
                様070323F.ForeColor = Color.Blue
                様070323.ForeColor = Color.Blue
                様070324F.ForeColor = Color.Blue
                様070324.ForeColor = Color.Blue
                様070325F.ForeColor = Color.Blue
                様070325.ForeColor = Color.Blue
                様070326F.ForeColor = Color.Blue
                様070326.ForeColor = Color.Blue
                様070327F.ForeColor = Color.Blue
                様070327.ForeColor = Color.Blue
                様070328F.ForeColor = Color.Blue
                様070328.ForeColor = Color.Blue
                様070329F.ForeColor = Color.Blue
                様070329.ForeColor = Color.Blue
                様07032AF.ForeColor = Color.Blue
                様07032A.ForeColor = Color.Blue
            End If

        End If

        ' Second enabling path: 処理4, 処理5, or 処理2 while locked. This path has no insurer range
        ' check. Each button is enabled only when its own flag is 1. The first ten buttons read
        ' g有無f2 at 37–40, 59, 60, 75, 76, 88 and 89. The next ten read g有無f3 at 10, 11, 42–47, 69
        ' and 70. Under 処理4 the paired SEL checkbox is also enabled.
        If (処理4.Checked Or 処理5.Checked) Or (処理2.Checked And gLock = 1) Then
            If g有無f2(37) = 1 Then
                様070321F.Enabled = True : 様070321F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_094.Enabled = True
            End If
            If g有無f2(38) = 1 Then
                様070321.Enabled = True : 様070321.ForeColor = Color.Black
                If 処理4.Checked Then SEL_095.Enabled = True
            End If
            If g有無f2(39) = 1 Then
                様070322F.Enabled = True : 様070322F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_096.Enabled = True
            End If
            If g有無f2(40) = 1 Then
                様070322.Enabled = True : 様070322.ForeColor = Color.Black
                If 処理4.Checked Then SEL_097.Enabled = True
            End If
            If g有無f2(59) = 1 Then
                様070323F.Enabled = True : 様070323F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_098.Enabled = True
            End If
            If g有無f2(60) = 1 Then
                様070323.Enabled = True : 様070323.ForeColor = Color.Black
                If 処理4.Checked Then SEL_099.Enabled = True
            End If
            If g有無f2(75) = 1 Then
                様070324F.Enabled = True : 様070324F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_100.Enabled = True
            End If
            If g有無f2(76) = 1 Then
                様070324.Enabled = True : 様070324.ForeColor = Color.Black
                If 処理4.Checked Then SEL_101.Enabled = True
            End If
            If g有無f2(88) = 1 Then
                様070325F.Enabled = True : 様070325F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_102.Enabled = True
            End If
            If g有無f2(89) = 1 Then
                様070325.Enabled = True : 様070325.ForeColor = Color.Black
                If 処理4.Checked Then SEL_103.Enabled = True
            End If
            If g有無f3(10) = 1 Then
                様070326F.Enabled = True : 様070326F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_104.Enabled = True
            End If
            If g有無f3(11) = 1 Then
                様070326.Enabled = True : 様070326.ForeColor = Color.Black
                If 処理4.Checked Then SEL_105.Enabled = True
            End If
            If g有無f3(42) = 1 Then
                様070327F.Enabled = True : 様070327F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_220.Enabled = True
            End If
            If g有無f3(43) = 1 Then
                様070327.Enabled = True : 様070327.ForeColor = Color.Black
                If 処理4.Checked Then SEL_221.Enabled = True
            End If
            If g有無f3(44) = 1 Then
                様070328F.Enabled = True : 様070328F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_222.Enabled = True
            End If
            If g有無f3(45) = 1 Then
                様070328.Enabled = True : 様070328.ForeColor = Color.Black
                If 処理4.Checked Then SEL_223.Enabled = True
            End If
            If g有無f3(46) = 1 Then
                様070329F.Enabled = True : 様070329F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_224.Enabled = True
            End If
            If g有無f3(47) = 1 Then
                様070329.Enabled = True : 様070329.ForeColor = Color.Black
                If 処理4.Checked Then SEL_225.Enabled = True
            End If
            If g有無f3(69) = 1 Then
                様07032AF.Enabled = True : 様07032AF.ForeColor = Color.Black
                If 処理4.Checked Then SEL_247.Enabled = True
            End If
            If g有無f3(70) = 1 Then
                様07032A.Enabled = True : 様07032A.ForeColor = Color.Black
                If 処理4.Checked Then SEL_248.Enabled = True
            End If
            ' Unchecks every SEL checkbox that ended up disabled, so no hidden choice survives a
            ' mode change. Names are built in three digits, for example ix = 7 gives "SEL_007".
            ' Numbers with no matching control are skipped.
            For ix As Integer = 1 To 選択数
                If CType(Me.Page.FindControl("SEL_" & ix.ToString("000")), CheckBox) IsNot Nothing Then
                    If CType(Me.Page.FindControl("SEL_" & ix.ToString("000")), CheckBox).Enabled = False Then
                        CType(Me.Page.FindControl("SEL_" & ix.ToString("000")), CheckBox).Checked = False
                    End If
                End If
            Next
            ' Repeats the flag tests from above, so only the buttons this path enabled turn blue.
            ' Buttons whose flag is not 1 keep their earlier colour.
            If gJizen = 1 Then
                If g有無f2(37) = 1 Then : 様070321F.ForeColor = Color.Blue : End If
                If g有無f2(38) = 1 Then : 様070321.ForeColor = Color.Blue : End If
                If g有無f2(39) = 1 Then : 様070322F.ForeColor = Color.Blue : End If
                If g有無f2(40) = 1 Then : 様070322.ForeColor = Color.Blue : End If
                If g有無f2(59) = 1 Then : 様070323F.ForeColor = Color.Blue : End If
                If g有無f2(60) = 1 Then : 様070323.ForeColor = Color.Blue : End If
                If g有無f2(75) = 1 Then : 様070324F.ForeColor = Color.Blue : End If
                If g有無f2(76) = 1 Then : 様070324.ForeColor = Color.Blue : End If
                If g有無f2(88) = 1 Then : 様070325F.ForeColor = Color.Blue : End If
                If g有無f2(89) = 1 Then : 様070325.ForeColor = Color.Blue : End If
                If g有無f3(10) = 1 Then : 様070326F.ForeColor = Color.Blue : End If
                If g有無f3(11) = 1 Then : 様070326.ForeColor = Color.Blue : End If
                If g有無f3(42) = 1 Then : 様070327F.ForeColor = Color.Blue : End If
                If g有無f3(43) = 1 Then : 様070327.ForeColor = Color.Blue : End If
                If g有無f3(44) = 1 Then : 様070328F.ForeColor = Color.Blue : End If
                If g有無f3(45) = 1 Then : 様070328.ForeColor = Color.Blue : End If
                If g有無f3(46) = 1 Then : 様070329F.ForeColor = Color.Blue : End If
                If g有無f3(47) = 1 Then : 様070329.ForeColor = Color.Blue : End If
                If g有無f3(69) = 1 Then : 様07032AF.ForeColor = Color.Blue : End If
                If g有無f3(70) = 1 Then : 様07032A.ForeColor = Color.Blue : End If
            End If
        End If

        ' 処理1 and 処理3 need gLock = 0, but 処理4 enables 一括処理 whatever the lock value is.
        If (処理1.Checked And gLock = 0) Or (処理3.Checked And gLock = 0) Or (処理4.Checked) Then
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy
        End If

        ' Only a gLock of exactly 1 hides 事業名設定; 0 and any other value show it.
        If gLock = 1 Then : 事業名設定.Visible = False
        Else : 事業名設定.Visible = True
        End If
        ' gopt2 is compared as a string, so only "1" hides lbl報告.
        If gopt2 = "1" Then
            lbl報告.Visible = False
        Else
            lbl報告.Visible = True
        End If

        ' The caption is chosen again on every pass, from the result of SelStatus.
        If SelStatus() = True Then : 一括処理.Text = "選択処理"
        Else : 一括処理.Text = "一括処理"
        End If


    End Sub
    ''' <summary>
    ''' Puts the page into the 複保 state. It blanks and locks HCD, sets its background to light
    ''' yellow (255, 255, 192) and shows 複数保険者処理 in HNM. It then sets entries 1–99 of g有無f1, g有無f2
    ''' and g有無f3 to 1. Because those flags are shared, every flag test below passes, and any later
    ''' reader of the arrays also sees 1 until something resets them. This method does not call
    ''' Prs_ボタンCtrlOff, so it only adds to the current control state. Its mode test includes 処理6 and
    ''' has no insurer range check, unlike Prs_ボタンCtrl.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()
        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Color.Green
        HCD.Enabled = False
        HCD.BackColor = Color.FromArgb(255, 255, 192)
        HCD.Text = ""
        HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        ' Index 0 of each array is left untouched; only 1 to 99 are set.
        For ix As Integer = 1 To 99
            g有無f1(ix) = 1
            g有無f2(ix) = 1
            g有無f3(ix) = 1
        Next ix


        ' With every flag forced to 1 just above, each test in this block is true. Under 処理4, 処理5
        ' or 処理6 all twenty buttons are enabled, and under 処理4 all twenty paired SEL checkboxes as
        ' well.
        If (処理4.Checked Or 処理5.Checked Or 処理6.Checked) Then
            If g有無f2(37) = 1 Then
                様070321F.Enabled = True : 様070321F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_094.Enabled = True
            End If
            If g有無f2(38) = 1 Then
                様070321.Enabled = True : 様070321.ForeColor = Color.Black
                If 処理4.Checked Then SEL_095.Enabled = True
            End If
            If g有無f2(39) = 1 Then
                様070322F.Enabled = True : 様070322F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_096.Enabled = True
            End If
            If g有無f2(40) = 1 Then
                様070322.Enabled = True : 様070322.ForeColor = Color.Black
                If 処理4.Checked Then SEL_097.Enabled = True
            End If
            If g有無f2(59) = 1 Then
                様070323F.Enabled = True : 様070323F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_098.Enabled = True
            End If
            If g有無f2(60) = 1 Then
                様070323.Enabled = True : 様070323.ForeColor = Color.Black
                If 処理4.Checked Then SEL_099.Enabled = True
            End If
            If g有無f2(75) = 1 Then
                様070324F.Enabled = True : 様070324F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_100.Enabled = True
            End If
            If g有無f2(76) = 1 Then
                様070324.Enabled = True : 様070324.ForeColor = Color.Black
                If 処理4.Checked Then SEL_101.Enabled = True
            End If
            If g有無f2(88) = 1 Then
                様070325F.Enabled = True : 様070325F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_102.Enabled = True
            End If
            If g有無f2(89) = 1 Then
                様070325.Enabled = True : 様070325.ForeColor = Color.Black
                If 処理4.Checked Then SEL_103.Enabled = True
            End If
            If g有無f3(10) = 1 Then
                様070326F.Enabled = True : 様070326F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_104.Enabled = True
            End If
            If g有無f3(11) = 1 Then
                様070326.Enabled = True : 様070326.ForeColor = Color.Black
                If 処理4.Checked Then SEL_105.Enabled = True
            End If
            If g有無f3(42) = 1 Then
                様070327F.Enabled = True : 様070327F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_220.Enabled = True
            End If
            If g有無f3(43) = 1 Then
                様070327.Enabled = True : 様070327.ForeColor = Color.Black
                If 処理4.Checked Then SEL_221.Enabled = True
            End If
            If g有無f3(44) = 1 Then
                様070328F.Enabled = True : 様070328F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_222.Enabled = True
            End If
            If g有無f3(45) = 1 Then
                様070328.Enabled = True : 様070328.ForeColor = Color.Black
                If 処理4.Checked Then SEL_223.Enabled = True
            End If
            If g有無f3(46) = 1 Then
                様070329F.Enabled = True : 様070329F.ForeColor = Color.Black
                If 処理4.Checked Then SEL_224.Enabled = True
            End If
            If g有無f3(47) = 1 Then
                様070329.Enabled = True : 様070329.ForeColor = Color.Black
                If 処理4.Checked Then SEL_225.Enabled = True
            End If
            If g有無f3(69) = 1 Then
                様07032AF.Enabled = True : 様07032AF.ForeColor = Color.Black
                If 処理4.Checked Then SEL_247.Enabled = True
            End If
            If g有無f3(70) = 1 Then
                様07032A.Enabled = True : 様07032A.ForeColor = Color.Black
                If 処理4.Checked Then SEL_248.Enabled = True
            End If
            ' Repeats the flag tests, so with gJizen = 1 all twenty buttons end up blue here.
            If gJizen = 1 Then
                If g有無f2(37) = 1 Then : 様070321F.ForeColor = Color.Blue : End If
                If g有無f2(38) = 1 Then : 様070321.ForeColor = Color.Blue : End If
                If g有無f2(39) = 1 Then : 様070322F.ForeColor = Color.Blue : End If
                If g有無f2(40) = 1 Then : 様070322.ForeColor = Color.Blue : End If
                If g有無f2(59) = 1 Then : 様070323F.ForeColor = Color.Blue : End If
                If g有無f2(60) = 1 Then : 様070323.ForeColor = Color.Blue : End If
                If g有無f2(75) = 1 Then : 様070324F.ForeColor = Color.Blue : End If
                If g有無f2(76) = 1 Then : 様070324.ForeColor = Color.Blue : End If
                If g有無f2(88) = 1 Then : 様070325F.ForeColor = Color.Blue : End If
                If g有無f2(89) = 1 Then : 様070325.ForeColor = Color.Blue : End If
                If g有無f3(10) = 1 Then : 様070326F.ForeColor = Color.Blue : End If
                If g有無f3(11) = 1 Then : 様070326.ForeColor = Color.Blue : End If
                If g有無f3(42) = 1 Then : 様070327F.ForeColor = Color.Blue : End If
                If g有無f3(43) = 1 Then : 様070327.ForeColor = Color.Blue : End If
                If g有無f3(44) = 1 Then : 様070328F.ForeColor = Color.Blue : End If
                If g有無f3(45) = 1 Then : 様070328.ForeColor = Color.Blue : End If
                If g有無f3(46) = 1 Then : 様070329F.ForeColor = Color.Blue : End If
                If g有無f3(47) = 1 Then : 様070329.ForeColor = Color.Blue : End If
                If g有無f3(69) = 1 Then : 様07032AF.ForeColor = Color.Blue : End If
                If g有無f3(70) = 1 Then : 様07032A.ForeColor = Color.Blue : End If
            End If
        End If

        ' Same 一括処理 and 事業名設定 rules as at the end of Prs_ボタンCtrl. This method does not touch lbl報告
        ' or the 一括処理 caption.
        If (処理1.Checked And gLock = 0) Or (処理3.Checked And gLock = 0) Or (処理4.Checked) Then
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy
        End If

        If gLock = 1 Then : 事業名設定.Visible = False
        Else : 事業名設定.Visible = True
        End If
    End Sub
#Region " チェック処理 チェンジイベント "
    ''' <summary>
    ''' Each mode checkbox and 複保 recompute the whole button state through Prs_ボタンCtrl rather than
    ''' adjusting single controls.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 処理1.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 処理2.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 処理3.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 処理4.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 処理5.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 処理6.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 複保_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 複保.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
#End Region

#Region " テキストボックス チェンジイベント "
    Protected Sub HCD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HCD.TextChanged
        ' Non-numeric input, or a number beyond the Integer range, falls back to the current
        ' insurer number, so the assignment below always gets a valid number.
        If IsNumeric(HCD.Text) = False OrElse Math.Round(CDbl(HCD.Text)) > Integer.MaxValue OrElse Math.Round(CDbl(HCD.Text)) < Integer.MinValue Then
            ' Assigning the Integer to Text converts it to its decimal string, so the conversion
            ' on the next line cannot fail.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        End If
        ' The implicit String-to-Integer conversion rounds half to even, as Math.Round does in the
        ' check above. For example, "12.5" becomes 12 and is shown as "012" two lines later.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        ' The number is also copied into pm, and pm is stored in Session("Param"), so later
        ' requests in this session read the new value.
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        Session("Param") = pm
        ' Normalises the display to three digits, for example 7 becomes "007". This also means the
        ' HCD test in Prs_ボタンCtrl finds the box non-empty and leaves it alone.
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        ' Prs_ボタンCtrl runs last, after the number, the session value and HNM are updated, because
        ' its range checks and flag tests read that shared state.
        Prs_有無Set()
        Prs_状況Set()
        Prs_ボタンCtrl()
    End Sub
#End Region

#Region " ボタン クリックイベント "
    ''' <summary>
    ''' Mode-driven click handler. 処理2 runs preparation (only when unlocked) and redirects to the
    ''' entry page. 処理4 or 処理5 run the pt steps. 処理4 then prints and 処理5 writes a CSV, and 処理6 opens
    ''' a PDF. Each block tests its own checkbox, so more than one can run on one click.
    ''' </summary>
    Protected Sub 様070321F_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070321F.Click
        Dim ix As Integer = 0
        ' "7321" is passed to this call and to every preparation, update and pt call below in this
        ' handler.
        Prs_処理Ctrl("7321")
        If 処理2.Checked Then
            ' When locked, preparation and update are skipped, but the redirect below still
            ' happens.
            If gLock = 0 Then
                mae.Open()
                Try
                ' JIS前07 is called 36 times with "JISY08KF731" and ix running from 1 to 36, then
                ' once with "JISY08KF732" and 0. There is no Catch, so an exception still closes
                ' mae but propagates, and the kou step and the redirect do not run.
                For ix = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ix, "7321", Mn.複保F, StHcd組, (400 + 487))
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7321", Mn.複保F, StHcd組, (400 + 487))
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                ' kou receives year, prefecture and insurer through properties rather than
                ' arguments, so they must be set before J070321F更1 and J070321F更2. That order must
                ' be kept.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ : kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321F更1(0, "7321")
                kou.J070321F更2(0, "7321")
                Finally
                kou.Close()
                End Try

            End If
            ' Response.Redirect with one argument ends the response, so the 処理4/5/6 blocks below
            ' are not reached in the 処理2 case.
            Response.Redirect("J070321F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            ' pt takes its year, month, prefecture, insurer and gdiv through properties, so they
            ' must be assigned before the steps below.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ : pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ : pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ : pt.gdiv = gdiv
            ' The eight pt steps run in order. An exception stops the remaining steps and is shown
            ' in JMsgBox, and the print or CSV step below is skipped. pt is closed either way.
            Try
                ' The first four steps get Mn.複保F as well as "7321", and the last four get only
                ' "7321".
                pt.J070321FS1(Mn.複保F, "7321")
                pt.J070321FS2(Mn.複保F, "7321")
                pt.J070321FS3(Mn.複保F, "7321")
                pt.J070321FS4(Mn.複保F, "7321")
                pt.J070321FS5("7321")
                pt.J070321FS6("7321")
                pt.J070321FS7("7321")
                pt.J070321FS8("7321")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（２－１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            ' 94 matches SEL_094, the checkbox enabled together with this button under 処理4.
            Call PriSelSet(94)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（２－１）附表")
            ' Runs after the print window call, then the action is logged under the insurer name
            ' now in HNM. Prs_状況Set runs last.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, (400 + 487))
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－１）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070321F1", "様式７－３（２－１）附表", "実様7-3(2-1)附.csv")
        End If
        If 処理6.Checked Then
            ' The file name ends with the four-digit year of gﾈﾝﾄﾞ plus ".pdf", so gﾈﾝﾄﾞ must
            ' support the "yyyy" format.
            Call Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same mode pattern as 様070321F_Click but lighter. Preparation is a single JIS前07 call with
    ''' "JISY08K7" and 0, and there is one update call, J070321更. There are no pt steps, so 処理5 goes
    ''' straight to the CSV.
    ''' </summary>
    Protected Sub 様070321_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070321.Click
        Prs_処理Ctrl("7321")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' As in the F handler there is no Catch: on an exception mae is closed, and the
                ' kou step and the redirect are skipped.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7321", Mn.複保F, StHcd組, (400 + 487))
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ : kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321更(0, "7321")
                Finally
                kou.Close()
                End Try

            End If
            Call Response.Redirect("J070321画.aspx")
        End If
        If 処理4.Checked Then
            ' 95 matches SEL_095, the checkbox enabled together with this button under 処理4.
            Call PriSelSet(95)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（２－１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, (400 + 487))
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070321", "様式７－３（２－１）", "実様7-3(2-1).csv")
        End If
        If 処理6.Checked Then
            ' Same naming as the F handler without the F, again keyed by the year of gﾈﾝﾄﾞ.
            Call Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
#End Region

End Class
