' Shows the processing status and sets the form buttons on this page, using page-wide globals it
' shares with other code. Prs_状況Set reads one 状況F row for the current NENDO/TCD/HCD with DIV 'J'.
' It fills the check and print timestamps, colours the three status icons and two arrows, and
' records progress in g状況f. Prs_ボタンCtrl first calls Prs_ボタンCtrlOff to reset every 様 button, 有無
' marker and SEL_nnn checkbox. It then re-enables them according to the 処理1–処理6 mode, gLock,
' gJizen, the insurer code range and the g有無f2/g有無f3 availability flags. Prs_ボタンCtrlOn is the
' unconditional opposite of the reset.
Imports System.Drawing
Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K722
    Inherits System.Web.UI.Page

#Region "状況Set"
    '********************************************************************************
    '*  処理概要   :  チェックデータ／印刷データをCHK_PRN状況目テールアイコン表示   *
    '*                アイコン表示統一ロジックに変更
    '********************************************************************************
    Private Sub Prs_状況Set()

        ' Stays Nothing until the query runs, so the Finally block must test it before disposing.
        Dim dr As Odbc.OdbcDataReader = Nothing      ' OdbcDataReaderオブジェクト
        ' Holds the SQL text, built piece by piece below.
        Dim msg As String = ""
        ' Disposed in Finally on every path, including the Exit Sub branches.
        Dim db_access As OdbcDbIf = New OdbcDbIf()
        ' True only while a connection is open. Finally uses it to decide whether it still has to
        ' disconnect and dispose the reader.
        Dim DbConnect As Boolean = False

        'チェック状況の取得
        ' 状況F取得処理（MSSQLは　TOP　句が使えない為　抽出条件を追加）
        msg = "Select"
        ' Selects every column, because the branches below read ﾁｪｯｸ日付, ﾁｪｯｸ時間, 印刷日付, 印刷時間, 完了f,
        ' ﾁｪｯｸf and 画面f by name.
        msg = msg & " *"
        msg = msg & " From 状況F"
        ' NENDO is compared as a quoted string, while TCD and HCD below are concatenated unquoted
        ' as numbers.
        msg = msg & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        msg = msg & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        msg = msg & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' Only status rows of kind 'J' are considered. Read is called once below, so if several
        ' rows match, only the first returned is used.
        msg = msg & "   And DIV ='J'"
        ' The statement is ended with a semicolon and passed as is to ExecuteSql2.
        msg = msg & ";"

        ' Shared loop counter for clearing the status flags.
        Dim i As Integer
        'アイコン消去
        For i = 0 To 10
            ' Clears slots 0–10 before the query so a failed lookup leaves no stale progress. Only
            ' slots 1–3 are set again below.
            g状況f(i) = 0
        Next

        ' Any exception from connecting, querying or reading the columns is reported through
        ' JMsgBox rather than rethrown.
        Try
            ' The flag is set only after Connect returns, so a failed connect is never
            ' disconnected in Finally.
            db_access.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)
            ' From here on, Finally is responsible for closing the connection unless the normal
            ' path clears this flag first.
            DbConnect = True

            ' SQL文の実行
            dr = db_access.ExecuteSql2(msg, -1)

            ' データリーダーにデータがある？
            If dr.HasRows Then

                ' レコードの取得
                dr.Read()

                'チェック
                'C1 ﾁｪｯｸ実行ﾎﾞﾀﾝとC2 ﾁｪｯｸ実行ﾎﾞﾀﾝはすでにデータが存在したらチェック済み
                If IsDate(dr("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(dr("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & "年" & Format(dr("ﾁｪｯｸ日付"), "M月d日 ") & dr("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If

                'C3 印刷ボタンは印刷済みなどそういう状態を表わす項目がありませんのでボタンを押した時点でのOK
                If IsDate(dr("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(dr("印刷日付"), "yyyyMMdd").ToString) & "年" & Format(dr("印刷日付"), "M月d日 ") & dr("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If

                ' The checks run in order 完了f, ﾁｪｯｸf, 画面f, so a row with both 完了f = 1 and ﾁｪｯｸf =
                ' 1 shows the completed state. If 画面f is neither 0 nor 1 and the two earlier flags
                ' are not 1, no branch paints anything. Execution then falls through to the
                ' disconnect with all g状況f slots left at 0.
                If dr("完了f") = 1 Then 'C1C2C3チェック済み
                    ' アイコン色付き
                    状況1.BackColor = Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(135, 206, 235)
                    状況1.ForeColor = Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Color.FromArgb(0, 0, 255)

                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(128, 0, 0)

                    矢1.Text = "▼"
                    矢2.Text = "▼"

                    ' Completed state: all three steps are marked done. Steps 1 and 2 are painted
                    ' (255,237,169) with maroon text, and step 3 sky blue (135,206,235) with blue
                    ' text.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    ' Exit Sub inside Try still runs Finally. Because DbConnect is still True,
                    ' Finally disconnects and disposes the reader on this path.
                    Exit Sub
                ElseIf dr("ﾁｪｯｸf") = 1 Then  'C1C2チェック済み
                    ' アイコン色付き
                    状況1.BackColor = Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Color.FromArgb(135, 206, 235)
                    状況3.BackColor = Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Color.FromArgb(0, 0, 255)
                    状況3.ForeColor = Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(0, 128, 0)

                    矢1.Text = "OR"
                    矢2.Text = "▽"

                    ' Check-done state: steps 1 and 2 are flagged and step 3 is not. The arrows
                    ' read "OR" and "▽" instead of two "▼".
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                    ' Leaves through Finally, which performs the disconnect and reader disposal,
                    ' just as the completed branch does.
                    Exit Sub
                ElseIf dr("画面f") = 1 Or dr("画面f") = 0 Then    'C1のみチェック済み
                    ' アイコン色付き
                    状況1.BackColor = Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(0, 128, 0)
                    矢2.ForeColor = Color.FromArgb(0, 128, 0)

                    矢1.Text = "▽"
                    矢2.Text = "▽"

                    ' Only step 1 is flagged, the same result as when no 状況F row exists at all.
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                    ' Cleanup again happens in Finally because DbConnect is still True here.
                    Exit Sub
                End If
            Else
                ' アイコン色付きなし
                状況1.BackColor = Color.FromArgb(135, 206, 235)
                状況2.BackColor = Color.FromArgb(255, 237, 169)
                状況3.BackColor = Color.FromArgb(255, 237, 169)
                状況1.ForeColor = Color.FromArgb(0, 0, 255)
                状況2.ForeColor = Color.FromArgb(0, 128, 0)
                状況3.ForeColor = Color.FromArgb(0, 128, 0)

                矢1.BackColor = Color.FromArgb(255, 237, 169)
                矢2.BackColor = Color.FromArgb(255, 237, 169)
                矢1.ForeColor = Color.FromArgb(0, 128, 0)
                矢2.ForeColor = Color.FromArgb(0, 128, 0)

                矢1.Text = "▽"
                矢2.Text = "▽"

                ' No row means no progress yet: step 1 is marked available and the icons get the
                ' same colours as the 画面f branch.
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
            End If

            ' Reached only when no branch took Exit Sub, which means either no row or a row where
            ' none of the three flags matched.
            db_access.Disconnect()
            ' Clearing the flag before Finally stops it from disconnecting a second time. Finally
            ' then only disposes db_access.
            DbConnect = False
            ' Disposed here because Finally skips the reader once DbConnect is False.
            dr.Dispose()

        Catch ex As Exception
            ' Shows the exception text with the routine name as the caption. The icons keep
            ' whatever colours they had before the failure.
            JMsgBox("状況Set", ex.Message)
        Finally
            ' True only when the connection was opened and not already closed on the normal path,
            ' that is, on an Exit Sub branch or after an exception.
            If DbConnect Then
                db_access.Disconnect()
                ' The reader can still be Nothing if the exception came from ExecuteSql2 itself.
                If dr IsNot Nothing Then
                    dr.Dispose()
                End If
            End If

            ' Runs on every path, whether or not Connect succeeded.
            db_access.Dispose()

        End Try
    End Sub
#End Region

#Region "ボタンCtrlOn"
    '********************************************************************************
    '*  処理概要   :  他事業確定時ボタン状態設定
    '********************************************************************************
    Private Sub Prs_ボタンCtrlOn()

        様070221F.Enabled = True
        様070221F.ForeColor = Color.Black
        有無Y070221F.Visible = True
        様070221.Enabled = True
        様070221.ForeColor = Color.Black
        有無Y070221.Visible = True
        様070222F.Enabled = True
        様070222F.ForeColor = Color.Black
        有無Y070222F.Visible = True
        様070222.Enabled = True
        様070222.ForeColor = Color.Black
        有無Y070222.Visible = True
        様070223F.Enabled = True
        様070223F.ForeColor = Color.Black
        有無Y070223F.Visible = True
        様070223.Enabled = True
        様070223.ForeColor = Color.Black
        有無Y070223.Visible = True
        様070224F.Enabled = True
        様070224F.ForeColor = Color.Black
        有無Y070224F.Visible = True
        様070224.Enabled = True
        様070224.ForeColor = Color.Black
        有無Y070224.Visible = True
        様070225F.Enabled = True
        様070225F.ForeColor = Color.Black
        有無Y070225F.Visible = True
        様070225.Enabled = True
        様070225.ForeColor = Color.Black
        有無Y070225.Visible = True
        様070226F.Enabled = True
        様070226F.ForeColor = Color.Black
        有無Y070226F.Visible = True
        様070226.Enabled = True
        様070226.ForeColor = Color.Black
        有無Y070226.Visible = True
        様070227F.Enabled = True
        様070227F.ForeColor = Color.Black
        有無Y070227F.Visible = True
        様070227.Enabled = True
        様070227.ForeColor = Color.Black
        有無Y070227.Visible = True
        様070228F.Enabled = True
        様070228F.ForeColor = Color.Black
        有無Y070228F.Visible = True
        様070228.Enabled = True
        様070228.ForeColor = Color.Black
        有無Y070228.Visible = True
        様070229F.Enabled = True
        様070229F.ForeColor = Color.Black
        有無Y070229F.Visible = True
        様070229.Enabled = True
        様070229.ForeColor = Color.Black
        有無Y070229.Visible = True
        様07022AF.Enabled = True
        様07022AF.ForeColor = Color.Black
        有無Y07022AF.Visible = True
        様07022A.Enabled = True
        様07022A.ForeColor = Color.Black
        有無Y07022A.Visible = True

        一括処理.Enabled = True
        一括処理.ForeColor = Color.Navy

        ' Besides the fixed buttons, every dynamically named selection checkbox is enabled.
        Dim i As Integer
        For i = 1 To 選択数
            ' Names are built as SEL_ plus a three-digit number, for example i = 58 gives
            ' "SEL_058". Numbers with no matching CheckBox on the page yield Nothing and are
            ' skipped.
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                ' The control is looked up a second time here and not cached from the test above.
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = True
            End If
        Next

    End Sub
#End Region

#Region "ボタンCtrlOff"
    '********************************************************************************
    '*  処理概要   :  ボタン状態設定
    '********************************************************************************
    Private Sub Prs_ボタンCtrlOff()

        様070221F.Enabled = False
        様070221F.ForeColor = Color.Gray
        有無Y070221F.Visible = False
        様070221.Enabled = False
        様070221.ForeColor = Color.Gray
        有無Y070221.Visible = False
        様070222F.Enabled = False
        様070222F.ForeColor = Color.Gray
        有無Y070222F.Visible = False
        様070222.Enabled = False
        様070222.ForeColor = Color.Gray
        有無Y070222.Visible = False
        様070223F.Enabled = False
        様070223F.ForeColor = Color.Gray
        有無Y070223F.Visible = False
        様070223.Enabled = False
        様070223.ForeColor = Color.Gray
        有無Y070223.Visible = False
        様070224F.Enabled = False
        様070224F.ForeColor = Color.Gray
        有無Y070224F.Visible = False
        様070224.Enabled = False
        様070224.ForeColor = Color.Gray
        有無Y070224.Visible = False
        様070225F.Enabled = False
        様070225F.ForeColor = Color.Gray
        有無Y070225F.Visible = False
        様070225.Enabled = False
        様070225.ForeColor = Color.Gray
        有無Y070225.Visible = False
        様070226F.Enabled = False
        様070226F.ForeColor = Color.Gray
        有無Y070226F.Visible = False
        様070226.Enabled = False
        様070226.ForeColor = Color.Gray
        有無Y070226.Visible = False
        様070227F.Enabled = False
        様070227F.ForeColor = Color.Gray
        有無Y070227F.Visible = False
        様070227.Enabled = False
        様070227.ForeColor = Color.Gray
        有無Y070227.Visible = False
        様070228F.Enabled = False
        様070228F.ForeColor = Color.Gray
        有無Y070228F.Visible = False
        様070228.Enabled = False
        様070228.ForeColor = Color.Gray
        有無Y070228.Visible = False
        様070229F.Enabled = False
        様070229F.ForeColor = Color.Gray
        有無Y070229F.Visible = False
        様070229.Enabled = False
        様070229.ForeColor = Color.Gray
        有無Y070229.Visible = False
        様07022AF.Enabled = False
        様07022AF.ForeColor = Color.Gray
        有無Y07022AF.Visible = False
        様07022A.Enabled = False
        様07022A.ForeColor = Color.Gray
        有無Y07022A.Visible = False

        一括処理.Enabled = False
        一括処理.ForeColor = Color.Gray

        ' Loop over the same SEL_001…SEL_選択数 range that Prs_ボタンCtrlOn enables.
        Dim i As Integer
        ' If 選択数 is 0 or less, the loop does not run and no checkbox is touched.
        For i = 1 To 選択数

            ' Missing numbers are skipped, so gaps in the SEL_nnn numbering are allowed.
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False
                ' In 処理4 mode the tick marks are kept while the boxes are disabled. This lets
                ' Prs_ボタンCtrl re-enable the flagged ones with their selection intact and uncheck
                ' only those left disabled.
                If 処理4.Checked = False Then
                    ' In every other mode, disabling also clears the selection.
                    CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                End If
            End If

        Next

    End Sub
#End Region

#Region "ボタンCtrl"
    '********************************************************************************
    '*  処理概要   :  ボタン状態設定
    '********************************************************************************
    Private Sub Prs_ボタンCtrl()
        ' Everything is reset to disabled/hidden first; the code below only switches controls back
        ' on. Reordering these calls would leave controls enabled from an earlier postback.
        Prs_ボタンCtrlOff()
        ' Runs after the reset and before any re-enabling.
        Prs_ClientCtrl()

        ' Defaults the insurer field from the global only when it is empty, so a code typed by the
        ' user is kept.
        If HCD.Text = "" Then
            ' The global is zero-padded to three digits, for example 7 becomes "007".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' Looks up HNM in 保険者マスタ for that code and prefecture, for example "HCD = 007 and TCD
            ' = 13".
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' In multi-insurer mode Prs_ボタンCtrlFk takes over. None of the single-insurer rules below
        ' run, including the 一括処理 caption update.
        If 複保.Checked = True Then
            ' Button state for this mode is left entirely to that routine, on top of the reset
            ' above.
            Prs_ボタンCtrlFk()
        Else
            ' Single-insurer mode: the code field becomes editable and the multi-insurer settings
            ' button is greyed out.
            HCD.Enabled = True
            HCD.BackColor = Color.White
            複数保険者設定.Enabled = False
            複数保険者設定.ForeColor = Color.Gray
            ' Applies the same empty-field default as above.
            If HCD.Text = "" Then
                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
            End If

            ' The 有無 markers are shown only for insurer codes in the range below; otherwise they
            ' stay hidden from the reset.
            If 複保.Checked = False Then
                ' The inclusive range runs from StHcd組 to 887. It gates both marker visibility and
                ' the enabling of every 様 button in the 処理2/処理6 block.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                    有無Y070221F.Visible = True
                    有無Y070221.Visible = True
                    有無Y070222F.Visible = True
                    有無Y070222.Visible = True
                    有無Y070223F.Visible = True
                    有無Y070223.Visible = True
                    有無Y070224F.Visible = True
                    有無Y070224.Visible = True
                    有無Y070225F.Visible = True
                    有無Y070225.Visible = True
                    有無Y070226F.Visible = True
                    有無Y070226.Visible = True
                    有無Y070227F.Visible = True
                    有無Y070227.Visible = True
                    有無Y070228F.Visible = True
                    有無Y070228.Visible = True
                    有無Y070229F.Visible = True
                    有無Y070229.Visible = True
                    有無Y07022AF.Visible = True
                    有無Y07022A.Visible = True
                End If
            End If

            ' VB gives And higher precedence than Or, so this reads (処理2 checked And gLock = 0) Or
            ' 処理6 checked. 処理6 enables the buttons whatever the lock state.
            If 処理2.Checked And gLock = 0 Or 処理6.Checked Then
                ' In this mode all ten form pairs are enabled without consulting the g有無f2/g有無f3
                ' flags.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                    様070221F.Enabled = True
                    様070221F.ForeColor = Color.Black
                    様070221.Enabled = True
                    様070221.ForeColor = Color.Black
                    様070222F.Enabled = True
                    様070222F.ForeColor = Color.Black
                    様070222.Enabled = True
                    様070222.ForeColor = Color.Black
                    様070223F.Enabled = True
                    様070223F.ForeColor = Color.Black
                    様070223.Enabled = True
                    様070223.ForeColor = Color.Black
                    様070224F.Enabled = True
                    様070224F.ForeColor = Color.Black
                    様070224.Enabled = True
                    様070224.ForeColor = Color.Black
                    様070225F.Enabled = True
                    様070225F.ForeColor = Color.Black
                    様070225.Enabled = True
                    様070225.ForeColor = Color.Black
                    様070226F.Enabled = True
                    様070226F.ForeColor = Color.Black
                    様070226.Enabled = True
                    様070226.ForeColor = Color.Black
                    様070227F.Enabled = True
                    様070227F.ForeColor = Color.Black
                    様070227.Enabled = True
                    様070227.ForeColor = Color.Black
                    様070228F.Enabled = True
                    様070228F.ForeColor = Color.Black
                    様070228.Enabled = True
                    様070228.ForeColor = Color.Black
                    様070229F.Enabled = True
                    様070229F.ForeColor = Color.Black
                    様070229.Enabled = True
                    様070229.ForeColor = Color.Black
                    様07022AF.Enabled = True
                    様07022AF.ForeColor = Color.Black
                    様07022A.Enabled = True
                    様07022A.ForeColor = Color.Black

                    ' With gJizen = 1, the black text just set is overridden to blue for every
                    ' button.
                    If gJizen = 1 Then
                        様070221F.ForeColor = Color.Blue
                        様070221.ForeColor = Color.Blue
                        様070222F.ForeColor = Color.Blue
                        様070222.ForeColor = Color.Blue
                        様070223F.ForeColor = Color.Blue
                        様070223.ForeColor = Color.Blue
                        様070224F.ForeColor = Color.Blue
                        様070224.ForeColor = Color.Blue
                        様070225F.ForeColor = Color.Blue
                        様070225.ForeColor = Color.Blue
                        様070226F.ForeColor = Color.Blue
                        様070226.ForeColor = Color.Blue
                        様070227F.ForeColor = Color.Blue
                        様070227.ForeColor = Color.Blue
                        様070228F.ForeColor = Color.Blue
                        様070228.ForeColor = Color.Blue
                        様070229F.ForeColor = Color.Blue
                        様070229.ForeColor = Color.Blue
                        様07022AF.ForeColor = Color.Blue
                        様07022A.ForeColor = Color.Blue
                    End If

                End If
            End If

            ' Read as 処理4 Or 処理5 Or (処理2 And gLock = 1). Only the buttons whose availability flag
            ' is 1 are enabled, so a locked 処理2 sees just the flagged forms.
            If 処理4.Checked Or 処理5.Checked Or (処理2.Checked And gLock = 1) Then
                ' Each 様 button is tied to one fixed slot: slots 29, 30, 31, 32, 55, 56, 71, 72,
                ' 84 and 85 of g有無f2, then slots 6, 7, 30–35, 65 and 66 of g有無f3.
                If g有無f2(29) = 1 Then
                    様070221F.Enabled = True
                    様070221F.ForeColor = Color.Black
                    ' In 処理4 mode the matching selection checkbox is re-enabled as well; 様070221F
                    ' pairs with SEL_058.
                    If 処理4.Checked Then
                        SEL_058.Enabled = True
                    End If
                End If
                ' g有無f2 slot 30 controls 様070221 and, under 処理4, SEL_059.
                If g有無f2(30) = 1 Then
                    様070221.Enabled = True
                    様070221.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_059.Enabled = True
                    End If
                End If
                ' g有無f2 slot 31 controls 様070222F and SEL_060.
                If g有無f2(31) = 1 Then
                    様070222F.Enabled = True
                    様070222F.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_060.Enabled = True
                    End If
                End If
                ' g有無f2 slot 32 controls 様070222 and SEL_061.
                If g有無f2(32) = 1 Then
                    様070222.Enabled = True
                    様070222.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_061.Enabled = True
                    End If
                End If
                ' g有無f2 slot 55 controls 様070223F and SEL_062.
                If g有無f2(55) = 1 Then
                    様070223F.Enabled = True
                    様070223F.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_062.Enabled = True
                    End If
                End If
                ' g有無f2 slot 56 controls 様070223 and SEL_063.
                If g有無f2(56) = 1 Then
                    様070223.Enabled = True
                    様070223.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_063.Enabled = True
                    End If
                End If
                ' g有無f2 slot 71 controls 様070224F and SEL_064.
                If g有無f2(71) = 1 Then
                    様070224F.Enabled = True
                    様070224F.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_064.Enabled = True
                    End If
                End If
                ' g有無f2 slot 72 controls 様070224 and SEL_065.
                If g有無f2(72) = 1 Then
                    様070224.Enabled = True
                    様070224.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_065.Enabled = True
                    End If
                End If
                ' g有無f2 slot 84 controls 様070225F and SEL_066.
                If g有無f2(84) = 1 Then
                    様070225F.Enabled = True
                    様070225F.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_066.Enabled = True
                    End If
                End If
                ' g有無f2 slot 85 controls 様070225 and SEL_067.
                If g有無f2(85) = 1 Then
                    様070225.Enabled = True
                    様070225.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_067.Enabled = True
                    End If
                End If
                ' From here the flags come from g有無f3: slot 6 controls 様070226F and SEL_068.
                If g有無f3(6) = 1 Then
                    様070226F.Enabled = True
                    様070226F.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_068.Enabled = True
                    End If
                End If
                ' g有無f3 slot 7 controls 様070226 and SEL_069.
                If g有無f3(7) = 1 Then
                    様070226.Enabled = True
                    様070226.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_069.Enabled = True
                    End If
                End If
                ' g有無f3 slot 30 controls 様070227F; its checkbox numbering jumps to SEL_208.
                If g有無f3(30) = 1 Then
                    様070227F.Enabled = True
                    様070227F.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_208.Enabled = True
                    End If
                End If
                ' g有無f3 slot 31 controls 様070227 and SEL_209.
                If g有無f3(31) = 1 Then
                    様070227.Enabled = True
                    様070227.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_209.Enabled = True
                    End If
                End If
                ' g有無f3 slot 32 controls 様070228F and SEL_210.
                If g有無f3(32) = 1 Then
                    様070228F.Enabled = True
                    様070228F.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_210.Enabled = True
                    End If
                End If
                ' g有無f3 slot 33 controls 様070228 and SEL_211.
                If g有無f3(33) = 1 Then
                    様070228.Enabled = True
                    様070228.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_211.Enabled = True
                    End If
                End If
                ' g有無f3 slot 34 controls 様070229F and SEL_212.
                If g有無f3(34) = 1 Then
                    様070229F.Enabled = True
                    様070229F.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_212.Enabled = True
                    End If
                End If
                ' g有無f3 slot 35 controls 様070229 and SEL_213.
                If g有無f3(35) = 1 Then
                    様070229.Enabled = True
                    様070229.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_213.Enabled = True
                    End If
                End If
                ' g有無f3 slot 65 controls 様07022AF; its checkbox is SEL_243.
                If g有無f3(65) = 1 Then
                    様07022AF.Enabled = True
                    様07022AF.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_243.Enabled = True
                    End If
                End If
                ' g有無f3 slot 66 controls 様07022A and SEL_244.
                If g有無f3(66) = 1 Then
                    様07022A.Enabled = True
                    様07022A.ForeColor = Color.Black
                    If 処理4.Checked Then
                        SEL_244.Enabled = True
                    End If
                End If

                ' Completes the 処理4 handling started in Prs_ボタンCtrlOff, which kept tick marks on
                ' disabled boxes.
                Dim i As Integer
                For i = 1 To 選択数
                    ' Any checkbox still disabled at this point has no available form behind it,
                    ' so its kept tick is cleared. The enabled ones keep their selection.
                    If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing AndAlso CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False Then
                        CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                    End If
                Next

                ' Blue text marks the gJizen = 1 state, but here only for buttons whose
                ' availability flag is 1. It uses the same flag slots as the enabling above.
                If gJizen = 1 Then
                    ' 様070221F turns blue only if g有無f2 slot 29 is set; the following checks
                    ' repeat this for each button's own slot.
                    If g有無f2(29) = 1 Then
                        様070221F.ForeColor = Color.Blue
                    End If
                    If g有無f2(30) = 1 Then
                        様070221.ForeColor = Color.Blue
                    End If
                    If g有無f2(31) = 1 Then
                        様070222F.ForeColor = Color.Blue
                    End If
                    If g有無f2(32) = 1 Then
                        様070222.ForeColor = Color.Blue
                    End If
                    If g有無f2(55) = 1 Then
                        様070223F.ForeColor = Color.Blue
                    End If
                    If g有無f2(56) = 1 Then
                        様070223.ForeColor = Color.Blue
                    End If
                    If g有無f2(71) = 1 Then
                        様070224F.ForeColor = Color.Blue
                    End If
                    If g有無f2(72) = 1 Then
                        様070224.ForeColor = Color.Blue
                    End If
                    If g有無f2(84) = 1 Then
                        様070225F.ForeColor = Color.Blue
                    End If
                    If g有無f2(85) = 1 Then
                        様070225.ForeColor = Color.Blue
                    End If
                    If g有無f3(6) = 1 Then
                        様070226F.ForeColor = Color.Blue
                    End If
                    If g有無f3(7) = 1 Then
                        様070226.ForeColor = Color.Blue
                    End If
                    If g有無f3(30) = 1 Then
                        様070227F.ForeColor = Color.Blue
                    End If
                    If g有無f3(31) = 1 Then
                        様070227.ForeColor = Color.Blue
                    End If
                    If g有無f3(32) = 1 Then
                        様070228F.ForeColor = Color.Blue
                    End If
                    If g有無f3(33) = 1 Then
                        様070228.ForeColor = Color.Blue
                    End If
                    If g有無f3(34) = 1 Then
                        様070229F.ForeColor = Color.Blue
                    End If
                    If g有無f3(35) = 1 Then
                        様070229.ForeColor = Color.Blue
                    End If
                    If g有無f3(65) = 1 Then
                        様07022AF.ForeColor = Color.Blue
                    End If
                    If g有無f3(66) = 1 Then
                        様07022A.ForeColor = Color.Blue
                    End If
                End If

            End If

            ' By precedence this is (処理1 And gLock = 0) Or (処理3 And gLock = 0) Or 処理4. The batch
            ' button stays grey in other modes and whenever the lock is set outside 処理4.
            If 処理1.Checked And gLock = 0 _
            Or 処理3.Checked And gLock = 0 _
            Or 処理4.Checked Then
                一括処理.Enabled = True
                一括処理.ForeColor = Color.Navy
            End If

            ' The business-name settings control is hidden whenever gLock is 1 and shown
            ' otherwise, independent of the selected mode.
            If gLock = 1 Then
                事業名設定.Visible = False
            Else
                事業名設定.Visible = True
            End If

            '****************************************************
            '**   一括処理ボタン設定                           **
            '****************************************************
            If SelStatus() Then
                一括処理.Text = "選択処理"
            Else
                一括処理.Text = "一括処理"
            End If

        End If

    End Sub
#End Region

End Class
