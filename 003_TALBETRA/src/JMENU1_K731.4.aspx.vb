' Reads one status row from 状況F for the current year, prefecture code and insurer code, and shows
' how far the work has progressed: check time, print time, report state, and a four-stage display
' built from panels 状況1–状況4 joined by arrows 矢1–矢3. Prs_状況Set also writes the stage flags into
' g状況f, which is the state it shares with the rest of the class. Two companion routines switch all
' form buttons, their 有無Y indicators, the 一括処理 button and the numbered SEL_ checkboxes on or off
' together. The Off routine keeps checkbox ticks when 処理4 is checked.
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Data.Odbc
Imports System.Drawing
Partial Public Class JMENU1_K731
    Inherits System.Web.UI.Page
#Region " Webフォーム デザイナーで生成されたコード "
#End Region

#Region "状況Set  Prs_状況Set"
    ''' <summary>
    ''' 状況Set
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Prs_状況Set()
        ' Starts as Nothing so the Finally block can tell whether a reader was ever created before
        ' it disposes one.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim objDB As New OdbcDbIf
        Dim bConnFlg As Boolean = False

        ' The query matches the year as a quoted string, TCD and HCD as unquoted numbers, and the
        ' division fixed to 'J'.
        strSQL = "Select"
        strSQL = strSQL & " *"
        strSQL = strSQL & " From 状況F"
        strSQL = strSQL & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL = strSQL & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        strSQL = strSQL & "   And DIV ='J'"
        strSQL = strSQL & ";"

        'リストボックス初期化（状況）
        For i As Integer = 0 To 10
            ' Clears flag slots 0 through 10 before the query runs, so if the query throws, every
            ' stage flag is left at 0.
            g状況f(i) = 0
        Next

        Try
            objDB.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)

            ' Set only after Connect returns. If the connect fails, the flag stays False and
            ' Finally just disposes objDB without disconnecting.
            bConnFlg = True

            dr = objDB.ExecuteSql2(strSQL, -1)

            '状況情報F取得時
            If dr.HasRows Then

                ' Only the first matching row is read; any further rows are ignored.
                dr.Read()

                'チェック取得
                If IsDate(dr("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(dr("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & "年" & Format(dr("ﾁｪｯｸ日付"), "M月d日 ") & dr("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If

                '印刷取得
                If IsDate(dr("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(dr("印刷日付"), "yyyyMMdd").ToString) & "年" & Format(dr("印刷日付"), "M月d日 ") & dr("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If

                '報告
                If IsDate(dr("報告日付")) Then
                    ' gJizen = 1 selects the pre-submission wording; any other value gives the
                    ' main-submission wording. Both append the report date as yyyy/MM/dd.
                    If gJizen = 1 Then
                        lbl報告.Text = "事前提出報告済 " & Format(dr("報告日付"), "yyyy/MM/dd")
                    Else
                        lbl報告.Text = "本提出報告済 " & Format(dr("報告日付"), "yyyy/MM/dd")
                    End If
                    ' Sets black text explicitly whenever a report date exists.
                    lbl報告.Style("color") = "#000000"
                Else
                    ' When there is no valid report date, 県報告状態 fills the report label instead.
                    Call 県報告状態()
                End If


                '状況情報パターン
                'パターン１　総括入力完了
                If dr("完了f") = 1 Then
                    状況1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況4.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                    状況1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    状況4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                    矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▼"
                    ' Completion sets all four stage flags, with 状況4 highlighted as the current
                    ' stage.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 1

                    'パターン２　総括フロッピー済み
                ElseIf dr("ﾌﾛｯﾋﾟｨf") = 1 Then
                    状況1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                    状況4.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                    状況4.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▽"
                    ' Stages 1 through 3 are reached and stage 4 is not, so 矢3 shows ▽ and 状況3 is
                    ' the highlighted stage.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 0

                    'パターン３　総括チェック完了
                ElseIf dr("ﾁｪｯｸf") = 1 Then
                    状況1.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                    状況2.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                    状況3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況4.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                    状況3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢1.Text = "OR"
                    矢2.Text = "▽"
                    矢3.Text = "▽"
                    ' Stages 1 and 2 are both highlighted, and 矢1 shows "OR" instead of an arrow
                    ' between them. Stages 3 and 4 stay unreached.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                    g状況f(4) = 0

                    'パターン４　該当者データ有
                ElseIf (dr("画面f") = 1) Or (dr("画面f") = 0) Then
                    状況1.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                    状況2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況4.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                    矢1.Text = "▽"
                    矢2.Text = "▽"
                    矢3.Text = "▽"
                    ' Only the first stage counts as reached.
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                    g状況f(4) = 0
                End If

            Else
                '状況情報F未取得時
                状況1.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                状況2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                状況3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                状況4.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                状況1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                状況2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                状況3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                状況4.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                矢3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                矢1.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                矢2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                矢3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                矢1.Text = "▽"
                矢2.Text = "▽"
                矢3.Text = "▽"
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
                g状況f(4) = 0
            End If

            ' On the normal path the connection is closed here and the flag cleared, so Finally
            ' does not disconnect a second time. The reader is disposed right after.
            objDB.Disconnect()
            bConnFlg = False
            dr.Dispose()

        Catch ex As Exception
            ' Any failure, including a field missing from the row, is reported through JMsgBox
            ' with the routine name and the message. The sub then returns normally with whatever
            ' display state was reached.
            Call JMsgBox("状況Set", ex.Message)
        Finally
            '切断
            If bConnFlg = True Then
                ' Runs only when an exception left the connection open. It closes the connection
                ' and disposes the reader if the query got far enough to create one.
                objDB.Disconnect()
                If Not dr Is Nothing Then dr.Dispose()
            End If
            ' objDB is disposed on every path, whether the sub succeeds or fails.
            objDB.Dispose()
        End Try
    End Sub
#End Region

#Region "ボタンコントロールon  Prs_ボタンCtrlOn"
    ''' <summary>
    ''' ボタンコントロールon
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Prs_ボタンCtrlOn()
        様070311F.Enabled = True
        様070311F.ForeColor = Color.Black
        有無Y070311F.Visible = True
        様070311.Enabled = True
        様070311.ForeColor = Color.Black
        有無Y070311.Visible = True
        様070312F.Enabled = True
        様070312F.ForeColor = Color.Black
        有無Y070312F.Visible = True
        様070312.Enabled = True
        様070312.ForeColor = Color.Black
        有無Y070312.Visible = True
        様070313F.Enabled = True
        様070313F.ForeColor = Color.Black
        有無Y070313F.Visible = True
        様070313.Enabled = True
        様070313.ForeColor = Color.Black
        有無Y070313.Visible = True
        様070314F.Enabled = True
        様070314F.ForeColor = Color.Black
        有無Y070314F.Visible = True
        様070314.Enabled = True
        様070314.ForeColor = Color.Black
        有無Y070314.Visible = True
        様070315F.Enabled = True
        様070315F.ForeColor = Color.Black
        有無Y070315F.Visible = True
        様070315.Enabled = True
        様070315.ForeColor = Color.Black
        有無Y070315.Visible = True
        様070316F.Enabled = True
        様070316F.ForeColor = Color.Black
        有無Y070316F.Visible = True
        様070316.Enabled = True
        様070316.ForeColor = Color.Black
        有無Y070316.Visible = True
        様070317F.Enabled = True
        様070317F.ForeColor = Color.Black
        有無Y070317F.Visible = True
        様070317.Enabled = True
        様070317.ForeColor = Color.Black
        有無Y070317.Visible = True
        様070318F.Enabled = True
        様070318F.ForeColor = Color.Black
        有無Y070318F.Visible = True
        様070318.Enabled = True
        様070318.ForeColor = Color.Black
        有無Y070318.Visible = True
        様070319F.Enabled = True
        様070319F.ForeColor = Color.Black
        有無Y070319F.Visible = True
        様070319.Enabled = True
        様070319.ForeColor = Color.Black
        有無Y070319.Visible = True
        様07031AF.Enabled = True
        様07031AF.ForeColor = Color.Black
        有無Y07031AF.Visible = True
        様07031A.Enabled = True
        様07031A.ForeColor = Color.Black
        有無Y07031A.Visible = True

        一括処理.Enabled = True
        一括処理.ForeColor = Color.Navy

        ' Checkboxes are looked up by padded name, so i = 7 looks for "SEL_007". Any number
        ' without a matching control is skipped. If 選択数 is 0 or less, the loop does not run.
        Dim sel As CheckBox
        For i As Integer = 1 To 選択数
            sel = CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox)
            If Not sel Is Nothing Then
                sel.Enabled = True
            End If
        Next

    End Sub
#End Region

#Region "ボタンコントロールoff  Prs_ボタンCtrlOff"
    ''' <summary>
    ''' ボタンコントロールoff
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Prs_ボタンCtrlOff()
        様070311F.Enabled = False
        様070311F.ForeColor = Color.Gray
        有無Y070311F.Visible = False
        様070311.Enabled = False
        様070311.ForeColor = Color.Gray
        有無Y070311.Visible = False
        様070312F.Enabled = False
        様070312F.ForeColor = Color.Gray
        有無Y070312F.Visible = False
        様070312.Enabled = False
        様070312.ForeColor = Color.Gray
        有無Y070312.Visible = False
        様070313F.Enabled = False
        様070313F.ForeColor = Color.Gray
        有無Y070313F.Visible = False
        様070313.Enabled = False
        様070313.ForeColor = Color.Gray
        有無Y070313.Visible = False
        様070314F.Enabled = False
        様070314F.ForeColor = Color.Gray
        有無Y070314F.Visible = False
        様070314.Enabled = False
        様070314.ForeColor = Color.Gray
        有無Y070314.Visible = False
        様070315F.Enabled = False
        様070315F.ForeColor = Color.Gray
        有無Y070315F.Visible = False
        様070315.Enabled = False
        様070315.ForeColor = Color.Gray
        有無Y070315.Visible = False
        様070316F.Enabled = False
        様070316F.ForeColor = Color.Gray
        有無Y070316F.Visible = False
        様070316.Enabled = False
        様070316.ForeColor = Color.Gray
        有無Y070316.Visible = False
        様070317F.Enabled = False
        様070317F.ForeColor = Color.Gray
        有無Y070317F.Visible = False
        様070317.Enabled = False
        様070317.ForeColor = Color.Gray
        有無Y070317.Visible = False
        様070318F.Enabled = False
        様070318F.ForeColor = Color.Gray
        有無Y070318F.Visible = False
        様070318.Enabled = False
        様070318.ForeColor = Color.Gray
        有無Y070318.Visible = False
        様070319F.Enabled = False
        様070319F.ForeColor = Color.Gray
        有無Y070319F.Visible = False
        様070319.Enabled = False
        様070319.ForeColor = Color.Gray
        有無Y070319.Visible = False
        様07031AF.Enabled = False
        様07031AF.ForeColor = Color.Gray
        有無Y07031AF.Visible = False
        様07031A.Enabled = False
        様07031A.ForeColor = Color.Gray
        有無Y07031A.Visible = False

        一括処理.Enabled = False
        一括処理.ForeColor = Color.Gray

        ' The Off routine mirrors Prs_ボタンCtrlOn. It disables and greys every button, hides the 有無Y
        ' indicators, and visits the same SEL_ names.
        Dim sel As CheckBox
        For i As Integer = 1 To 選択数
            sel = CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox)
            If Not sel Is Nothing Then
                sel.Enabled = False
                ' The current ticks are kept only while 処理4 is checked; otherwise each disabled
                ' checkbox is also cleared.
                If 処理4.Checked = False Then
                    sel.Checked = False
                End If
            End If
        Next

    End Sub
#End Region

End Class
