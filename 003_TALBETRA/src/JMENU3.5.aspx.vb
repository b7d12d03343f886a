' Builds the processing-status display on the JMENU3 page and re-enables its menu controls.
' Prs_状況Set first runs three jan calls in a fixed order for the current gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ,
' stopping with a message at the first failure. It then reads one row of 状況県f over ODBC and picks
' the furthest stage reached from its flag columns. From that stage it colours the five 状況 labels
' and four 矢 arrows, and it fills the shared g状況f array, which holds a 1 for each stage up to the
' current one. Prs_ボタンCtrlOn separately enables every report button and the SEL_ checkboxes, and
' it sets their text colours.
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Data.Odbc
Imports System.Web
Imports System.Drawing
Partial Public Class JMENU3
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each of the three jan calls must succeed before the status row is read. An early Exit Sub
    ''' leaves g状況f, the labels and the date texts exactly as they were before the call, because the
    ''' clearing loop and the query come later.
    ''' </summary>
    Private Sub Prs_状況Set()
        ' ds starts as Nothing so that the Finally block can tell whether a reader was ever
        ' obtained.
        Dim ds As OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim odbc As New OdbcDbIf
        ' bConnect is True only while a Disconnect is still owed. The Finally block uses it to
        ' avoid disconnecting a second time after the normal path has already done so.
        Dim bConnect As Boolean = False
        Dim i As Integer
        ' The order matters: JSK作 runs first, then JSK件, then JSK更, which also takes gJizen. Each
        ' failure shows its own 状況ファイル message.
        If Not jan.JSK作(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ) Then
            JMsgBox("状況ファイル", "作成に失敗しました。")
            Exit Sub
        End If
        ' Runs only after JSK作 has reported success, for the same prefecture number and year.
        If Not jan.JSK件(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ) Then
            JMsgBox("状況ファイル", "件数更新に失敗しました。")
            Exit Sub
        End If
        ' This is the last of the three steps. Only when it succeeds does the method go on to the
        ' status query.
        If Not jan.JSK更(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ, gJizen) Then
            JMsgBox("状況ファイル", "更新に失敗しました。")
            Exit Sub
        End If

        ' Selects the status row for the year and prefecture. nendo is compared as a quoted string
        ' and tcd as a bare number, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must render as a numeric literal. The query
        ' is also limited to hcd = 0 and div = 'J'.
        sSQL = "Select"
        sSQL += " *"
        sSQL += " From 状況県f"
        sSQL += " Where nendo ='" & gﾈﾝﾄﾞ & "'"
        sSQL += "   And tcd =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sSQL += "   And hcd = 0"
        sSQL += "   And div ='J'"
        sSQL += ";"

        ' Clears all eleven slots, 0 to 10, even though this method writes only slots 1 to 5.
        ' Slots 0 and 6 to 10 are therefore always 0 once this line has run.
        For i = 0 To 10
            g状況f(i) = 0
        Next i
        Try
            ' bConnect is set only after Connect returns. If Connect throws, the Finally block
            ' skips Disconnect and only disposes odbc.
            odbc.Connect("kokuho", "kokuho", "<db-password>", -1)
            bConnect = True
            ' Only the first row is read. Any further matching rows are ignored.
            ds = odbc.ExecuteSql2(sSQL, -1)
            If ds.HasRows Then
                ds.Read()
                ' A date column that fails IsDate blanks the label instead of throwing. For a
                ' valid date, Format "yyyyMMdd" gives the eight-digit string passed to
                ' cm.GetWareki. "年" is then appended, then the month and day without leading zeros
                ' via "M月d日 ", and finally the raw ﾁｪｯｸ時間 text.
                If IsDate(ds("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(ds("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) + "年" + Format(ds("ﾁｪｯｸ日付"), "M月d日 ") + ds("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If
                ' Builds the print label the same way as the check label, from 印刷日付 and 印刷時間.
                If IsDate(ds("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(ds("印刷日付"), "yyyyMMdd").ToString) + "年" + Format(ds("印刷日付"), "M月d日 ") + ds("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If
                ' The flags are tested from the latest stage down, so the first flag equal to 1
                ' wins. 完了f beats ﾌﾛｯﾋﾟｨf, which beats 集計f, then ﾁｪｯｸf, then 保険者f. For example,
                ' 集計f = 1 with 完了f = 0 and ﾌﾛｯﾋﾟｨf = 0 highlights 状況3 and yields flags
                ' (1,1,1,0,0). If no branch matches, the colours stay unchanged and all g状況f slots
                ' stay 0.
                If ds("完了f") = 1 Then
                    状況1.BackColor = Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Color.FromArgb(255, 237, 169)
                    状況5.BackColor = Color.FromArgb(135, 206, 235)
                    状況1.ForeColor = Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Color.FromArgb(128, 0, 0)
                    状況4.ForeColor = Color.FromArgb(128, 0, 0)
                    状況5.ForeColor = Color.FromArgb(0, 0, 255)
                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Color.FromArgb(255, 237, 169)
                    矢4.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = Color.FromArgb(128, 0, 0)
                    矢4.ForeColor = Color.FromArgb(128, 0, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▼"
                    矢4.Text = "▼"
                    ' In the completed state every arrow shows ▼ and all five stage flags are 1.
                    ' 状況5 is the one label given background (135,206,235) and text (0,0,255).
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 1
                    g状況f(5) = 1
                ElseIf ds("ﾌﾛｯﾋﾟｨf") = 1 Then
                    状況1.BackColor = Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Color.FromArgb(135, 206, 235)
                    状況5.BackColor = Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Color.FromArgb(128, 0, 0)
                    状況4.ForeColor = Color.FromArgb(0, 0, 255)
                    状況5.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Color.FromArgb(255, 237, 169)
                    矢4.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = Color.FromArgb(128, 0, 0)
                    矢4.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▼"
                    矢4.Text = "▽"
                    ' For the ﾌﾛｯﾋﾟｨf stage, 状況4 is highlighted and flags 1 to 4 are set. Only 矢4,
                    ' the arrow leading to the last stage, shows ▽ in (0,128,0).
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 1
                    g状況f(5) = 0
                ElseIf ds("集計f") = 1 Then
                    状況1.BackColor = Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(135, 206, 235)
                    状況4.BackColor = Color.FromArgb(255, 237, 169)
                    状況5.BackColor = Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Color.FromArgb(0, 128, 0)
                    状況2.ForeColor = Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = Color.FromArgb(0, 0, 255)
                    状況4.ForeColor = Color.FromArgb(0, 128, 0)
                    状況5.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Color.FromArgb(255, 237, 169)
                    矢4.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = Color.FromArgb(0, 128, 0)
                    矢4.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▽"
                    矢4.Text = "▽"
                    ' For the 集計f stage, 状況3 is highlighted and flags (1,1,1,0,0) are set. 矢1 and
                    ' 矢2 show ▼, and 矢3 and 矢4 show ▽.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 0
                    g状況f(5) = 0
                ElseIf ds("ﾁｪｯｸf") = 1 Then
                    状況1.BackColor = Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Color.FromArgb(135, 206, 235)
                    状況3.BackColor = Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Color.FromArgb(255, 237, 169)
                    状況5.BackColor = Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Color.FromArgb(0, 128, 0)
                    状況2.ForeColor = Color.FromArgb(0, 0, 255)
                    状況3.ForeColor = Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = Color.FromArgb(0, 128, 0)
                    状況5.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Color.FromArgb(255, 237, 169)
                    矢4.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = Color.FromArgb(0, 128, 0)
                    矢4.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▽"
                    矢3.Text = "▽"
                    矢4.Text = "▽"
                    ' For the ﾁｪｯｸf stage, 状況2 is highlighted and flags (1,1,0,0,0) are set. Only
                    ' 矢1 shows ▼.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                    g状況f(4) = 0
                    g状況f(5) = 0
                ElseIf ds("保険者f") = 1 Or ds("保険者f") = 0 Then
                    状況1.BackColor = Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Color.FromArgb(255, 237, 169)
                    状況5.BackColor = Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = Color.FromArgb(0, 128, 0)
                    状況5.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Color.FromArgb(255, 237, 169)
                    矢4.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(0, 128, 0)
                    矢2.ForeColor = Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = Color.FromArgb(0, 128, 0)
                    矢4.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "▽"
                    矢2.Text = "▽"
                    矢3.Text = "▽"
                    矢4.Text = "▽"
                    ' This branch matches when 保険者f is 1 or 0. It highlights 状況1, sets every arrow
                    ' to ▽, and leaves only flag 1 set.
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                    g状況f(4) = 0
                    g状況f(5) = 0
                End If
            Else
                状況1.BackColor = Color.FromArgb(135, 206, 235)
                状況2.BackColor = Color.FromArgb(255, 237, 169)
                状況3.BackColor = Color.FromArgb(255, 237, 169)
                状況4.BackColor = Color.FromArgb(255, 237, 169)
                状況5.BackColor = Color.FromArgb(255, 237, 169)
                状況1.ForeColor = Color.FromArgb(0, 0, 255)
                状況2.ForeColor = Color.FromArgb(0, 128, 0)
                状況3.ForeColor = Color.FromArgb(0, 128, 0)
                状況4.ForeColor = Color.FromArgb(0, 128, 0)
                状況5.ForeColor = Color.FromArgb(0, 128, 0)
                矢1.BackColor = Color.FromArgb(255, 237, 169)
                矢2.BackColor = Color.FromArgb(255, 237, 169)
                矢3.BackColor = Color.FromArgb(255, 237, 169)
                矢4.BackColor = Color.FromArgb(255, 237, 169)
                矢1.ForeColor = Color.FromArgb(0, 128, 0)
                矢2.ForeColor = Color.FromArgb(0, 128, 0)
                矢3.ForeColor = Color.FromArgb(0, 128, 0)
                矢4.ForeColor = Color.FromArgb(0, 128, 0)
                矢1.Text = "▽"
                矢2.Text = "▽"
                矢3.Text = "▽"
                矢4.Text = "▽"
                ' With no matching row, the page gets the same first-stage look and flags
                ' (1,0,0,0,0) as the 保険者f branch. Stage 1 is therefore treated as reached even
                ' when no status row exists.
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
                g状況f(4) = 0
                g状況f(5) = 0
            End If
            ' This is the normal-path cleanup. Clearing bConnect here means the Finally block will
            ' only dispose odbc and will not disconnect again or dispose ds twice.
            odbc.Disconnect()
            bConnect = False
            ds.Dispose()
        Catch ex As Exception
            ' The error goes to JMsgBox instead of propagating. g状況f keeps whatever was written
            ' before the failure, which is all zeros if the failure came before a branch ran.
            JMsgBox("状況Set", ex.Message)
        Finally
            ' This point is reached with bConnect still True only when an exception occurred after
            ' Connect. The connection and any reader are closed here.
            If bConnect Then
                odbc.Disconnect()
                If ds IsNot Nothing Then ds.Dispose()
            End If
            ' odbc is disposed on every path through the Try, whether it succeeded or failed.
            odbc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Enables every listed report button unconditionally and resets its text to black. The
    ''' exceptions are 集計保険者, set to green, and 一括処理, set to navy. The method reads no stage flags,
    ''' so the result is the same whatever g状況f holds.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()
        年B県.Enabled = True
        年B県.ForeColor = Color.Black
        年B市.Enabled = True
        年B市.ForeColor = Color.Black
        年B組.Enabled = True
        年B組.ForeColor = Color.Black
        年C1県.Enabled = True
        年C1県.ForeColor = Color.Black
        年C1市.Enabled = True
        年C1市.ForeColor = Color.Black
        年C1組.Enabled = True
        年C1組.ForeColor = Color.Black
        年C2県.Enabled = True
        年C2県.ForeColor = Color.Black
        年C2市.Enabled = True
        年C2市.ForeColor = Color.Black
        年C2組.Enabled = True
        年C2組.ForeColor = Color.Black
        年C3県.Enabled = True
        年C3県.ForeColor = Color.Black
        年C3市.Enabled = True
        年C3市.ForeColor = Color.Black
        年C3組.Enabled = True
        年C3組.ForeColor = Color.Black
        年CB県.Enabled = True
        年CB県.ForeColor = Color.Black
        年CB市.Enabled = True
        年CB市.ForeColor = Color.Black
        年CB組.Enabled = True
        年CB組.ForeColor = Color.Black

        別0401.Enabled = True
        別0401.ForeColor = Color.Black
        別0402.Enabled = True
        別0402.ForeColor = Color.Black
        別0403.Enabled = True
        別0403.ForeColor = Color.Black
        別0404.Enabled = True
        別0404.ForeColor = Color.Black
        別0405.Enabled = True
        別0405.ForeColor = Color.Black
        別0406.Enabled = True
        別0406.ForeColor = Color.Black
        別0407.Enabled = True
        別0407.ForeColor = Color.Black
        別0408.Enabled = True
        別0408.ForeColor = Color.Black
        別0409.Enabled = True
        別0409.ForeColor = Color.Black
        別0412.Enabled = True
        別0412.ForeColor = Color.Black
        別0413.Enabled = True
        別0413.ForeColor = Color.Black
        別0414.Enabled = True
        別0414.ForeColor = Color.Black
        別0415.Enabled = True
        別0415.ForeColor = Color.Black
        別0417.Enabled = True
        別0417.ForeColor = Color.Black
        別0418.Enabled = True
        別0418.ForeColor = Color.Black
        別0419.Enabled = True
        別0419.ForeColor = Color.Black
        別0420.Enabled = True
        別0420.ForeColor = Color.Black
        別0501.Enabled = True
        別0501.ForeColor = Color.Black
        別05021.Enabled = True
        別05021.ForeColor = Color.Black
        別05022.Enabled = True
        別05022.ForeColor = Color.Black
        別05023.Enabled = True
        別05023.ForeColor = Color.Black
        別05024.Enabled = True
        別05024.ForeColor = Color.Black
        別05025.Enabled = True
        別05025.ForeColor = Color.Black
        別05026.Enabled = True
        別05026.ForeColor = Color.Black
        別0503.Enabled = True
        別0503.ForeColor = Color.Black
        別0504.Enabled = True
        別0504.ForeColor = Color.Black
        別0505.Enabled = True
        別0505.ForeColor = Color.Black
        別0506.Enabled = True
        別0506.ForeColor = Color.Black
        別0507.Enabled = True
        別0507.ForeColor = Color.Black
        別0508.Enabled = True
        別0508.ForeColor = Color.Black
        別0509.Enabled = True
        別0509.ForeColor = Color.Black
        別0510.Enabled = True
        別0510.ForeColor = Color.Black
        別0511.Enabled = True
        別0511.ForeColor = Color.Black
        別0512.Enabled = True
        別0512.ForeColor = Color.Black
        別0513.Enabled = True
        別0513.ForeColor = Color.Black
        別0601市.Enabled = True
        別0601市.ForeColor = Color.Black
        別0601組.Enabled = True
        別0601組.ForeColor = Color.Black
        別0602市.Enabled = True
        別0602市.ForeColor = Color.Black
        別0602組.Enabled = True
        別0602組.ForeColor = Color.Black
        別0801.Enabled = True
        別0801.ForeColor = Color.Black
        別0802.Enabled = True
        別0802.ForeColor = Color.Black

        年G.Enabled = True
        年G.ForeColor = Color.Black
        様05.Enabled = True
        様05.ForeColor = Color.Black
        様05H.Enabled = True
        様05H.ForeColor = Color.Black
        様07011.Enabled = True
        様07011.ForeColor = Color.Black
        様07013.Enabled = True
        様07013.ForeColor = Color.Black
        様07015.Enabled = True
        様07015.ForeColor = Color.Black
        様07016.Enabled = True
        様07016.ForeColor = Color.Black
        様07021.Enabled = True
        様07021.ForeColor = Color.Black
        様07022.Enabled = True
        様07022.ForeColor = Color.Black
        様07023.Enabled = True
        様07023.ForeColor = Color.Black
        様07024.Enabled = True
        様07024.ForeColor = Color.Black
        様07025.Enabled = True
        様07025.ForeColor = Color.Black
        様07026.Enabled = True
        様07026.ForeColor = Color.Black
        様07031.Enabled = True
        様07031.ForeColor = Color.Black
        様07032.Enabled = True
        様07032.ForeColor = Color.Black
        様07033.Enabled = True
        様07033.ForeColor = Color.Black
        様07034.Enabled = True
        様07034.ForeColor = Color.Black
        様07035.Enabled = True
        様07035.ForeColor = Color.Black
        様07036.Enabled = True
        様07036.ForeColor = Color.Black
        様07041.Enabled = True
        様07041.ForeColor = Color.Black
        様07043.Enabled = True
        様07043.ForeColor = Color.Black
        様07045.Enabled = True
        様07045.ForeColor = Color.Black
        様07046.Enabled = True
        様07046.ForeColor = Color.Black
        様06B.Enabled = True
        様06B.ForeColor = Color.Black
        様0901.Enabled = True
        様0901.ForeColor = Color.Black
        様0902.Enabled = True
        様0902.ForeColor = Color.Black
        様0903.Enabled = True
        様0903.ForeColor = Color.Black
        様0904.Enabled = True
        様0904.ForeColor = Color.Black
        様0905.Enabled = True
        様0905.ForeColor = Color.Black
        様0906.Enabled = True
        様0906.ForeColor = Color.Black
        様10.Enabled = True
        様10.ForeColor = Color.Black
        様01.Enabled = True
        様01.ForeColor = Color.Black

        交0401.Enabled = True
        交0401.ForeColor = Color.Black
        交0401B.Enabled = True
        交0401B.ForeColor = Color.Black

        集計保険者.Enabled = True
        集計保険者.ForeColor = Color.Green
        一括処理.Enabled = True
        一括処理.ForeColor = Color.Navy

        ' Enables the selection checkboxes SEL_001 through SEL_ plus the 選択数 count. The "000"
        ' format pads the index, so i = 7 finds "SEL_007" and i = 12 finds "SEL_012". When 選択数 is
        ' 0 or less, the loop body never runs.
        Dim i As Integer
        For i = 1 To 選択数
            ' Every ID in the range must exist and be a CheckBox that Page.FindControl can reach.
            ' Otherwise CType yields Nothing or fails, and setting Enabled throws.
            CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = True
        Next
    End Sub
End Class
