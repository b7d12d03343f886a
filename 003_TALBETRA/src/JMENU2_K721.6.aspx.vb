' Shows a three-stage progress display read from one 状況F row and switches the page's form buttons
' and numbered selection checkboxes on or off. Prs_状況Set builds a query from the shared values
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (with DIV 'J'), reads the first matching row, colours
' 状況1–3 and the arrows 矢1/矢2, and records which stages are reached in the shared array g状況f(1..3).
' Prs_ボタンCtrlOn and Prs_ボタンCtrlOff are mirror images over the same controls: the 様 buttons, the
' 有無Y labels, 一括処理 and the SEL_ checkboxes.
Imports System.Web.UI

Imports System.Web.UI.WebControls

Imports System.Data.OleDb
Imports System.Data.Odbc


Imports System.Drawing

Partial Public Class JMENU2_K721
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound for the SEL_ checkbox numbering: both Ctrl loops probe SEL_001 through SEL_253,
    ''' padding the number to three digits, and skip any ID that has no control.
    ''' </summary>
    Private Const 選択数 As Integer = 253

    ''' <summary>
    ''' Only one display state is applied, chosen in order of precedence: 完了f, then ﾁｪｯｸf, then 画面f.
    ''' The first match sets the colours and flags and leaves through Exit Sub. A row whose flags
    ''' match none of these, for example 画面f = 2, changes no colours and leaves g状況f all zero.
    ''' </summary>
    Private Sub Prs_状況Set()

        Dim readOdbcDR As Odbc.OdbcDataReader = Nothing
        Dim stSQL As String = ""

        ' Created outside the Try, so the Finally block can dispose it on every path, including a
        ' failed Connect.
        Dim db As New OdbcDbIf
        ' Tracks whether the connection is still open, so the Finally block disconnects only on
        ' paths that skipped the normal Disconnect. The Exit Sub branches below are such paths.
        Dim odbcOpenFlg As Boolean = False


        stSQL = "Select"
        stSQL = stSQL & " *"
        stSQL = stSQL & " From 状況F"
        ' The values are concatenated straight into the SQL text. NENDO is quoted as text, while
        ' TCD and HCD are left unquoted and so compared as numbers; if gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is 13, the
        ' clause reads "And TCD =13".
        stSQL = stSQL & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        stSQL = stSQL & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        stSQL = stSQL & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        stSQL = stSQL & "   And DIV ='J'"
        stSQL = stSQL & ";"

        ' Clears indices 0 to 10 so that any path that sets no flags leaves them all at 0; only
        ' indices 1 to 3 are set below. This runs before the Try, so g状況f needs at least 11
        ' elements, or the error escapes without the JMsgBox report.
        For i As Integer = 0 To 10
            g状況f(i) = 0
        Next

        Try

            ' The flag is set only after Connect returns, so a failed connection never reaches
            ' Disconnect in the Finally block.
            db.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)
            odbcOpenFlg = True

            ' The connection must already be open here; any error from the query goes to the Catch
            ' block.
            readOdbcDR = db.ExecuteSql2(stSQL, -1)

            ' Only the first row is read; any further rows for the same key are ignored.
            If readOdbcDR.HasRows = True Then
                readOdbcDR.Read()

                '///////////////////////////////////////////////////////////////////////////////////////////////////
                '   状況Ｆ（ ﾁｪｯｸ日時,   印刷日時,       状況1,       状況2,       状況3,        矢1,        矢2 ）
                '///////////////////////////////////////////////////////////////////////////////////////////////////

                'ﾁｪｯｸ日時
                If IsDate(readOdbcDR.Item("ﾁｪｯｸ日付")) Then ﾁｪｯｸ日時.Text = cm.GetWareki(Format(readOdbcDR.Item("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & "年" & Format(readOdbcDR.Item("ﾁｪｯｸ日付"), "M月d日 ") & readOdbcDR.Item("ﾁｪｯｸ時間").ToString Else ﾁｪｯｸ日時.Text = ""
                '印刷日時
                If IsDate(readOdbcDR.Item("印刷日付")) Then 印刷日時.Text = cm.GetWareki(Format(readOdbcDR.Item("印刷日付"), "yyyyMMdd").ToString) & "年" & Format(readOdbcDR.Item("印刷日付"), "M月d日 ") & readOdbcDR.Item("印刷時間").ToString Else 印刷日時.Text = ""

                'データ完了
                If readOdbcDR.Item("完了f") = 1 Then

                    状況1.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                    状況2.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                    状況3.BackColor = Color.FromArgb(135, 206, 235) ' 水色
                    状況1.ForeColor = Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Color.FromArgb(0, 0, 255)

                    矢1.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                    矢2.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(128, 0, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"

                    ' All three stages are marked reached (flags 1,1,1). In this state only 状況3
                    ' gets the light-blue background, and both arrows show a filled triangle.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1

                    ' Exit Sub inside the Try still runs Finally; odbcOpenFlg is still True, so
                    ' the connection is disconnected there and the reader disposed.
                    Exit Sub
                End If

                'チェック完了時
                If readOdbcDR.Item("ﾁｪｯｸf") = 1 Then

                    状況1.BackColor = Color.FromArgb(135, 206, 235) ' 水色
                    状況2.BackColor = Color.FromArgb(135, 206, 235) ' 水色
                    状況3.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                    状況1.ForeColor = Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Color.FromArgb(0, 0, 255)
                    状況3.ForeColor = Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                    矢2.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "OR"
                    矢2.Text = "▽"

                    ' When ﾁｪｯｸf is 1 but 完了f is not, stages 1 and 2 are marked (flags 1,1,0), and
                    ' 矢1 reads "OR" instead of a triangle.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0


                    ' As with the other early exits, cleanup happens only in the Finally block.
                    Exit Sub
                End If


                ' 画面f values 0 and 1 both lead to the first-stage display, the same one shown when
                ' no row exists. Or evaluates both comparisons, so the column is read twice.
                If readOdbcDR.Item("画面f") = 1 Or readOdbcDR.Item("画面f") = 0 Then

                    状況1.BackColor = Color.FromArgb(135, 206, 235) ' 水色
                    状況2.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                    状況3.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                    状況1.ForeColor = Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                    矢2.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                    矢1.ForeColor = Color.FromArgb(0, 128, 0)
                    矢2.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "▽"
                    矢2.Text = "▽"

                    ' Only stage 1 is marked (flags 1,0,0).
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0

                    ' Cleanup again falls to the Finally block.
                    Exit Sub
                End If

            Else

                状況1.BackColor = Color.FromArgb(135, 206, 235) ' 水色
                状況2.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                状況3.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                状況1.ForeColor = Color.FromArgb(0, 0, 255)
                状況2.ForeColor = Color.FromArgb(0, 128, 0)
                状況3.ForeColor = Color.FromArgb(0, 128, 0)

                矢1.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                矢2.BackColor = Color.FromArgb(255, 237, 169) ' 黄色
                矢1.ForeColor = Color.FromArgb(0, 128, 0)
                矢2.ForeColor = Color.FromArgb(0, 128, 0)
                矢1.Text = "▽"
                矢2.Text = "▽"

                ' With no 状況F row for this year and key, the page shows the first stage, with
                ' flags 1,0,0, matching the 画面f 0/1 case.
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0


            End If

            ' Reached only from the no-row branch or when none of the three flags matched.
            ' Clearing odbcOpenFlg keeps the Finally block from disconnecting a second time.
            db.Disconnect()
            odbcOpenFlg = False

            ' The reader is disposed after Disconnect here, the same order the Finally block uses.
            readOdbcDR.Dispose()

        Catch ex As Exception
            ' The error is reported through JMsgBox with the exception text and the method returns
            ' normally. Controls or g状況f may be left partly updated.
            JMsgBox("状況Set", ex.Message)
        Finally
            ' True only when an Exit Sub or an exception left the connection open after Connect
            ' succeeded.
            If odbcOpenFlg Then
                db.Disconnect()
                If readOdbcDR IsNot Nothing Then readOdbcDR.Dispose()
            End If

            ' Runs on every path, whether or not the connection was ever opened.
            db.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Enables each 様 button in its F, FZ and plain variants (codes 070211 to 07021A) with black
    ''' text, shows the matching 有無Y label, and enables 一括処理 with navy text. It then enables every
    ''' SEL_ checkbox that exists, leaving its Checked state untouched.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()

        様070211F.Enabled = True
        様070211F.ForeColor = System.Drawing.Color.Black
        有無Y070211F.Visible = True
        様070211FZ.Enabled = True
        様070211FZ.ForeColor = System.Drawing.Color.Black
        有無Y070211FZ.Visible = True
        様070211.Enabled = True
        様070211.ForeColor = System.Drawing.Color.Black
        有無Y070211.Visible = True
        様070212F.Enabled = True
        様070212F.ForeColor = System.Drawing.Color.Black
        有無Y070212F.Visible = True
        様070212FZ.Enabled = True
        様070212FZ.ForeColor = System.Drawing.Color.Black
        有無Y070212FZ.Visible = True
        様070212.Enabled = True
        様070212.ForeColor = System.Drawing.Color.Black
        有無Y070212.Visible = True
        様070213F.Enabled = True
        様070213F.ForeColor = System.Drawing.Color.Black
        有無Y070213F.Visible = True
        様070213FZ.Enabled = True
        様070213FZ.ForeColor = System.Drawing.Color.Black
        有無Y070213FZ.Visible = True
        様070213.Enabled = True
        様070213.ForeColor = System.Drawing.Color.Black
        有無Y070213.Visible = True
        様070214F.Enabled = True
        様070214F.ForeColor = System.Drawing.Color.Black
        有無Y070214F.Visible = True
        様070214FZ.Enabled = True
        様070214FZ.ForeColor = System.Drawing.Color.Black
        有無Y070214FZ.Visible = True
        様070214.Enabled = True
        様070214.ForeColor = System.Drawing.Color.Black
        有無Y070214.Visible = True
        様070215F.Enabled = True
        様070215F.ForeColor = System.Drawing.Color.Black
        有無Y070215F.Visible = True
        様070215FZ.Enabled = True
        様070215FZ.ForeColor = System.Drawing.Color.Black
        有無Y070215FZ.Visible = True
        様070215.Enabled = True
        様070215.ForeColor = System.Drawing.Color.Black
        有無Y070215.Visible = True
        様070216F.Enabled = True
        様070216F.ForeColor = System.Drawing.Color.Black
        有無Y070216F.Visible = True
        様070216FZ.Enabled = True
        様070216FZ.ForeColor = System.Drawing.Color.Black
        有無Y070216FZ.Visible = True
        様070216.Enabled = True
        様070216.ForeColor = System.Drawing.Color.Black
        有無Y070216.Visible = True
        様070217F.Enabled = True
        様070217F.ForeColor = System.Drawing.Color.Black
        有無Y070217F.Visible = True
        様070217FZ.Enabled = True
        様070217FZ.ForeColor = System.Drawing.Color.Black
        有無Y070217FZ.Visible = True
        様070217.Enabled = True
        様070217.ForeColor = System.Drawing.Color.Black
        有無Y070217.Visible = True
        様070218F.Enabled = True
        様070218F.ForeColor = System.Drawing.Color.Black
        有無Y070218F.Visible = True
        様070218FZ.Enabled = True
        様070218FZ.ForeColor = System.Drawing.Color.Black
        有無Y070218FZ.Visible = True
        様070218.Enabled = True
        様070218.ForeColor = System.Drawing.Color.Black
        有無Y070218.Visible = True
        様070219F.Enabled = True
        様070219F.ForeColor = System.Drawing.Color.Black
        有無Y070219F.Visible = True
        様070219FZ.Enabled = True
        様070219FZ.ForeColor = System.Drawing.Color.Black
        有無Y070219FZ.Visible = True
        様070219.Enabled = True
        様070219.ForeColor = System.Drawing.Color.Black
        有無Y070219.Visible = True
        様07021AF.Enabled = True
        様07021AF.ForeColor = System.Drawing.Color.Black
        有無Y07021AF.Visible = True
        様07021AFZ.Enabled = True
        様07021AFZ.ForeColor = System.Drawing.Color.Black
        有無Y07021AFZ.Visible = True
        様07021A.Enabled = True
        様07021A.ForeColor = System.Drawing.Color.Black
        有無Y07021A.Visible = True

        一括処理.Enabled = True
        一括処理.ForeColor = System.Drawing.Color.Navy

        ' Counts from 1, not 0, so the first ID probed is SEL_001 and the last is SEL_253.
        Dim i As Integer = 1
        Do While i <= 選択数
            ' FindControl returns Nothing for a missing ID, and the CType of Nothing stays
            ' Nothing, so gaps in the numbering are skipped. A control with that ID that is not a
            ' CheckBox would make CType throw InvalidCastException.
            If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), System.Web.UI.WebControls.CheckBox) IsNot Nothing Then
                CType(Me.Page.FindControl("SEL_" & i.ToString("000")), System.Web.UI.WebControls.CheckBox).Enabled = True
            End If
            i += 1
        Loop

    End Sub

    ''' <summary>
    ''' Reverses Prs_ボタンCtrlOn over the same controls: the 様 buttons get grey text, the 有無Y labels
    ''' are hidden and 一括処理 is greyed. Each SEL_ checkbox is also disabled, and its tick is cleared
    ''' unless 処理4 is checked.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()

        様070211F.Enabled = False
        様070211F.ForeColor = System.Drawing.Color.Gray
        有無Y070211F.Visible = False
        様070211FZ.Enabled = False
        様070211FZ.ForeColor = System.Drawing.Color.Gray
        有無Y070211FZ.Visible = False
        様070211.Enabled = False
        様070211.ForeColor = System.Drawing.Color.Gray
        有無Y070211.Visible = False
        様070212F.Enabled = False
        様070212F.ForeColor = System.Drawing.Color.Gray
        有無Y070212F.Visible = False
        様070212FZ.Enabled = False
        様070212FZ.ForeColor = System.Drawing.Color.Gray
        有無Y070212FZ.Visible = False
        様070212.Enabled = False
        様070212.ForeColor = System.Drawing.Color.Gray
        有無Y070212.Visible = False
        様070213F.Enabled = False
        様070213F.ForeColor = System.Drawing.Color.Gray
        有無Y070213F.Visible = False
        様070213FZ.Enabled = False
        様070213FZ.ForeColor = System.Drawing.Color.Gray
        有無Y070213FZ.Visible = False
        様070213.Enabled = False
        様070213.ForeColor = System.Drawing.Color.Gray
        有無Y070213.Visible = False
        様070214F.Enabled = False
        様070214F.ForeColor = System.Drawing.Color.Gray
        有無Y070214F.Visible = False
        様070214FZ.Enabled = False
        様070214FZ.ForeColor = System.Drawing.Color.Gray
        有無Y070214FZ.Visible = False
        様070214.Enabled = False
        様070214.ForeColor = System.Drawing.Color.Gray
        有無Y070214.Visible = False
        様070215F.Enabled = False
        様070215F.ForeColor = System.Drawing.Color.Gray
        有無Y070215F.Visible = False
        様070215FZ.Enabled = False
        様070215FZ.ForeColor = System.Drawing.Color.Gray
        有無Y070215FZ.Visible = False
        様070215.Enabled = False
        様070215.ForeColor = System.Drawing.Color.Gray
        有無Y070215.Visible = False
        様070216F.Enabled = False
        様070216F.ForeColor = System.Drawing.Color.Gray
        有無Y070216F.Visible = False
        様070216FZ.Enabled = False
        様070216FZ.ForeColor = System.Drawing.Color.Gray
        有無Y070216FZ.Visible = False
        様070216.Enabled = False
        様070216.ForeColor = System.Drawing.Color.Gray
        有無Y070216.Visible = False
        様070217F.Enabled = False
        様070217F.ForeColor = System.Drawing.Color.Gray
        有無Y070217F.Visible = False
        様070217FZ.Enabled = False
        様070217FZ.ForeColor = System.Drawing.Color.Gray
        有無Y070217FZ.Visible = False
        様070217.Enabled = False
        様070217.ForeColor = System.Drawing.Color.Gray
        有無Y070217.Visible = False
        様070218F.Enabled = False
        様070218F.ForeColor = System.Drawing.Color.Gray
        有無Y070218F.Visible = False
        様070218FZ.Enabled = False
        様070218FZ.ForeColor = System.Drawing.Color.Gray
        有無Y070218FZ.Visible = False
        様070218.Enabled = False
        様070218.ForeColor = System.Drawing.Color.Gray
        有無Y070218.Visible = False
        様070219F.Enabled = False
        様070219F.ForeColor = System.Drawing.Color.Gray
        有無Y070219F.Visible = False
        様070219FZ.Enabled = False
        様070219FZ.ForeColor = System.Drawing.Color.Gray
        有無Y070219FZ.Visible = False
        様070219.Enabled = False
        様070219.ForeColor = System.Drawing.Color.Gray
        有無Y070219.Visible = False
        様07021AF.Enabled = False
        様07021AF.ForeColor = System.Drawing.Color.Gray
        有無Y07021AF.Visible = False
        様07021AFZ.Enabled = False
        様07021AFZ.ForeColor = System.Drawing.Color.Gray
        有無Y07021AFZ.Visible = False
        様07021A.Enabled = False
        様07021A.ForeColor = System.Drawing.Color.Gray
        有無Y07021A.Visible = False

        一括処理.Enabled = False
        一括処理.ForeColor = System.Drawing.Color.Gray

        ' Walks the same range as Prs_ボタンCtrlOn, 1 to 選択数, skipping numbers with no control.
        Dim i As Integer = 1
        Do While i <= 選択数
            If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), System.Web.UI.WebControls.CheckBox) IsNot Nothing Then
                CType(Me.Page.FindControl("SEL_" & i.ToString("000")), System.Web.UI.WebControls.CheckBox).Enabled = False
                ' 処理4 decides whether selections survive: if it is checked, the ticked boxes stay
                ' ticked but locked; if not, every existing SEL_ box ends both disabled and
                ' unticked.
                If 処理4.Checked = False Then CType(Me.Page.FindControl("SEL_" & i.ToString("000")), System.Web.UI.WebControls.CheckBox).Checked = False
            End If
            i += 1
        Loop

    End Sub

End Class
