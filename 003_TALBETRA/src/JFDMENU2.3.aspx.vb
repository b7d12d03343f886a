' Runs a staged data export from a web page: it checks the submission settings, builds output
' files in a work folder over several postbacks, compresses them with an external LHA tool and
' sends the archive for download. 出力処理 does one step per call, chosen by the hidden 継続番号 counter,
' and carries the exporter's intermediate state between requests in the session entry "clsFpdj".
' When the counter reaches END, it compresses the folder and stores the archive path in hidden
' fields and in session "JFDMENU2_DWPATH". It also sets 処理 to "ダウンロード", so the next Button3
' postback sends the file. Button3_Click only sends a path that matches that session value and
' lies under the WorkPath setting, and 終了 only redirects to site-relative URLs.
Imports System.Configuration
Imports System.Data.OleDb
Imports System.IO
Imports System.Text.Encoding
Imports System.Web

Partial Public Class JFDMENU2
    Inherits System.Web.UI.Page

    '同一面呼出データの保存
    Private Sub MIENAI_SAVE()

        Dim wParam As Param_Struct
        wParam = New Param_Struct()
        ' Any old entry is removed first, so the session only ever holds the latest Param_Struct
        ' under this key.
        If Not (Session("JFDMENU2") Is Nothing) Then
            Session.Remove("JFDMENU2")
        End If
        Session.Add("JFDMENU2", wParam)

    End Sub

    '同一面呼出データの取得
    Private Sub MIENAI_LOAD()
        Dim wParam As Param_Struct

        SKIP_FLG = True
        ' The stored entry is read and then removed, so it is consumed once; SKIP_FLG is set
        ' whether or not an entry existed.
        If Not (Session("JFDMENU2") Is Nothing) Then
            wParam = CType(Session("JFDMENU2"), Param_Struct)
            Session.Remove("JFDMENU2")
        End If
        SKIP_FLG = True
    End Sub

    'ダウンロード処理
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' 処理 is cleared straight away, so a repeated postback cannot send the same file twice.
        If 処理.Value = "ダウンロード" Then
            処理.Value = ""
            Dim wName As String = DWNAME.Value
            Dim wPath As String = DWPATH.Value
            Try

                ' The hidden fields are cleared before the checks, so a rejected request leaves no
                ' path on the page.
                DWNAME.Value = ""
                DWPATH.Value = ""

                ' The posted path must equal the path 出力処理 stored in session and must resolve
                ' under the work folder; otherwise nothing is sent and no message is shown.
                If Not String.Equals(wPath, CType(Session.Item("JFDMENU2_DWPATH"), String)) OrElse Not IsWorkPathFile(wPath) Then
                    Exit Sub
                End If

                '■ファイルをクライアントに転送します
                Dim res As HttpResponse = HttpContext.Current.Response
                res.Clear()
                res.Buffer = True
                res.ContentType = "application/octet-stream"
                ' The filename header is URL-encoded, and the response encoding is set to
                ' Shift_JIS.
                res.ContentEncoding = GetEncoding("shift_jis")
                res.AddHeader("content-disposition", "attachment; filename=" & HttpUtility.UrlEncode(wName))
                res.TransmitFile(wPath)
                res.Flush()
                ' SuppressContent stops the rest of the page markup from being added to the
                ' downloaded file.
                res.SuppressContent = True
            Catch exT As Threading.ThreadAbortException
                '*** 何もしない
            Catch ex As Exception
                ' On failure, the download headers are removed and UTF-8 is restored, so the page
                ' renders normally and can show the error.
                HttpContext.Current.Response.ClearHeaders()
                HttpContext.Current.Response.ContentEncoding = System.Text.Encoding.UTF8
                MSG_STR.Value = "ファイルのダウンロードに失敗しました。" & vbCrLf & ex.Message
                MSG_KBN.Value = "1"
            End Try
        End If
        ' 出力処理 is reached through this same button; each postback with 処理 = "出力処理" runs one more
        ' export step.
        If 処理.Value = "出力処理" Then
            出力処理()
        End If
    End Sub

    '作業フォルダ配下のファイルかを判定
    Private Function IsWorkPathFile(ByVal filePath As String) As Boolean
        If String.IsNullOrEmpty(filePath) Then Return False
        Try
            Dim baseDir As String = ConfigurationManager.AppSettings("WorkPath")
            If baseDir Is Nothing Then baseDir = ""
            ' The base path is normalized to end in exactly one separator. For example, "C:\work"
            ' becomes "C:\work\", so "C:\workother\a.lzh" does not match the prefix.
            Dim baseFull As String = Path.GetFullPath(baseDir & "\").TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            ' GetFullPath resolves ".." segments first, so "C:\work\..\x" becomes "C:\x" and fails
            ' the prefix test.
            Dim fileFull As String = Path.GetFullPath(filePath)
            Return fileFull.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            ' An invalid path that makes GetFullPath throw is treated as outside the folder.
            Return False
        End Try
    End Function

    '出力選択
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        If YES処理.Value = "出力選択" Then
            Call MIENAI_SAVE()
            ' Server.Transfer ends the current response, so the field clearing below only runs
            ' when no transfer happens.
            Server.Transfer("報告選択JF.aspx")
        End If
        YES処理.Value = ""
        処理.Value = ""

    End Sub

    '実行ボタン(初期処理) クリック処理
    Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles 実行ボタン.Click

        If 入出1.Checked = True Then
            ' A year is required; without it, the popup is not shown.
            If 年度_SV.Value = "" Then
                MSG_STR.Value = "指定年度エラー" & vbCrLf & vbCrLf & "処理する年度を指定して下さい。"
                MSG_KBN.Value = "1"
                Exit Sub
            End If

            給付率21.Text = "市町村　" & 高率01.Value
            給付率22.Text = "組　合　" & 高率02.Value

            提出MES21.Text = ""
            ' Both rates zero means pre-submission, and both non-zero means main submission. If
            ' only one is zero, for example 0.8 and 0, the mode cannot be decided.
            If Val(高率01.Value) = 0 And Val(高率02.Value) = 0 Then
                提出MES21.Text = "「事前提出」の業務を行われていると判断しています。"
            Else
                If Val(高率01.Value) <> 0 And Val(高率02.Value) <> 0 Then
                    提出MES21.Text = "「本 提 出」の業務を行われていると判断しています。"
                Else
                    提出MES21.Text = "「事前提出」又は「本 提 出」の判断が出来ません。"
                End If
            End If

            提出MES22.Text = ""
            ' This warns when the chosen radio button contradicts the mode inferred from the
            ' rates.
            If Val(高率01.Value) <> 0 And Val(高率02.Value) <> 0 And 提出1.Checked = True Then
                提出MES22.Text = "その為、「事前提出」の業務を行う事は出来ません。"
            Else
                If Val(高率01.Value) = 0 And Val(高率02.Value) = 0 And 提出2.Checked = True Then
                    提出MES22.Text = "その為、「本 提 出」の業務を行う事は出来ません。"
                End If
            End If

            注意21.Text = ""
            注意22.Text = ""
            If Val(高率01.Value) <> 0 And Val(高率02.Value) <> 0 Then
                注意21.Text = "「事前提出」の業務を行う場合は補助処理の「給付率　及び　様式第２１の調整率設定」画面にて"
                注意22.Text = "高額療養費平均給付率を「０」に設定して下さい。"
            Else
                注意21.Text = "「本 提 出」の業務を行う場合は補助処理の「給付率　及び　様式第２１の調整率設定」画面にて"
                注意22.Text = "高額療養費平均給付率を設定して下さい。"
            End If

            ' In VB, And binds tighter than Or, so OK is enabled only for "both zero with 提出1" or
            ' "both non-zero with 提出2". A mixed rate pair always disables it.
            If Val(高率01.Value) = 0 And Val(高率02.Value) = 0 And 提出1.Checked = True _
                Or Val(高率01.Value) <> 0 And Val(高率02.Value) <> 0 And 提出2.Checked = True _
            Then
                btnOk2.Enabled = True
            Else
                btnOk2.Enabled = False
            End If

            ' The marker lets Button4_Click go to the selection page after this popup is
            ' confirmed.
            YES処理.Value = "出力選択"
            高額JFD2.Show()

        End If

    End Sub

    '終了ボタン
    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        If Not IsLocalUrl(menu.Value) Then
            Exit Sub
        End If
        Response.Redirect(menu.Value)
    End Sub

    'サイト内の相対URLかを判定
    Private Function IsLocalUrl(ByVal url As String) As Boolean
        If String.IsNullOrEmpty(url) Then Return False
        If url.StartsWith("//") OrElse url.Contains("\") Then Return False
        Return Uri.IsWellFormedUriString(url, UriKind.Relative)
    End Function

    '出力処理
    Private Function 出力処理() As Boolean
        Dim wstrYear As String = ""
        Dim wstrTCD As String = ""
        Dim wstrLCD As String = ""
        Dim wfpd As New FPDCLASSjH30
        Dim registered_jh As Boolean
        Dim begin_jh As Boolean
        Dim wFpdj As tag_FD

        wFpdj = New tag_FD()
        registered_jh = False
        begin_jh = False
        出力処理 = False
        wstrYear = 年度_SV.Value

        ' Val followed by ToString("00") zero-pads the code, so "7" becomes "07".
        wstrTCD = Val(TCD_SV.Value).ToString("00") '2016.12.1

        Dim wFOLD As String = ""
        Dim wPATH As String = ""

        ' "000" starts a new run: it resets the counters, sets the counter to "001" and creates a
        ' timestamped output folder (down to milliseconds) under WorkPath.
        If (継続番号.Value = "000") Then
            wfpd.JISCNT = 0
            wfpd.OUTCNT = 0
            継続番号.Value = "001"
            wPATH = ConfigurationManager.AppSettings("WorkPath")
            wFOLD = "OUT_" & wstrTCD & wstrLCD & "_" & DateTime.Now.ToString("yyyyMMdd") & "_" & DateTime.Now.ToString("HHmmss") & DateTime.Now.Millisecond.ToString("000")
            Directory.CreateDirectory(wPATH & "\" & wFOLD)
        ElseIf Session("clsFpdj") Is Nothing Then
            ' Any later step needs the state saved by the previous step; if the session lost it,
            ' the run stops.
            MSG_STR.Value = "セッション異常。処理を中止します。"
            MSG_KBN.Value = "1"
            処理.Value = ""
            出力処理 = False
            Exit Function
        Else
            wFpdj = CType(Session("clsFpdj"), tag_FD)
            wFOLD = wFpdj.gFold '2015.04.20
            wPATH = wFpdj.gPath '2015.04.20
            wfpd.JISCNT = wFpdj.JISCNT
            wfpd.OUTCNT = wFpdj.OUTCNT

            wfpd.JBNWK = wFpdj.JBNWK

            wfpd.JISK04BW1 = wFpdj.JISK04BW1
            wfpd.JISK04W1 = wFpdj.JISK04W1
            wfpd.JISK042BW1 = wFpdj.JISK042BW1
            wfpd.JISK042W1 = wFpdj.JISK042W1
            wfpd.JISY01W1 = wFpdj.JISY01W1

            wfpd.JISY05W1 = wFpdj.JISY05W1
            wfpd.JISY05W2 = wFpdj.JISY05W2
            wfpd.JISY05W3 = wFpdj.JISY05W3
            wfpd.JISY05W4 = wFpdj.JISY05W4

            wfpd.FILENAME = wFpdj.FILENAME
            wfpd.JISYFDW = wFpdj.JISYFDW
            wfpd.JISYFDW2 = wFpdj.JISYFDW2
            wfpd.JISKEY = wFpdj.JISKEY
            wfpd.保険者マスタ = wFpdj.保険者マスタ

            ' The saved state is taken out of the session here and only put back if another step
            ' follows.
            Session.Remove("clsFpdj")     '全てOK？
        End If

        Dim whost_key_jh As String
        Try

            whost_key_jh = "kokuho"
            ' The connection key comes from the session DSN, or "kokuho" when none is set.
            If Not (Session("DSN") Is Nothing) Then
                whost_key_jh = CType(Session("DSN"), String)
            End If

            wfpd.Open(whost_key_jh)

            ' From here on, Finally closes the connection, including on the early Exit Function
            ' paths.
            registered_jh = True

            If 提出1.Checked = True Then
                ' In the 提出1 (pre-submission) mode, the first step writes JSKB0601.KEN. Every step
                ' then runs 県出力, and a counter of "100" ends the run.
                If 継続番号.Value = "001" Then
                    Try
                        wfpd.JB61FD01(wPATH & "\" & wFOLD & "\JSKB0601.KEN", wstrYear, wstrTCD)
                    Catch ex As Exception
                        Throw New Exception("データの出力に失敗しました。 再度、やり直して下さい。", ex)
                    End Try
                End If
                Call 県出力(wfpd, wstrYear, wstrTCD, wPATH & "\" & wFOLD)

                If 継続番号.Value = "100" Then
                    継続番号.Value = "END"
                End If

            Else
                If 継続番号.Value = "001" Then
                    Try
                        ' In the main-submission mode, the first step writes JSKB0401.KEN. The
                        ' counter's hundreds then choose the phase: 1–99 prefecture, 101–199
                        ' municipal, 201–299 association, and "300" ends the run.
                        wfpd.JB40FD01(1, 1, 887, wPATH & "\" & wFOLD & "\JSKB0401.KEN", wstrYear, wstrTCD)
                    Catch ex As Exception
                        Throw New Exception("データの出力に失敗しました。 再度、やり直して下さい。", ex)
                    End Try

                End If

                Select Case Val(継続番号.Value)
                    Case 1 To 99
                        Call 県出力(wfpd, wstrYear, wstrTCD, wPATH & "\" & wFOLD)

                    Case 101 To 199
                        Call 出力市町村(wfpd, wstrYear, wstrTCD, wstrLCD, wPATH & "\" & wFOLD)

                    Case 201 To 299
                        Call 出力組合(wfpd, wstrYear, wstrTCD, wstrLCD, wPATH & "\" & wFOLD)

                End Select

                If 継続番号.Value = "300" Then
                    継続番号.Value = "END"
                End If

            End If

            If 継続番号.Value <> "END" Then
                継続番号.Value = 継続番号.Value.Substring(0, 1) & (Val(継続番号.Value.Substring(1, 2)) + 1).ToString("00")

                If IsNothing(Session("clsFpdj")) = False Then Session.Remove("clsFpdj")

                ' A counter of 999 or more is treated as out of sequence and stops the run.
                If Val(継続番号.Value) >= 999 Then
                    MSG_STR.Value = "処理順番異常 中断します。"
                    MSG_KBN.Value = "1"
                    処理.Value = ""
                    出力処理 = False
                    Exit Function
                End If

                ' This copies the exporter's working state back into tag_FD, so the next postback
                ' can restore it in the Else branch above.
                wFpdj.gFold = wFOLD
                wFpdj.gPath = wPATH
                wFpdj.JISCNT = wfpd.JISCNT
                wFpdj.OUTCNT = wfpd.OUTCNT

                wFpdj.JBNWK = wfpd.JBNWK

                wFpdj.JISK04BW1 = wfpd.JISK04BW1
                wFpdj.JISK04W1 = wfpd.JISK04W1
                wFpdj.JISK042BW1 = wfpd.JISK042BW1
                wFpdj.JISK042W1 = wfpd.JISK042W1
                wFpdj.JISY01W1 = wfpd.JISY01W1

                wFpdj.JISY05W1 = wfpd.JISY05W1
                wFpdj.JISY05W2 = wfpd.JISY05W2
                wFpdj.JISY05W3 = wfpd.JISY05W3
                wFpdj.JISY05W4 = wfpd.JISY05W4

                wFpdj.FILENAME = wfpd.FILENAME
                wFpdj.JISYFDW = wfpd.JISYFDW
                wFpdj.JISYFDW2 = wfpd.JISYFDW2
                wFpdj.JISKEY = wfpd.JISKEY
                wFpdj.保険者マスタ = wfpd.保険者マスタ
                Session.Add("clsFpdj", wFpdj)         '全てOK？

            End If

            If 継続番号.Value = "END" Then

                ' If no records were written, no archive is built.
                If wfpd.JISCNT = 0 Then
                    MSG_STR.Value = "出力対象のデータが有りませんでした。"
                    MSG_KBN.Value = "1"
                    処理.Value = ""
                    出力処理 = False
                    Exit Function
                End If

                ' The archive is named "dj", then the two-digit code, then "000", then the
                ' four-digit year, then ".lzh". 年度_SV must therefore parse as a date.
                Dim wstrLHA As String = "dj" & Integer.Parse(wstrTCD).ToString("00") & "000" & Date.Parse(wstrYear).ToString("yyyy") & ".lzh"
                Dim arg0 As String = """a"""
                Dim arg1 As String = """-r1 -jp0 -c1 -m1 -n1"""
                Dim arg2 As String = """" & wPATH & "\" & wFOLD & "\" & wstrLHA & """"
                Dim arg3 As String = ""
                arg3 = """" & wPATH & "\" & wFOLD & "\*.*"""
                ' This runs the bundled LHA32.EXE with the "a" command on every file in the output
                ' folder and blocks until it exits.
                Dim p As Process = Process.Start(HttpContext.Current.Server.MapPath("./") & "/bin/LHA32.EXE", arg0 & " " & arg1 & " " & arg2 & " " & arg3)
                p.WaitForExit()
                Dim rch As Long = p.ExitCode
                p.Dispose()
                ' A non-zero exit code is treated as failure, and ErrorMessage_Unlha32 turns it
                ' into text.
                If rch <> 0 Then
                    MSG_STR.Value = "ファイルの圧縮に失敗しました。ERR:" & ErrorMessage_Unlha32(rch)
                    MSG_KBN.Value = "1"
                    処理.Value = ""
                    出力処理 = False
                    Exit Function
                End If

                DWNAME.Value = wstrLHA
                DWPATH.Value = wPATH & "\" & wFOLD & "\" & wstrLHA
                ' Button3_Click compares the posted path with this session value before sending
                ' the file.
                Session.Item("JFDMENU2_DWPATH") = DWPATH.Value

                処理.Value = "ダウンロード"

                If (registered_jh = True) Then
                    wfpd.dbj.Disconnect()
                End If
                Dim wJAN As New ClsJan
                If 提出1.Checked = True Then
                    ' The finished run is recorded through ClsJan, with JSK画 for 提出1 and JSK完
                    ' otherwise.
                    wJAN.JSK画(CDate(年度_SV.Value), CInt(TCD_SV.Value))
                Else
                    wJAN.JSK完(CDate(年度_SV.Value), CInt(TCD_SV.Value))
                End If

                cm.Log_Put(userid.Value, wstrYear, wstrYear, TNAME.Text, "実績報告", "データ出力処理（正常終了）", "")
            End If

            Exit Function
        Catch exT As Threading.ThreadAbortException
            '*** 何もしない
        Catch ex As Exception
            ' Any failure is logged, and its message is shown to the user; the counter is left as
            ' it was.
            cm.Log_Put(userid.Value, wstrYear, wstrYear, TNAME.Text, "実績報告", "データ出力処理（失敗）", "")
            If (begin_jh = True) Then
                begin_jh = False
                wfpd.dbj.RollbackTransaction()
            End If
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            処理.Value = ""
            出力処理 = False
        Finally
            ' The connection is closed only if Open succeeded.
            If (registered_jh = True) Then
                wfpd.Close()
            End If
        End Try
    End Function

End Class
