' Reads one status row from 状況F and shows it as four status panels (状況1–4) joined by three arrow
' labels (矢1–3). It also records which stages have been reached in g状況f(1..4). The row's flags are
' tested in a fixed priority: 完了f, then ﾌﾛｯﾋﾟｨf, then ﾁｪｯｸf, then 画面f. The first one equal to 1
' (or 0 for 画面f) sets the display and leaves the method at once; a missing row is drawn like the
' earliest stage. The check, print and report dates are shown with a wareki year from
' cm.GetWareki, and 県報告状態 is called when there is no report date. Two further methods switch every
' form button, its 有無Y marker, 一括処理 and the numbered SEL_ checkboxes on or off together.
Option Strict Off
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.IO.File
Imports System.Web.UI.WebControls
Partial Public Class JMENU1_K721
    Inherits System.Web.UI.Page

    '状況セット
    '******************************************************************************
    '機能：状況マスタより状況をセットする
    '返り：なし
    '******************************************************************************
    Private Sub Prs_状況Set()
        ' Stays Nothing until ExecuteSql2 returns, so the cleanup in Finally must test it before
        ' disposing.
        Dim readerSr As Odbc.OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim odcDB As New OdbcDbIf
        ' True only while the connection is open and the normal close near the end of Try has not
        ' yet run. Finally uses it to decide whether it must disconnect.
        Dim MsgFlg As Boolean = False

        ' The query is built by joining the global year, prefecture number and insurer number into
        ' the text. NENDO is quoted as a string, while TCD and HCD are inserted unquoted as
        ' numbers.
        sSQL = "Select"
        sSQL = sSQL & " *"
        sSQL = sSQL & " From 状況F"
        sSQL = sSQL & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        sSQL = sSQL & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sSQL = sSQL & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        sSQL = sSQL & "   And DIV ='J'"
        sSQL = sSQL & ";"
        '状況初期化
        For ii As Integer = 0 To 10
            ' Entries 0 through 10 are cleared first. An exception, or a row whose flags match no
            ' branch, therefore leaves every stage at 0. Later code sets only entries 1 to 4.
            g状況f(ii) = 0
        Next

        Try
            odcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            'オープン後
            MsgFlg = True
            ' Only the first matching row is read below; any further rows for the same keys are
            ' ignored.
            readerSr = odcDB.ExecuteSql2(sSQL, -1)
            If readerSr.HasRows = True Then
                ' HasRows was just confirmed, so this Read positions on a real row before the
                ' columns are accessed by name.
                readerSr.Read()
                'ﾁｪｯｸ日時
                If IsDate(readerSr("ﾁｪｯｸ日付")) = True Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(readerSr("ﾁｪｯｸ日付"), "yyyyMMdd").ToString()) & "年" & Format(readerSr("ﾁｪｯｸ日付"), "M月d日 ") & readerSr("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If
                '印刷日時
                If IsDate(readerSr("印刷日付")) = True Then
                    印刷日時.Text = cm.GetWareki(Format(readerSr("印刷日付"), "yyyyMMdd").ToString()) & "年" & Format(readerSr("印刷日付"), "M月d日 ") & readerSr("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If
                '報告日時
                If IsDate(readerSr("報告日付")) = True Then
                    ' gJizen = 1 selects the pre-submission wording; any other value gives the
                    ' main-submission wording. Both show the report date as yyyy/MM/dd, not in
                    ' wareki.
                    If gJizen = 1 Then
                        lbl報告.Text = "事前提出報告済 " & Format(readerSr("報告日付"), "yyyy/MM/dd")
                    Else
                        lbl報告.Text = "本提出報告済 " & Format(readerSr("報告日付"), "yyyy/MM/dd")
                    End If

                    ' The label is forced to black only on this path. When no report date exists,
                    ' its text and colour are left to 県報告状態.
                    lbl報告.Style("color") = "#000000"
                Else
                    県報告状態()
                End If

                '--完了した
                If readerSr("完了f") = 1 Then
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


                    ' Completed: panels 1–3 are pale yellow with dark red text, panel 4 is sky
                    ' blue with blue text, and all three arrows are filled ▼. All four stages
                    ' count as reached. Exit Sub still runs Finally, and because MsgFlg is True
                    ' there, Finally closes the connection and the reader.
                    g状況f(1) = 1 : g状況f(2) = 1 : g状況f(3) = 1 : g状況f(4) = 1
                    Exit Sub
                End If

                'フロッピィ
                If readerSr("ﾌﾛｯﾋﾟｨf") = 1 Then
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
                    ' ﾌﾛｯﾋﾟｨf is tested only when 完了f is not 1. Panel 3 becomes the highlighted
                    ' one, and the last arrow stays hollow ▽ in green, so stages 1–3 are recorded
                    ' and stage 4 is not.
                    g状況f(1) = 1 : g状況f(2) = 1 : g状況f(3) = 1 : g状況f(4) = 0
                    Exit Sub
                End If
                'ﾁｪｯｸ
                If readerSr("ﾁｪｯｸf") = 1 Then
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
                    ' Check stage: panels 1 and 2 are both highlighted sky blue, and the first
                    ' arrow reads "OR" instead of an arrow mark. Stages 1 and 2 are recorded as
                    ' reached.
                    g状況f(1) = 1 : g状況f(2) = 1 : g状況f(3) = 0 : g状況f(4) = 0
                    Exit Sub
                End If
                '作成・未・中間
                If readerSr("画面f") = 1 Or readerSr("画面f") = 0 Then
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
                    ' 画面f values 1 and 0 are treated the same, as the first stage. Any other
                    ' value, for example 2, matches no branch. The panels then keep their earlier
                    ' colours, only the date and report labels are updated, and g状況f stays all 0.
                    g状況f(1) = 1 : g状況f(2) = 0 : g状況f(3) = 0 : g状況f(4) = 0
                    Exit Sub
                End If
            Else
                'NO DATA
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

                ' No row for this year, prefecture and insurer is shown exactly like the 画面f
                ' stage, with only stage 1 recorded.
                g状況f(1) = 1 : g状況f(2) = 0 : g状況f(3) = 0 : g状況f(4) = 0
            End If

            ' Only the no-row path and the path where no branch matched reach this normal close.
            ' Every matched branch leaves earlier through Exit Sub.
            odcDB.Disconnect()
            ' Clearing the flag here keeps Finally from disconnecting a second time.
            MsgFlg = False
            readerSr.Dispose()

        Catch ex As Exception
            ' Errors are shown to the user with JMsgBox and not rethrown. Panels and g状況f may
            ' already be partly set when the failure happens after the read.
            JMsgBox("状況Set", ex.Message)
        Finally
            ' Still True after an Exit Sub from one of the status branches, or after an exception
            ' raised once Connect had succeeded. Both cases need the connection closed here.
            If MsgFlg = True Then
                odcDB.Disconnect()
                ' The reader is Nothing when ExecuteSql2 itself threw.
                If readerSr IsNot Nothing Then readerSr.Dispose()
            End If
            ' Runs on every path, including a failed Connect where MsgFlg never became True.
            odcDB.Dispose()
        End Try
    End Sub

    'ボタンコントロールOn
    '******************************************************************************
    '機能：報告状態によって、ボタンコントロール
    '返り：なし
    '******************************************************************************
    Private Sub Prs_ボタンCtrlOn()

        '状況（0/0/0/完了）
        様070211F.Enabled = True : 様070211F.ForeColor = Drawing.Color.Black : 有無Y070211F.Visible = True
        様070211FZ.Enabled = True : 様070211FZ.ForeColor = Drawing.Color.Black : 有無Y070211FZ.Visible = True
        様070211.Enabled = True : 様070211.ForeColor = Drawing.Color.Black : 有無Y070211.Visible = True

        '状況（1/1/0/0）
        様070212F.Enabled = True : 様070212F.ForeColor = Drawing.Color.Black : 有無Y070212F.Visible = True
        様070212FZ.Enabled = True : 様070212FZ.ForeColor = Drawing.Color.Black : 有無Y070212FZ.Visible = True
        様070212.Enabled = True : 様070212.ForeColor = Drawing.Color.Black : 有無Y070212.Visible = True

        '状況（0/0/1/0）
        様070213F.Enabled = True : 様070213F.ForeColor = Drawing.Color.Black : 有無Y070213F.Visible = True
        様070213FZ.Enabled = True : 様070213FZ.ForeColor = Drawing.Color.Black : 有無Y070213FZ.Visible = True
        様070213.Enabled = True : 様070213.ForeColor = Drawing.Color.Black : 有無Y070213.Visible = True

        '状況（0/1/1/0）
        様070214F.Enabled = True : 様070214F.ForeColor = Drawing.Color.Black : 有無Y070214F.Visible = True
        様070214FZ.Enabled = True : 様070214FZ.ForeColor = Drawing.Color.Black : 有無Y070214FZ.Visible = True
        様070214.Enabled = True : 様070214.ForeColor = Drawing.Color.Black : 有無Y070214.Visible = True

        '状況（1/0/1/0）
        様070215F.Enabled = True : 様070215F.ForeColor = Drawing.Color.Black : 有無Y070215F.Visible = True
        様070215FZ.Enabled = True : 様070215FZ.ForeColor = Drawing.Color.Black : 有無Y070215FZ.Visible = True
        様070215.Enabled = True : 様070215.ForeColor = Drawing.Color.Black : 有無Y070215.Visible = True

        '状況（1/1/0/1）
        様070216F.Enabled = True : 様070216F.ForeColor = Drawing.Color.Black : 有無Y070216F.Visible = True
        様070216FZ.Enabled = True : 様070216FZ.ForeColor = Drawing.Color.Black : 有無Y070216FZ.Visible = True
        様070216.Enabled = True : 様070216.ForeColor = Drawing.Color.Black : 有無Y070216.Visible = True

        '状況（0/1/1/1）
        様070217F.Enabled = True : 様070217F.ForeColor = Drawing.Color.Black : 有無Y070217F.Visible = True
        様070217FZ.Enabled = True : 様070217FZ.ForeColor = Drawing.Color.Black : 有無Y070217FZ.Visible = True
        様070217.Enabled = True : 様070217.ForeColor = Drawing.Color.Black : 有無Y070217.Visible = True

        '状況（1/0/1/1）
        様070218F.Enabled = True : 様070218F.ForeColor = Drawing.Color.Black : 有無Y070218F.Visible = True
        様070218FZ.Enabled = True : 様070218FZ.ForeColor = Drawing.Color.Black : 有無Y070218FZ.Visible = True
        様070218.Enabled = True : 様070218.ForeColor = Drawing.Color.Black : 有無Y070218.Visible = True

        '状況（1/1/1/0）
        様070219F.Enabled = True : 様070219F.ForeColor = Drawing.Color.Black : 有無Y070219F.Visible = True
        様070219FZ.Enabled = True : 様070219FZ.ForeColor = Drawing.Color.Black : 有無Y070219FZ.Visible = True
        様070219.Enabled = True : 様070219.ForeColor = Drawing.Color.Black : 有無Y070219.Visible = True

        '状況（1/1/1/1）
        様07021AF.Enabled = True : 様07021AF.ForeColor = Drawing.Color.Black : 有無Y07021AF.Visible = True
        様07021AFZ.Enabled = True : 様07021AFZ.ForeColor = Drawing.Color.Black : 有無Y07021AFZ.Visible = True
        様07021A.Enabled = True : 様07021A.ForeColor = Drawing.Color.Black : 有無Y07021A.Visible = True

        '選択
        一括処理.Enabled = True : 一括処理.ForeColor = Drawing.Color.Navy


        ' Prs_ボタンCtrlOn turns on every form button and its 有無Y marker, then enables the selection
        ' checkboxes. Their IDs are built from a three-digit index, for example ii = 7 gives
        ' "SEL_007". IDs from 1 to 選択数 that are not found are skipped; with 選択数 of 0 or less, the
        ' loop does nothing.
        For ii As Integer = 1 To 選択数
            ' A control that has the ID but is not a CheckBox would make CType throw here, not
            ' return Nothing.
            If CType(Page.FindControl("SEL_" & ii.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & ii.ToString("000")), CheckBox).Enabled = True
            End If
        Next
    End Sub

    'ボタンコントロールOff
    '******************************************************************************
    '機能：報告状態によって、ボタンコントロール
    '返り：なし
    '******************************************************************************
    Private Sub Prs_ボタンCtrlOff()


        '状況（0/0/0/完了）
        様070211F.Enabled = False : 様070211F.ForeColor = Drawing.Color.Gray : 有無Y070211F.Visible = False
        様070211FZ.Enabled = False : 様070211FZ.ForeColor = Drawing.Color.Gray : 有無Y070211FZ.Visible = False
        様070211.Enabled = False : 様070211.ForeColor = Drawing.Color.Gray : 有無Y070211.Visible = False

        '状況（1/1/0/0）
        様070212F.Enabled = False : 様070212F.ForeColor = Drawing.Color.Gray : 有無Y070212F.Visible = False
        様070212FZ.Enabled = False : 様070212FZ.ForeColor = Drawing.Color.Gray : 有無Y070212FZ.Visible = False
        様070212.Enabled = False : 様070212.ForeColor = Drawing.Color.Gray : 有無Y070212.Visible = False

        '状況（0/0/1/0）
        様070213F.Enabled = False : 様070213F.ForeColor = Drawing.Color.Gray : 有無Y070213F.Visible = False
        様070213FZ.Enabled = False : 様070213FZ.ForeColor = Drawing.Color.Gray : 有無Y070213FZ.Visible = False
        様070213.Enabled = False : 様070213.ForeColor = Drawing.Color.Gray : 有無Y070213.Visible = False

        '状況（0/1/1/0）
        様070214F.Enabled = False : 様070214F.ForeColor = Drawing.Color.Gray : 有無Y070214F.Visible = False
        様070214FZ.Enabled = False : 様070214FZ.ForeColor = Drawing.Color.Gray : 有無Y070214FZ.Visible = False
        様070214.Enabled = False : 様070214.ForeColor = Drawing.Color.Gray : 有無Y070214.Visible = False

        '状況（1/0/1/0）
        様070215F.Enabled = False : 様070215F.ForeColor = Drawing.Color.Gray : 有無Y070215F.Visible = False
        様070215FZ.Enabled = False : 様070215FZ.ForeColor = Drawing.Color.Gray : 有無Y070215FZ.Visible = False
        様070215.Enabled = False : 様070215.ForeColor = Drawing.Color.Gray : 有無Y070215.Visible = False

        '状況（1/1/0/1）
        様070216F.Enabled = False : 様070216F.ForeColor = Drawing.Color.Gray : 有無Y070216F.Visible = False
        様070216FZ.Enabled = False : 様070216FZ.ForeColor = Drawing.Color.Gray : 有無Y070216FZ.Visible = False
        様070216.Enabled = False : 様070216.ForeColor = Drawing.Color.Gray : 有無Y070216.Visible = False

        '状況（0/1/1/1）
        様070217F.Enabled = False : 様070217F.ForeColor = Drawing.Color.Gray : 有無Y070217F.Visible = False
        様070217FZ.Enabled = False : 様070217FZ.ForeColor = Drawing.Color.Gray : 有無Y070217FZ.Visible = False
        様070217.Enabled = False : 様070217.ForeColor = Drawing.Color.Gray : 有無Y070217.Visible = False

        '状況（1/0/1/1）
        様070218F.Enabled = False : 様070218F.ForeColor = Drawing.Color.Gray : 有無Y070218F.Visible = False
        様070218FZ.Enabled = False : 様070218FZ.ForeColor = Drawing.Color.Gray : 有無Y070218FZ.Visible = False
        様070218.Enabled = False : 様070218.ForeColor = Drawing.Color.Gray : 有無Y070218.Visible = False

        '状況（1/1/1/0）
        様070219F.Enabled = False : 様070219F.ForeColor = Drawing.Color.Gray : 有無Y070219F.Visible = False
        様070219FZ.Enabled = False : 様070219FZ.ForeColor = Drawing.Color.Gray : 有無Y070219FZ.Visible = False
        様070219.Enabled = False : 様070219.ForeColor = Drawing.Color.Gray : 有無Y070219.Visible = False

        '状況（1/1/1/1）
        様07021AF.Enabled = False : 様07021AF.ForeColor = Drawing.Color.Gray : 有無Y07021AF.Visible = False
        様07021AFZ.Enabled = False : 様07021AFZ.ForeColor = Drawing.Color.Gray : 有無Y07021AFZ.Visible = False
        様07021A.Enabled = False : 様07021A.ForeColor = Drawing.Color.Gray : 有無Y07021A.Visible = False


        '選択
        一括処理.Enabled = False : 一括処理.ForeColor = Drawing.Color.Gray


        ' Prs_ボタンCtrlOff mirrors Prs_ボタンCtrlOn. It greys out and disables the same buttons, hides
        ' their 有無Y markers, and disables the same SEL_ checkboxes. It also clears the checkboxes,
        ' unless 処理4 is checked.
        For ii As Integer = 1 To 選択数
            If CType(Page.FindControl("SEL_" & ii.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & ii.ToString("000")), CheckBox).Enabled = False
                ' When 処理4 is checked, the existing ticks are kept even though the boxes are
                ' disabled. Otherwise every found checkbox is also unticked.
                If Not 処理4.Checked Then
                    CType(Page.FindControl("SEL_" & ii.ToString("000")), CheckBox).Checked = False
                End If
            End If
        Next

    End Sub

End Class
