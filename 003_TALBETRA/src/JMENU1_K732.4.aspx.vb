' Shows the stage progress of one 状況F record on the page and switches the page's form buttons on
' or off. Prs_状況Set builds a query from the globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' reads the first matching row. From that row it fills the check, print and report labels, colours
' four stage labels and three arrow labels, and leaves per-stage flags in the shared g状況f array.
' Prs_ボタンCtrlOn and Prs_ボタンCtrlOff mirror each other: they enable or grey out the ten 様 button
' pairs, their 有無Y markers, 一括処理 and the numbered SEL_ checkboxes.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Partial Public Class JMENU1_K732
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Picks one display state from the row's flags, tested in a fixed order: 完了f, then ﾌﾛｯﾋﾟｨf,
    ''' then ﾁｪｯｸf, then 画面f. The first flag that matches wins, so a row with both 完了f = 1 and ﾁｪｯｸf
    ''' = 1 shows the completed state. When no row exists, the same layout as the 画面f case is
    ''' applied. In every state the current stage is drawn blue on sky blue, earlier stages maroon
    ''' and later stages green.
    ''' </summary>
    Private Sub Prs_状況Set()

        Dim MyReader As OdbcDataReader = Nothing

        Dim strSQL As String = ""

        Dim objDbIf As New OdbcDbIf

        Dim flg_Connected As Boolean = False

        ' NENDO is compared as a quoted string, while TCD and HCD are pasted in unquoted, so they
        ' must hold numeric text. DIV is fixed to 'J'.
        strSQL = "Select"
        strSQL += " *"
        strSQL += " From 状況F"
        strSQL += " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL += "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL += "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        strSQL += "   And DIV ='J'"
        strSQL += ";"

        '状況Array作成
        Dim loop1 As Integer
        ' Clears slots 0 through 10, but only slots 1 to 4 are set below. If the query fails, or a
        ' row matches none of the flag tests, every slot is left at 0.
        For loop1 = 0 To 10
            g状況f(loop1) = 0
        Next

        Try

            ' flg_Connected is raised only after Connect returns, so Finally disconnects only a
            ' connection that was really opened.
            Call objDbIf.Connect("kokuho", "kokuho", "<password>", -1)
            flg_Connected = True

            MyReader = objDbIf.ExecuteSql2(strSQL, -1)

            ' Only the first row is read; any further matching rows are ignored.
            If MyReader.HasRows Then

                MyReader.Read()

                'チェック
                If IsDate(MyReader("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = (cm.GetWareki(Format(MyReader("ﾁｪｯｸ日付"), "yyyyMMdd").ToString())) & "年" & Format(MyReader("ﾁｪｯｸ日付"), "M月d日 ") & (MyReader("ﾁｪｯｸ時間")).ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If

                '印刷
                If IsDate(MyReader("印刷日付")) Then
                    印刷日時.Text = (cm.GetWareki(Format(MyReader("印刷日付"), "yyyyMMdd").ToString())) & "年" & Format(MyReader("印刷日付"), "M月d日 ") & (MyReader("印刷時間")).ToString
                Else
                    印刷日時.Text = ""
                End If


                '県報告
                If IsDate(MyReader("報告日付")) Then
                    ' gJizen = 1 chooses the prefix for a pre-submission report; any other value
                    ' gives the final-submission prefix. Unlike the check and print labels, this
                    ' date is shown as yyyy/MM/dd, not in 和暦.
                    If gJizen = 1 Then
                        lbl報告.Text = "事前提出報告済 " + Format(MyReader("報告日付"), "yyyy/MM/dd")
                    Else
                        lbl報告.Text = "本提出報告済 " + Format(MyReader("報告日付"), "yyyy/MM/dd")
                    End If

                    ' The colour is set to black here only. When there is no report date, the
                    ' label is left entirely to 県報告状態.
                    lbl報告.Style.Item("color") = "#000000"

                Else
                    '県報告
                    Call 県報告状態()
                End If

                '完了ステータス
                If MyReader("完了f") = 1 Then
                    状況1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況4.ForeColor = Drawing.Color.FromArgb(0, 0, 255)

                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▼"

                    ' Completed state: all four stages are flagged done and every arrow shows a
                    ' filled ▼. Exit Sub skips the Disconnect below, but Finally still runs it
                    ' because flg_Connected is still True.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 1
                    ' Leaving from inside Try still passes through Finally, which disconnects and
                    ' disposes the reader.
                    Exit Sub

                    'ﾌﾛｯﾋﾟｨf
                ElseIf MyReader("ﾌﾛｯﾋﾟｨf") = 1 Then
                    状況1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況4.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▽"

                    ' Stage 3 is current (sky blue), so slots 1 to 3 are 1 and slot 4 is 0. The
                    ' third arrow is the hollow ▽ that marks the step still ahead.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 0
                    Exit Sub

                    'ﾁｪｯｸf
                ElseIf MyReader("ﾁｪｯｸf") = 1 Then

                    状況1.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.Text = "OR"
                    矢2.Text = "▽"
                    矢3.Text = "▽"

                    ' Stages 1 and 2 are both highlighted as current, and the first arrow reads
                    ' "OR" instead of a triangle, so slots 1 and 2 are 1.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                    g状況f(4) = 0
                    Exit Sub

                    '画面データ(新規作成または、ﾃﾞｰﾀｾｯﾄ)
                ElseIf MyReader("画面f") = 1 _
                    Or MyReader("画面f") = 0 Then

                    状況1.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.Text = "▽"
                    矢2.Text = "▽"
                    矢3.Text = "▽"

                    ' 画面f values of 0 and 1 give the same result: only stage 1 is current. A row
                    ' whose 画面f is any other value and whose other flags are not 1 matches no
                    ' branch, so the colours keep their previous values.
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                    g状況f(4) = 0
                    Exit Sub

                End If

            Else
                '初期状態セット

                状況1.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                状況4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                状況1.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                状況2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                状況3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                状況4.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                矢3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                矢1.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                矢2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                矢3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                矢1.Text = "▽"
                矢2.Text = "▽"
                矢3.Text = "▽"

                ' With no 状況F row, the page gets the same look and flags as the 画面f branch: stage
                ' 1 only.
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
                g状況f(4) = 0

            End If

            ' This line is reached only on the no-row path or when a row matched none of the
            ' branches. Clearing flg_Connected afterwards stops Finally from disconnecting a
            ' second time.
            Call objDbIf.Disconnect()
            flg_Connected = False

            ' Only this path disposes the reader outside Finally. Once flg_Connected is False,
            ' Finally skips its own Dispose of the reader.
            MyReader.Dispose()

        Catch ex As Exception
            ' Reports the failure under the "状況Set" caption. g状況f keeps the zeros written before
            ' the query.
            JMsgBox("状況Set", ex.Message)
            Exit Sub
        Finally
            ' The reader is disposed here only while the connection flag is still set, which is
            ' the case on the Exit Sub paths and on errors raised after Connect.
            If flg_Connected Then
                Call objDbIf.Disconnect()

                If MyReader IsNot Nothing Then
                    MyReader.Dispose()
                End If
            End If
            ' objDbIf is disposed on every path, including when Connect itself fails.
            objDbIf.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Enables ten 様 button pairs, codes 070321 to 07032A, each both with and without the F suffix,
    ''' and shows each pair's 有無Y marker. It also sets 一括処理 to navy and enables every SEL_ checkbox
    ''' that exists.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()

        様070321F.Enabled = True
        様070321F.ForeColor = System.Drawing.Color.Black
        有無Y070321F.Visible = True
        様070321.Enabled = True
        様070321.ForeColor = System.Drawing.Color.Black
        有無Y070321.Visible = True

        様070322F.Enabled = True
        様070322F.ForeColor = System.Drawing.Color.Black
        有無Y070322F.Visible = True
        様070322.Enabled = True
        様070322.ForeColor = System.Drawing.Color.Black
        有無Y070322.Visible = True

        様070323F.Enabled = True
        様070323F.ForeColor = System.Drawing.Color.Black
        有無Y070323F.Visible = True
        様070323.Enabled = True
        様070323.ForeColor = System.Drawing.Color.Black
        有無Y070323.Visible = True

        様070324F.Enabled = True
        様070324F.ForeColor = System.Drawing.Color.Black
        有無Y070324F.Visible = True
        様070324.Enabled = True
        様070324.ForeColor = System.Drawing.Color.Black
        有無Y070324.Visible = True

        様070325F.Enabled = True
        様070325F.ForeColor = System.Drawing.Color.Black
        有無Y070325F.Visible = True
        様070325.Enabled = True
        様070325.ForeColor = System.Drawing.Color.Black
        有無Y070325.Visible = True

        様070326F.Enabled = True
        様070326F.ForeColor = System.Drawing.Color.Black
        有無Y070326F.Visible = True
        様070326.Enabled = True
        様070326.ForeColor = System.Drawing.Color.Black
        有無Y070326.Visible = True

        様070327F.Enabled = True
        様070327F.ForeColor = System.Drawing.Color.Black
        有無Y070327F.Visible = True
        様070327.Enabled = True
        様070327.ForeColor = System.Drawing.Color.Black
        有無Y070327.Visible = True

        様070328F.Enabled = True
        様070328F.ForeColor = System.Drawing.Color.Black
        有無Y070328F.Visible = True
        様070328.Enabled = True
        様070328.ForeColor = System.Drawing.Color.Black
        有無Y070328.Visible = True

        様070329F.Enabled = True
        様070329F.ForeColor = System.Drawing.Color.Black
        有無Y070329F.Visible = True
        様070329.Enabled = True
        様070329.ForeColor = System.Drawing.Color.Black
        有無Y070329.Visible = True

        様07032AF.Enabled = True
        様07032AF.ForeColor = System.Drawing.Color.Black
        有無Y07032AF.Visible = True
        様07032A.Enabled = True
        様07032A.ForeColor = System.Drawing.Color.Black
        有無Y07032A.Visible = True

        一括処理.Enabled = True
        一括処理.ForeColor = System.Drawing.Color.Navy


        ' The checkbox IDs are zero-padded to three digits, so i = 7 looks up "SEL_007". Numbers
        ' from 1 to 選択数 that have no control on the page are skipped, because FindControl returns
        ' Nothing for them.
        Dim i As Integer
        For i = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' Does the reverse of Prs_ボタンCtrlOn: it disables the same controls, greys them and hides the
    ''' 有無Y markers.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()

        様070321F.Enabled = False
        様070321F.ForeColor = System.Drawing.Color.Gray
        有無Y070321F.Visible = False
        様070321.Enabled = False
        様070321.ForeColor = System.Drawing.Color.Gray
        有無Y070321.Visible = False

        様070322F.Enabled = False
        様070322F.ForeColor = System.Drawing.Color.Gray
        有無Y070322F.Visible = False
        様070322.Enabled = False
        様070322.ForeColor = System.Drawing.Color.Gray
        有無Y070322.Visible = False

        様070323F.Enabled = False
        様070323F.ForeColor = System.Drawing.Color.Gray
        有無Y070323F.Visible = False
        様070323.Enabled = False
        様070323.ForeColor = System.Drawing.Color.Gray
        有無Y070323.Visible = False

        様070324F.Enabled = False
        様070324F.ForeColor = System.Drawing.Color.Gray
        有無Y070324F.Visible = False
        様070324.Enabled = False
        様070324.ForeColor = System.Drawing.Color.Gray
        有無Y070324.Visible = False

        様070325F.Enabled = False
        様070325F.ForeColor = System.Drawing.Color.Gray
        有無Y070325F.Visible = False
        様070325.Enabled = False
        様070325.ForeColor = System.Drawing.Color.Gray
        有無Y070325.Visible = False

        様070326F.Enabled = False
        様070326F.ForeColor = System.Drawing.Color.Gray
        有無Y070326F.Visible = False
        様070326.Enabled = False
        様070326.ForeColor = System.Drawing.Color.Gray
        有無Y070326.Visible = False

        様070327F.Enabled = False
        様070327F.ForeColor = System.Drawing.Color.Gray
        有無Y070327F.Visible = False
        様070327.Enabled = False
        様070327.ForeColor = System.Drawing.Color.Gray
        有無Y070327.Visible = False

        様070328F.Enabled = False
        様070328F.ForeColor = System.Drawing.Color.Gray
        有無Y070328F.Visible = False
        様070328.Enabled = False
        様070328.ForeColor = System.Drawing.Color.Gray
        有無Y070328.Visible = False

        様070329F.Enabled = False
        様070329F.ForeColor = System.Drawing.Color.Gray
        有無Y070329F.Visible = False
        様070329.Enabled = False
        様070329.ForeColor = System.Drawing.Color.Gray
        有無Y070329.Visible = False

        様07032AF.Enabled = False
        様07032AF.ForeColor = System.Drawing.Color.Gray
        有無Y07032AF.Visible = False
        様07032A.Enabled = False
        様07032A.ForeColor = System.Drawing.Color.Gray
        有無Y07032A.Visible = False

        一括処理.Enabled = False
        一括処理.ForeColor = System.Drawing.Color.Gray

        ' Uses the same 1-to-選択数 ID scheme as Prs_ボタンCtrlOn, so both methods act on exactly the
        ' same set of checkboxes.
        Dim i As Integer
        For i = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False
                ' Ticks are cleared only while 処理4 is unchecked. With 処理4 checked, the boxes are
                ' disabled but keep their current selection.
                If 処理4.Checked = False Then
                    CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                End If
            End If
        Next

    End Sub
End Class
