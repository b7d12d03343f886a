' Two steps of a monthly-report upload page, run as separate calls. 入力市町村チェック checks the chosen
' file name against the 圧縮ファイル, 形式1 and 形式2 options and saves the upload under the WorkPath folder
' with a generated name. It stores the saved path, name and original name in UPFILE and then in
' session key "月FMENU1_FILE". 入力市町村 takes that session entry and extracts the archive or rewrites
' the CSV as fixed-width records. It then loads the records through fpdg inside a database
' transaction, adjusts their codes and hands them to ganClass. The check must succeed before the
' import runs, because the import reads the session entry and removes it; both steps report to the
' user only through MSG_STR and MSG_KBN.
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.IO
Imports System.IO.Compression
Imports System.Configuration
Imports System.Text

Partial Public Class GFDMENU1
    Inherits System.Web.UI.Page


#Region "GFDMENU1 グローバル変数 "
#End Region


    ''' <summary>
    ''' Returns True only when every name check passes and the upload is saved; each failure sets a
    ''' message in MSG_STR, sets MSG_KBN to "1" and returns False.
    ''' </summary>
    Private Function 入力市町村チェック() As Boolean
        Dim TWK_TCD As String = ""
        Dim TWK_HCD As String = ""
        Dim RecL As Integer = -1
        Dim filnonam As String = ""

        ' Generated names begin with "/" and are joined to this folder with "\", so saved paths
        ' contain both separators.
        Dim www_path As String = ConfigurationManager.AppSettings.Item("WorkPath")

        '基本チェック処理（入力）2016/01/06

        入力市町村チェック = False
        ' Val turns blank or non-numeric text into 0, so TCD "7" becomes "07", HCD "12" becomes
        ' "012", and empty HCD becomes "000".
        Try
            'TCD取得
            TWK_TCD = CDbl(Val(TCD.Text)).ToString("00")
            'HCD取得
            TWK_HCD = CDbl(Val(HCD.Text)).ToString("000")
            If FileUp市.FileName.Length = 0 Then
                MSG_STR.Value = "入力ファイルを選択して下さい。"
                MSG_KBN.Value = "1"
                入力市町村チェック = False
                Exit Function
            End If
            ' Names shorter than 4 characters are rejected here because the extension checks below
            ' take the last 4 characters with Substring, which would throw on a shorter name.
            If FileUp市.FileName.Length < 4 Then
                MSG_STR.Value = "正しい入力ファイルを選択して下さい。"
                MSG_KBN.Value = "1"
                入力市町村チェック = False
                Exit Function
            End If
            If Me.圧縮ファイル.Checked = True Then
                If FileUp市.FileName.Substring(0, 2).ToLower <> "dg" Then
                    MSG_STR.Value = "正しいファイルを選択して下さい。"
                    MSG_KBN.Value = "1"
                    入力市町村チェック = False
                    Exit Function
                End If
                ' Accepted lengths are "dg" plus 11 digits plus a 4-character extension (2+11+4 =
                ' 17) or "dg" plus 17 digits plus the extension (2+17+4 = 23); IsNumeric tests
                ' only the digit part.
                If FileUp市.FileName.Length <> 17 And FileUp市.FileName.Length <> 23 Then
                    MSG_STR.Value = "正しいファイルを選択して下さい。"
                    MSG_KBN.Value = "1"
                    入力市町村チェック = False
                    Exit Function
                End If
                If FileUp市.FileName.Length = 17 Then
                    If IsNumeric(FileUp市.FileName.Substring(2, 11)) = False Then
                        MSG_STR.Value = "正しいファイルを選択して下さい。"
                        MSG_KBN.Value = "1"
                        入力市町村チェック = False
                        Exit Function
                    End If
                End If
                If FileUp市.FileName.Length = 23 Then
                    If IsNumeric(FileUp市.FileName.Substring(2, 17)) = False Then
                        MSG_STR.Value = "正しいファイルを選択して下さい。"
                        MSG_KBN.Value = "1"
                        入力市町村チェック = False
                        Exit Function
                    End If
                End If
                If FileUp市.FileName.Substring(FileUp市.FileName.Length - 4, 4).ToLower <> ".lzh" And
                   FileUp市.FileName.Substring(FileUp市.FileName.Length - 4, 4).ToLower <> ".zip" Then
                    MSG_STR.Value = "圧縮ファイルを選択して下さい。"
                    MSG_KBN.Value = "1"
                    入力市町村チェック = False
                    Exit Function
                End If
                ' With TCD 7 and HCD 12 the name starts "/DATA_07012_", followed by the date, the
                ' time and the milliseconds, and ends in "up.zip" or "up.lzh"; 入力市町村 relies on
                ' these last 4 characters to choose the extractor.
                filnonam = "/DATA_" & TWK_TCD & TWK_HCD & "_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & Date.Now.Millisecond.ToString("000")
                If FileUp市.FileName.Substring(FileUp市.FileName.Length - 4, 4).ToLower.Equals(".zip") Then
                    filnonam = filnonam & "up.zip"
                Else
                    filnonam = filnonam & "up.lzh"
                End If
                ' A failure in SaveAs is caught here so the user sees the upload message instead
                ' of the generic "ERR:" text.
                Try
                    'FileUpload データ取り込み
                    FileUp市.PostedFile.SaveAs(www_path & "\" & filnonam)
                    ' RecL starts at -1, so the single saved file lands at index 0, which is the
                    ' only entry 入力市町村 reads.
                    RecL = RecL + 1
                    ReDim Preserve UPFILE(RecL)
                    UPFILE(RecL).Initialize()
                    UPFILE(RecL).PATH = www_path
                    UPFILE(RecL).FNAME = filnonam
                    UPFILE(RecL).MOTO = FileUp市.FileName
                    If RecL > -1 Then
                        ' Any earlier entry is replaced so the import step always sees the latest
                        ' upload.
                        If Session("月FMENU1_FILE") IsNot Nothing Then Session.Remove("月FMENU1_FILE")
                        Session.Add("月FMENU1_FILE", UPFILE)
                    End If

                Catch ex As Exception
                    MSG_STR.Value = "サーバーへのファイルアップロードに失敗しました。"
                    MSG_KBN.Value = "1"
                    入力市町村チェック = False
                    Exit Function
                End Try
            Else
                ' Without compression, 形式1 needs a file named exactly "data" in any case, and 形式2
                ' needs a ".csv" extension.
                If Me.形式1.Checked = True Then
                    If FileUp市.FileName.ToLower <> "data" Then
                        MSG_STR.Value = "ＤＡＴＡファイルを選択して下さい。"
                        MSG_KBN.Value = "1"
                        入力市町村チェック = False
                        Exit Function
                    End If
                End If
                If Me.形式2.Checked = True Then
                    If FileUp市.FileName.Substring(FileUp市.FileName.Length - 4, 4).ToLower <> ".csv" Then
                        MSG_STR.Value = "ＣＳＶファイルを選択して下さい。"
                        MSG_KBN.Value = "1"
                        入力市町村チェック = False
                        Exit Function
                    End If
                End If

                'ファイルコピー
                filnonam = "/DATA_" & TWK_TCD & TWK_HCD & "_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & "up"
                ' This saved name has no millisecond part and no extension; it ends in "up".
                Try
                    'FileUpload データ取り込み
                    FileUp市.PostedFile.SaveAs(www_path & "\" & filnonam)
                    RecL = RecL + 1
                    ReDim Preserve UPFILE(RecL)
                    UPFILE(RecL).Initialize()
                    UPFILE(RecL).PATH = www_path
                    UPFILE(RecL).FNAME = filnonam
                    UPFILE(RecL).MOTO = FileUp市.FileName
                    If RecL > -1 Then
                        If Session("月FMENU1_FILE") IsNot Nothing Then Session.Remove("月FMENU1_FILE")
                        Session.Add("月FMENU1_FILE", UPFILE)
                    End If
                Catch ex As Exception
                    MSG_STR.Value = "サーバーへのファイルアップロードに失敗しました。"
                    MSG_KBN.Value = "1"
                    入力市町村チェック = False
                    Exit Function
                End Try
            End If

            入力市町村チェック = True

        Catch ex As Exception
            ' Unexpected errors leave the result False and show the exception text after "ERR:".
            MSG_STR.Value = "ERR:" & ex.Message
            MSG_KBN.Value = "1"
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Runs the import from the file saved by 入力市町村チェック; the outcome is reported through MSG_STR,
    ''' with a log entry on LHA failure and on completion.
    ''' </summary>
    Private Function 入力市町村() As Boolean
        Dim TWK_TCD As String = ""
        Dim TWK_HCD As String = ""
        Dim TWK_STYM As String = ""     'ユーザー指定年月開始 YYYY/MM/DD
        Dim TWK_EDYM As String = ""     'ユーザー指定年月終了 YYYY/MM/DD
        Dim clsCom As New ClsCommon

        Dim ganClass As New GanClass
        Dim fpdg As New FPDCLASSg
        Dim ZERO_FLG As Boolean = False
        Dim RSVR_READ As Boolean = False
        Dim SRTWK_READ As Boolean = False
        入力市町村 = False
        Dim www_path As String = ""

        Dim filnonam As String = ""

        Try
            'TCD取得
            TWK_TCD = CDbl(Val(TCD.Text)).ToString("00")
            'HCD取得
            TWK_HCD = CDbl(Val(HCD.Text)).ToString("000")
            ' An HCD of "000" is dropped, so names generated below then carry only the TCD, for
            ' example "DATA_07_".
            If TWK_HCD = "000" Then
                TWK_HCD = ""
            End If

            ' The session entry is removed once read, so submitting again without a new upload
            ' stops with the session error message.
            ReDim UPFILE(0)
            UPFILE(0).Initialize()
            If Session("月FMENU1_FILE") IsNot Nothing Then
                UPFILE = CType(Session("月FMENU1_FILE"), tag_FILE())
                Session.Remove("月FMENU1_FILE")
            Else
                MSG_STR.Value = "ERR : Nothing Session '月FMENU1_FILE'"
                MSG_KBN.Value = "1"
                入力市町村 = False
                ' Exit Try goes to Finally; RSVR_READ is still False there, so no disconnect is
                ' attempted.
                Exit Try
            End If

            www_path = UPFILE(0).PATH
            filnonam = UPFILE(0).FNAME

            ' Month text such as "YYYY/MM" becomes "YYYY/MM/01"; these values go to the log and to
            ' IN_TENKAI and GANFD作.
            TWK_STYM = Me.開始年月.Text & "/01"
            TWK_EDYM = Me.終了年月.Text & "/01"

            Dim hkmoto As String = ""
            Dim exdir As String = www_path

            If Me.圧縮ファイル.Checked = True Then
                hkmoto = UPFILE(0).MOTO
                ' The extraction folder is the saved archive name minus its 4-character extension,
                ' created beside the archive in the WorkPath folder.
                exdir = www_path & filnonam.Substring(0, filnonam.Length - 4)
                Directory.CreateDirectory(exdir)
                If filnonam.Substring(filnonam.Length - 4, 4).ToLower.Equals(".lzh") Then
                    ' Each argument is wrapped in double quotes so paths with spaces reach
                    ' LHA32.EXE, run from the site's bin folder, as single arguments; the page
                    ' waits for it and treats any nonzero exit code as failure.
                    Dim e As String = Chr(&H22) & "e" & Chr(&H22)
                    Dim fparam As String = Chr(&H22) & "-a1 -r2 -jp0 -c1 -m1 -n1" & Chr(&H22)
                    Dim fmoto As String = Chr(&H22) & www_path & filnonam & Chr(&H22)
                    Dim fsaki As String = Chr(&H22) & exdir & Chr(&H22)
                    Dim fp As Process = Process.Start(HttpContext.Current.Server.MapPath("./") & "/bin/LHA32.EXE", e & " " & fparam & " " & fmoto & " " & fsaki)
                    fp.WaitForExit()
                    Dim fpExitCode As Long = fp.ExitCode
                    fp.Dispose()
                    If fpExitCode <> 0 Then
                        clsCom.Log_Put(userid.Value, TWK_STYM, TWK_EDYM, HNAME.Text, "事業月報", "データ入力：LHA解凍エラー:" & hkmoto, "")
                        MSG_STR.Value = "ファイルの解凍に失敗しました。"
                        MSG_KBN.Value = "1"
                        入力市町村 = False
                        Exit Try
                    End If
                ElseIf filnonam.Substring(filnonam.Length - 4, 4).ToLower.Equals(".zip") Then
                    Dim source As String = www_path & filnonam
                    Dim destination As String = exdir
                    ' Entry names are decoded as shift_jis so Japanese file names extract
                    ' correctly.
                    Using archive As ZipArchive = ZipFile.Open(source, ZipArchiveMode.Read, System.Text.Encoding.GetEncoding("shift_jis"))
                        ' The trailing separator makes the prefix test at the next check exact, so
                        ' a sibling folder such as "...up2" cannot pass as inside "...up".
                        Dim baseDir As String = Directory.CreateDirectory(destination).FullName
                        If Not baseDir.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                            baseDir = baseDir & Path.DirectorySeparatorChar
                        End If
                        For Each entry As ZipArchiveEntry In archive.Entries
                            ' An entry whose resolved path leaves the folder, such as "..\x",
                            ' throws, and the outer Catch reports it as "ERR:" with nothing
                            ' written outside.
                            Dim target As String = Path.GetFullPath(Path.Combine(baseDir, entry.FullName))
                            If Not target.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) Then
                                Throw New IOException("展開先フォルダの外に出るファイルが含まれています。")
                            End If
                            ' An entry with an empty Name is a directory entry and is only
                            ' created.
                            If entry.Name.Length = 0 Then
                                Directory.CreateDirectory(target)
                            Else
                                Directory.CreateDirectory(Path.GetDirectoryName(target))
                                ' Overwrite is off, so a duplicate entry path throws.
                                entry.ExtractToFile(target, False)
                            End If
                        Next
                    End Using
                End If
                '解凍したファイルを削除する
                System.IO.File.Delete(www_path & filnonam)
                ' After extraction the archive is deleted, the top-level file "DATA" is moved out
                ' under a new name, and the folder is deleted recursively; an archive without that
                ' file makes Move throw, which is reported as "ERR:".
                filnonam = "\" & "DATA_" & TWK_TCD & TWK_HCD & "_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & Date.Now.Millisecond.ToString("000") & "up"
                System.IO.File.Move(exdir & "/DATA", www_path & filnonam)
                Directory.Delete(exdir, True)
            Else
                ' 形式2 reads the whole CSV as code page 932, deletes it, and writes one fixed-width
                ' line per CSV line to a new name in the same encoding.
                If Me.形式2.Checked = True Then
                    Dim fifoemoto As String = filnonam
                    Dim fifoehtml() As String = Nothing
                    Dim fifoereadx As Encoding = Encoding.GetEncoding(932)
                    Dim fifoecsv2 As New StreamReader(www_path & fifoemoto, fifoereadx)
                    Dim fifoeoutcsvdefine As String = fifoecsv2.ReadToEnd
                    fifoecsv2.Close()
                    System.IO.File.Delete(www_path & fifoemoto)
                    filnonam = "/DATA_" & TWK_TCD & TWK_HCD & "_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & Date.Now.Millisecond.ToString("000") & "up"

                    Dim fifoeprint As New StreamWriter(www_path & filnonam, False, fifoereadx)
                    Try
                    fifoehtml = Split(fifoeoutcsvdefine, ControlChars.CrLf)
                    ' A final CRLF leaves an empty last element, which the upper bound skips:
                    ' "a"CRLF"b"CRLF splits into 3 items and the loop runs over 0 and 1 only.
                    For shtmp = 0 To UBound(fifoehtml) - If(fifoehtml(UBound(fifoehtml)).Length = 0, 1, 0)
                        Dim html() As String = Split(fifoehtml(shtmp), ",")
                        Dim rec As String = ""
                        For i = 0 To html.Length - 1
                            html(i) = html(i).Replace(Chr(&H22), "")
                            ' Columns are zero-padded to fixed widths, for example column 0 "4"
                            ' becomes "04" and column 1 "123" becomes "0123"; Integer.Parse throws
                            ' on a non-numeric code, which ends the import through the outer Catch
                            ' after Finally closes the writer.
                            Select Case i
                                Case 0
                                    html(i) = (Integer.Parse(html(i))).ToString("00")    '集計月
                                Case 1
                                    html(i) = (Integer.Parse(html(i))).ToString("0000")      '市区町村NO
                                Case 2
                                    html(i) = (Integer.Parse(html(i))).ToString("00")      '事業区分
                                Case 3
                                    html(i) = (Integer.Parse(html(i))).ToString("000")      '保険者区分
                                Case 4
                                    If html(i).Length < 2 Then
                                        html(i) = html(i) & New String(" ", 2 - html(i).Length)
                                    End If
                                Case 5
                                    html(i) = (Integer.Parse(html(i))).ToString("00")      'サービス種類区分
                                Case 6
                                    html(i) = (Integer.Parse(html(i))).ToString("0")       '入外区分
                                ' Columns 7 to 9 are dropped; the 11 spaces added after column 6
                                ' take their place in the record.
                                Case 7, 8, 9
                                    html(i) = ""
                                ' Column 12 is padded on the right with zeros to 8 characters, so
                                ' "123" becomes "12300000"; longer values are kept as they are.
                                Case 12
                                    If html(i).Length < 8 Then
                                        html(i) = html(i) & New String("0", 8 - html(i).Length)
                                    End If
                                ' Amount columns become 13 characters with any sign kept in front:
                                ' "-45" becomes "-" plus 10 zeros plus "45", and blank or "0"
                                ' becomes 13 zeros.
                                Case 10, 11, Is >= 13
                                    If html(i).Trim = "0" Then                   ' 国保連請求データチェックを行うと文字項目「0」が長さ不足対象となったため対応した
                                        html(i) = "0000000000000"
                                    End If

                                    If html(i).Trim = "" Then
                                        html(i) = New String("0", 13)
                                    Else
                                        If html(i).Trim.Length < 13 Then
                                            Dim filemoto As String = html(i).Trim.Substring(0, 1)
                                            If filemoto = "+" Or filemoto = "-" Then '国保データ出力処理と同じく、マイナスが有る場合を考慮して修正した
                                                html(i) = filemoto & New String("0", 13 - html(i).Trim.Length) & html(i).Trim.Substring(1, html(i).Trim.Length - 1)
                                            Else
                                                html(i) = New String("0", 13 - html(i).Trim.Length) & html(i).Trim
                                            End If
                                        End If
                                    End If
                            End Select
                            rec = rec & html(i)
                            If i = 6 Then
                                rec = rec & New String(" ", 11)
                            End If
                        Next
                        fifoeprint.WriteLine(rec)
                    Next
                    Finally
                        fifoeprint.Close()
                    End Try
                End If

                'レコード長の取得
                Dim [DEFAULT] As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
                ' Only the first record is checked, and it must be exactly 256 characters; later
                ' records are not measured here.
                Dim sr As New StreamReader(www_path & filnonam, [DEFAULT])
                Dim strStream As String = sr.ReadToEnd()
                sr.Close()
                Dim entry() As String = Split(strStream, vbCrLf)
                If entry(0).Length <> 256 Then
                    MSG_STR.Value = "入力ファイルのレコード長異常"
                    MSG_KBN.Value = "1"
                    入力市町村 = False
                    Exit Try
                End If
            End If

            ' RSVR_READ marks the open connection so Finally disconnects it on any exit.
            fpdg.db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            RSVR_READ = True

            '事業月報作成
            fpdg.db.BeginTransaction()
            ' SRTWK_READ marks the open transaction so the Catch rolls it back on error.
            SRTWK_READ = True

            'TCD取得
            TWK_TCD = CDbl(Val(TCD.Text)).ToString("00")

            ' DCNT is reset before the file is read, so the check on it below reflects only this
            ' file.
            fpdg.DCNT = 0
            fpdg.WORK_SET()
            fpdg.DIWKTXT(www_path & filnonam, 1)

            '並び変え対象テーブル更新SORT（集計月，市区町村番号，事業区分，保険者番号，サービス種類区分，入外区分，支給区分）
            fpdg.SRTWKYM() '対象年月変換

            '表示のソート項目（サービス種類，入外区分）　変換
            fpdg.SRTDPYM()


            ZERO_FLG = False
            ' If any row already has "999" in column 3, columns 2 and 3 stay as read; otherwise
            ' column 2 becomes the page TCD, and column 3 "000" becomes "9" plus that TCD (TCD 7
            ' gives "907") while other values are zero-padded ("12" becomes "012").
            For cp = 0 To fpdg.SRTWK.GetLength(0) - 1
                If fpdg.SRTWK(cp, 3) = "999" Then
                    ZERO_FLG = True
                    Exit For
                End If
            Next
            If ZERO_FLG = False Then
                For cp = 0 To fpdg.SRTWK.GetLength(0) - 1
                    fpdg.SRTWK(cp, 2) = CDbl(Val(TCD.Text)).ToString("00")
                    If fpdg.SRTWK(cp, 3) = "000" Then
                        fpdg.SRTWK(cp, 3) = "9" & CDbl(Val(fpdg.SRTWK(cp, 2))).ToString("00")
                    Else
                        fpdg.SRTWK(cp, 3) = CDbl(Val(fpdg.SRTWK(cp, 3))).ToString("000")
                    End If
                Next
            End If

            ' With 種別2, a column 3 value listed as OLDHCD with OLDKBN=1 for this TCD in 保険者マスタ is
            ' replaced by that row's HCD, formatted to 3 digits.
            If Me.種別2.Checked = True Then
                For cp = 0 To fpdg.SRTWK.GetLength(0) - 1
                    If clsCom.Exist(1, fpdg.SRTWK(cp, 3), "保険者マスタ", "OLDHCD", "OLDKBN=1 AND TCD=" & TWK_TCD) = True Then
                        fpdg.SRTWK(cp, 3) = clsCom.Refer2("保険者マスタ", "HCD", "OLDKBN=1 AND OLDHCD=" & fpdg.SRTWK(cp, 3) & " AND TCD=" & TWK_TCD, "").ToString("000")
                    End If
                Next
            End If

            ' Commit and disconnect happen before the ganClass steps, and the flags are cleared so
            ' the Catch and Finally neither roll back nor disconnect again.
            If fpdg.DCNT > 0 Then
                IN_TENKAI(fpdg, TWK_STYM, TWK_EDYM)
                fpdg.SRTWKDSP_CRT()
                If SRTWK_READ = True Then
                    fpdg.db.CommitTransaction()
                    SRTWK_READ = False
                End If
                If RSVR_READ = True Then
                    RSVR_READ = False
                    fpdg.db.Disconnect()
                End If
                ganClass.GANFD作(TWK_STYM)
                Dim fikey As Integer = 0
                ' fikey stays 0 when neither format is checked; 形式2 wins if both are checked.
                If 形式1.Checked Then fikey = 1
                If 形式2.Checked Then fikey = 2
                ganClass.GSF作(fikey) '厚労省形式データ作成
                ' When 運用 holds "1", GSKCLF is not called.
                If 運用.Value <> "1" Then
                    ganClass.GSKCLF(TWK_TCD) '解析ファイル作成
                End If
            Else
                ' With no records loaded, the import stops without the ganClass steps; Finally
                ' still closes the connection.
                MSG_STR.Value = "処理を中断しました。"
                MSG_KBN.Value = "1"
                入力市町村 = False
                Exit Try
            End If

            clsCom.Log_Put(userid.Value, TWK_STYM, TWK_EDYM, HNAME.Text, "事業月報", "データ入力処理（正常終了）", "")

            MSG_STR.Value = "「事業月報」データ入力処理が完了しました。"
            MSG_KBN.Value = "1"
            入力市町村 = False
            Exit Try
        Catch ex As Exception
            ' The flag is cleared before the rollback, so only a transaction still marked open is
            ' rolled back.
            If SRTWK_READ = True Then SRTWK_READ = False : fpdg.db.RollbackTransaction()
            MSG_STR.Value = "ERR:" & ex.Message
            MSG_KBN.Value = "1"
        Finally
            If RSVR_READ Then fpdg.db.Disconnect()
        End Try
    End Function

End Class
