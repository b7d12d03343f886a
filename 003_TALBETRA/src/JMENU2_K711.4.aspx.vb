' Drives the menu page's status display and button states. Prs_状況Set reads one 状況F row for the
' current year, prefecture and insurer codes. It shows the row's check and print timestamps,
' colours the three 状況 stage labels and the two 矢 arrows, and records which stages have been
' reached in g状況f. Prs_ボタンCtrl rebuilds the button state on each call: it first disables
' everything through Prs_ボタンCtrlOff, then re-enables buttons from the selected 処理 option, gLock,
' gJizen, the insurer number range and the per-form existence flags in g有無f2 and g有無f3.
' Prs_ボタンCtrlOn is the unconditional counterpart that enables every button and selection checkbox.
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web.Optimization
Imports System.Data.Odbc
Imports System.Drawing
Imports Microsoft.AspNet.FriendlyUrls
Imports Owin
Imports Microsoft.AspNet

Partial Public Class JMENU2_K711
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Loads the status row and turns it into display text, colours and the g状況f flags. Three
    ''' states are tested in priority order: 完了f set, then ﾁｪｯｸf set, then 画面f equal to 0 or 1. A
    ''' missing row is shown the same way as the 画面f case.
    ''' </summary>
    Private Sub Prs_状況Set()
        Dim dr As OdbcDataReader = Nothing
        Dim sqlcmd As String = ""
        Dim dbif As New OdbcDbIf
        Dim connected As Boolean = False
        ' The filter values are concatenated into the text. NENDO and DIV are quoted as strings
        ' while TCD and HCD go in as bare numbers, so the column types must match that form.
        sqlcmd = "Select"
        sqlcmd = sqlcmd & " *"
        sqlcmd = sqlcmd & " From 状況F"
        sqlcmd = sqlcmd & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        sqlcmd = sqlcmd & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sqlcmd = sqlcmd & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        sqlcmd = sqlcmd & "   And DIV ='J'"
        sqlcmd = sqlcmd & ";"
        ' Clears g状況f(0) through g状況f(10) before the query. If the query fails, or a row matches
        ' none of the three status branches, every flag is then 0 instead of keeping values from
        ' an earlier call.
        For i As Integer = 0 To 10
            g状況f(i) = 0
        Next
        Try
            ' connected is set only after Connect returns, so a failed connect skips the
            ' Disconnect in Finally.
            dbif.Connect("kokuho", "kokuho", "kokuho", -1)
            connected = True
            ' Only the first row is read, so if several rows match the filter the others are
            ' ignored.
            dr = dbif.ExecuteSql2(sqlcmd, -1)
            If dr.HasRows = True Then
                dr.Read()
                ' IsDate guards against a null or non-date value. The date is shown as the era
                ' year from cm.GetWareki on its yyyyMMdd form, then 年, the month and day, then the
                ' stored time text. For example, 2024-04-05 with time 10:30 gives
                ' GetWareki("20240405") & "年4月5日 10:30".
                If IsDate(dr("ﾁｪｯｸ日付")) = True Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(dr("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & "年" & _
                        Format(dr("ﾁｪｯｸ日付"), "M月d日 ") & dr("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If
                ' Same formatting as the check timestamp, applied to the print date and time
                ' columns.
                If IsDate(dr("印刷日付")) = True Then
                    印刷日時.Text = cm.GetWareki(Format(dr("印刷日付"), "yyyyMMdd").ToString) & "年" & _
                        Format(dr("印刷日付"), "M月d日 ") & dr("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If
                ' Completed state: stages 1 to 3 are all marked reached. The branches are tested
                ' in this order, so a row with both 完了f and ﾁｪｯｸf set shows as completed.
                If dr("完了f") = 1 Then
                    状況1.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                    状況2.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                    状況3.BackColor = Color.FromArgb(135, 206, 235) '薄空色
                    状況1.ForeColor = Color.FromArgb(128, 0, 0) 'マルーン
                    状況2.ForeColor = Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Color.FromArgb(0, 0, 255) '青
                    矢1.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                    矢2.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(128, 0, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                ElseIf dr("ﾁｪｯｸf") = 1 Then
                    状況1.BackColor = Color.FromArgb(135, 206, 235) '薄空色
                    状況2.BackColor = Color.FromArgb(135, 206, 235)
                    状況3.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                    状況1.ForeColor = Color.FromArgb(0, 0, 255) '青
                    状況2.ForeColor = Color.FromArgb(0, 0, 255)
                    状況3.ForeColor = Color.FromArgb(0, 128, 0) '緑
                    矢1.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                    矢2.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                    矢1.ForeColor = Color.FromArgb(128, 0, 0) 'マルーン
                    矢2.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "OR"
                    矢2.Text = "▽"
                    ' Checked but not completed: stages 1 and 2 are reached, stage 3 is not.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                ElseIf dr("画面f") = 1 Or dr("画面f") = 0 Then
                    状況1.BackColor = Color.FromArgb(135, 206, 235) '薄空色
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                    状況1.ForeColor = Color.FromArgb(0, 0, 255) '青
                    状況2.ForeColor = Color.FromArgb(0, 128, 0) '緑
                    状況3.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                    矢2.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                    矢1.ForeColor = Color.FromArgb(0, 128, 0)
                    矢2.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "▽"
                    矢2.Text = "▽"
                    ' Only stage 1 is marked. If 画面f holds any value other than 0 or 1, none of
                    ' the three branches runs: the labels keep their previous colours and all
                    ' flags stay 0.
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                End If
            Else
                状況1.BackColor = Color.FromArgb(135, 206, 235) '薄空色
                状況2.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                状況3.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                状況1.ForeColor = Color.FromArgb(0, 0, 255) '青
                状況2.ForeColor = Color.FromArgb(0, 128, 0) '緑
                状況3.ForeColor = Color.FromArgb(0, 128, 0)
                矢1.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                矢2.BackColor = Color.FromArgb(255, 237, 169) '薄山吹色
                矢1.ForeColor = Color.FromArgb(0, 128, 0)
                矢2.ForeColor = Color.FromArgb(0, 128, 0)
                矢1.Text = "▽"
                矢2.Text = "▽"
                ' With no matching row the page shows the same first-stage state as 画面f 0 or 1.
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
            End If
            ' Disconnecting here and clearing connected stops Finally from disconnecting a second
            ' time on the success path. dr is disposed after the connection is closed.
            dbif.Disconnect()
            connected = False
            dr.Dispose()
        Catch ex As Exception
            ' Errors are reported through JMsgBox instead of being rethrown, so the caller
            ' continues with whatever labels and flags were set before the failure.
            JMsgBox("状況Set", ex.Message)
        Finally
            ' Only the error path reaches here with connected still True.
            If connected = True Then
                dbif.Disconnect()
                If dr IsNot Nothing Then dr.Dispose()
            End If
            ' dbif is disposed on every path, including a failed Connect.
            dbif.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Enables all 20 form buttons in black, shows their 有無Y markers, and enables 一括処理 and every
    ''' SEL_ checkbox that exists on the page. It does this without consulting any status or
    ''' existence flag.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()
        '全てのボタンをIENBALED
        様070111F.Enabled = True
        様070111F.ForeColor = Color.Black
        有無Y070111F.Visible = True
        様070111.Enabled = True
        様070111.ForeColor = Color.Black
        有無Y070111.Visible = True
        様070112F.Enabled = True
        様070112F.ForeColor = Color.Black
        有無Y070112F.Visible = True
        様070112.Enabled = True
        様070112.ForeColor = Color.Black
        有無Y070112.Visible = True
        様070113F.Enabled = True
        様070113F.ForeColor = Color.Black
        有無Y070113F.Visible = True
        様070113.Enabled = True
        様070113.ForeColor = Color.Black
        有無Y070113.Visible = True
        様070114F.Enabled = True
        様070114F.ForeColor = Color.Black
        有無Y070114F.Visible = True
        様070114.Enabled = True
        様070114.ForeColor = Color.Black
        有無Y070114.Visible = True
        様070115F.Enabled = True
        様070115F.ForeColor = Color.Black
        有無Y070115F.Visible = True
        様070115.Enabled = True
        様070115.ForeColor = Color.Black
        有無Y070115.Visible = True
        様070116F.Enabled = True
        様070116F.ForeColor = Color.Black
        有無Y070116F.Visible = True
        様070116.Enabled = True
        様070116.ForeColor = Color.Black
        有無Y070116.Visible = True
        様070117F.Enabled = True
        様070117F.ForeColor = Color.Black
        有無Y070117F.Visible = True
        様070117.Enabled = True
        様070117.ForeColor = Color.Black
        有無Y070117.Visible = True
        様070118F.Enabled = True
        様070118F.ForeColor = Color.Black
        有無Y070118F.Visible = True
        様070118.Enabled = True
        様070118.ForeColor = Color.Black
        有無Y070118.Visible = True
        様070119F.Enabled = True
        様070119F.ForeColor = Color.Black
        有無Y070119F.Visible = True
        様070119.Enabled = True
        様070119.ForeColor = Color.Black
        有無Y070119.Visible = True
        様07011AF.Enabled = True
        様07011AF.ForeColor = Color.Black
        有無Y07011AF.Visible = True
        様07011A.Enabled = True
        様07011A.ForeColor = Color.Black
        有無Y07011A.Visible = True
        一括処理.Enabled = True
        一括処理.ForeColor = Color.Navy
        ' Checkbox IDs are the loop index padded to three digits, e.g. i = 17 gives SEL_017.
        ' FindControl returns Nothing for numbers with no control on the page, and the check skips
        ' those.
        For i As Integer = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then _
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Mirror of Prs_ボタンCtrlOn that disables and greys everything. Prs_ボタンCtrl calls it first, so
    ''' each recalculation starts from a fully disabled state.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()
        '全てのボタンをDISABLEDにし文字を灰色に
        様070111F.Enabled = False
        様070111F.ForeColor = Color.Gray
        有無Y070111F.Visible = False
        様070111.Enabled = False
        様070111.ForeColor = Color.Gray
        有無Y070111.Visible = False
        様070112F.Enabled = False
        様070112F.ForeColor = Color.Gray
        有無Y070112F.Visible = False
        様070112.Enabled = False
        様070112.ForeColor = Color.Gray
        有無Y070112.Visible = False
        様070113F.Enabled = False
        様070113F.ForeColor = Color.Gray
        有無Y070113F.Visible = False
        様070113.Enabled = False
        様070113.ForeColor = Color.Gray
        有無Y070113.Visible = False
        様070114F.Enabled = False
        様070114F.ForeColor = Color.Gray
        有無Y070114F.Visible = False
        様070114.Enabled = False
        様070114.ForeColor = Color.Gray
        有無Y070114.Visible = False
        様070115F.Enabled = False
        様070115F.ForeColor = Color.Gray
        有無Y070115F.Visible = False
        様070115.Enabled = False
        様070115.ForeColor = Color.Gray
        有無Y070115.Visible = False
        様070116F.Enabled = False
        様070116F.ForeColor = Color.Gray
        有無Y070116F.Visible = False
        様070116.Enabled = False
        様070116.ForeColor = Color.Gray
        有無Y070116.Visible = False
        様070117F.Enabled = False
        様070117F.ForeColor = Color.Gray
        有無Y070117F.Visible = False
        様070117.Enabled = False
        様070117.ForeColor = Color.Gray
        有無Y070117.Visible = False
        様070118F.Enabled = False
        様070118F.ForeColor = Color.Gray
        有無Y070118F.Visible = False
        様070118.Enabled = False
        様070118.ForeColor = Color.Gray
        有無Y070118.Visible = False
        様070119F.Enabled = False
        様070119F.ForeColor = Color.Gray
        有無Y070119F.Visible = False
        様070119.Enabled = False
        様070119.ForeColor = Color.Gray
        有無Y070119.Visible = False
        様07011AF.Enabled = False
        様07011AF.ForeColor = Color.Gray
        有無Y07011AF.Visible = False
        様07011A.Enabled = False
        様07011A.ForeColor = Color.Gray
        有無Y07011A.Visible = False
        一括処理.Enabled = False
        一括処理.ForeColor = Color.Gray

        For i As Integer = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False
                ' When 処理4 is checked the ticks are kept, so selections made in that mode survive
                ' the reset. In every other mode the checkboxes are cleared.
                If 処理4.Checked = False Then
                    CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recomputes the enabled state, colour and visibility of the buttons from the current 処理
    ''' option and the global flags. After the reset, the blocks below only enable or show controls,
    ''' apart from 事業名設定 and the unchecking of disabled boxes. A control therefore stays disabled
    ''' unless some rule turns it on, and a later block can repaint a button that an earlier one
    ''' enabled.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        Prs_ボタンCtrlOff()
        ' Prs_ClientCtrl runs between the reset and the rules below.
        Prs_ClientCtrl()

        ' An empty HCD is filled from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to three digits, e.g. 5 becomes "005".
        ' HNM is then looked up in 保険者マスタ for that HCD and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' When 複保 is checked, Prs_ボタンCtrlFk decides the button state and the rules below are
        ' skipped entirely. The reset and Prs_ClientCtrl have already run by then.
        If 複保.Checked Then
            Prs_ボタンCtrlFk() '複数保険者の時はここで終わる
            Exit Sub
        Else
            ' Single-insurer mode: HCD is editable and 複数保険者設定 is disabled.
            HCD.Enabled = True
            HCD.BackColor = Color.White
            複数保険者設定.Enabled = False
            複数保険者設定.ForeColor = Color.Gray
        End If

        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' 複保 is unchecked at this point because the checked case exits above. The markers hidden
        ' by Prs_ボタンCtrlOff are shown again only for insurer numbers from StHcd組 to 887 inclusive.
        If 複保.Checked = False And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then '2021/09/24 87ﾃﾞｰﾀ画面がない保険者はボタン表示を抑制
            '有無を表示していても
            有無Y070111F.Visible = True
            有無Y070111.Visible = True
            有無Y070112F.Visible = True
            有無Y070112.Visible = True
            有無Y070113F.Visible = True
            有無Y070113.Visible = True
            有無Y070114F.Visible = True
            有無Y070114.Visible = True
            有無Y070115F.Visible = True
            有無Y070115.Visible = True
            有無Y070116F.Visible = True
            有無Y070116.Visible = True
            有無Y070117F.Visible = True
            有無Y070117.Visible = True
            有無Y070118F.Visible = True
            有無Y070118.Visible = True
            有無Y070119F.Visible = True
            有無Y070119.Visible = True
            有無Y07011AF.Visible = True
            有無Y07011A.Visible = True
        End If

        ' VB's And binds tighter than Or, so the condition reads ((処理2 with gLock 0) or 処理6) and
        ' insurer number within StHcd組 to 887. In that case every form button is enabled
        ' regardless of the existence flags.
        If (処理2.Checked And gLock = 0 Or 処理6.Checked) And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            'チェック/印刷のとき
            様070111F.Enabled = True
            様070111F.ForeColor = Color.Black
            様070111.Enabled = True
            様070111.ForeColor = Color.Black
            様070112F.Enabled = True
            様070112F.ForeColor = Color.Black
            様070112.Enabled = True
            様070112.ForeColor = Color.Black
            様070113F.Enabled = True
            様070113F.ForeColor = Color.Black
            様070113.Enabled = True
            様070113.ForeColor = Color.Black
            様070114F.Enabled = True
            様070114F.ForeColor = Color.Black
            様070114.Enabled = True
            様070114.ForeColor = Color.Black
            様070115F.Enabled = True
            様070115F.ForeColor = Color.Black
            様070115.Enabled = True
            様070115.ForeColor = Color.Black
            様070116F.Enabled = True
            様070116F.ForeColor = Color.Black
            様070116.Enabled = True
            様070116.ForeColor = Color.Black
            様070117F.Enabled = True
            様070117F.ForeColor = Color.Black
            様070117.Enabled = True
            様070117.ForeColor = Color.Black
            様070118F.Enabled = True
            様070118F.ForeColor = Color.Black
            様070118.Enabled = True
            様070118.ForeColor = Color.Black
            様070119F.Enabled = True
            様070119F.ForeColor = Color.Black
            様070119.Enabled = True
            様070119.ForeColor = Color.Black
            様07011AF.Enabled = True
            様07011AF.ForeColor = Color.Black
            様07011A.Enabled = True
            様07011A.ForeColor = Color.Black
            ' When gJizen is 1, the enabled buttons are shown in blue instead of black.
            If gJizen = 1 Then
                様070111F.ForeColor = Color.Blue
                様070111.ForeColor = Color.Blue
                様070112F.ForeColor = Color.Blue
                様070112.ForeColor = Color.Blue
                様070113F.ForeColor = Color.Blue
                様070113.ForeColor = Color.Blue
                様070114F.ForeColor = Color.Blue
                様070114.ForeColor = Color.Blue
                様070115F.ForeColor = Color.Blue
                様070115.ForeColor = Color.Blue
                様070116F.ForeColor = Color.Blue
                様070116.ForeColor = Color.Blue
                様070117F.ForeColor = Color.Blue
                様070117.ForeColor = Color.Blue
                様070118F.ForeColor = Color.Blue
                様070118.ForeColor = Color.Blue
                様070119F.ForeColor = Color.Blue
                様070119.ForeColor = Color.Blue
                様07011AF.ForeColor = Color.Blue
                様07011A.ForeColor = Color.Blue
            End If
        End If

        ' Parsed as 処理4 or 处理5 or (処理2 with gLock 1). Here a button is enabled only when its
        ' existence flag is 1.
        If 処理4.Checked Or 処理5.Checked Or 処理2.Checked And gLock = 1 Then
            '選択処理はデータがあれば通常通り
            If g有無f2(19) = 1 Then 様070111F.Enabled = True : 様070111F.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_017.Enabled = True
            ' In a single-line If, every colon-separated statement after Then depends on the flag.
            ' The matching SEL_ checkbox is therefore enabled only when the flag is 1 and 処理4 is
            ' checked. Each flag index pairs with a fixed button and checkbox, e.g. g有無f2(20) with
            ' 様070111 and SEL_018, and g有無f3(60) with 様07011AF and SEL_238.
            If g有無f2(20) = 1 Then 様070111.Enabled = True : 様070111.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_018.Enabled = True
            If g有無f2(21) = 1 Then 様070112F.Enabled = True : 様070112F.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_019.Enabled = True
            If g有無f2(22) = 1 Then 様070112.Enabled = True : 様070112.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_020.Enabled = True
            If g有無f2(50) = 1 Then 様070113F.Enabled = True : 様070113F.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_021.Enabled = True
            If g有無f2(51) = 1 Then 様070113.Enabled = True : 様070113.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_022.Enabled = True
            If g有無f2(66) = 1 Then 様070114F.Enabled = True : 様070114F.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_023.Enabled = True
            If g有無f2(67) = 1 Then 様070114.Enabled = True : 様070114.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_024.Enabled = True
            If g有無f2(79) = 1 Then 様070115F.Enabled = True : 様070115F.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_025.Enabled = True
            If g有無f2(80) = 1 Then 様070115.Enabled = True : 様070115.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_026.Enabled = True
            ' The flags switch from g有無f2 to g有無f3 at this button. Each index and checkbox pairing
            ' must stay in step with the gJizen block below.
            If g有無f3(1) = 1 Then 様070116F.Enabled = True : 様070116F.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_027.Enabled = True
            If g有無f3(2) = 1 Then 様070116.Enabled = True : 様070116.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_028.Enabled = True
            If g有無f3(15) = 1 Then 様070117F.Enabled = True : 様070117F.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_193.Enabled = True
            If g有無f3(16) = 1 Then 様070117.Enabled = True : 様070117.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_194.Enabled = True
            If g有無f3(17) = 1 Then 様070118F.Enabled = True : 様070118F.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_195.Enabled = True
            If g有無f3(18) = 1 Then 様070118.Enabled = True : 様070118.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_196.Enabled = True
            If g有無f3(19) = 1 Then 様070119F.Enabled = True : 様070119F.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_197.Enabled = True
            If g有無f3(20) = 1 Then 様070119.Enabled = True : 様070119.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_198.Enabled = True
            If g有無f3(60) = 1 Then 様07011AF.Enabled = True : 様07011AF.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_238.Enabled = True
            If g有無f3(61) = 1 Then 様07011A.Enabled = True : 様07011A.ForeColor = Color.Black : If 処理4.Checked = True Then SEL_239.Enabled = True

            ' Clears the tick on any checkbox still disabled, so a selection that Prs_ボタンCtrlOff
            ' kept in 処理4 mode is dropped when its form's flag is not 1.
            For i As Integer = 1 To 選択数
                'disabledのコントロールのチェックを外す
                If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing AndAlso CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False Then CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
            Next
            ' Blue is applied only to buttons whose existence flag is 1, matching the enable
            ' conditions above.
            If gJizen = 1 Then
                If g有無f2(19) = 1 Then 様070111F.ForeColor = Color.Blue
                If g有無f2(20) = 1 Then 様070111.ForeColor = Color.Blue
                If g有無f2(21) = 1 Then 様070112F.ForeColor = Color.Blue
                If g有無f2(22) = 1 Then 様070112.ForeColor = Color.Blue
                If g有無f2(50) = 1 Then 様070113F.ForeColor = Color.Blue
                If g有無f2(51) = 1 Then 様070113.ForeColor = Color.Blue
                If g有無f2(66) = 1 Then 様070114F.ForeColor = Color.Blue
                If g有無f2(67) = 1 Then 様070114.ForeColor = Color.Blue
                If g有無f2(79) = 1 Then 様070115F.ForeColor = Color.Blue
                If g有無f2(80) = 1 Then 様070115.ForeColor = Color.Blue
                If g有無f3(1) = 1 Then 様070116F.ForeColor = Color.Blue
                If g有無f3(2) = 1 Then 様070116.ForeColor = Color.Blue
                If g有無f3(15) = 1 Then 様070117F.ForeColor = Color.Blue
                If g有無f3(16) = 1 Then 様070117.ForeColor = Color.Blue
                If g有無f3(17) = 1 Then 様070118F.ForeColor = Color.Blue
                If g有無f3(18) = 1 Then 様070118.ForeColor = Color.Blue
                If g有無f3(19) = 1 Then 様070119F.ForeColor = Color.Blue
                If g有無f3(20) = 1 Then 様070119.ForeColor = Color.Blue
                If g有無f3(60) = 1 Then 様07011AF.ForeColor = Color.Blue
                If g有無f3(61) = 1 Then 様07011A.ForeColor = Color.Blue
            End If
        End If

        ' Grouped as (処理1 with gLock 0) or (処理3 with gLock 0) or 処理4, so 処理4 enables 一括処理 whatever
        ' gLock holds.
        If 処理1.Checked And gLock = 0 Or 処理3.Checked And gLock = 0 Or 処理4.Checked Then
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy
        End If

        ' 事業名設定 is shown for any gLock value other than 1.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If

        ' The same button is labelled 選択処理 or 一括処理 depending on SelStatus().
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub

End Class
