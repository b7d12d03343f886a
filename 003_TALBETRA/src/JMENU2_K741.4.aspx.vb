' Reads one status row from 状況F for the current year, prefecture and insurer. It uses that row to
' colour three stage labels and two arrows and to record the reached stages in g状況f. It also works
' out which of twenty 様 controls, their 有無Y indicators, the SEL_ checkboxes and the 一括処理 button
' can be used. Prs_ボタンCtrl coordinates this: it first calls Prs_ボタンCtrlOff to return every control
' to disabled. It then re-enables only what the checked 処理 option, gLock, gJizen, the insurer-code
' range and the g有無f2/g有無f3 availability flags allow. The year, prefecture and insurer codes, g状況f
' and the flag arrays are held outside these methods and shared by them.
Imports System.Data.Odbc
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K741
    Inherits System.Web.UI.Page

    '***********************************************************************************
    '　機能：状況セット
    '***********************************************************************************
    Private Sub Prs_状況Set()
        ' The reader is declared before Try so Finally can test whether it was ever assigned and
        ' dispose it.
        Dim OraReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db_odbc As New TALBETRA.OdbcDbIf    'OdbcDbIf
        ' rtn means "connected and not yet disconnected": it is set True right after Connect and
        ' False after the normal-path Disconnect, and Finally reads it to decide whether the
        ' connection still has to be closed.
        Dim rtn As Boolean = False

        ' Selects the status row for one year (NENDO, compared as a quoted string), prefecture
        ' (TCD) and insurer (HCD, both inserted as bare numbers), with DIV fixed to 'J'.
        strSQL = "Select"
        strSQL += " *"
        strSQL += " From 状況F"
        strSQL = strSQL & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL = strSQL & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        strSQL += "   And DIV ='J'"
        strSQL += ";"

        '状況ﾜｰｸ初期化
        For i As Integer = 0 To 10
            ' Slots 0 through 10 are cleared before any database work, and only slots 1 to 3 are
            ' set afterwards, so if the connect or query fails every slot stays 0.
            g状況f(i) = 0
        Next i

        Try

            ' If Connect itself throws, rtn is still False, so Finally only disposes db_odbc and
            ' does not try to disconnect.
            db_odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            rtn = True

            ' If the query throws, rtn is already True and OraReader is still Nothing, so Finally
            ' disconnects and skips the reader disposal.
            OraReader = db_odbc.ExecuteSql2(strSQL, -1)          '取得

            ' An empty result is not an error: the Else branch below paints and flags the same way
            ' as the 画面f stage.
            If OraReader.HasRows Then
                ' Only one row is read; any further rows with the same keys are ignored.
                OraReader.Read() '１レコード読み込む
                '状況セット

                'チェック日時
                If IsDate(OraReader.Item("ﾁｪｯｸ日付")) Then
                    ' The label is built from cm.GetWareki applied to the yyyyMMdd text, then "年",
                    ' then month and day without leading zeros and a trailing space, then the
                    ' stored time text; e.g. month 4 and day 5 give GetWareki(...) & "年4月5日 "
                    ' followed by ﾁｪｯｸ時間.
                    Me.ﾁｪｯｸ日時.Text = cm.GetWareki(Format(OraReader.Item("ﾁｪｯｸ日付"), "yyyyMMdd").ToString()) & "年" & Format(OraReader.Item("ﾁｪｯｸ日付"), "M月d日 ") & OraReader.Item("ﾁｪｯｸ時間").ToString
                Else
                    ' A null or non-date check date leaves the label empty and ignores the time
                    ' column.
                    Me.ﾁｪｯｸ日時.Text = ""
                End If
                '印刷日時
                If IsDate(OraReader.Item("印刷日付")) Then
                    ' The print timestamp uses the same wareki formatting as the check timestamp,
                    ' built from 印刷日付 and 印刷時間.
                    Me.印刷日時.Text = cm.GetWareki(Format(OraReader.Item("印刷日付"), "yyyyMMdd").ToString()) & "年" & Format(OraReader.Item("印刷日付"), "M月d日 ") & OraReader.Item("印刷時間").ToString
                Else
                    Me.印刷日時.Text = ""
                End If
                ' Stages are tested from the furthest first: 完了f wins over ﾁｪｯｸf, which wins over
                ' 画面f, so a row with both 完了f and ﾁｪｯｸf equal to 1 is shown as completed.
                If OraReader.Item("完了f") = 1 Then
                    ' Completed stage: labels 1 and 2 become light yellow with dark red text,
                    ' label 3 becomes sky blue with blue text, and both arrows become the solid ▼
                    ' in dark red.
                    Me.状況1.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                    Me.状況2.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                    Me.状況3.BackColor = Color.FromArgb(135, 206, 235) '水色
                    Me.状況1.ForeColor = Color.FromArgb(128, 0, 0) '暗赤色
                    Me.状況2.ForeColor = Color.FromArgb(128, 0, 0) '暗赤色
                    Me.状況3.ForeColor = Color.FromArgb(0, 0, 255) '青色

                    Me.矢1.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                    Me.矢2.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                    Me.矢1.ForeColor = Color.FromArgb(128, 0, 0) '暗赤色
                    Me.矢2.ForeColor = Color.FromArgb(128, 0, 0) '暗赤色
                    Me.矢1.Text = "▼"
                    Me.矢2.Text = "▼"

                    ' Each of g状況f(1) to (3) is set to 1 when that stage has been reached; here
                    ' all three are 1.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    ' Exit Sub leaves the Try with rtn still True. The Finally block, not the
                    ' Disconnect after End If, therefore closes the connection and disposes the
                    ' reader. The same holds for the other two Exit Sub lines.
                    Exit Sub

                ElseIf OraReader.Item("ﾁｪｯｸf") = 1 Then
                    ' Check stage: labels 1 and 2 become sky blue with blue text, and label 3
                    ' becomes light yellow with green text. The first arrow reads "OR" in dark red
                    ' and the second shows the hollow ▽ in green.
                    Me.状況1.BackColor = Color.FromArgb(135, 206, 235) '水色
                    Me.状況2.BackColor = Color.FromArgb(135, 206, 235) '水色
                    Me.状況3.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                    Me.状況1.ForeColor = Color.FromArgb(0, 0, 255) '青色
                    Me.状況2.ForeColor = Color.FromArgb(0, 0, 255) '青色
                    Me.状況3.ForeColor = Color.FromArgb(0, 128, 0) '緑色

                    Me.矢1.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                    Me.矢2.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                    Me.矢1.ForeColor = Color.FromArgb(128, 0, 0) '暗赤色
                    Me.矢2.ForeColor = Color.FromArgb(0, 128, 0) '緑色
                    Me.矢1.Text = "OR"
                    Me.矢2.Text = "▽"

                    ' The flags become 1, 1, 0, so stage 3 counts as not reached.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                    Exit Sub
                ElseIf OraReader.Item("画面f") = 1 Or OraReader.Item("画面f") = 0 Then
                    ' First stage only: label 1 becomes sky blue with blue text, labels 2 and 3
                    ' light yellow with green text, and both arrows show a green hollow ▽; the
                    ' flags become 1, 0, 0.
                    Me.状況1.BackColor = Color.FromArgb(135, 206, 235) '水色
                    Me.状況2.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                    Me.状況3.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                    Me.状況1.ForeColor = Color.FromArgb(0, 0, 255) '青色
                    Me.状況2.ForeColor = Color.FromArgb(0, 128, 0) '緑色
                    Me.状況3.ForeColor = Color.FromArgb(0, 128, 0) '緑色

                    Me.矢1.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                    Me.矢2.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                    Me.矢1.ForeColor = Color.FromArgb(0, 128, 0) '緑色
                    Me.矢2.ForeColor = Color.FromArgb(0, 128, 0) '緑色
                    Me.矢1.Text = "▽"
                    Me.矢2.Text = "▽"

                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                    Exit Sub
                End If
            Else

                ' With no status row, the labels, arrows and flags are set exactly as in the 画面f
                ' branch above.
                Me.状況1.BackColor = Color.FromArgb(135, 206, 235) '水色
                Me.状況2.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                Me.状況3.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                Me.状況1.ForeColor = Color.FromArgb(0, 0, 255) '青色
                Me.状況2.ForeColor = Color.FromArgb(0, 128, 0) '緑色
                Me.状況3.ForeColor = Color.FromArgb(0, 128, 0) '緑色

                Me.矢1.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                Me.矢2.BackColor = Color.FromArgb(255, 237, 169) '薄い黄
                Me.矢1.ForeColor = Color.FromArgb(0, 128, 0) '緑色
                Me.矢2.ForeColor = Color.FromArgb(0, 128, 0) '緑色
                Me.矢1.Text = "▽"
                Me.矢2.Text = "▽"

                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
            End If

            ' This is reached only when no Exit Sub ran, that is, no row or a row matching none of
            ' the three flags. rtn is cleared afterwards so Finally does not disconnect a second
            ' time.
            db_odbc.Disconnect()
            rtn = False
            OraReader.Dispose()

        Catch ex As Exception
            ' Errors are shown through JMsgBox with the routine name and are not rethrown. The
            ' caller then continues with whatever colours and g状況f values were set before the
            ' failure.
            JMsgBox("状況Set", ex.Message)
        Finally
            ' rtn is True when Connect succeeded but the normal-path Disconnect was not reached:
            ' either an exception after connecting, or one of the Exit Sub branches.
            If rtn = True Then
                db_odbc.Disconnect()
                If OraReader IsNot Nothing Then
                    OraReader.Dispose()
                End If
            End If
            ' db_odbc is disposed on every path, including the one where Connect failed.
            db_odbc.Dispose()
        End Try
    End Sub

    '***********************************************************************************
    '　機能：ボタンコントロール
    '***********************************************************************************
    Private Sub Prs_ボタンCtrlOn()

        ' All ten pairs of 様 controls (the F-suffixed one and the plain one for each code) are
        ' enabled with black text, and each matching 有無Y indicator is shown. No flag, lock or
        ' insurer range is checked, unlike in Prs_ボタンCtrl.
        Me.様070411F.Enabled = True
        Me.様070411F.ForeColor = Color.Black
        Me.有無Y070411F.Visible = True

        Me.様070411.Enabled = True
        Me.様070411.ForeColor = Color.Black
        Me.有無Y070411.Visible = True

        Me.様070412F.Enabled = True
        Me.様070412F.ForeColor = Color.Black
        Me.有無Y070412F.Visible = True

        Me.様070412.Enabled = True
        Me.様070412.ForeColor = Color.Black
        Me.有無Y070412.Visible = True

        Me.様070413F.Enabled = True
        Me.様070413F.ForeColor = Color.Black
        Me.有無Y070413F.Visible = True

        Me.様070413.Enabled = True
        Me.様070413.ForeColor = Color.Black
        Me.有無Y070413.Visible = True

        Me.様070414F.Enabled = True
        Me.様070414F.ForeColor = Color.Black
        Me.有無Y070414F.Visible = True

        Me.様070414.Enabled = True
        Me.様070414.ForeColor = Color.Black
        Me.有無Y070414.Visible = True

        Me.様070415F.Enabled = True
        Me.様070415F.ForeColor = Color.Black
        Me.有無Y070415F.Visible = True

        Me.様070415.Enabled = True
        Me.様070415.ForeColor = Color.Black
        Me.有無Y070415.Visible = True

        Me.様070416F.Enabled = True
        Me.様070416F.ForeColor = Color.Black
        Me.有無Y070416F.Visible = True

        Me.様070416.Enabled = True
        Me.様070416.ForeColor = Color.Black
        Me.有無Y070416.Visible = True

        Me.様070417F.Enabled = True
        Me.様070417F.ForeColor = Color.Black
        Me.有無Y070417F.Visible = True

        Me.様070417.Enabled = True
        Me.様070417.ForeColor = Color.Black
        Me.有無Y070417.Visible = True

        Me.様070418F.Enabled = True
        Me.様070418F.ForeColor = Color.Black
        Me.有無Y070418F.Visible = True

        Me.様070418.Enabled = True
        Me.様070418.ForeColor = Color.Black
        Me.有無Y070418.Visible = True

        Me.様070419F.Enabled = True
        Me.様070419F.ForeColor = Color.Black
        Me.有無Y070419F.Visible = True

        Me.様070419.Enabled = True
        Me.様070419.ForeColor = Color.Black
        Me.有無Y070419.Visible = True

        Me.様07041AF.Enabled = True
        Me.様07041AF.ForeColor = Color.Black
        Me.有無Y07041AF.Visible = True

        Me.様07041A.Enabled = True
        Me.様07041A.ForeColor = Color.Black
        Me.有無Y07041A.Visible = True

        ' Navy marks 一括処理 as active; Prs_ボタンCtrl uses the same colour when it enables the button.
        Me.一括処理.Enabled = True
        Me.一括処理.ForeColor = Color.Navy

        ' Checkboxes are found by the name SEL_ plus a three-digit index; e.g. i = 7 looks up
        ' "SEL_007". An index with no such control returns Nothing and is skipped, so gaps in the
        ' numbering are harmless.
        For i As Integer = 1 To 選択数
            If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = True
            End If
        Next i

    End Sub
    '***********************************************************************************
    '***********************************************************************************
    '　機能：ボタンコントロール
    '***********************************************************************************
    Private Sub Prs_ボタンCtrlOff()


        ' This is the mirror of Prs_ボタンCtrlOn: every 様 control is disabled and greyed and every
        ' 有無Y indicator is hidden. It is the baseline that Prs_ボタンCtrl builds on.
        Me.様070411F.Enabled = False
        Me.様070411F.ForeColor = Color.Gray
        Me.有無Y070411F.Visible = False

        Me.様070411.Enabled = False
        Me.様070411.ForeColor = Color.Gray
        Me.有無Y070411.Visible = False

        Me.様070412F.Enabled = False
        Me.様070412F.ForeColor = Color.Gray
        Me.有無Y070412F.Visible = False

        Me.様070412.Enabled = False
        Me.様070412.ForeColor = Color.Gray
        Me.有無Y070412.Visible = False

        Me.様070413F.Enabled = False
        Me.様070413F.ForeColor = Color.Gray
        Me.有無Y070413F.Visible = False

        Me.様070413.Enabled = False
        Me.様070413.ForeColor = Color.Gray
        Me.有無Y070413.Visible = False

        Me.様070414F.Enabled = False
        Me.様070414F.ForeColor = Color.Gray
        Me.有無Y070414F.Visible = False

        Me.様070414.Enabled = False
        Me.様070414.ForeColor = Color.Gray
        Me.有無Y070414.Visible = False

        Me.様070415F.Enabled = False
        Me.様070415F.ForeColor = Color.Gray
        Me.有無Y070415F.Visible = False

        Me.様070415.Enabled = False
        Me.様070415.ForeColor = Color.Gray
        Me.有無Y070415.Visible = False

        Me.様070416F.Enabled = False
        Me.様070416F.ForeColor = Color.Gray
        Me.有無Y070416F.Visible = False

        Me.様070416.Enabled = False
        Me.様070416.ForeColor = Color.Gray
        Me.有無Y070416.Visible = False

        Me.様070417F.Enabled = False
        Me.様070417F.ForeColor = Color.Gray
        Me.有無Y070417F.Visible = False

        Me.様070417.Enabled = False
        Me.様070417.ForeColor = Color.Gray
        Me.有無Y070417.Visible = False

        Me.様070418F.Enabled = False
        Me.様070418F.ForeColor = Color.Gray
        Me.有無Y070418F.Visible = False

        Me.様070418.Enabled = False
        Me.様070418.ForeColor = Color.Gray
        Me.有無Y070418.Visible = False

        Me.様070419F.Enabled = False
        Me.様070419F.ForeColor = Color.Gray
        Me.有無Y070419F.Visible = False

        Me.様070419.Enabled = False
        Me.様070419.ForeColor = Color.Gray
        Me.有無Y070419.Visible = False

        Me.様07041AF.Enabled = False
        Me.様07041AF.ForeColor = Color.Gray
        Me.有無Y07041AF.Visible = False

        Me.様07041A.Enabled = False
        Me.様07041A.ForeColor = Color.Gray
        Me.有無Y07041A.Visible = False

        ' 一括処理 is disabled too; Prs_ボタンCtrl re-enables it only for specific 処理 options.
        Me.一括処理.Enabled = False
        Me.一括処理.ForeColor = Color.Gray

        For i As Integer = 1 To 選択数
            If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False
                ' When 処理4 is checked, the boxes are disabled but keep their ticks, so Prs_ボタンCtrl
                ' can re-enable the available ones with the earlier selection intact. For any
                ' other option every tick is cleared.
                If Me.処理4.Checked = False Then
                    CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                End If

            End If
        Next i


    End Sub
    '***********************************************************************************
    '　機能：ボタンコントロール
    '***********************************************************************************
    Private Sub Prs_ボタンCtrl()

        ' Order matters here. Everything is first reset to disabled, and the code below only ever
        ' enables. Without this call, controls enabled on an earlier pass would stay enabled after
        ' the option or flags changed.
        Prs_ボタンCtrlOff()
        Prs_ClientCtrl()

        ' An empty insurer box is filled with the current insurer number padded to three digits
        ' (e.g. 7 becomes "007"). The name is looked up in 保険者マスタ by that HCD and the prefecture
        ' code.
        If Me.HCD.Text = "" Then
            Me.HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            Me.HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & Me.HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If


        ' Multiple-insurer mode is handed to Prs_ボタンCtrlFk and the method returns at once. On this
        ' path the 事業名設定 visibility and the 一括処理 caption at the end are not updated.
        If 複保.Checked Then
            Prs_ボタンCtrlFk()
            Exit Sub
        Else

            ' In single-insurer mode the insurer code box is editable and the multiple-insurer
            ' setup button is greyed out.
            Me.HCD.Enabled = True
            Me.HCD.BackColor = Color.White

            Me.複数保険者設定.Enabled = False
            Me.複数保険者設定.ForeColor = Color.Gray
            If Me.HCD.Text = "" Then
                Me.HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                Me.HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & Me.HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
            End If

            ' Insurer codes from StHcd組 up to 887 inclusive show every 有無Y indicator that
            ' Prs_ボタンCtrlOff hid; codes outside that range keep them hidden.
            If 複保.Checked = False And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then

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

            ' First enabling rule: 処理2 while gLock is 0, or 処理6, makes all twenty 様 controls
            ' usable, but only for insurer codes in the StHcd組 to 887 range. Outside that range
            ' they stay disabled from the reset. This rule enables no SEL_ checkbox.
            If (処理2.Checked = True And gLock = 0) Or 処理6.Checked = True Then
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then

                    Me.様070411F.Enabled = True
                    Me.様070411F.ForeColor = Color.Black
                    Me.様070411.Enabled = True
                    Me.様070411.ForeColor = Color.Black


                    Me.様070412F.Enabled = True
                    Me.様070412F.ForeColor = Color.Black
                    Me.様070412.Enabled = True
                    Me.様070412.ForeColor = Color.Black

                    Me.様070413F.Enabled = True
                    Me.様070413F.ForeColor = Color.Black
                    Me.様070413.Enabled = True
                    Me.様070413.ForeColor = Color.Black

                    Me.様070414F.Enabled = True
                    Me.様070414F.ForeColor = Color.Black
                    Me.様070414.Enabled = True
                    Me.様070414.ForeColor = Color.Black

                    Me.様070415F.Enabled = True
                    Me.様070415F.ForeColor = Color.Black
                    Me.様070415.Enabled = True
                    Me.様070415.ForeColor = Color.Black

                    Me.様070416F.Enabled = True
                    Me.様070416F.ForeColor = Color.Black
                    Me.様070416.Enabled = True
                    Me.様070416.ForeColor = Color.Black

                    Me.様070417F.Enabled = True
                    Me.様070417F.ForeColor = Color.Black
                    Me.様070417.Enabled = True
                    Me.様070417.ForeColor = Color.Black

                    Me.様070418F.Enabled = True
                    Me.様070418F.ForeColor = Color.Black
                    Me.様070418.Enabled = True
                    Me.様070418.ForeColor = Color.Black

                    Me.様070419F.Enabled = True
                    Me.様070419F.ForeColor = Color.Black
                    Me.様070419.Enabled = True
                    Me.様070419.ForeColor = Color.Black

                    Me.様07041AF.Enabled = True
                    Me.様07041AF.ForeColor = Color.Black
                    Me.様07041A.Enabled = True
                    Me.様07041A.ForeColor = Color.Black

                    ' When gJizen is 1, the controls just enabled are repainted blue instead of
                    ' black.
                    If gJizen = 1 Then
                        Me.様070411F.ForeColor = Color.Blue
                        Me.様070411.ForeColor = Color.Blue
                        Me.様070412F.ForeColor = Color.Blue
                        Me.様070412.ForeColor = Color.Blue
                        Me.様070413F.ForeColor = Color.Blue
                        Me.様070413.ForeColor = Color.Blue
                        Me.様070414F.ForeColor = Color.Blue
                        Me.様070414.ForeColor = Color.Blue
                        Me.様070415F.ForeColor = Color.Blue
                        Me.様070415.ForeColor = Color.Blue
                        Me.様070416F.ForeColor = Color.Blue
                        Me.様070416.ForeColor = Color.Blue
                        Me.様070417F.ForeColor = Color.Blue
                        Me.様070417.ForeColor = Color.Blue
                        Me.様070418F.ForeColor = Color.Blue
                        Me.様070418.ForeColor = Color.Blue
                        Me.様070419F.ForeColor = Color.Blue
                        Me.様070419.ForeColor = Color.Blue
                        Me.様07041AF.ForeColor = Color.Blue
                        Me.様07041A.ForeColor = Color.Blue
                    End If

                End If

            End If


            ' Second rule: 処理4, 処理5, or 処理2 while gLock is 1 enables each 様 control only when its
            ' availability flag is 1, with no insurer-range check. Each control has a fixed flag
            ' slot and, under 処理4, a fixed SEL_ checkbox; e.g. g有無f2(41) drives 様070411F and
            ' SEL_116, and g有無f3(72) drives 様07041A and SEL_250.
            If 処理4.Checked = True Or 処理5.Checked = True Or (処理2.Checked = True And gLock = 1) Then

                If g有無f2(41) = 1 Then
                    Me.様070411F.Enabled = True
                    Me.様070411F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_116.Enabled = True
                    End If
                End If
                If g有無f2(42) = 1 Then
                    Me.様070411.Enabled = True
                    Me.様070411.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_117.Enabled = True
                    End If
                End If

                If g有無f2(43) = 1 Then
                    Me.様070412F.Enabled = True
                    Me.様070412F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_118.Enabled = True
                    End If
                End If
                If g有無f2(44) = 1 Then
                    Me.様070412.Enabled = True
                    Me.様070412.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_119.Enabled = True
                    End If
                End If
                If g有無f2(61) = 1 Then
                    Me.様070413F.Enabled = True
                    Me.様070413F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_120.Enabled = True
                    End If
                End If
                If g有無f2(62) = 1 Then
                    Me.様070413.Enabled = True
                    Me.様070413.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_121.Enabled = True
                    End If
                End If
                If g有無f2(77) = 1 Then
                    Me.様070414F.Enabled = True
                    Me.様070414F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_122.Enabled = True
                    End If
                End If
                If g有無f2(78) = 1 Then
                    Me.様070414.Enabled = True
                    Me.様070414.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_123.Enabled = True
                    End If
                End If
                If g有無f2(90) = 1 Then
                    Me.様070415F.Enabled = True
                    Me.様070415F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_124.Enabled = True
                    End If
                End If
                If g有無f2(91) = 1 Then
                    Me.様070415.Enabled = True
                    Me.様070415.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_125.Enabled = True
                    End If
                End If
                If g有無f3(12) = 1 Then
                    Me.様070416F.Enabled = True
                    Me.様070416F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_126.Enabled = True
                    End If
                End If
                If g有無f3(13) = 1 Then
                    Me.様070416.Enabled = True
                    Me.様070416.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_127.Enabled = True
                    End If
                End If
                If g有無f3(48) = 1 Then
                    Me.様070417F.Enabled = True
                    Me.様070417F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_226.Enabled = True
                    End If
                End If
                If g有無f3(49) = 1 Then
                    Me.様070417.Enabled = True
                    Me.様070417.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_227.Enabled = True
                    End If
                End If
                If g有無f3(50) = 1 Then
                    Me.様070418F.Enabled = True
                    Me.様070418F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_228.Enabled = True
                    End If
                End If
                If g有無f3(51) = 1 Then
                    Me.様070418.Enabled = True
                    Me.様070418.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_229.Enabled = True
                    End If
                End If
                If g有無f3(52) = 1 Then
                    Me.様070419F.Enabled = True
                    Me.様070419F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_230.Enabled = True
                    End If
                End If
                If g有無f3(53) = 1 Then
                    Me.様070419.Enabled = True
                    Me.様070419.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_231.Enabled = True
                    End If
                End If
                If g有無f3(71) = 1 Then
                    Me.様07041AF.Enabled = True
                    Me.様07041AF.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_249.Enabled = True
                    End If
                End If
                If g有無f3(72) = 1 Then
                    Me.様07041A.Enabled = True
                    Me.様07041A.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        Me.SEL_250.Enabled = True
                    End If
                End If

                ' After the selective enabling, any SEL_ checkbox left disabled is unticked. For
                ' example, under 処理4 with g有無f2(41) = 0, SEL_116 kept its tick through the reset
                ' but loses it here; with the flag at 1 it stays enabled and keeps the tick.
                For i As Integer = 1 To 選択数
                    If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                        If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False Then
                            CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                        End If
                    End If
                Next

                ' The blue repaint tests the same flags as the enabling above, so only the
                ' controls just enabled turn blue.
                If gJizen = 1 Then
                    If g有無f2(41) = 1 Then
                        Me.様070411F.ForeColor = Color.Blue
                    End If
                    If g有無f2(42) = 1 Then
                        Me.様070411.ForeColor = Color.Blue
                    End If
                    If g有無f2(43) = 1 Then
                        Me.様070412F.ForeColor = Color.Blue
                    End If
                    If g有無f2(44) = 1 Then
                        Me.様070412.ForeColor = Color.Blue
                    End If
                    If g有無f2(61) = 1 Then
                        Me.様070413F.ForeColor = Color.Blue
                    End If
                    If g有無f2(62) = 1 Then
                        Me.様070413.ForeColor = Color.Blue
                    End If
                    If g有無f2(77) = 1 Then
                        Me.様070414F.ForeColor = Color.Blue
                    End If
                    If g有無f2(78) = 1 Then
                        Me.様070414.ForeColor = Color.Blue
                    End If
                    If g有無f2(90) = 1 Then
                        Me.様070415F.ForeColor = Color.Blue
                    End If
                    If g有無f2(91) = 1 Then
                        Me.様070415.ForeColor = Color.Blue
                    End If
                    If g有無f3(12) = 1 Then
                        Me.様070416F.ForeColor = Color.Blue
                    End If
                    If g有無f3(13) = 1 Then
                        Me.様070416.ForeColor = Color.Blue
                    End If
                    If g有無f3(48) = 1 Then
                        Me.様070417F.ForeColor = Color.Blue
                    End If
                    If g有無f3(49) = 1 Then
                        Me.様070417.ForeColor = Color.Blue
                    End If
                    If g有無f3(50) = 1 Then
                        Me.様070418F.ForeColor = Color.Blue
                    End If
                    If g有無f3(51) = 1 Then
                        Me.様070418.ForeColor = Color.Blue
                    End If
                    If g有無f3(52) = 1 Then
                        Me.様070419F.ForeColor = Color.Blue
                    End If
                    If g有無f3(53) = 1 Then
                        Me.様070419.ForeColor = Color.Blue
                    End If
                    If g有無f3(71) = 1 Then
                        Me.様07041AF.ForeColor = Color.Blue
                    End If
                    If g有無f3(72) = 1 Then
                        Me.様07041A.ForeColor = Color.Blue
                    End If

                End If


            End If


            ' 一括処理 is re-enabled for 処理1 or 処理3 while gLock is 0, or for 処理4 whatever gLock is.
            If (処理1.Checked = True And gLock = 0) Or (処理3.Checked = True And gLock = 0) Or 処理4.Checked = True Then
                Me.一括処理.Enabled = True
                Me.一括処理.ForeColor = Color.Navy
            End If

        End If

        ' gLock = 1 hides 事業名設定, and any other value shows it.
        If gLock = 1 Then
            Me.事業名設定.Visible = False
        Else
            Me.事業名設定.Visible = True
        End If

        ' The caption follows SelStatus(): "選択処理" when it returns True, otherwise "一括処理".
        If SelStatus() = True Then
            Me.一括処理.Text = "選択処理"
        Else
            Me.一括処理.Text = "一括処理"
        End If

    End Sub

    '***********************************************************************************

End Class
