' Code-behind for a page that sets up creating or reading report data, keeping many linked radio
' buttons and checkboxes consistent and then starting the chosen job. Most change handlers call
' HOUKOKU_CHK, which rebuilds every dependent check and enabled state from the current choices, 運用
' and the insurer number. The shared SKIP_FLG field makes a guarded handler do nothing while it is
' True. Button1_Click validates the month range and then does one of three things: it runs 出力チェック
' and shows a confirmation, it runs 入力市町村チェック, or it saves uploaded files to the session and
' transfers to another page. 確認処理 turns the confirmed choice into 処理, and Button4_Click deletes
' uploaded files that were recorded in the session.
Option Strict Off
Imports System.Configuration
Imports System.Web
Partial Public Class GFDMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Recomputes every dependent control from the main choices in a fixed order: format, output
    ''' target, insurer, insurer code and name, 様式 and table defaults, then enabled states, then the
    ''' SysLock override, then upload visibility. Later steps read values that earlier steps set, so
    ''' moving a block changes the result. SKIP_FLG is held True during the run and is left False on
    ''' return, whatever it was on entry.
    ''' </summary>
    Private Sub HOUKOKU_CHK()
        SKIP_FLG = True
        ' Compressed-file or network reporting always forces 形式1, and the 形式 pair is disabled
        ' further down in that case.
        If (圧縮ファイル.Checked Or ﾈｯﾄﾜｰｸ報告.Checked) = True Then
            形式1.Checked = True
            形式2.Checked = False
        End If
        ' With 入出1, 出力先1 is offered only for a compressed file under 運用 "1"; every other 入出1 case
        ' locks the choice on 出力先2. Without 入出1, both are disabled and their checked state is left
        ' as it was.
        If 入出1.Checked = True Then
            If 圧縮ファイル.Checked = False Then
                出力先1.Checked = False
                出力先2.Checked = True
                出力先1.Enabled = False
                出力先2.Enabled = False
            Else
                If 入出1.Checked = True Then
                    If 運用.Value = "1" Then
                        出力先1.Checked = True
                        出力先2.Checked = False
                        出力先1.Enabled = True
                        出力先2.Enabled = True
                    Else
                        出力先1.Checked = False
                        出力先2.Checked = True
                        出力先1.Enabled = False
                        出力先2.Enabled = False
                    End If
                End If
            End If
        Else
            出力先1.Enabled = False
            出力先2.Enabled = False
        End If
        ' opt2 "1" overrides the output-target result above and also clears the client-side click
        ' script of 終了.
        If opt2.Value = "1" Then
            出力先1.Checked = False
            出力先2.Checked = True
            出力先1.Enabled = False
            出力先2.Enabled = False
            終了.OnClientClick = ""                                                                                         '21/06/08要望対応
        End If
        ' Under 運用 "1" 保険者1 is always chosen. Otherwise compressed-file output selects 保険者1, 入出2
        ' selects 保険者2, and any other case keeps the user's current choice.
        If 運用.Value = "1" Then
            保険者1.Checked = True
            保険者2.Checked = False
        Else
            If 圧縮ファイル.Checked = True And 入出1.Checked = True Then
                保険者1.Checked = True
                保険者2.Checked = False
            ElseIf 入出2.Checked = True Then
                保険者1.Checked = False
                保険者2.Checked = True
            Else
            End If
        End If
        If 保険者1.Checked = True Then
            ' The session's insurer number is shown in three digits, for example 7 gives "007". A
            ' number 0 gives "000", which is neither blank nor in 1..887, so the table defaults
            ' below all end up unchecked.
            HCD.Text = CType(Session("Param"), ClsCommon.Param_Struct).gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        Else
            HCD.Text = ""
        End If
        ' The name is looked up in 保険者マスタ from the session's numeric prefecture and insurer
        ' numbers, and it is cleared whenever 保険者2 is chosen.
        If 保険者1.Checked = True Then
            HNAME.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & CType(Session("Param"), ClsCommon.Param_Struct).gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD=" & CType(Session("Param"), ClsCommon.Param_Struct).gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
        Else
            HNAME.Text = ""
        End If

        ' Every path other than plain 入出1 output forces 様式1, so the table defaults below then
        ' apply.
        If (入出2.Checked = True Or 圧縮ファイル.Checked = True Or ﾈｯﾄﾜｰｸ報告.Checked = True) Then
            様式1.Checked = True
            様式2.Checked = False
        End If
        ' Default for tables Ａ–Ｃ: they are checked only under 様式1 when HCD is blank or between 1
        ' and 887. For example, "350" checks all three, while "900" or "000" unchecks them. Blank
        ' needs the Trim test because Val("") is 0.
        If 様式1.Checked = True Then
            If (Val(HCD.Text) >= 1 And Val(HCD.Text) <= 887) Or HCD.Text.Trim = "" Then
                月報Ａ表.Checked = True
            Else
                月報Ａ表.Checked = False
            End If
        Else
            月報Ａ表.Checked = False
        End If
        If 様式1.Checked = True Then
            If (Val(HCD.Text) >= 1 And Val(HCD.Text) <= 887) Or HCD.Text.Trim = "" Then
                月報Ｂ表.Checked = True
            Else
                月報Ｂ表.Checked = False
            End If
        Else
            月報Ｂ表.Checked = False
        End If
        If 様式1.Checked = True Then
            If (Val(HCD.Text) >= 1 And Val(HCD.Text) <= 887) Or HCD.Text.Trim = "" Then
                月報Ｃ表.Checked = True
            Else
                月報Ｃ表.Checked = False
            End If
        Else
            月報Ｃ表.Checked = False
        End If
        月報Ｄ表.Checked = False
        ' Tables Ｅ and Ｆ need both conditions: a start month earlier than the cutoff string and an
        ' HCD that is blank or between 1 and 299. With HCD "350" they stay unchecked even though
        ' Ａ–Ｃ are checked. The month test is a plain string comparison, so it works only for
        ' zero-padded yyyy/MM text.
        If 様式1.Checked = True Then
            If 開始年月.Text < "2026/04" And ((Val(HCD.Text) >= 1 And Val(HCD.Text) <= 299) Or HCD.Text.Trim = "") Then
                月報Ｅ表.Checked = True
            Else
                月報Ｅ表.Checked = False
            End If
        Else
            月報Ｅ表.Checked = False
        End If
        If 様式1.Checked = True Then
            If 開始年月.Text < "2026/04" And ((Val(HCD.Text) >= 1 And Val(HCD.Text) <= 299) Or HCD.Text.Trim = "") Then
                月報Ｆ表.Checked = True
            Else
                月報Ｆ表.Checked = False
            End If
        Else
            月報Ｆ表.Checked = False
        End If

        ' With 入出2, or with table Ｅ unchecked, 状況 is forced onto 状況2; the 状況 pair is enabled
        ' further down only when 入出1 and Ｅ are both checked.
        If 入出2.Checked = True Or 月報Ｅ表.Checked = False Then
            状況2.Checked = True
            状況1.Checked = False
        End If

        ' The 入出 pair can be changed only while network reporting is unchecked.
        If ﾈｯﾄﾜｰｸ報告.Checked = False Or (運用.Value = "3" And ﾈｯﾄﾜｰｸ報告.Checked = False) Then
            入出1.Enabled = True
            入出2.Enabled = True
        Else
            入出1.Enabled = False
            入出2.Enabled = False
        End If
        If 圧縮ファイル.Checked = False And ﾈｯﾄﾜｰｸ報告.Checked = False Then
            形式1.Enabled = True
            形式2.Enabled = True
        Else
            形式1.Enabled = False
            形式2.Enabled = False
        End If
        ' The insurer choice can be changed only under 運用 "2" or "3" with uncompressed 入出1 output.
        ' In every other case it stays on the value fixed above.
        If (運用.Value = "2" Or 運用.Value = "3") And (入出1.Checked = True) And 圧縮ファイル.Checked = False Then
            保険者1.Enabled = True
            保険者2.Enabled = True
        Else
            保険者1.Enabled = False
            保険者2.Enabled = False
        End If
        If 入出2.Checked = True Then
            種別1.Enabled = True
            種別2.Enabled = True
        Else
            種別1.Enabled = False
            種別2.Enabled = False
        End If
        If 入出1.Checked = True And 圧縮ファイル.Checked = False And ﾈｯﾄﾜｰｸ報告.Checked = False Then
            様式1.Enabled = True
            様式2.Enabled = True
        Else
            様式1.Enabled = False
            様式2.Enabled = False
        End If
        ' Enabled states follow 様式2, where the user picks tables individually. Table Ｂ is also
        ' enabled for 様式1 with 入出1.
        If 様式2.Checked = True Then
            If (Val(HCD.Text) >= 1 And Val(HCD.Text) <= 887) Or HCD.Text.Trim = "" Then
                月報Ａ表.Enabled = True
            Else
                月報Ａ表.Enabled = False
            End If
        Else
            月報Ａ表.Enabled = False
        End If
        If (様式2.Checked = True And ((Val(HCD.Text) >= 1 And Val(HCD.Text) <= 887) Or HCD.Text.Trim = "")) Or
           (様式1.Checked = True And 入出1.Checked = True) Then
            月報Ｂ表.Enabled = True
        Else
            月報Ｂ表.Enabled = False
        End If
        If 様式2.Checked = True Then
            If (Val(HCD.Text) >= 1 And Val(HCD.Text) <= 887) Or HCD.Text.Trim = "" Then
                月報Ｃ表.Enabled = True
            Else
                月報Ｃ表.Enabled = False
            End If
        Else
            月報Ｃ表.Enabled = False
        End If
        月報Ｄ表.Enabled = False
        ' For enabling Ｅ and Ｆ under 様式2, any one of these is enough: HCD between 1 and 299, a
        ' blank HCD, or a start month before the cutoff. The default-check rule above needs both
        ' the month and the code condition.
        If 様式2.Checked = True Then
            If (Val(HCD.Text) >= 1 And Val(HCD.Text) <= 299) Or HCD.Text.Trim = "" Or 開始年月.Text < "2026/04" Then
                月報Ｅ表.Enabled = True
            Else
                月報Ｅ表.Enabled = False
            End If
        Else
            月報Ｅ表.Enabled = False
        End If
        If 様式2.Checked = True Then
            If (Val(HCD.Text) >= 1 And Val(HCD.Text) <= 299) Or HCD.Text.Trim = "" Or 開始年月.Text < "2026/04" Then
                月報Ｆ表.Enabled = True
            Else
                月報Ｆ表.Enabled = False
            End If
        Else
            月報Ｆ表.Enabled = False
        End If

        If 入出1.Checked = True And 月報Ｅ表.Checked = True Then
            状況1.Enabled = True
            状況2.Enabled = True
        Else
            状況1.Enabled = False
            状況2.Enabled = False
        End If
        ' When opt3 is "1" or "2" and SysLock_Get returns 1, the page is forced to output with
        ' 出力先2 and 保険者1. HCD then comes from the gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ member rather than the session, and
        ' the name lookup uses TCD.Text. The table checks and enabled states above were computed
        ' from the HCD value set before this block.
        If (opt3.Value = "1" Or opt3.Value = "2") AndAlso SysLock_Get() = 1 Then
            入出1.Checked = True
            入出2.Checked = False
            入出1.Enabled = True
            入出2.Enabled = False
            出力先1.Checked = False
            出力先2.Checked = True
            出力先1.Enabled = False
            出力先2.Enabled = True
            保険者1.Checked = True
            保険者2.Checked = False
            保険者1.Enabled = True
            保険者2.Enabled = False
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNAME.Text = cm.Refer("保険者マスタ", "HNM", "TCD = " & Val(TCD.Text) & " AND HCD = " & HCD.Text, "")
        Else
        End If

        ' The city upload control is shown under 運用 "1" or for uncompressed input, and the
        ' prefecture control otherwise; Button1_Click reads the uploaded files only on the
        ' prefecture path.
        If 運用.Value = "1" Or 圧縮ファイル.Checked = False Then
            FileUp市.Visible = True
            FileUp県.Visible = False
        Else
            FileUp市.Visible = False
            FileUp県.Visible = True
        End If
        SKIP_FLG = False
    End Sub

    ''' <summary>
    ''' Sets the 入出 direction from 運用 and the two reporting checkboxes before rebuilding. Under 運用
    ''' "2", checking a compressed file switches to 入出2. Under 運用 "1" or "3", network reporting
    ''' switches to 入出1.
    ''' </summary>
    Protected Sub 圧縮ファイル_CheckedChanged(sender As Object, e As EventArgs) Handles 圧縮ファイル.CheckedChanged
        If SKIP_FLG = False Then
            SKIP_FLG = True
            If 運用.Value = "1" And ﾈｯﾄﾜｰｸ報告.Checked = True Then
                入出1.Checked = True
                入出2.Checked = False
            ElseIf 運用.Value = "2" And 圧縮ファイル.Checked = True Then
                入出1.Checked = False
                入出2.Checked = True
            ElseIf 運用.Value = "3" And ﾈｯﾄﾜｰｸ報告.Checked = True Then
                入出1.Checked = True
                入出2.Checked = False
            ElseIf 運用.Value = "2" Then
                '圧縮ファイルにチェックが入った場合
            End If
            ' HOUKOKU_CHK resets SKIP_FLG to False on return, so the flag is already False while
            ' MES_DSP runs.
            HOUKOKU_CHK()
            Call MES_DSP()
            SKIP_FLG = False
        End If
    End Sub

    ''' <summary>
    ''' Network reporting changes only trigger a rebuild, without calling MES_DSP.
    ''' </summary>
    Protected Sub ﾈｯﾄﾜｰｸ報告_CheckedChanged(sender As Object, e As EventArgs) Handles ﾈｯﾄﾜｰｸ報告.CheckedChanged
        If SKIP_FLG = False Then
            SKIP_FLG = True
            HOUKOKU_CHK()
            SKIP_FLG = False
        End If
    End Sub

    Protected Sub 入出1_CheckedChanged(sender As Object, e As EventArgs) Handles 入出1.CheckedChanged
        If SKIP_FLG = False Then
            SKIP_FLG = True
            圧縮ファイル.Enabled = True
            HOUKOKU_CHK()
            Call MES_DSP()
            SKIP_FLG = False
        End If
    End Sub

    Protected Sub 入出2_CheckedChanged(sender As Object, e As EventArgs) Handles 入出2.CheckedChanged
        If SKIP_FLG = False Then
            SKIP_FLG = True
            ' 運用 is compared as a number because Option Strict is Off, so outside 運用 "1" choosing
            ' 入出2 clears network reporting before the rebuild.
            If 運用.Value <> 1 Then
                ﾈｯﾄﾜｰｸ報告.Checked = False
            End If
            HOUKOKU_CHK()
            Call MES_DSP()
            SKIP_FLG = False
        End If
    End Sub

    Protected Sub 形式1_CheckedChanged(sender As Object, e As EventArgs) Handles 形式1.CheckedChanged
        If SKIP_FLG = False Then
            SKIP_FLG = True
            Call MES_DSP()
            SKIP_FLG = False
        End If
    End Sub

    Protected Sub 形式2_CheckedChanged(sender As Object, e As EventArgs) Handles 形式2.CheckedChanged
        If SKIP_FLG = False Then
            SKIP_FLG = True
            Call MES_DSP()
            SKIP_FLG = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other choice handlers, these two run without the SKIP_FLG guard.
    ''' </summary>
    Protected Sub 保険者1_CheckedChanged(sender As Object, e As EventArgs) Handles 保険者1.CheckedChanged
        HOUKOKU_CHK()
        Call MES_DSP()
    End Sub

    Protected Sub 保険者2_CheckedChanged(sender As Object, e As EventArgs) Handles 保険者2.CheckedChanged
        HOUKOKU_CHK()
        Call MES_DSP()
    End Sub

    ''' <summary>
    ''' Choosing 様式1 applies fixed table checks without the HCD range test used in HOUKOKU_CHK. Ａ–Ｃ
    ''' are checked, Ｄ is unchecked, and Ｅ/Ｆ are checked only before the cutoff month. Only Ｂ stays
    ''' editable.
    ''' </summary>
    Protected Sub 様式1_CheckedChanged(sender As Object, e As EventArgs) Handles 様式1.CheckedChanged
        If SKIP_FLG = False Then
            SKIP_FLG = True
            月報Ａ表.Checked = True
            月報Ｂ表.Checked = True
            月報Ｃ表.Checked = True
            月報Ｄ表.Checked = False
            If 開始年月.Text < "2026/04" Then
                月報Ｅ表.Checked = True
                月報Ｆ表.Checked = True
            Else
                月報Ｅ表.Checked = False
                月報Ｆ表.Checked = False
            End If
            月報Ａ表.Enabled = False
            月報Ｂ表.Enabled = True
            月報Ｃ表.Enabled = False
            月報Ｄ表.Enabled = False
            月報Ｅ表.Enabled = False
            月報Ｆ表.Enabled = False
            If 開始年月.Text < "2026/04" Then
                状況1.Enabled = True
                状況2.Enabled = True
            Else
                状況1.Enabled = False
                状況2.Enabled = False
            End If
            Call MES_DSP()
            SKIP_FLG = False
        End If
    End Sub

    ''' <summary>
    ''' Choosing 様式2 clears every table so the user picks them individually. Ａ–Ｃ are enabled, Ｅ/Ｆ
    ''' are enabled only before the cutoff month, and 状況 is locked on 状況2.
    ''' </summary>
    Protected Sub 様式2_CheckedChanged(sender As Object, e As EventArgs) Handles 様式2.CheckedChanged
        If SKIP_FLG = False Then
            SKIP_FLG = True
            月報Ａ表.Checked = False
            月報Ｂ表.Checked = False
            月報Ｃ表.Checked = False
            月報Ｄ表.Checked = False
            月報Ｅ表.Checked = False
            月報Ｆ表.Checked = False
            月報Ａ表.Enabled = True
            月報Ｂ表.Enabled = True
            月報Ｃ表.Enabled = True
            月報Ｄ表.Enabled = False
            If 開始年月.Text < "2026/04" Then
                月報Ｅ表.Enabled = True
                月報Ｆ表.Enabled = True
            Else
                月報Ｅ表.Enabled = False
                月報Ｆ表.Enabled = False
            End If
            状況1.Checked = False
            状況2.Checked = True
            状況1.Enabled = False
            状況2.Enabled = False
            Call MES_DSP()
            SKIP_FLG = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the 状況 pair exactly when table Ｅ is checked. SKIP_FLG is left False afterwards even
    ''' if it was True before.
    ''' </summary>
    Protected Sub 月報Ｅ表_CheckedChanged(sender As Object, e As EventArgs) Handles 月報Ｅ表.CheckedChanged
        SKIP_FLG = True
        If 月報Ｅ表.Checked = True Then
            状況1.Enabled = True
            状況2.Enabled = True
        Else
            状況1.Enabled = False
            状況2.Enabled = False
        End If
        SKIP_FLG = False
    End Sub

    ''' <summary>
    ''' Validation runs in order: both months entered, start not after end, then each month plus
    ''' "/01" must parse as a date. The range test is a string comparison, so it is correct only for
    ''' zero-padded yyyy/MM text. Each failure sets MSG_STR and MSG_KBN "1" and stops.
    ''' </summary>
    Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles 事業月報保険者.Click
        Dim fmd As String = $"{開始年月.Text}/01"
        Dim tod As String = $"{終了年月.Text}/01"
        ' UPCNT starts at -1 so that the first saved file lands at index 0 of UPFILE.
        Dim UPCNT As Integer = -1

        ReDim UPFILE(0)
        Call UPFILE(0).Initialize()

        If 開始年月.Text = "" Or 終了年月.Text = "" Then
            MSG_STR.Value = $"処理年月が未入力です。{vbCrLf}{vbCrLf}事業月報データの作成を中止します。"
            MSG_KBN.Value = "1"
            開始年月.Focus()
            Exit Sub
        End If
        If 開始年月.Text > 終了年月.Text Then
            MSG_STR.Value = $"年月エラー{vbCrLf}{vbCrLf}処理年月の範囲に誤りがあります。"
            MSG_KBN.Value = "1"
            開始年月.Focus()
            Exit Sub
        End If
        If IsDate(fmd) = False Then
            MSG_STR.Value = "開始年月に誤りがあります。"
            MSG_KBN.Value = "1"
            開始年月.Focus()
            Exit Sub
        End If
        If IsDate(tod) = False Then
            MSG_STR.Value = "終了年月に誤りがあります。"
            MSG_KBN.Value = "1"
            終了年月.Focus()
            Exit Sub
        End If
        ' For output, nothing runs yet: 確認番号 records which action 確認処理 should start once the user
        ' confirms.
        If 入出1.Checked = True Then
            If 出力チェック() = True Then
                If 出力先1.Checked = True Then
                    確認MES1.Text = "　　　事業月報データのネットワーク報告を行います。"
                Else
                    確認MES1.Text = "　　　　　　事業月報データの作成を行います。"
                End If
                確認MES2.Text = ""
                確認番号.Value = 1
                確認YesNo.Show()
            End If
            Exit Sub
        Else
            ' Input under 運用 "1", or input of uncompressed data, goes through the 入力市町村チェック
            ' confirmation as action 2.
            If 運用.Value = "1" Or 圧縮ファイル.Checked = False Then
                If 入力市町村チェック() = True Then
                    確認MES1.Text = "　　　　　　「事業月報」データ入力処理を行います。"
                    確認MES2.Text = ""
                    確認番号.Value = 2
                    確認YesNo.Show()
                End If
                Exit Sub
            Else
                ' Compressed input outside 運用 "1" saves every posted file into the UpPath folder
                ' under its bare file name, so a file with the same name replaces the earlier one.
                ' Each saved file is recorded in UPFILE, which grows by one per file. The whole
                ' array then replaces any earlier session entry.
                Call MIENAI_SAVE()
                Dim serverPath As String = ConfigurationManager.AppSettings("UpPath")
                If FileUp県.FileName.Length <> 0 Then
                    Try
                        For fileIndex As Integer = 0 To Request.Files.Count - 1
                            Dim selectFile As HttpPostedFile = Request.Files(fileIndex)
                            selectFile.SaveAs(serverPath & "\" & IO.Path.GetFileName(selectFile.FileName))
                            UPCNT += 1
                            ReDim Preserve UPFILE(UPCNT)
                            UPFILE(UPCNT).Initialize()
                            UPFILE(UPCNT).PATH = serverPath
                            UPFILE(UPCNT).FNAME = IO.Path.GetFileName(selectFile.FileName)
                        Next
                        If UPCNT > -1 Then
                            If Session("月FMENU1_FILE") IsNot Nothing Then
                                Session.Remove("月FMENU1_FILE")
                            End If
                            Session.Add("月FMENU1_FILE", UPFILE)
                        End If
                    Catch ex As Exception
                        MSG_STR.Value = ex.Message
                        MSG_KBN.Value = "1"
                        Exit Sub
                    End Try
                End If
                ' The transfer happens even when no prefecture file was chosen, in which case the
                ' session entry is left as it was.
                Server.Transfer("NET読選G.aspx")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps the confirmed action to 処理: 1 gives output, 2 gives input. Any other value leaves 処理
    ''' unchanged.
    ''' </summary>
    Private Sub 確認処理(sender As Object, e As EventArgs) Handles Button2.Click
        If 確認番号.Value = 1 Then 処理.Value = "出力市町村"
        If 確認番号.Value = 2 Then 処理.Value = "入力市町村"
    End Sub
    ''' <summary>
    ''' Deletes each uploaded file recorded under the session key, skipping files that no longer
    ''' exist. It then drops the key and clears YES処理.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim i As Integer
        If Session("月FMENU1_FILE") IsNot Nothing Then          'セッション情報削除（複数保持）
            UPFILE = Session("月FMENU1_FILE")
            If UPFILE IsNot Nothing Then
                For i = 0 To UPFILE.Length - 1
                    If IO.File.Exists(UPFILE(i).PATH & "\" & UPFILE(i).FNAME) = True Then
                        IO.File.Delete(UPFILE(i).PATH & "\" & UPFILE(i).FNAME)
                    End If
                Next
            End If
            Session.Remove("月FMENU1_FILE")
        End If
        YES処理.Value = ""
    End Sub

    ''' <summary>
    ''' Decides whether output may proceed. It returns False with MSG_STR set on the first failed
    ''' check, and it sets the hidden ﾌﾛｯﾋﾟｨF and 特ﾁｪｯｸF flags as it scans every month from start to
    ''' end.
    ''' </summary>
    Private Function 出力チェック() As Boolean
        Dim cm As New ClsCommon
        Dim tc As String = ""
        Dim hc As String = ""
        Dim fmd As String = ""
        Dim tod As String = ""
        出力チェック = False
        ' Codes are formatted with zeros in front, for example TCD "7" becomes "07" and HCD "12"
        ' becomes "012".
        tc = Val(TCD.Text).ToString("00")
        hc = Val(HCD.Text).ToString("000")
        ' Outside 運用 "1", insurer code 0 or blank becomes an empty string, which skips the
        ' per-insurer status checks.
        If hc = "000" And 運用.Value <> "1" Then hc = ""

        fmd = $"{開始年月.Text}/01"
        tod = $"{終了年月.Text}/01"
        ﾌﾛｯﾋﾟｨF.Value = "1"
        特ﾁｪｯｸF.Value = "1"

        ' At least one 様式 must be selected, counted by YOUSIKI_SU, before any month is scanned.
        If YOUSIKI_SU() = 0 Then
            MSG_STR.Value = "出力する様式を選択して下さい。"
            MSG_KBN.Value = "1"
            出力チェック = False
            Exit Function
        End If
        If 運用.Value = "1" Then
            ' Under 運用 "1", the flags start at "1" and any scanned month whose 状況F column is
            ' exactly "0" clears them. A single month reads ﾌﾛｯﾋﾟｨF and a range reads 印刷F, and
            ' 特ﾁｪｯｸF comes from 集計F in both cases.
            While fmd <= tod
                If (開始年月.Text = 終了年月.Text) Then
                    If cm.Refer("状況F", "ﾌﾛｯﾋﾟｨF", $"TUKI='{fmd}' AND TCD={Val(TCD.Text)} AND HCD={hc} AND DIV='G'", "") = "0" Then
                        ﾌﾛｯﾋﾟｨF.Value = "0"
                    End If
                    If cm.Refer("状況F", "集計F", $"TUKI='{fmd}' AND TCD={Val(TCD.Text)} AND HCD={hc} AND DIV='G'", "") = "0" Then
                        特ﾁｪｯｸF.Value = "0"
                    End If
                Else
                    If cm.Refer("状況F", "印刷F", $"TUKI='{fmd}' AND TCD={Val(TCD.Text)} AND HCD={hc} AND DIV='G'", "") = "0" Then
                        ﾌﾛｯﾋﾟｨF.Value = "0"
                    End If
                    If cm.Refer("状況F", "集計F", $"TUKI='{fmd}' AND TCD={Val(TCD.Text)} AND HCD={hc} AND DIV='G'", "") = "0" Then
                        特ﾁｪｯｸF.Value = "0"
                    End If
                    ' For a compressed-file range, a month whose eight 月年有無表 flags add up to "0"
                    ' stops the check. The message names the month from characters 5–6 of the
                    ' yyyy/MM/dd value.
                    If 圧縮ファイル.Checked = True Then
                        If cm.Refer("月年有無表", "(FLG01+FLG02+FLG03+FLG04+FLG05+FLG06+FLG07+FLG08)", $"TUKI='{fmd}' AND TCD={Val(TCD.Text)} AND HCD={hc} AND DIV=1", "") = "0" Then
                            MSG_STR.Value = $"{cm.GetWareki(fmd)}年{fmd.Substring(5, 2)}月月報が存在しません。{vbCrLf}{vbCrLf}事業月報データの作成を中止します。"
                            MSG_KBN.Value = "1"
                            出力チェック = False
                            Exit Function
                        End If
                    End If
                End If
                ' The next month comes from HIdukeWA and is reformatted as yyyy/MM/dd, so the
                ' string comparison with tod stays valid; the loop ends only once this value
                ' passes tod.
                fmd = DateTime.Parse(HIdukeWA(fmd, 1, "M")).ToString("yyyy/MM/dd")
            End While
        Else
            While fmd <= tod
                ' Outside 運用 "1", a blank or zero insurer code makes the loop skip every check, so
                ' both flags stay "1".
                If hc <> "" And hc <> "000" Then
                    If cm.Refer("状況F", "印刷F", $"TUKI='{fmd}' AND TCD={tc} AND HCD={hc} AND DIV='G'", "") = "0" Then
                        ﾌﾛｯﾋﾟｨF.Value = "0"
                    End If
                    If 圧縮ファイル.Checked = True Then
                        If cm.Refer("月年有無表", "(FLG01+FLG02+FLG03+FLG04+FLG05+FLG06+FLG07+FLG08)", $"TUKI='{fmd}' AND TCD={tc} AND HCD={hc} AND DIV=1", "") = "0" Then
                            MSG_STR.Value = $"{cm.GetWareki(fmd)}年{fmd.Substring(5, 2)}月月報が存在しません。{vbCrLf}{vbCrLf}事業月報データの作成を中止します。"
                            MSG_KBN.Value = "1"
                            出力チェック = False
                            Exit Function
                        End If
                    End If
                End If
                fmd = DateTime.Parse(HIdukeWA(fmd, 1, "M")).ToString("yyyy/MM/dd")
            End While
        End If
        ' Network reporting allows only a single month. This is checked after the month scan, so a
        ' missing-month error is reported first.
        If ﾈｯﾄﾜｰｸ報告.Checked = True And 開始年月.Text <> 終了年月.Text Then
            MSG_STR.Value = $"複数年月指定の「ネットワーク報告」は行えません。{vbCrLf}{vbCrLf}正しい「処理対象年月」を入力してください。"
            MSG_KBN.Value = "1"
            出力チェック = False
            Exit Function
        End If
        ' The flag results matter only for 運用 "1" output with a compressed file or network
        ' reporting; the message wording depends on whether a single month or a range was given.
        If 運用.Value = "1" And 入出1.Checked = True And (圧縮ファイル.Checked = True Or ﾈｯﾄﾜｰｸ報告.Checked = True) Then
            If ﾌﾛｯﾋﾟｨF.Value = "0" Then
                If 開始年月.Text = 終了年月.Text Then
                    MSG_STR.Value = $"処理対象年月の「事業月報」が完成されていません。{vbCrLf}{vbCrLf}「処理進行状況」を確認して下さい。"
                    MSG_KBN.Value = "1"
                    出力チェック = False
                    Exit Function
                Else
                    MSG_STR.Value = $"範囲内に「チェック処理」を行っていない年月が存在します。"
                    MSG_KBN.Value = "1"
                    出力チェック = False
                    Exit Function
                End If
            End If
        End If
        ' The 特ﾁｪｯｸF requirement applies only when opt1 is neither blank nor "0" and today's
        ' yyyyMMdd string is on or after the fixed cutoff.
        If opt1.Value <> "0" And opt1.Value <> "" Then
            If Date.Now.ToString("yyyyMMdd") >= "20200417" Then
                If 運用.Value = "1" And 入出1.Checked = True And (圧縮ファイル.Checked = True Or ﾈｯﾄﾜｰｸ報告.Checked = True) Then
                    If 特ﾁｪｯｸF.Value = "0" Then
                        If 開始年月.Text = 終了年月.Text Then
                            MSG_STR.Value = $"処理対象年月の「特殊チェック処理」が行われていません。{vbCrLf}{vbCrLf}「特殊チェック処理（一括処理）」を行って下さい。"
                            MSG_KBN.Value = "1"
                            出力チェック = False
                            Exit Function
                        Else
                            MSG_STR.Value = $"範囲内に「特殊チェック処理（一括処理）」を行っていない年月が存在します。"
                            MSG_KBN.Value = "1"
                            出力チェック = False
                            Exit Function
                        End If
                    End If
                End If
            End If
        End If
        出力チェック = True
    End Function
End Class
