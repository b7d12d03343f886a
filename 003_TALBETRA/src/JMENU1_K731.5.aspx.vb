' Runs one menu page: it sets which form buttons and selection checkboxes can be used in the
' chosen processing mode, then carries out the action for a clicked form button. Changing any mode
' option, the 複保 checkbox or the insurer number in HCD ends in Prs_ボタンCtrl. That method rebuilds
' the button state from 処理1 to 処理6, gLock, gJizen and the flag arrays g有無f2 and g有無f3.
' Prs_ボタンCtrlFk sets every flag to 1 first and then applies much the same rules. The click
' handlers run data steps and redirect (処理2), prepare and print (処理4), export CSV (処理5) or open a
' formula PDF (処理6).
Option Explicit On
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.HttpServerUtility

Partial Public Class JMENU1_K731
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Rebuilds the enabled, visible and colour state of the form buttons, the SEL_ checkboxes and
    ''' the 一括処理 button from the current mode, lock and flag values. It is called after every mode
    ''' change and after an insurer-number change.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        ' Apart from 事業名設定 and lbl報告, every branch below only turns controls on or recolours them.
        ' Anything left off therefore comes from this call, so it has to stay first.
        Prs_ボタンCtrlOff() '共通ボタンをOFF
        Prs_ClientCtrl()    'ClientScriptからのｼｬｯﾏ実行

        ' If HCD is empty, it is filled from the current insurer number as three digits (5 becomes
        ' "005"), and HNM is looked up with that padded text and the prefecture number.
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        '##################################################################################
        '　複数保険者ボタン設定関連
        '##################################################################################
        If 複保.Checked = False Then
            ' With 複保 unchecked, the ten pairs of 有無 labels are shown only for insurer numbers
            ' from StHcd組 up to 887, both ends included. Numbers outside that range leave the
            ' labels as the reset call left them.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                有無Y070311F.Visible = True
                有無Y070311.Visible = True
                有無Y070312F.Visible = True
                有無Y070312.Visible = True
                有無Y070313F.Visible = True
                有無Y070313.Visible = True
                有無Y070314F.Visible = True
                有無Y070314.Visible = True
                有無Y070315F.Visible = True
                有無Y070315.Visible = True
                有無Y070316F.Visible = True
                有無Y070316.Visible = True
                有無Y070317F.Visible = True
                有無Y070317.Visible = True
                有無Y070318F.Visible = True
                有無Y070318.Visible = True
                有無Y070319F.Visible = True
                有無Y070319.Visible = True
                有無Y07031AF.Visible = True
                有無Y07031A.Visible = True

            End If
        End If

        ' In mode 処理2 while unlocked (gLock = 0), or in mode 処理6, all ten button pairs become
        ' usable whatever the g有無 flags hold, but only inside the same insurer-number range.
        If (処理2.Checked = True And gLock = 0) Or 処理6.Checked = True Then
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                様070311F.Enabled = True
                様070311F.ForeColor = Drawing.Color.Black
                様070311.Enabled = True
                様070311.ForeColor = Drawing.Color.Black
                様070312F.Enabled = True
                様070312F.ForeColor = Drawing.Color.Black
                様070312.Enabled = True
                様070312.ForeColor = Drawing.Color.Black
                様070313F.Enabled = True
                様070313F.ForeColor = Drawing.Color.Black
                様070313.Enabled = True
                様070313.ForeColor = Drawing.Color.Black
                様070314F.Enabled = True
                様070314F.ForeColor = Drawing.Color.Black
                様070314.Enabled = True
                様070314.ForeColor = Drawing.Color.Black
                様070315F.Enabled = True
                様070315F.ForeColor = Drawing.Color.Black
                様070315.Enabled = True
                様070315.ForeColor = Drawing.Color.Black
                様070316F.Enabled = True
                様070316F.ForeColor = Drawing.Color.Black
                様070316.Enabled = True
                様070316.ForeColor = Drawing.Color.Black
                様070317F.Enabled = True
                様070317F.ForeColor = Drawing.Color.Black
                様070317.Enabled = True
                様070317.ForeColor = Drawing.Color.Black
                様070318F.Enabled = True
                様070318F.ForeColor = Drawing.Color.Black
                様070318.Enabled = True
                様070318.ForeColor = Drawing.Color.Black
                様070319F.Enabled = True
                様070319F.ForeColor = Drawing.Color.Black
                様070319.Enabled = True
                様070319.ForeColor = Drawing.Color.Black
                様07031AF.Enabled = True
                様07031AF.ForeColor = Drawing.Color.Black
                様07031A.Enabled = True
                様07031A.ForeColor = Drawing.Color.Black

                '##################################################################################
                ' 事前点検なら開始色は青
                '##################################################################################
                If gJizen = 1 Then
                    様070311F.ForeColor = Drawing.Color.Blue
                    様070311.ForeColor = Drawing.Color.Blue
                    様070312F.ForeColor = Drawing.Color.Blue
                    様070312.ForeColor = Drawing.Color.Blue
                    様070313F.ForeColor = Drawing.Color.Blue
                    様070313.ForeColor = Drawing.Color.Blue
                    様070314F.ForeColor = Drawing.Color.Blue
                    様070314.ForeColor = Drawing.Color.Blue
                    様070315F.ForeColor = Drawing.Color.Blue
                    様070315.ForeColor = Drawing.Color.Blue
                    様070316F.ForeColor = Drawing.Color.Blue
                    様070316.ForeColor = Drawing.Color.Blue
                    様070317F.ForeColor = Drawing.Color.Blue
                    様070317.ForeColor = Drawing.Color.Blue
                    様070318F.ForeColor = Drawing.Color.Blue
                    様070318.ForeColor = Drawing.Color.Blue
                    様070319F.ForeColor = Drawing.Color.Blue
                    様070319.ForeColor = Drawing.Color.Blue
                    様07031AF.ForeColor = Drawing.Color.Blue
                    様07031A.ForeColor = Drawing.Color.Blue
                End If
            End If
        End If

        ' In modes 処理4 and 処理5, or 処理2 while locked, each button is enabled only when its own flag
        ' slot is 1. For example, 様070311F depends on g有無f2(33), 様070316F on g有無f3(8) and 様07031A
        ' on g有無f3(68). Only in 処理4 is the matching SEL_ checkbox enabled too.
        If 処理4.Checked = True Or 処理5.Checked = True Or (処理2.Checked = True And gLock = 1) Then
            If g有無f2(33) = 1 Then
                様070311F.Enabled = True
                様070311F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    ' The SEL_ numbers follow the buttons in order, 080 to 091, then jump to 214
                    ' to 219 and 245 to 246. Each one matches the number that the click handler
                    ' passes to PriSelSet.
                    SEL_080.Enabled = True
                End If
            End If
            If g有無f2(34) = 1 Then
                様070311.Enabled = True
                様070311.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_081.Enabled = True
                End If
            End If
            If g有無f2(35) = 1 Then
                様070312F.Enabled = True
                様070312F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_082.Enabled = True
                End If
            End If
            If g有無f2(36) = 1 Then
                様070312.Enabled = True
                様070312.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_083.Enabled = True
                End If
            End If
            If g有無f2(57) = 1 Then
                様070313F.Enabled = True
                様070313F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_084.Enabled = True
                End If
            End If
            If g有無f2(58) = 1 Then
                様070313.Enabled = True
                様070313.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_085.Enabled = True
                End If
            End If
            If g有無f2(73) = 1 Then
                様070314F.Enabled = True
                様070314F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_086.Enabled = True
                End If
            End If
            If g有無f2(74) = 1 Then
                様070314.Enabled = True
                様070314.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_087.Enabled = True
                End If
            End If
            If g有無f2(86) = 1 Then
                様070315F.Enabled = True
                様070315F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_088.Enabled = True
                End If
            End If
            If g有無f2(87) = 1 Then
                様070315.Enabled = True
                様070315.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_089.Enabled = True
                End If
            End If
            If g有無f3(8) = 1 Then
                様070316F.Enabled = True
                様070316F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_090.Enabled = True
                End If
            End If
            If g有無f3(9) = 1 Then
                様070316.Enabled = True
                様070316.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_091.Enabled = True
                End If
            End If
            If g有無f3(36) = 1 Then
                様070317F.Enabled = True
                様070317F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_214.Enabled = True
                End If
            End If
            If g有無f3(37) = 1 Then
                様070317.Enabled = True
                様070317.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_215.Enabled = True
                End If
            End If
            If g有無f3(38) = 1 Then
                様070318F.Enabled = True
                様070318F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_216.Enabled = True
                End If
            End If
            If g有無f3(39) = 1 Then
                様070318.Enabled = True
                様070318.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_217.Enabled = True
                End If
            End If
            If g有無f3(40) = 1 Then
                様070319F.Enabled = True
                様070319F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_218.Enabled = True
                End If
            End If
            If g有無f3(41) = 1 Then
                様070319.Enabled = True
                様070319.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_219.Enabled = True
                End If
            End If
            If g有無f3(67) = 1 Then
                様07031AF.Enabled = True
                様07031AF.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_245.Enabled = True
                End If
            End If
            If g有無f3(68) = 1 Then
                様07031A.Enabled = True
                様07031A.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_246.Enabled = True
                End If
            End If

            ' Clears the tick on every SEL_ checkbox that stayed disabled, so a form whose flag is
            ' not 1 cannot stay selected for printing. Names are built with three digits (C1 = 80
            ' gives "SEL_080"), and numbers with no matching checkbox on the page are skipped.
            ' This loop runs only in the modes of the enclosing block.
            For C1 = 1 To 選択数
                If CType(Page.FindControl("SEL_" + C1.ToString("000")), System.Web.UI.WebControls.CheckBox) Is Nothing = False Then
                    If CType(Page.FindControl("SEL_" + C1.ToString("000")), System.Web.UI.WebControls.CheckBox).Enabled = False Then
                        CType(Page.FindControl("SEL_" + C1.ToString("000")), System.Web.UI.WebControls.CheckBox).Checked = False
                    End If
                End If
            Next

            ' In a pre-check run, only the buttons enabled by their flags above are recoloured
            ' blue; disabled ones keep their colour.
            If gJizen = 1 Then
                If g有無f2(33) = 1 Then
                    様070311F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(34) = 1 Then
                    様070311.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(35) = 1 Then
                    様070312F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(36) = 1 Then
                    様070312.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(57) = 1 Then
                    様070313F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(58) = 1 Then
                    様070313.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(73) = 1 Then
                    様070314F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(74) = 1 Then
                    様070314.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(86) = 1 Then
                    様070315F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(87) = 1 Then
                    様070315.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(8) = 1 Then
                    様070316F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(9) = 1 Then
                    様070316.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(36) = 1 Then
                    様070317F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(37) = 1 Then
                    様070317.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(38) = 1 Then
                    様070318F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(39) = 1 Then
                    様070318.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(40) = 1 Then
                    様070319F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(41) = 1 Then
                    様070319.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(67) = 1 Then
                    様07031AF.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(68) = 1 Then
                    様07031A.ForeColor = Drawing.Color.Blue
                End If
            End If
        End If

        ' 一括処理 becomes usable in 処理1 or 処理3 only while unlocked, and in 処理4 whatever gLock is.
        If (処理1.Checked = True And gLock = 0) Or (処理3.Checked = True And gLock = 0) Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If
        ' 事業名設定 is hidden while the data is locked (gLock = 1) and shown otherwise.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If
        ' lbl報告 is hidden only when gopt2 is exactly the string "1".
        If gopt2 = "1" Then 'CSVにも報告を含めない？
            lbl報告.Visible = False
        Else
            lbl報告.Visible = True
        End If

        ' The same button is relabelled by SelStatus: "選択処理" when it returns True and "一括処理"
        ' otherwise. Only the text changes here.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub

    ''' <summary>
    ''' Sets up the page for the multi-insurer case. HCD is locked with a pale yellow background and
    ''' emptied, HNM gets a fixed label, and the check and print time labels are cleared.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()
        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Drawing.Color.Green
        HCD.Enabled = False
        HCD.BackColor = Drawing.Color.FromArgb(255, 255, 192)
        ' Emptying HCD means a later Prs_ボタンCtrl call will refill it from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, because of
        ' the empty-text check there.
        HCD.Text = ""
        HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        ' Every slot from 1 to 99 in all three flag arrays is set to 1, so every flag test below
        ' passes. In 処理4, 処理5 or 処理6 each button pair is therefore enabled. Slot 0 is left
        ' unchanged.
        For C1 = 1 To 99
            g有無f1(C1) = 1
            g有無f2(C1) = 1
            g有無f3(C1) = 1
        Next

        ' This branch uses 処理6 where Prs_ボタンCtrl uses locked 処理2. It has no insurer-number range
        ' check and no loop that clears disabled SEL_ checkboxes.
        If 処理4.Checked = True Or 処理5.Checked = True Or 処理6.Checked = True Then
            If g有無f2(33) = 1 Then
                様070311F.Enabled = True
                様070311F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_080.Enabled = True
                End If
            End If
            If g有無f2(34) = 1 Then
                様070311.Enabled = True
                様070311.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_081.Enabled = True
                End If
            End If
            If g有無f2(35) = 1 Then
                様070312F.Enabled = True
                様070312F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_082.Enabled = True
                End If
            End If
            If g有無f2(36) = 1 Then
                様070312.Enabled = True
                様070312.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_083.Enabled = True
                End If
            End If
            If g有無f2(57) = 1 Then
                様070313F.Enabled = True
                様070313F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_084.Enabled = True
                End If
            End If
            If g有無f2(58) = 1 Then
                様070313.Enabled = True
                様070313.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_085.Enabled = True
                End If
            End If
            If g有無f2(73) = 1 Then
                様070314F.Enabled = True
                様070314F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_086.Enabled = True
                End If
            End If
            If g有無f2(74) = 1 Then
                様070314.Enabled = True
                様070314.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_087.Enabled = True
                End If
            End If
            If g有無f2(86) = 1 Then
                様070315F.Enabled = True
                様070315F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_088.Enabled = True
                End If
            End If
            If g有無f2(87) = 1 Then
                様070315.Enabled = True
                様070315.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_089.Enabled = True
                End If
            End If
            If g有無f3(8) = 1 Then
                様070316F.Enabled = True
                様070316F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_090.Enabled = True
                End If
            End If
            If g有無f3(9) = 1 Then
                様070316.Enabled = True
                様070316.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_091.Enabled = True
                End If
            End If
            If g有無f3(36) = 1 Then
                様070317F.Enabled = True
                様070317F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_214.Enabled = True
                End If
            End If
            If g有無f3(37) = 1 Then
                様070317.Enabled = True
                様070317.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_215.Enabled = True
                End If
            End If
            If g有無f3(38) = 1 Then
                様070318F.Enabled = True
                様070318F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_216.Enabled = True
                End If
            End If
            If g有無f3(39) = 1 Then
                様070318.Enabled = True
                様070318.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_217.Enabled = True
                End If
            End If
            If g有無f3(40) = 1 Then
                様070319F.Enabled = True
                様070319F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_218.Enabled = True
                End If
            End If
            If g有無f3(41) = 1 Then
                様070319.Enabled = True
                様070319.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_219.Enabled = True
                End If
            End If
            If g有無f3(67) = 1 Then
                様07031AF.Enabled = True
                様07031AF.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_245.Enabled = True
                End If
            End If
            If g有無f3(68) = 1 Then
                様07031A.Enabled = True
                様07031A.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_246.Enabled = True
                End If
            End If

            ' With every flag at 1, a pre-check run (gJizen = 1) turns every enabled button blue.
            If gJizen = 1 Then
                If g有無f2(33) = 1 Then
                    様070311F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(34) = 1 Then
                    様070311.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(35) = 1 Then
                    様070312F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(36) = 1 Then
                    様070312.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(57) = 1 Then
                    様070313F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(58) = 1 Then
                    様070313.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(73) = 1 Then
                    様070314F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(74) = 1 Then
                    様070314.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(86) = 1 Then
                    様070315F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(87) = 1 Then
                    様070315.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(8) = 1 Then
                    様070316F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(9) = 1 Then
                    様070316.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(36) = 1 Then
                    様070317F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(37) = 1 Then
                    様070317.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(38) = 1 Then
                    様070318F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(39) = 1 Then
                    様070318.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(40) = 1 Then
                    様070319F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(41) = 1 Then
                    様070319.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(67) = 1 Then
                    様07031AF.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(68) = 1 Then
                    様07031A.ForeColor = Drawing.Color.Blue
                End If
            End If

        End If
        ' Same 一括処理 and 事業名設定 rules as in Prs_ボタンCtrl. The gopt2 and SelStatus steps do not appear
        ' here.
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
    ''' Each mode option and the 複保 checkbox only rebuild the button state. None of them runs data
    ''' steps directly.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理1.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理2.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理3.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理4.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理5.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理6.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 複保_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 複保.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged
        ' Non-numeric input, or a number beyond the Integer range, falls back to the current
        ' insurer number. IsNumeric also accepts decimals, which CInt rounds to even (e.g. 12.5
        ' becomes 12).
        If IsNumeric(HCD.Text) = False OrElse Math.Round(CDbl(HCD.Text)) > Integer.MaxValue OrElse Math.Round(CDbl(HCD.Text)) < Integer.MinValue Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        End If

        ' The new number is stored on the page and in pm, and pm is written back to session state,
        ' so later requests read the changed insurer number.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        Session("Param") = pm
        ' The value is shown again as three digits (12 becomes "012"), and that padded text is
        ' used in the HNM lookup.
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        ' Prs_ボタンCtrl runs last, so it builds the button state from whatever the two calls before
        ' it left behind.
        Prs_有無Set()
        Prs_状況Set()
        Prs_ボタンCtrl()

    End Sub


    '##################################################################################
    '　６３歳附表ボタン押下時処理
    '##################################################################################
    Protected Sub 様070311F_Click(sender As Object, e As EventArgs) Handles 様070311F.Click
        Dim C1 As Integer = 0
        ' This handler serves the attached-table form. The mode checks below run in order, and 処理2
        ' leaves the page by redirecting before the later checks are reached.
        Prs_処理Ctrl("7311")

        If 処理2.Checked = True Then

            ' The data steps run only while unlocked. When locked, 処理2 just redirects to the edit
            ' page.
            If gLock = 0 Then
                'H26.4.18 JS,KS,KR再移行

                mae.Open()
                Try
                ' JIS前07 is called 36 times with C1 from 1 to 36 for the first key, then once with
                ' 0 for the second key. The Finally closes mae even if a call throws. With no
                ' Catch, the exception still leaves the handler, so the kou step and the redirect
                ' are skipped.
                For C1 = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, C1, "7311", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7311", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try


                kou.Open()
                Try

                ' kou is given the year, prefecture and insurer numbers before the two update
                ' calls, which run in this order.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J070311F更1(0, "7311")
                kou.J070311F更2(0, "7311")

                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect with one argument ends the current response, so the 処理4, 処理5 and
            ' 処理6 blocks never run in 処理2.
            Response.Redirect("J070311F画.aspx")

        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' Before printing or exporting, pt is given the current year, month, prefecture,
            ' insurer and gdiv values, and the preparation steps run. Only the first four steps
            ' take Mn.複保F.
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            ' A failure in any step shows a message box and skips the remaining steps. pt is still
            ' closed, and the print or CSV step below is skipped.
            Try
                pt.J070311FS1(Mn.複保F, "7311")
                pt.J070311FS2(Mn.複保F, "7311")
                pt.J070311FS3(Mn.複保F, "7311")
                pt.J070311FS4(Mn.複保F, "7311")


                pt.J070311FS5("7311")
                pt.J070311FS6("7311")
                pt.J070311FS7("7311")
                pt.J070311FS8("7311")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（１－１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked = True Then
            ' 80 matches SEL_080, the checkbox that Prs_ボタンCtrl pairs with this button.
            PriSelSet(80)
            ' Opens the print page in a new window, calls jan.JS印 with the same insurer range as
            ' the data steps, logs the print under the current user, and then refreshes the status
            ' display.
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－１）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－１）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' The CSV step gets the multi-insurer flag, a data key, a title and the name of the
            ' file to download.
            CSVFILE_NAME_SET(Mn.複保F, "JY070311F1", "様式７－３（１－１）附表", "実様7-3(1-1)附.csv")
        End If


        If 処理6.Checked = True Then
            ' The PDF name includes gﾈﾝﾄﾞ formatted as a four-digit year, so each year has its own
            ' formula sheet.
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '##################################################################################
    '　６４歳以上ボタン押下時処理
    '##################################################################################
    Protected Sub 様070311_Click(sender As Object, e As EventArgs) Handles 様070311.Click
        ' Handles the second form in the same way as the handler above. In 処理2 it makes one JIS前07
        ' call with 0 and one kou update, and in 処理4 or 処理5 it has no pt preparation stage.
        Prs_処理Ctrl("7311")

        If 処理2.Checked = True Then

            If gLock = 0 Then
                mae.Open()
                Try
                ' The Finally closes mae even if this call throws. The exception then leaves the
                ' handler, so the kou update and the redirect do not run.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7311", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try


                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J070311更(0, "7311")

                Finally
                kou.Close()
                End Try
            End If

            ' Whether locked or not, 処理2 ends here with a redirect to this form's edit page, and
            ' the response stops.
            Response.Redirect("J070311画.aspx")


        End If

        If 処理4.Checked = True Then
            ' 81 matches SEL_081, the checkbox paired with this button in Prs_ボタンCtrl.
            PriSelSet(81)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－１）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' Exports this form's CSV with its own data key and file name. The multi-insurer flag
            ' is passed as in the attached-table handler.
            CSVFILE_NAME_SET(Mn.複保F, "JY070311", "様式７－３（１－１）", "実様7-3(1-1).csv")
        End If


        If 処理6.Checked = True Then
            ' Opens this form's formula PDF, with gﾈﾝﾄﾞ formatted as a four-digit year in the file
            ' name.
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

End Class
