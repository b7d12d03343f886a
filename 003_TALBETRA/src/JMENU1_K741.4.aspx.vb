' Drives a status panel and a block of action buttons on the page. Prs_状況Set reads one 状況F row
' keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, shows its check, print and report timestamps,
' and colours four 状況 stage labels and three 矢 connectors. It also records which stages are
' reached in g状況f, which is shared state that outlives the call. Prs_ボタンCtrlOn and Prs_ボタンCtrlOff
' switch the 様 buttons, their 有無Y markers, 一括処理 and the SEL_ checkboxes on or off as one block.
Imports System.Data.Odbc
Imports System.Drawing
Imports System.Web.UI.WebControls

''' <summary>
''' 国保情報表示画面
''' </summary>
''' <remarks>
''' </remarks>
Partial Public Class JMENU1_K741
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Loads the status row and renders it. If an error is raised before a branch finishes, g状況f
    ''' keeps the zeros written at the start, and the labels keep whatever they already showed.
    ''' </summary>
    Private Sub Prs_状況Set()
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db_input As New OdbcDbIf
        Dim Connected_db_input As Boolean = False

        ' NENDO is compared as a quoted string, while TCD and HCD are spliced in unquoted as
        ' numbers. DIV is fixed to 'J', so only rows of that division match.
        strSQL = "Select"
        strSQL &= " *"
        strSQL &= " From 状況F"
        strSQL &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        strSQL &= "   And DIV ='J'"
        strSQL &= ";"

        ' Clears all eleven slots from 0 to 10, although only 1 to 4 are set below. A failed query
        ' or an unmatched 画面f value therefore never leaves flags from an earlier call.
        For i As Integer = 0 To 10
            g状況f(i) = 0
        Next

        Try
            ' Connected_db_input is raised only after Connect returns, so Finally never
            ' disconnects a connection that was not opened.
            db_input.Connect("kokuho", "kokuho", "kokuho", -1)
            Connected_db_input = True

            dr = db_input.ExecuteSql2(strSQL, -1)    'SQL実行

            ' Only the first returned row is read; any further rows with the same keys are
            ' ignored.
            If dr.HasRows Then
                dr.Read()
                ' The label is built from the year text that cm.GetWareki returns for the yyyyMMdd
                ' form, then 年, then month and day without padding. For example, month 4 and day 5
                ' give "4月5日 ", followed by the raw ﾁｪｯｸ時間 text. A value that is not a date blanks
                ' the label.
                If IsDate(dr("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(dr("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) + "年" + Format(dr("ﾁｪｯｸ日付"), "M月d日 ") + dr("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If
                ' Uses the same formatting as the check timestamp, built from 印刷日付 and 印刷時間.
                If IsDate(dr("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(dr("印刷日付"), "yyyyMMdd").ToString) + "年" + Format(dr("印刷日付"), "M月d日 ") + dr("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If
                ' A report date sets the label in black, with the date as yyyy/MM/dd and a prefix
                ' chosen by gJizen: 1 selects the 事前 text and any other value selects the 本 text.
                ' Without a date, the label is left to 県報告状態().
                If IsDate(dr("報告日付")) Then
                    If gJizen = 1 Then
                        lbl報告.Text = "事前提出報告済 " + Format(dr("報告日付"), "yyyy/MM/dd")
                    Else
                        lbl報告.Text = "本提出報告済 " + Format(dr("報告日付"), "yyyy/MM/dd")
                    End If
                    lbl報告.Style("color") = "#000000"
                Else
                    県報告状態()
                End If

                ' The flags are tested in the order 完了f, ﾌﾛｯﾋﾟｨf, ﾁｪｯｸf, 画面f, so the most advanced
                ' flag set to 1 wins even when earlier flags are also 1. In each branch the
                ' current stage is sky blue with blue text, earlier stages are pale yellow with
                ' dark red text, and later stages are pale yellow with green text. A ▼ connector
                ' has been passed; a ▽ connector has not.
                If dr("完了f") = 1 Then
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
                    ' g状況f(n) = 1 means stage n is reached, and completion marks all four stages.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 1
                ElseIf dr("ﾌﾛｯﾋﾟｨf") = 1 Then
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
                    ' Stage 4 stays 0 until 完了f is set.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 0
                ElseIf dr("ﾁｪｯｸf") = 1 Then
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
                    ' In the ﾁｪｯｸf state, both 状況1 and 状況2 are highlighted and joined by "OR"
                    ' instead of an arrow. g状況f still marks stages 1 and 2 as reached and stages 3
                    ' and 4 as not.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                    g状況f(4) = 0
                ElseIf dr("画面f") = 1 Or dr("画面f") = 0 Then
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
                    ' A 画面f of 1 or 0 renders the same as having no row. Any other value matches
                    ' no branch, so the colours keep their previous values and g状況f stays all zero
                    ' from the reset.
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                    g状況f(4) = 0
                End If
            Else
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
                ' A missing row is shown as the first stage only, identical to the 画面f branch.
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
                g状況f(4) = 0
            End If

            ' Disconnecting here and clearing the flag stops Finally from disconnecting a second
            ' time. The reader is disposed after the connection is closed.
            db_input.Disconnect()
            Connected_db_input = False

            dr.Dispose()

        Catch exOdbc As Exception
            ' Every exception type is caught and shown with the title 状況Set, and the method
            ' returns without rethrowing.
            JMsgBox("状況Set", exOdbc.Message)
        Finally
            ' This branch runs only when the Try block left early after connecting, so it releases
            ' the connection and reader on the error path.
            If Connected_db_input Then
                db_input.Disconnect()
                If dr IsNot Nothing Then dr.Dispose()
            End If
            ' db_input is disposed on every path, whether or not it connected.
            db_input.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Enables ten 様 button pairs, with suffixes 11 to 19 and 1A, each with and without F. It
    ''' restores their black text, shows each matching 有無Y marker, and enables 一括処理 in navy.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()
        様070411F.Enabled = True
        様070411F.ForeColor = Color.Black
        有無Y070411F.Visible = True
        様070411.Enabled = True
        様070411.ForeColor = Color.Black
        有無Y070411.Visible = True
        様070412F.Enabled = True
        様070412F.ForeColor = Color.Black
        有無Y070412F.Visible = True
        様070412.Enabled = True
        様070412.ForeColor = Color.Black
        有無Y070412.Visible = True
        様070413F.Enabled = True
        様070413F.ForeColor = Color.Black
        有無Y070413F.Visible = True
        様070413.Enabled = True
        様070413.ForeColor = Color.Black
        有無Y070413.Visible = True
        様070414F.Enabled = True
        様070414F.ForeColor = Color.Black
        有無Y070414F.Visible = True
        様070414.Enabled = True
        様070414.ForeColor = Color.Black
        有無Y070414.Visible = True
        様070415F.Enabled = True
        様070415F.ForeColor = Color.Black
        有無Y070415F.Visible = True
        様070415.Enabled = True
        様070415.ForeColor = Color.Black
        有無Y070415.Visible = True
        様070416F.Enabled = True
        様070416F.ForeColor = Color.Black
        有無Y070416F.Visible = True
        様070416.Enabled = True
        様070416.ForeColor = Color.Black
        有無Y070416.Visible = True
        様070417F.Enabled = True
        様070417F.ForeColor = Color.Black
        有無Y070417F.Visible = True
        様070417.Enabled = True
        様070417.ForeColor = Color.Black
        有無Y070417.Visible = True
        様070418F.Enabled = True
        様070418F.ForeColor = Color.Black
        有無Y070418F.Visible = True
        様070418.Enabled = True
        様070418.ForeColor = Color.Black
        有無Y070418.Visible = True
        様070419F.Enabled = True
        様070419F.ForeColor = Color.Black
        有無Y070419F.Visible = True
        様070419.Enabled = True
        様070419.ForeColor = Color.Black
        有無Y070419.Visible = True
        様07041AF.Enabled = True
        様07041AF.ForeColor = Color.Black
        有無Y07041AF.Visible = True
        様07041A.Enabled = True
        様07041A.ForeColor = Color.Black
        有無Y07041A.Visible = True

        一括処理.Enabled = True
        一括処理.ForeColor = Color.Navy

        ' Checkboxes are looked up by the name SEL_ plus a three-digit number; for example, i = 7
        ' gives SEL_007. Numbers from 1 to 選択数 with no matching control are skipped, and the loop
        ' does not run when 選択数 is below 1.
        For i = 1 To 選択数
            If CType(Me.Page.FindControl("SEL_" + i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Me.Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Enabled = True
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Mirrors Prs_ボタンCtrlOn: it disables the same twenty buttons with gray text, hides their 有無Y
    ''' markers, and grays out 一括処理.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()

        様070411F.Enabled = False
        様070411F.ForeColor = Color.Gray
        有無Y070411F.Visible = False
        様070411.Enabled = False
        様070411.ForeColor = Color.Gray
        有無Y070411.Visible = False
        様070412F.Enabled = False
        様070412F.ForeColor = Color.Gray
        有無Y070412F.Visible = False
        様070412.Enabled = False
        様070412.ForeColor = Color.Gray
        有無Y070412.Visible = False
        様070413F.Enabled = False
        様070413F.ForeColor = Color.Gray
        有無Y070413F.Visible = False
        様070413.Enabled = False
        様070413.ForeColor = Color.Gray
        有無Y070413.Visible = False
        様070414F.Enabled = False
        様070414F.ForeColor = Color.Gray
        有無Y070414F.Visible = False
        様070414.Enabled = False
        様070414.ForeColor = Color.Gray
        有無Y070414.Visible = False
        様070415F.Enabled = False
        様070415F.ForeColor = Color.Gray
        有無Y070415F.Visible = False
        様070415.Enabled = False
        様070415.ForeColor = Color.Gray
        有無Y070415.Visible = False
        様070416F.Enabled = False
        様070416F.ForeColor = Color.Gray
        有無Y070416F.Visible = False
        様070416.Enabled = False
        様070416.ForeColor = Color.Gray
        有無Y070416.Visible = False
        様070417F.Enabled = False
        様070417F.ForeColor = Color.Gray
        有無Y070417F.Visible = False
        様070417.Enabled = False
        様070417.ForeColor = Color.Gray
        有無Y070417.Visible = False
        様070418F.Enabled = False
        様070418F.ForeColor = Color.Gray
        有無Y070418F.Visible = False
        様070418.Enabled = False
        様070418.ForeColor = Color.Gray
        有無Y070418.Visible = False
        様070419F.Enabled = False
        様070419F.ForeColor = Color.Gray
        有無Y070419F.Visible = False
        様070419.Enabled = False
        様070419.ForeColor = Color.Gray
        有無Y070419.Visible = False
        様07041AF.Enabled = False
        様07041AF.ForeColor = Color.Gray
        有無Y07041AF.Visible = False
        様07041A.Enabled = False
        様07041A.ForeColor = Color.Gray
        有無Y07041A.Visible = False

        一括処理.Enabled = False
        一括処理.ForeColor = Color.Gray

        For i = 1 To 選択数
            If CType(Me.Page.FindControl("SEL_" + i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Me.Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Enabled = False
                ' Disabled checkboxes are also unchecked unless 処理4 is checked, in which case
                ' their selections are kept. For example, calling this with 処理4 off leaves every
                ' SEL_ box it finds both disabled and empty.
                If Not 処理4.Checked Then
                    CType(Me.Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Checked = False
                End If

            End If
        Next i

    End Sub

End Class
