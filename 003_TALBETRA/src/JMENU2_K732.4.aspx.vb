' Paints a three-stage progress indicator and decides which of twenty 様 buttons, their 有無Y
' markers, the 一括処理 button and the numbered SEL_ checkboxes are usable. Prs_状況Set reads one 状況F
' row for the current gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, colours the stage labels and arrows,
' and stores the reached stages in the shared g状況f array. Prs_ボタンCtrl first switches everything
' off through Prs_ボタンCtrlOff and then switches controls back on. What it re-enables depends on
' which of 処理1 to 処理6 is checked, on gLock, gJizen and the insurer number range, and on per-button
' flags in g有無f2 and g有無f3. The enabling steps only ever set things on, so the off pass must come
' first, or state from an earlier postback would leak through.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K732
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shows the progress of one 状況F record on the three stage labels and two arrows, and mirrors
    ''' it in g状況f(1) to g状況f(3). 完了f is tested first, then ﾁｪｯｸf, then 画面f, so a completed record
    ''' shows as complete even if its other flags are also set. When no row matches, the first stage
    ''' is shown, the same as 画面f of 0 or 1.
    ''' </summary>
    Private Sub Prs_状況Set()

        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim WS As String = ""
        Dim dbCn As New OdbcDbIf
        ' Tracks whether the connection still has to be closed by the Finally block. It becomes
        ' True only after Connect returns and goes back to False once the normal path has
        ' disconnected.
        Dim DB_CONRCT As Boolean = False

        ' NENDO is compared as a quoted string, while TCD and HCD are inserted unquoted as
        ' numbers. DIV is fixed to 'J', so only records of that division are read.
        WS = "Select"
        WS = WS & " *"
        WS = WS & " From 状況F"
        WS = WS & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        WS = WS & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        WS = WS & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        WS = WS & "   And DIV ='J'"
        WS = WS & ";"
        ' Clears g状況f(0) to g状況f(10) before the query. If the query fails, or the row matches none
        ' of the three flag tests, every stage flag stays 0.
        For i As Integer = 0 To 10
            g状況f(i) = 0
        Next
        Try
            ' The second argument repeats the first. The -1 passed here and to ExecuteSql2 is
            ' handed through as given.
            dbCn.Connect("kokuho", "kokuho", "<password>", -1)
            DB_CONRCT = True
            dr = dbCn.ExecuteSql2(WS, -1)
            ' Only the first row is read. Any further rows that match the same keys are ignored.
            If dr.HasRows Then
                dr.Read()
                ' The checked date is passed to cm.GetWareki as a yyyyMMdd string, and "年" is
                ' appended after the result. Then comes the month and day with no leading zeros,
                ' e.g. month 3 and day 5 give "3月5日 ", and then ﾁｪｯｸ時間 as text. A value that is
                ' not a date empties the label.
                If IsDate(dr("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(dr("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & "年" & Format(dr("ﾁｪｯｸ日付"), "M月d日 ") & dr("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If
                ' Builds the printed timestamp the same way from 印刷日付 and 印刷時間, and blanks the
                ' label when 印刷日付 is not a date.
                If IsDate(dr("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(dr("印刷日付"), "yyyyMMdd").ToString) & "年" & Format(dr("印刷日付"), "M月d日 ") & dr("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If
                '****************************************************************
                '   状況Flag処理
                '****************************************************************
                If dr("完了f") = 1 Then
                    状況1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    ' Completion branch: stage 3 gets the sky-blue fill, stages 1 and 2 the
                    ' pale-yellow fill, and both arrows show "▼". All three stage flags are set to
                    ' 1.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                ElseIf dr("ﾁｪｯｸf") = 1 Then
                    状況1.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢1.Text = "OR"
                    矢2.Text = "▽"
                    ' Check branch: stages 1 and 2 get the sky-blue fill and stage 3 stays pale
                    ' yellow. The arrows read "OR" and "▽". Only flags 1 and 2 are set.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                ElseIf dr("画面f") = 1 Or dr("画面f") = 0 Then
                    状況1.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢1.Text = "▽"
                    矢2.Text = "▽"
                    ' Screen branch, for 画面f of 1 or 0: only stage 1 is sky blue and both arrows
                    ' show "▽". Any other 画面f value matches no branch, so the colours stay as they
                    ' were and the flags stay 0.
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                End If

            Else
                状況1.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                状況1.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                状況2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                状況3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                矢1.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                矢2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                矢1.Text = "▽"
                矢2.Text = "▽"
                ' No row for these keys gives the same display and flags as the screen branch, so
                ' a brand-new record starts at stage 1.
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
            End If
            ' The normal path disconnects and clears DB_CONRCT before disposing the reader, so the
            ' Finally block does not disconnect a second time.
            dbCn.Disconnect()
            DB_CONRCT = False
            dr.Dispose()
        Catch ex As Exception
            ' The exception message is shown under the title "状況Set". Exit Sub still runs the
            ' Finally block, which does the cleanup.
            JMsgBox("状況Set", ex.Message)
            Exit Sub
        Finally
            ' The flag is still True only when an exception came after Connect succeeded and
            ' before the normal disconnect. If Connect itself threw, only dbCn.Dispose runs.
            If DB_CONRCT = True Then
                dbCn.Disconnect()
                If dr IsNot Nothing Then
                    dr.Dispose()
                End If
            End If
            ' Runs on every path, including after Exit Sub in the Catch block.
            dbCn.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Opposite of Prs_ボタンCtrlOff: enables all twenty 様 buttons with black text, shows every 有無Y
    ''' marker, enables 一括処理 in navy and enables every SEL_ checkbox that exists. Nothing in this
    ''' file calls it.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()

        ' *********************************
        '   Client用
        ' *********************************
        様070321F.Enabled = True
        様070321F.ForeColor = Drawing.Color.Black
        有無Y070321F.Visible = True
        様070321.Enabled = True
        様070321.ForeColor = Drawing.Color.Black
        有無Y070321.Visible = True
        様070322F.Enabled = True
        様070322F.ForeColor = Drawing.Color.Black
        有無Y070322F.Visible = True
        様070322.Enabled = True
        様070322.ForeColor = Drawing.Color.Black
        有無Y070322.Visible = True
        様070323F.Enabled = True
        様070323F.ForeColor = Drawing.Color.Black
        有無Y070323F.Visible = True
        様070323.Enabled = True
        様070323.ForeColor = Drawing.Color.Black
        有無Y070323.Visible = True
        様070324F.Enabled = True
        様070324F.ForeColor = Drawing.Color.Black
        有無Y070324F.Visible = True
        様070324.Enabled = True
        様070324.ForeColor = Drawing.Color.Black
        有無Y070324.Visible = True
        様070325F.Enabled = True
        様070325F.ForeColor = Drawing.Color.Black
        有無Y070325F.Visible = True
        様070325.Enabled = True
        様070325.ForeColor = Drawing.Color.Black
        有無Y070325.Visible = True
        様070326F.Enabled = True
        様070326F.ForeColor = Drawing.Color.Black
        有無Y070326F.Visible = True
        様070326.Enabled = True
        様070326.ForeColor = Drawing.Color.Black
        有無Y070326.Visible = True
        様070327F.Enabled = True
        様070327F.ForeColor = Drawing.Color.Black
        有無Y070327F.Visible = True
        様070327.Enabled = True
        様070327.ForeColor = Drawing.Color.Black
        有無Y070327.Visible = True
        様070328F.Enabled = True
        様070328F.ForeColor = Drawing.Color.Black
        有無Y070328F.Visible = True
        様070328.Enabled = True
        様070328.ForeColor = Drawing.Color.Black
        有無Y070328.Visible = True
        様070329F.Enabled = True
        様070329F.ForeColor = Drawing.Color.Black
        有無Y070329F.Visible = True
        様070329.Enabled = True
        様070329.ForeColor = Drawing.Color.Black
        有無Y070329.Visible = True
        様07032AF.Enabled = True
        様07032AF.ForeColor = Drawing.Color.Black
        有無Y07032AF.Visible = True
        様07032A.Enabled = True
        様07032A.ForeColor = Drawing.Color.Black
        有無Y07032A.Visible = True

        一括処理.Enabled = True
        一括処理.ForeColor = Drawing.Color.Navy

        ' Checkbox ids are "SEL_" plus the number padded to three digits, e.g. 7 gives "SEL_007"
        ' and 94 gives "SEL_094". Numbers with no such control on the page are skipped.
        For i As Integer = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' Resets the button area to its all-off state: every 様 button is disabled and grey, every 有無Y
    ''' marker is hidden, and 一括処理 is disabled. Prs_ボタンCtrl calls this first and then re-enables
    ''' only what the current mode allows.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()

        様070321F.Enabled = False
        様070321F.ForeColor = Drawing.Color.Gray
        有無Y070321F.Visible = False
        様070321.Enabled = False
        様070321.ForeColor = Drawing.Color.Gray
        有無Y070321.Visible = False
        様070322F.Enabled = False
        様070322F.ForeColor = Drawing.Color.Gray
        有無Y070322F.Visible = False
        様070322.Enabled = False
        様070322.ForeColor = Drawing.Color.Gray
        有無Y070322.Visible = False
        様070323F.Enabled = False
        様070323F.ForeColor = Drawing.Color.Gray
        有無Y070323F.Visible = False
        様070323.Enabled = False
        様070323.ForeColor = Drawing.Color.Gray
        有無Y070323.Visible = False
        様070324F.Enabled = False
        様070324F.ForeColor = Drawing.Color.Gray
        有無Y070324F.Visible = False
        様070324.Enabled = False
        様070324.ForeColor = Drawing.Color.Gray
        有無Y070324.Visible = False
        様070325F.Enabled = False
        様070325F.ForeColor = Drawing.Color.Gray
        有無Y070325F.Visible = False
        様070325.Enabled = False
        様070325.ForeColor = Drawing.Color.Gray
        有無Y070325.Visible = False
        様070326F.Enabled = False
        様070326F.ForeColor = Drawing.Color.Gray
        有無Y070326F.Visible = False
        様070326.Enabled = False
        様070326.ForeColor = Drawing.Color.Gray
        有無Y070326.Visible = False
        様070327F.Enabled = False
        様070327F.ForeColor = Drawing.Color.Gray
        有無Y070327F.Visible = False
        様070327.Enabled = False
        様070327.ForeColor = Drawing.Color.Gray
        有無Y070327.Visible = False
        様070328F.Enabled = False
        様070328F.ForeColor = Drawing.Color.Gray
        有無Y070328F.Visible = False
        様070328.Enabled = False
        様070328.ForeColor = Drawing.Color.Gray
        有無Y070328.Visible = False
        様070329F.Enabled = False
        様070329F.ForeColor = Drawing.Color.Gray
        有無Y070329F.Visible = False
        様070329.Enabled = False
        様070329.ForeColor = Drawing.Color.Gray
        有無Y070329.Visible = False
        様07032AF.Enabled = False
        様07032AF.ForeColor = Drawing.Color.Gray
        有無Y07032AF.Visible = False
        様07032A.Enabled = False
        様07032A.ForeColor = Drawing.Color.Gray
        有無Y07032A.Visible = False

        一括処理.Enabled = False
        一括処理.ForeColor = Drawing.Color.Gray

        ' Disables every existing SEL_ checkbox from 1 to 選択数.
        For i As Integer = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False
                ' Selections are cleared except under 処理4. There they are kept for now, and
                ' Prs_ボタンCtrl later unchecks only the boxes it leaves disabled.
                If 処理4.Checked = False Then
                    CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the enabled state of all buttons for the current mode. The order is fixed:
    ''' everything off, then Prs_ClientCtrl, then the default insurer. After that, either the 複保
    ''' path, or the insurer-range, per-flag, 一括処理, 事業名設定 and caption steps.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        Call Prs_ボタンCtrlOff()  ' ALL OFF
        Call Prs_ClientCtrl()  ' Clientｺﾝﾄﾛｰﾙ
        If HCD.Text = "" Then
            ' An empty HCD is filled with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to three digits, e.g. 5 becomes
            ' "005". HNM gets the result of cm.Refer, called with 保険者マスタ, the HNM column, a
            ' condition on that HCD and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and an empty default.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If
        ' *********************************
        '   国保組合
        ' *********************************
        If 複保.Checked Then
            ' With 複保 checked, control passes wholly to Prs_ボタンCtrlFk. None of the steps below
            ' run, including the 一括処理 rules, the 事業名設定 visibility and the caption choice.
            Call Prs_ボタンCtrlFk()
            Exit Sub
        Else
            ' On the single-insurer path HCD is made editable with a white background every time,
            ' and 複数保険者設定 is greyed out below.
            HCD.Enabled = True
            HCD.BackColor = System.Drawing.Color.White
        End If

        複数保険者設定.Enabled = False
        複数保険者設定.ForeColor = Drawing.Color.Gray

        ' Repeats the default-insurer fill on this path. HCD is left alone when it already holds a
        ' value.
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' *********************************
        '   国保組合（複数保険者）
        ' *********************************
        If 複保.Checked = False Then
            ' The bounds are inclusive: a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of exactly StHcd組 or 887 passes, and 888
            ' does not. Only insurers in this range get their 有無Y markers shown again after the
            ' off pass.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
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
        ' In VB And binds tighter than Or, so this reads (処理2 and gLock = 0) or 処理6. With gLock =
        ' 1, 処理2 alone fails here but 処理6 still passes. All twenty buttons are then enabled
        ' together for insurers in the StHcd組 to 887 range.
        If 処理2.Checked = True And gLock = 0 Or 処理6.Checked = True Then
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                様070321F.Enabled = True
                様070321F.ForeColor = Drawing.Color.Black
                様070321.Enabled = True
                様070321.ForeColor = Drawing.Color.Black
                様070322F.Enabled = True
                様070322F.ForeColor = Drawing.Color.Black
                様070322.Enabled = True
                様070322.ForeColor = Drawing.Color.Black
                様070323F.Enabled = True
                様070323F.ForeColor = Drawing.Color.Black
                様070323.Enabled = True
                様070323.ForeColor = Drawing.Color.Black
                様070324F.Enabled = True
                様070324F.ForeColor = Drawing.Color.Black
                様070324.Enabled = True
                様070324.ForeColor = Drawing.Color.Black
                様070325F.Enabled = True
                様070325F.ForeColor = Drawing.Color.Black
                様070325.Enabled = True
                様070325.ForeColor = Drawing.Color.Black
                様070326F.Enabled = True
                様070326F.ForeColor = Drawing.Color.Black
                様070326.Enabled = True
                様070326.ForeColor = Drawing.Color.Black
                様070327F.Enabled = True
                様070327F.ForeColor = Drawing.Color.Black
                様070327.Enabled = True
                様070327.ForeColor = Drawing.Color.Black
                様070328F.Enabled = True
                様070328F.ForeColor = Drawing.Color.Black
                様070328.Enabled = True
                様070328.ForeColor = Drawing.Color.Black
                様070329F.Enabled = True
                様070329F.ForeColor = Drawing.Color.Black
                様070329.Enabled = True
                様070329.ForeColor = Drawing.Color.Black
                様07032AF.Enabled = True
                様07032AF.ForeColor = Drawing.Color.Black
                様07032A.Enabled = True
                様07032A.ForeColor = Drawing.Color.Black
                ' When gJizen is 1, the black text just set is overwritten with blue. Enabled
                ' buttons are then told apart only by colour.
                If gJizen = 1 Then
                    様070321F.ForeColor = Drawing.Color.Blue
                    様070321.ForeColor = Drawing.Color.Blue
                    様070322F.ForeColor = Drawing.Color.Blue
                    様070322.ForeColor = Drawing.Color.Blue
                    様070323F.ForeColor = Drawing.Color.Blue
                    様070323.ForeColor = Drawing.Color.Blue
                    様070324F.ForeColor = Drawing.Color.Blue
                    様070324.ForeColor = Drawing.Color.Blue
                    様070325F.ForeColor = Drawing.Color.Blue
                    様070325.ForeColor = Drawing.Color.Blue
                    様070326F.ForeColor = Drawing.Color.Blue
                    様070326.ForeColor = Drawing.Color.Blue
                    様070327F.ForeColor = Drawing.Color.Blue
                    様070327.ForeColor = Drawing.Color.Blue
                    様070328F.ForeColor = Drawing.Color.Blue
                    様070328.ForeColor = Drawing.Color.Blue
                    様070329F.ForeColor = Drawing.Color.Blue
                    様070329.ForeColor = Drawing.Color.Blue
                    様07032AF.ForeColor = Drawing.Color.Blue
                    様07032A.ForeColor = Drawing.Color.Blue
                End If
            End If
        End If

        ' Precedence makes this 処理4 or 処理5 or (処理2 and gLock = 1). 処理2 therefore reaches exactly
        ' one of this block and the one above, depending on gLock. Each button is enabled only if
        ' its own flag in g有無f2 or g有無f3 is 1, regardless of the insurer range.
        If 処理4.Checked = True Or 処理5.Checked = True Or 処理2.Checked = True And gLock = 1 Then
            If g有無f2(37) = 1 Then
                様070321F.Enabled = True
                様070321F.ForeColor = Drawing.Color.Black
                ' Under 処理4 each enabled button also re-enables its paired checkbox. The pairs are
                ' f2(37) with SEL_094, f2(38) with SEL_095, and so on in order.
                If 処理4.Checked Then
                    SEL_094.Enabled = True
                End If
            End If
            If g有無f2(38) = 1 Then
                様070321.Enabled = True
                様070321.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_095.Enabled = True
                End If
            End If
            If g有無f2(39) = 1 Then
                様070322F.Enabled = True
                様070322F.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_096.Enabled = True
                End If
            End If
            If g有無f2(40) = 1 Then
                様070322.Enabled = True
                様070322.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_097.Enabled = True
                End If
            End If
            If g有無f2(59) = 1 Then
                様070323F.Enabled = True
                様070323F.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_098.Enabled = True
                End If
            End If
            If g有無f2(60) = 1 Then
                様070323.Enabled = True
                様070323.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_099.Enabled = True
                End If
            End If
            If g有無f2(75) = 1 Then
                様070324F.Enabled = True
                様070324F.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_100.Enabled = True
                End If
            End If
            If g有無f2(76) = 1 Then
                様070324.Enabled = True
                様070324.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_101.Enabled = True
                End If
            End If
            If g有無f2(88) = 1 Then
                様070325F.Enabled = True
                様070325F.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_102.Enabled = True
                End If
            End If
            If g有無f2(89) = 1 Then
                様070325.Enabled = True
                様070325.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_103.Enabled = True
                End If
            End If
            ' From here the flags come from g有無f3 instead of g有無f2. The pairing with buttons and
            ' checkboxes continues in the same pattern.
            If g有無f3(10) = 1 Then
                様070326F.Enabled = True
                様070326F.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_104.Enabled = True
                End If
            End If
            If g有無f3(11) = 1 Then
                様070326.Enabled = True
                様070326.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_105.Enabled = True
                End If
            End If
            ' Checkbox numbering jumps from SEL_105 to SEL_220 here, and later to SEL_247 and
            ' SEL_248. These ids must match the controls on the page.
            If g有無f3(42) = 1 Then
                様070327F.Enabled = True
                様070327F.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_220.Enabled = True
                End If
            End If
            If g有無f3(43) = 1 Then
                様070327.Enabled = True
                様070327.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_221.Enabled = True
                End If
            End If
            If g有無f3(44) = 1 Then
                様070328F.Enabled = True
                様070328F.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_222.Enabled = True
                End If
            End If
            If g有無f3(45) = 1 Then
                様070328.Enabled = True
                様070328.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_223.Enabled = True
                End If
            End If
            If g有無f3(46) = 1 Then
                様070329F.Enabled = True
                様070329F.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_224.Enabled = True
                End If
            End If
            If g有無f3(47) = 1 Then
                様070329.Enabled = True
                様070329.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_225.Enabled = True
                End If
            End If
            If g有無f3(69) = 1 Then
                様07032AF.Enabled = True
                様07032AF.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_247.Enabled = True
                End If
            End If
            If g有無f3(70) = 1 Then
                様07032A.Enabled = True
                様07032A.ForeColor = Drawing.Color.Black
                If 処理4.Checked Then
                    SEL_248.Enabled = True
                End If
            End If

            ' Any checkbox still disabled is now unchecked. A 処理4 selection kept by the off pass
            ' therefore survives only if its button's flag is 1.
            For i As Integer = 1 To 選択数
                If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                    If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False Then
                        CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                    End If
                End If
            Next
            ' Blue is applied only to buttons whose flag is 1, which are the ones this block just
            ' enabled. Disabled buttons keep the grey from the off pass.
            If gJizen = 1 Then
                If g有無f2(37) = 1 Then
                    様070321F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(38) = 1 Then
                    様070321.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(39) = 1 Then
                    様070322F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(40) = 1 Then
                    様070322.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(59) = 1 Then
                    様070323F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(60) = 1 Then
                    様070323.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(75) = 1 Then
                    様070324F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(76) = 1 Then
                    様070324.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(88) = 1 Then
                    様070325F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(89) = 1 Then
                    様070325.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(10) = 1 Then
                    様070326F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(11) = 1 Then
                    様070326.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(42) = 1 Then
                    様070327F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(43) = 1 Then
                    様070327.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(44) = 1 Then
                    様070328F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(45) = 1 Then
                    様070328.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(46) = 1 Then
                    様070329F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(47) = 1 Then
                    様070329.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(69) = 1 Then
                    様07032AF.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(70) = 1 Then
                    様07032A.ForeColor = Drawing.Color.Blue
                End If
            End If

        End If
        ' Precedence groups this as (処理1 and gLock = 0) or (処理3 and gLock = 0) or 処理4. Under 処理4,
        ' 一括処理 is enabled whatever gLock is.
        If 処理1.Checked = True And gLock = 0 Or 処理3.Checked = True And gLock = 0 Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If
        ' 事業名設定 is shown exactly when gLock is not 1.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If

        ' SelStatus's Boolean result picks the caption: True gives "選択処理" and False gives "一括処理".
        ' The caption is set even when the button itself stays disabled.
        If SelStatus() Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub

End Class
