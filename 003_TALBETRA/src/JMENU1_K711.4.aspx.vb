' Shows where one year, prefecture and insurer record stands in a four-stage status flow, and
' switches the page's form buttons on or off. Prs_状況Set reads the matching 状況F row and fills the
' check, print and report date labels. It then colours the four 状況 labels and three 矢 arrows for
' the current stage and records which stages are reached in g状況f. If no row exists, it creates one
' through jan.JS作 and shows stage 1. Prs_ボタンCtrlOn and Prs_ボタンCtrlOff are exact mirrors for the
' ten form button pairs, the 一括処理 button and the SEL_nnn checkboxes.
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU1_K711
    Inherits System.Web.UI.Page

    ' 状況(県依頼,国保者依頼,国保確認中,完了)

#Region "状況セット"
    Private Sub Prs_状況Set()
        '状況ボタンの色変えを行う
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' The query is built by concatenation. NENDO and DIV are quoted as strings, while TCD and
        ' HCD are inserted bare, so those two values must be numeric text. For example, TCD 13 and
        ' HCD 5 give "And TCD =13 And HCD =5".
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        ' Flg_Conn is set only after Connect returns and is cleared after the normal Disconnect.
        ' This tells Finally whether the connection still needs closing, so it is never closed
        ' twice.
        Dim Flg_Conn As Boolean = False

        'Sql作成
        strSQL = "Select"
        strSQL = strSQL + " *"
        strSQL = strSQL + " From 状況F"
        strSQL = strSQL + " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL + "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL = strSQL + "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        strSQL = strSQL + "   And DIV ='" & "J" & "'"
        strSQL = strSQL + ";"

        '初期設定
        For i As Integer = 0 To 10
            ' Slots 0 to 10 are cleared before any query, but only 1 to 4 are ever set below. On
            ' an exception, on a failed record creation, or when no stage flag matches, every
            ' stage stays 0.
            g状況f(i) = 0
        Next

        Try

            db.Connect("kokuho", "kokuho", "kokuho", -1)

            Flg_Conn = True

            'Sql発行
            myReader = db.ExecuteSql2(strSQL, -1)

            ' Only the first returned row is read; any further matching rows are ignored.
            If myReader.HasRows = True Then
                myReader.Read()

                ' チェック日時
                If IsDate(myReader.Item("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(myReader.Item("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & "年" & Format(myReader.Item("ﾁｪｯｸ日付"), "M月d日 ") & myReader.Item("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If

                ' 印刷日時
                If IsDate(myReader.Item("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(myReader.Item("印刷日付"), "yyyyMMdd").ToString) & "年" & Format(myReader.Item("印刷日付"), "M月d日 ") & myReader.Item("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If

                ' 報告日時
                If IsDate(myReader.Item("報告日付")) Then
                    ' A report date takes priority over 県報告状態. gJizen = 1 selects the
                    ' pre-submission wording, and any other value gives the main submission
                    ' wording. This date stays in western yyyy/MM/dd form, while the check and
                    ' print dates above go through cm.GetWareki.
                    If gJizen = 1 Then
                        lbl報告.Text = "事前提出報告済" & " " & Format(myReader.Item("報告日付"), "yyyy/MM/dd")
                    Else
                        lbl報告.Text = "本提出報告済" & " " & Format(myReader.Item("報告日付"), "yyyy/MM/dd")
                    End If
                    ' The colour is set explicitly to black whenever a report date is shown.
                    lbl報告.Style("color") = "#000000"
                Else
                    ' With no valid report date, the label's text and colour are left entirely to
                    ' 県報告状態.
                    Call 県報告状態()
                End If

                ' The flags are tested in a fixed order and the first one equal to 1 wins. For
                ' example, a row with 完了f = 0, ﾌﾛｯﾋﾟｨf = 1 and ﾁｪｯｸf = 1 displays stage 3. In each
                ' branch, the current stage gets a sky-blue back colour with blue text, and stages
                ' already passed get maroon text on pale yellow. Pending stages are green, passed
                ' arrows show a filled ▼ and pending arrows an open ▽.
                If myReader.Item("完了f") = 1 Then
                    '状況色更新(状況4:完了)
                    状況1.BackColor = Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Color.FromArgb(135, 206, 235)
                    状況1.ForeColor = Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Color.FromArgb(128, 0, 0)
                    状況4.ForeColor = Color.FromArgb(0, 0, 255)
                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = Color.FromArgb(128, 0, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▼"

                    ' The flags are cumulative: every stage up to and including the current one is
                    ' 1, so stage 4 sets all four.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 1
                    ' Each Exit Sub inside Try skips the Disconnect and Flg_Conn reset further
                    ' down. Because Flg_Conn is still True, Finally closes the connection and
                    ' disposes the reader on these paths.
                    Exit Sub

                ElseIf myReader.Item("ﾌﾛｯﾋﾟｨf") = 1 Then
                    '国保確認中
                    '状況色更新(状況3:国保確認中)
                    状況1.BackColor = Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(135, 206, 235)
                    状況4.BackColor = Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Color.FromArgb(0, 0, 255)
                    状況4.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▽"

                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    ' At stage 3, only stage 4 remains pending.
                    g状況f(4) = 0
                    Exit Sub

                ElseIf myReader.Item("ﾁｪｯｸf") = 1 Then
                    ' 国保支援依頼済 
                    ' 国保点検確認中
                    '状況色更新(状況2:国保確認中)
                    状況1.BackColor = Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Color.FromArgb(135, 206, 235)
                    状況3.BackColor = Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Color.FromArgb(0, 0, 255)
                    状況3.ForeColor = Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "OR"
                    矢2.Text = "▽"
                    矢3.Text = "▽"

                    ' Stage 2 highlights both stage 1 and stage 2 in blue rather than marking
                    ' stage 1 as passed. The first arrow reads "OR" instead of an arrow glyph.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                    g状況f(4) = 0
                    Exit Sub

                ElseIf myReader.Item("画面f") = 1 Or myReader.Item("画面f") = 0 Then
                    ' 国保点検作業中
                    ' 国保支援依頼済 
                    ' 国保点検作業中
                    '状況色更新(状況1:県依頼)
                    状況1.BackColor = Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(0, 128, 0)
                    矢2.ForeColor = Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "▽"
                    矢2.Text = "▽"
                    矢3.Text = "▽"

                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                    g状況f(4) = 0
                    Exit Sub

                End If

            Else
                '初期設定
                '状況ファイルを作成
                If jan.JS作(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) = False Then
                    ' If the status record cannot be created, the message is shown and the method
                    ' leaves. The labels keep their previous colours, g状況f stays all 0, and
                    ' Finally closes the connection.
                    JMsgBox("状況ファイル", "作成に失敗しました。")
                    Exit Sub
                End If
                '状況色更新(状況1:県依頼)
                状況1.BackColor = Color.FromArgb(135, 206, 235)
                状況2.BackColor = Color.FromArgb(255, 237, 169)
                状況3.BackColor = Color.FromArgb(255, 237, 169)
                状況4.BackColor = Color.FromArgb(255, 237, 169)
                状況1.ForeColor = Color.FromArgb(0, 0, 255)
                状況2.ForeColor = Color.FromArgb(0, 128, 0)
                状況3.ForeColor = Color.FromArgb(0, 128, 0)
                状況4.ForeColor = Color.FromArgb(0, 128, 0)
                矢1.BackColor = Color.FromArgb(255, 237, 169)
                矢2.BackColor = Color.FromArgb(255, 237, 169)
                矢3.BackColor = Color.FromArgb(255, 237, 169)
                矢1.ForeColor = Color.FromArgb(0, 128, 0)
                矢2.ForeColor = Color.FromArgb(0, 128, 0)
                矢3.ForeColor = Color.FromArgb(0, 128, 0)
                矢1.Text = "▽"
                矢2.Text = "▽"
                矢3.Text = "▽"

                ' A newly created record is displayed exactly like the 画面f stage 1 case.
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
                g状況f(4) = 0

            End If

            ' Only the no-row path, or a row where no flag matched, reaches this normal close.
            db.Disconnect()
            Flg_Conn = False

            ' The reader is disposed here on the normal path; Finally disposes it on the Exit Sub
            ' paths.
            myReader.Dispose()

        Catch ex As Exception

            ' Any failure, including during connect, query or column access, is reported only as a
            ' message box and is not rethrown. The page then keeps whatever colours were already
            ' applied.
            JMsgBox("状況Set", ex.Message)

        Finally

            ' The reader is disposed only while the connection flag is set. If Connect itself
            ' threw, no reader exists yet.
            If Flg_Conn = True Then
                db.Disconnect()
                If myReader IsNot Nothing Then myReader.Dispose()
            End If

            ' The db object is disposed on every path, whether or not a connection was opened.
            db.Dispose()

        End Try

    End Sub
#End Region

#Region "共通"

#Region "ボタンCtrlOn"
    ''' <summary>
    ''' Enables the ten form button pairs, 070111 through 07011A, each consisting of an F-suffixed
    ''' button and a plain one. It gives them black text, shows each pair's 有無Y marker, and restores
    ''' 一括処理 with navy text.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()
        '全てのボタン,ラベルをTrueにする
        様070111F.Enabled = True
        様070111F.ForeColor = Color.Black
        有無Y070111F.Visible = True
        様070111.Enabled = True   '県入力
        様070111.ForeColor = Color.Black
        有無Y070111.Visible = True
        様070112F.Enabled = True
        様070112F.ForeColor = Color.Black
        有無Y070112F.Visible = True
        様070112.Enabled = True   '国保入力
        様070112.ForeColor = Color.Black
        有無Y070112.Visible = True
        様070113F.Enabled = True
        様070113F.ForeColor = Color.Black
        有無Y070113F.Visible = True
        様070113.Enabled = True   '国保確認中
        様070113.ForeColor = Color.Black
        有無Y070113.Visible = True
        様070114F.Enabled = True
        様070114F.ForeColor = Color.Black
        有無Y070114F.Visible = True
        様070114.Enabled = True   '県確認中
        様070114.ForeColor = Color.Black
        有無Y070114.Visible = True
        様070115F.Enabled = True
        様070115F.ForeColor = Color.Black
        有無Y070115F.Visible = True
        様070115.Enabled = True   '国保更新中
        様070115.ForeColor = Color.Black
        有無Y070115.Visible = True
        様070116F.Enabled = True
        様070116F.ForeColor = Color.Black
        有無Y070116F.Visible = True
        様070116.Enabled = True   '完了
        様070116.ForeColor = Color.Black
        有無Y070116.Visible = True
        様070117F.Enabled = True
        様070117F.ForeColor = Color.Black
        有無Y070117F.Visible = True
        様070117.Enabled = True   '資格有り 
        様070117.ForeColor = Color.Black
        有無Y070117.Visible = True
        様070118F.Enabled = True
        様070118F.ForeColor = Color.Black
        有無Y070118F.Visible = True
        様070118.Enabled = True   '空コピー
        様070118.ForeColor = Color.Black
        有無Y070118.Visible = True
        様070119F.Enabled = True
        様070119F.ForeColor = Color.Black
        有無Y070119F.Visible = True
        様070119.Enabled = True   '全コピー
        様070119.ForeColor = Color.Black
        有無Y070119.Visible = True
        様07011AF.Enabled = True
        様07011AF.ForeColor = Color.Black
        有無Y07011AF.Visible = True
        様07011A.Enabled = True   '外部取り込み
        様07011A.ForeColor = Color.Black
        有無Y07011A.Visible = True

        一括処理.Enabled = True   '一括処理
        一括処理.ForeColor = Color.Navy

        '一覧の選択を可
        For i As Integer = 1 To 選択数
            ' Checkbox IDs are the index padded to three digits, so i = 7 looks up "SEL_007".
            ' Indices with no matching checkbox are skipped, so 選択数 may exceed the number of
            ' checkboxes actually on the page.
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = True
            End If
        Next

    End Sub
#End Region

#Region "ボタンCtrlOff"
    ''' <summary>
    ''' Reverses Prs_ボタンCtrlOn control for control: everything is disabled, text turns gray, and the
    ''' 有無Y markers are hidden.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()
        '全てのボタン,ラベルをFalseにする
        様070111F.Enabled = False
        様070111F.ForeColor = Color.Gray
        有無Y070111F.Visible = False
        様070111.Enabled = False   '県入力
        様070111.ForeColor = Color.Gray
        有無Y070111.Visible = False
        様070112F.Enabled = False
        様070112F.ForeColor = Color.Gray
        有無Y070112F.Visible = False
        様070112.Enabled = False   '国保入力
        様070112.ForeColor = Color.Gray
        有無Y070112.Visible = False
        様070113F.Enabled = False
        様070113F.ForeColor = Color.Gray
        有無Y070113F.Visible = False
        様070113.Enabled = False   '国保確認中
        様070113.ForeColor = Color.Gray
        有無Y070113.Visible = False
        様070114F.Enabled = False
        様070114F.ForeColor = Color.Gray
        有無Y070114F.Visible = False
        様070114.Enabled = False   '県確認中
        様070114.ForeColor = Color.Gray
        有無Y070114.Visible = False
        様070115F.Enabled = False
        様070115F.ForeColor = Color.Gray
        有無Y070115F.Visible = False
        様070115.Enabled = False   '国保更新中
        様070115.ForeColor = Color.Gray
        有無Y070115.Visible = False
        様070116F.Enabled = False
        様070116F.ForeColor = Color.Gray
        有無Y070116F.Visible = False
        様070116.Enabled = False   '完了
        様070116.ForeColor = Color.Gray
        有無Y070116.Visible = False
        様070117F.Enabled = False
        様070117F.ForeColor = Color.Gray
        有無Y070117F.Visible = False
        様070117.Enabled = False   '資格有り 
        様070117.ForeColor = Color.Gray
        有無Y070117.Visible = False
        様070118F.Enabled = False
        様070118F.ForeColor = Color.Gray
        有無Y070118F.Visible = False
        様070118.Enabled = False   '空コピー
        様070118.ForeColor = Color.Gray
        有無Y070118.Visible = False
        様070119F.Enabled = False
        様070119F.ForeColor = Color.Gray
        有無Y070119F.Visible = False
        様070119.Enabled = False   '全コピー
        様070119.ForeColor = Color.Gray
        有無Y070119.Visible = False
        様07011AF.Enabled = False
        様07011AF.ForeColor = Color.Gray
        有無Y07011AF.Visible = False
        様07011A.Enabled = False   '外部取り込み
        様07011A.ForeColor = Color.Gray
        有無Y07011A.Visible = False

        一括処理.Enabled = False   '一括処理
        一括処理.ForeColor = Color.Gray

        '一覧の選択を不可
        For i As Integer = 1 To 選択数
            ' The same SEL_nnn lookup as in Prs_ボタンCtrlOn, with a missing checkbox silently
            ' skipped.
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False

                ' Selections are cleared only when 処理4 is unchecked. With 処理4 checked, the
                ' existing ticks survive while the checkboxes are disabled.
                If 処理4.Checked = False Then
                    CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                End If
            End If
        Next

    End Sub
#End Region

#End Region

End Class
