' Runs a report-data page in two modes. In output mode, 出力処理 writes data files through
' FPDCLASSjH30 into a fresh work folder and packs them with LHA32.EXE into an .lzh archive. It
' records the archive's name and path in hidden fields and in Session, and sets 処理 to "ダウンロード". A
' later Button3 postback then checks that path and either copies the archive to UpPath or streams
' it to the browser, calling ClsJan in both cases. In input mode, the read checks validate
' uploaded archive names and save the files, keeping their locations in ky.UPFILE and
' Session("事FMENU1_FILE"). Button4 then transfers to NET読選.aspx, or Button5 deletes the saved
' files.
Imports System.Data.OleDb
Imports System.IO
Imports System.Threading
Imports System.Web
Imports iTextSharp                                                                              'テキスト関連コントロール
Imports iTextSharp.text                                                                         'テキスト関連コントロール
Imports iTextSharp.text.pdf                                                                     'テキスト関連コントロール
Imports System.Text                                                                             'テキスト関連コントロール

Partial Public Class JFDMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Dispatches on the 処理 hidden field. "ダウンロード" finishes the output started by 出力処理. "読込前処理" and
    ''' "LHA_UN02" run the extract steps with the 実行中 popup shown, and "読込処理" redirects to the
    ''' progress page. Any other value is simply cleared.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        If 処理.Value = "ダウンロード" Then
            処理.Value = ""
            Dim f1 As String = DWNAME.Value
            Dim f As String = DWPATH.Value
            Try
                ' The posted DWPATH must equal the path 出力処理 stored in Session, and must resolve
                ' to a file under WorkPath whose name equals DWNAME. Otherwise Exit Try ends the
                ' handler with no message.
                If Not String.Equals(f, CType(Session.Item("JFDMENU1_DWPATH"), String)) OrElse Not 出力ファイル確認(f, f1) Then
                    Exit Try
                End If
                ' 出力先1 means network reporting: the archive is copied into UpPath, overwriting any
                ' file of the same name, and the ClsJan calls then run right away.
                If 出力先1.Checked = True Then '作成
                    Dim path As String
                    path = System.Configuration.ConfigurationManager.AppSettings("UpPath")
                    File.Copy(f, path + "\" & f1, True)
                    Dim clsJan As New ClsJan
                    Dim NENDO As String = 年度_SV.Value
                    ' Val yields 0 for blank or non-numeric text, so TCD and HCD become 0 rather
                    ' than throwing.
                    Dim TCD As Integer = CInt(Val(TCD_SV.Value))
                    Dim HCD As Integer = CInt(Val(HCD_SV.Value))
                    ' 提出1 selects the pair of ClsJan calls that takes the extra 0, 0, HCD, HCD
                    ' arguments; otherwise JSFD1 and JTFD1 run. The same choice is repeated in the
                    ' download branch below.
                    If 提出1.Checked = True Then
                        clsJan.JS画(CDate(NENDO), TCD, HCD, 0, 0, HCD, HCD)
                        clsJan.JSFD1事前(CDate(NENDO), TCD, HCD)
                    Else
                        clsJan.JSFD1(CDate(NENDO), TCD, HCD)
                        clsJan.JTFD1(CDate(NENDO), TCD, HCD)
                    End If

                    cm.Log_Put(userid.Value, NENDO, NENDO, HNAME.Text, "実績報告", "都道府県への報告（成功）", "")

                    終了.OnClientClick = ""
                    確認MES21.Text = "　　　　　　ネットワーク報告が完了しました。"
                    確認MES22.Text = ""
                    終了確認.Show()
                Else
                    Dim clsJan As New ClsJan
                    Dim NENDO As String = 年度_SV.Value
                    Dim TCD As Integer = CInt(Val(TCD_SV.Value))
                    Dim HCD As Integer = CInt(Val(HCD_SV.Value))


                    ' The hidden fields are cleared before streaming, so a repeated postback fails
                    ' the Session and path check instead of sending the file again.
                    DWNAME.Value = ""
                    DWPATH.Value = ""

                    'ダウンロード
                    With HttpContext.Current.Response
                        ' Clear drops any page output already buffered so that only the archive
                        ' bytes are sent. The file name is URL-encoded for the Content-Disposition
                        ' header.
                        .Clear()
                        .Buffer = True
                        .ContentType = "application/octet-stream"
                        .ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")

                        .AddHeader("content-disposition", _
                        "attachment; filename=" + HttpUtility.UrlEncode(f1))

                        .TransmitFile(f)
                        .Flush()
                        ' After TransmitFile and Flush, SuppressContent keeps the page's own
                        ' markup from being appended to the downloaded file.
                        .SuppressContent = True
                    End With


                    ' In the download branch, the ClsJan calls and the success log run only when
                    ' opt2 is "1". The Response has already been sent by then, so any later
                    ' exception only sets MSG_STR on a page the browser never sees.
                    If opt2.Value = "1" Then
                        If 提出1.Checked = True Then
                            clsJan.JS画(CDate(NENDO), TCD, HCD, 0, 0, HCD, HCD)
                            clsJan.JSFD1事前(CDate(NENDO), TCD, HCD)
                        Else
                            clsJan.JSFD1(CDate(NENDO), TCD, HCD)
                            clsJan.JTFD1(CDate(NENDO), TCD, HCD)
                        End If

                        cm.Log_Put(userid.Value, NENDO, NENDO, HNAME.Text, "実績報告", "データ出力処理（成功）", "")

                    End If
                End If

            Catch ex As Exception
                ' Any failure in the copy, the ClsJan calls or the download is shown through
                ' MSG_STR and MSG_KBN = "1".
                MSG_STR.Value = ex.Message
                MSG_KBN.Value = "1"
            End Try

        End If
        ' This check runs after the download block, so a 処理 value set by an earlier step of this
        ' same handler could still be acted on here.
        If 処理.Value = "読込前処理" Then
            処理.Value = ""
            'データ入力処理（市町村）******************************************************************************
            Me.実行中.Show()
            ' If LHA_UN01 (or LHA_UN02 below) returns False, the popup is hidden and the handler
            ' stops.
            If Not LHA_UN01() Then
                Me.実行中.Hide()
                Exit Sub
            End If
        ElseIf 処理.Value = "LHA_UN02" Then
            'データ入力処理（県）******************************************************************************
            Me.実行中.Show()
            If Not LHA_UN02() Then
                Me.実行中.Hide()
                Exit Sub
            End If
        ElseIf 処理.Value = "読込処理" Then
            処理.Value = ""
            'データ入力処理（連合）******************************************************************************
            Me.実行中.Hide()

            MIENAI_SAVE()

            ' Builds a comma-separated P argument. For example, 運用 "1" with 提出1 checked and 種別2
            ' unchecked gives "実行中.aspx?P=I1,1,1,0," followed by HNM_SV.
            Dim strURL As String = ""

            strURL = strURL + "実行中.aspx"
            strURL = strURL & "?P=I1"
            strURL = strURL + "," + 運用.Value
            If 提出1.Checked = True Then
                strURL = strURL & "," & "1"
            Else
                strURL = strURL & "," & "0"
            End If

            If 種別2.Checked = True Then
                strURL = strURL & "," & "1"
            Else
                strURL = strURL & "," & "0"
            End If
            If 運用.Value = "1" Then
                strURL = strURL + "," + HNM_SV.Value
            Else
                strURL = strURL + "," + TNAME.Text
            End If

            ' For 運用 "2", the log names all insurers ("全保険者") instead of one insurer.
            If 運用.Value = "2" Then
                cm.Log_Put(userid.Value, 年度_SV.Value, 年度_SV.Value, "全保険者", "実績報告", "読込処理", "")
            Else
                cm.Log_Put(userid.Value, 年度_SV.Value, 年度_SV.Value, HNM_SV.Value, "実績報告", "読込処理", "")
            End If

            Response.Redirect(strURL)
        Else
            処理.Value = ""
        End If

    End Sub

    ''' <summary>
    ''' The run button. In output mode (入出1) it validates the year and progress, picks a rate, and
    ''' fills the confirmation popup 高額JFD1. In input mode (入出2) it runs the read check for the
    ''' current 運用 and shows the matching dialog.
    ''' </summary>
    Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles 事業月報保険者.Click
        '実行ボタン押下
        If 入出1.Checked = True Then

            Dim 率 As Double = 0

            If 年度_SV.Value = "" Then
                MSG_STR.Value = "指定年度エラー" + vbCrLf + vbCrLf + "処理する年度を指定して下さい。"
                MSG_KBN.Value = "1"
                Exit Sub
            End If
            If 運用.Value = "1" And 入出1.Checked = True Then
                ' Quotes in the year are doubled before it goes into the filter string. A count of
                ' 0 from Refer2 means the year's work is treated as not completed, and processing
                ' stops.
                If cm.Refer2("状況F", "ﾌﾛｯﾋﾟｨF", "NENDO='" + 年度_SV.Value.Replace("'", "''") + "' AND TCD=" + Val(TCD_SV.Value).ToString() + " AND HCD=" + Val(HCD_SV.Value).ToString() + " AND DIV='J'", "") = 0 Then
                    MSG_STR.Value = "処理対象年度の「実績報告」は完成されていません。" + vbCrLf + vbCrLf + "「処理進行状況」を確認して下さい。"
                    MSG_KBN.Value = "1"
                    Exit Sub
                End If
            End If

            ' HCD from 1 through 299 uses 高率01. Every other value, including 0 and 300 and above,
            ' uses 高率02.
            If Val(HCD.Text) >= 1 And Val(HCD.Text) <= 299 Then
                給付率.Text = 高率01.Value
                率 = Val(高率01.Value)
            Else
                給付率.Text = 高率02.Value
                率 = Val(高率02.Value)
            End If

            提出MES1.Text = ""
            ' A rate of 0 is read as pre-submission (事前提出), and any non-zero rate as main
            ' submission (本提出).
            If 率 = 0 Then
                提出MES1.Text = "「事前提出」の業務を行われていると判断しています。"
            Else
                提出MES1.Text = "「本 提 出」の業務を行われていると判断しています。"
            End If

            提出MES2.Text = ""
            If 率 <> 0 And 提出1.Checked = True Then
                提出MES2.Text = "その為、「事前提出」の業務を行う事は出来ません。"
            ElseIf 率 = 0 And 提出2.Checked = True And 率使用.Value = "1" Then
                提出MES2.Text = "その為、「本 提 出」の業務を行う事は出来ません。"
            End If

            注意1.Text = ""
            注意2.Text = ""
            注意3.Text = ""
            注意4.Text = ""
            If 率 = 0 Then
                注意1.Text = "「本 提 出」の業務を行う場合は補助処理の「給付率　及び　様式第２１の調整率設定」画面にて"
                注意2.Text = "高額療養費平均給付率を設定して下さい。"
            Else
                注意1.Text = "「事前提出」の業務を行う場合は補助処理の「給付率　及び　様式第２１の調整率設定」画面にて"
                注意2.Text = "高額療養費平均給付率を「０」に設定して下さい。"
            End If
            If 率 = 0 And 提出2.Checked = True And 率使用.Value = "1" Then
                注意3.Text = "尚、高額療養費平均給付率を「０」で行なう場合は、「高額療養費平均給付率を使用する」"
                注意4.Text = "のチェックを外して下さい。"
            End If

            ' OK is enabled for rate 0 with 提出1, non-zero rate with 提出2, or rate 0 with 提出2 when
            ' 率使用 is "0". For example, rate 0, 提出2 and 率使用 "1" disables OK, and 注意3 and 注意4 tell
            ' the user to uncheck the option.
            If (率 = 0 And 提出1.Checked = True) Or (率 <> 0 And 提出2.Checked = True) Or (率 = 0 And 提出2.Checked = True And 率使用.Value = "0") Then
                btnOk1.Enabled = True
            Else
                btnOk1.Enabled = False
            End If

            If 出力先1.Checked = True Then
                Label10.Text = "実績報告データのネットワーク報告を行います。"
            Else
                Label10.Text = "実績報告データの作成を行います。"
            End If

            高額JFD1.Show()

        End If
        If 入出2.Checked = True Then

            ' For 運用 "1", a successful check has already saved the upload and set YES処理 to "読込選択",
            ' so the YesNo answer goes on to Button4 or Button5.
            If 運用.Value = "1" Then
                If Not 市町村読込チェック() Then
                    Exit Sub
                End If
                処理.Value = ""
                'データ入力(市町村)
                YesNoMes.Text = "「実績報告」データ入力処理を行います。"
                YesNo.Show()
            End If

            If 運用.Value = "2" Then
                If Not 県読込チェック() Then
                    Exit Sub
                End If
                '県

                給付率31.Text = "市町村　" + 高率01.Value
                給付率32.Text = "組　合　" + 高率02.Value

                提出MES31.Text = ""
                ' Both rates zero means pre-submission and both non-zero means main submission. A
                ' mixed pair cannot be judged, and the condition at 268 never enables OK for it.
                If Val(高率01.Value) = 0 And Val(高率02.Value) = 0 Then
                    提出MES31.Text = "「事前提出」の業務を行われていると判断しています。"
                ElseIf Val(高率01.Value) <> 0 And Val(高率02.Value) <> 0 Then
                    提出MES31.Text = "「本 提 出」の業務を行われていると判断しています。"
                Else
                    提出MES31.Text = "「事前提出」又は「本 提 出」の判断が出来ません。"
                End If

                提出MES32.Text = ""
                If Val(高率01.Value) <> 0 And Val(高率02.Value) <> 0 And 提出1.Checked Then
                    提出MES32.Text = "その為、「事前提出」の業務を行う事は出来ません。"
                ElseIf Val(高率01.Value) = 0 And Val(高率02.Value) = 0 And 提出2.Checked Then
                    提出MES32.Text = "その為、「本 提 出」の業務を行う事は出来ません。"
                End If

                注意31.Text = ""
                注意32.Text = ""
                If Val(高率01.Value) <> 0 And Val(高率02.Value) <> 0 Then
                    注意31.Text = "「事前提出」の業務を行う場合は補助処理の「給付率　及び　様式第２１の調整率設定」画面にて"
                    注意32.Text = "高額療養費平均給付率を「０」に設定して下さい。"
                Else
                    注意31.Text = "「本 提 出」の業務を行う場合は補助処理の「給付率　及び　様式第２１の調整率設定」画面にて"
                    注意32.Text = "高額療養費平均給付率を設定して下さい。"
                End If

                If (Val(高率01.Value) = 0 And Val(高率02.Value) = 0 And 提出1.Checked = True) Or (Val(高率01.Value) <> 0 And Val(高率02.Value) <> 0 And 提出2.Checked = True) Then
                    btnOk1.Enabled = True
                Else
                    btnOk1.Enabled = False
                End If
                高額JFD3.Show()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs the whole output step. Its Boolean result is not used here; the outcome reaches the
    ''' page only through MSG_STR, the hidden fields and 処理.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        出力処理()
        Me.実行中.Hide()

    End Sub

    ''' <summary>
    ''' Resolves both paths with GetFullPath so that ".." segments cannot point outside WorkPath.
    ''' </summary>
    Private Function 出力ファイル確認(ByVal filePath As String, ByVal fileName As String) As Boolean
        If String.IsNullOrEmpty(filePath) OrElse String.IsNullOrEmpty(fileName) Then
            Return False
        End If
        Dim WorkPath As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' The trailing separator makes a sibling folder whose name merely begins with WorkPath's
        ' name fail the StartsWith test.
        Dim basePath As String = IO.Path.GetFullPath(WorkPath + "\")
        Dim fullPath As String = IO.Path.GetFullPath(filePath)
        If Not fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) Then
            Return False
        End If
        ' The last path segment must match fileName exactly, case included. For example,
        ' WorkPath\OUT_x\dj.lzh against "DJ.lzh" gives False.
        Return String.Equals(IO.Path.GetFileName(fullPath), fileName, StringComparison.Ordinal)
    End Function

    ''' <summary>
    ''' Builds the output archive. It opens FPDCLASSjH30 on the Session DSN or "kokuho", writes
    ''' files into a new work folder, archives them, and hands the archive path to Button3 through
    ''' DWNAME, DWPATH, Session and 処理.
    ''' </summary>
    Private Function 出力処理() As Boolean
        'データ出力処理==============================================================
        Dim NENDO As String = ""
        Dim TCD As String = ""
        Dim HCD As String = ""
        Dim g As FPDCLASSjH30 = New FPDCLASSjH30    '印刷クラス

        Dim DBOpent As Boolean = False
        Dim DBTransaction As Boolean = False
        出力処理 = False
        NENDO = 年度_SV.Value
        ' TCD and HCD are zero-padded text; for example, HCD 12 becomes "012". These strings feed
        ' the work-folder name and the output calls.
        TCD = Val(TCD_SV.Value).ToString("00")
        HCD = Val(HCD_SV.Value).ToString("000")
        Dim WorkPath As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' The folder name is "OUT_" plus TCD, HCD, the date, and the time down to milliseconds, so
        ' each run gets its own directory.
        Dim Workdir As String = "OUT_" + TCD + HCD + "_" + DateTime.Now.ToString("yyyyMMdd") + "_" + DateTime.Now.ToString("HHmmss") + DateTime.Now.Millisecond.ToString("000")
        Try
            Dim DFS As String = "kokuho"
            If Session("DSN") IsNot Nothing Then
                DFS = Session("DSN")
            End If

            ' DBOpent is set only after Open succeeds, so the Finally block closes g only when it
            ' was actually opened.
            g.Open(DFS)                             '印刷クラス(内でDB接続)
            DBOpent = True
            IO.Directory.CreateDirectory(WorkPath + "\" + Workdir)

            g.JISCNT = 0

            If 提出1.Checked = True Then
                Try
                    g.DJOY07011(NENDO, NENDO, WorkPath + "\" + Workdir + "\" + "JIS07110", TCD, HCD)
                Catch ex As Exception
                    Throw New Exception("データの出力に失敗しました。 再度、やり直して下さい。", ex)
                End Try
                '市町村
                出力市町村(g, NENDO, TCD, HCD, WorkPath + "\" + Workdir)
                ' HCD from 300 through 887 additionally gets the 出力組合 output.
                If Val(HCD_SV.Value) >= 300 And Val(HCD_SV.Value) <= 887 Then
                    '組合
                    出力組合(g, NENDO, TCD, HCD, WorkPath + "\" + Workdir)
                End If
            Else
                Try
                    g.DJOY0100(NENDO, NENDO, WorkPath + "\" + Workdir + "\" + "JIS01000", TCD, HCD)
                Catch ex As Exception
                    Throw New Exception("データの出力に失敗しました。 再度、やり直して下さい。", ex)
                End Try
                '市町村
                出力市町村(g, NENDO, TCD, HCD, WorkPath + "\" + Workdir)
                If Val(HCD_SV.Value) >= 300 And Val(HCD_SV.Value) <= 887 Then
                    '組合
                    出力組合(g, NENDO, TCD, HCD, WorkPath + "\" + Workdir)
                End If
            End If


            If g.JISCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                出力処理 = False
                Exit Function
            End If

            ' The archive name has 15 characters: "dj", a 2-digit TCD, a 3-digit HCD, a 4-digit
            ' year and ".lzh". For example, TCD 5 and HCD 12 give "dj05012", then the year, then
            ' ".lzh". The read checks test this same layout.
            Dim FileName As String = "dj" & Integer.Parse(TCD).ToString("00") & Integer.Parse(HCD).ToString("000") & Date.Parse(NENDO).ToString("yyyy") & ".lzh"
            Dim strLhaParam1 As String = """a"""
            Dim strLhaParam2 As String = """-r1 -jp0 -c1 -m1 -n1"""
            Dim strLhaParam3 As String = """" & WorkPath + "\" + Workdir & "\" & FileName & """"
            Dim strLhaParam4 As String = ""
            strLhaParam4 = """" & WorkPath + "\" + Workdir & "\*.*"""
            Dim objExec As Process
            Dim nResult As Long
            ' Runs bin/LHA32.EXE with the "a" command, the archive path and every file in the work
            ' folder. The call waits for it to exit, and the process is disposed even if waiting
            ' throws.
            objExec = Process.Start((HttpContext.Current.Server.MapPath("./") + "/bin/LHA32.EXE"), strLhaParam1 & " " & strLhaParam2 & " " & strLhaParam3 & " " & strLhaParam4)
            Try
                objExec.WaitForExit()
                nResult = objExec.ExitCode()
            Finally
                objExec.Dispose()
            End Try
            ' A non-zero exit code is turned into a message, and no download is set up.
            If nResult <> 0 Then
                ' (lha コマンドを実行した際のエラーコードを呼び出し元へ)
                MSG_STR.Value = "ファイルの圧縮に失敗しました。ERR:" & ErrorMessage_Unlha32(nResult)
                MSG_KBN.Value = "1"
                出力処理 = False
                Exit Function
            End If

            ' These values are what Button3 checks and uses: the archive name, its full path (also
            ' kept in Session) and the "ダウンロード" action.
            DWNAME.Value = FileName
            DWPATH.Value = WorkPath + "\" + Workdir & "\" & FileName
            Session.Item("JFDMENU1_DWPATH") = DWPATH.Value
            処理.Value = "ダウンロード"
            cm.Log_Put(userid.Value, NENDO, NENDO, HNAME.Text, "実績報告", "データ出力処理（正常終了）", "")
        Catch ex2 As ThreadAbortException
        Catch ex As Exception
            cm.Log_Put(userid.Value, NENDO, NENDO, HNAME.Text, "実績報告", "データ出力処理（失敗）", "")

            If DBTransaction = True Then
                DBTransaction = False
                g.dbj.RollbackTransaction()
            End If
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            出力処理 = False

        Finally
            If DBOpent Then
                g.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' When the user confirms after a successful read check, the page saves its state with
    ''' MIENAI_SAVE and transfers to NET読選.aspx.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        If YES処理.Value = "読込選択" Then
            YES処理.Value = ""
            MIENAI_SAVE()
            Server.Transfer("NET読選.aspx")

        End If

    End Sub

    ''' <summary>
    ''' When YES処理 is still "読込選択", deletes every file recorded in Session("事FMENU1_FILE") and drops
    ''' that entry. YES処理 is cleared in every case.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If YES処理.Value = "読込選択" Then
            If Not Session("事FMENU1_FILE") Is Nothing Then

                ky.UPFILE = CType(Session("事FMENU1_FILE"), cls共有.tag_FILE())

                If Not ky.UPFILE Is Nothing Then
                    For i As Integer = 0 To ky.UPFILE.Length - 1 Step 1
                        If File.Exists(ky.UPFILE(i).PATH & "\" & ky.UPFILE(i).FNAME) Then
                            File.Delete(ky.UPFILE(i).PATH & "\" & ky.UPFILE(i).FNAME)
                        End If
                    Next i
                End If
                Session.Remove("事FMENU1_FILE")
            End If
        End If
        YES処理.Value = ""
    End Sub

    ''' <summary>
    ''' Checks the single municipal upload and saves it under WorkPath. It records the saved file in
    ''' ky.UPFILE and Session, and sets YES処理 for the YesNo dialog. It returns False after setting
    ''' MSG_STR on any failed step.
    ''' </summary>
    Private Function 市町村読込チェック() As Boolean
        市町村読込チェック = False
        Dim SVori As String = ""
        Dim SVkaku As String = ""
        Dim NENDO As String = ""
        Dim TCD As String = ""
        Dim HCD As String = ""
        Dim I As Integer = -1

        NENDO = 年度_SV.Value
        ReDim ky.UPFILE(0)
        ky.UPFILE(0).Initialize()

        If FileUp市.FileName.Length = 0 Then
            MSG_STR.Value = "報告データを選択して下さい。"
            MSG_KBN.Value = "1"
            市町村読込チェック = False
            Exit Function
        End If

        ' A valid name has exactly 15 characters, ending in .lzh or .zip, beginning with "dj",
        ' with the TCD at positions 2 to 3 and the target year at positions 7 to 10. The HCD
        ' digits are not compared.
        If FileUp市.FileName.Length <> 15 Then
            MSG_STR.Value = "正しい報告データを選択して下さい。"
            MSG_KBN.Value = "1"
            市町村読込チェック = False
            Exit Function
        End If
        If FileUp市.FileName.Substring(FileUp市.FileName.Length - 4, 4).ToLower <> ".lzh" And _
           FileUp市.FileName.Substring(FileUp市.FileName.Length - 4, 4).ToLower <> ".zip" Then
            MSG_STR.Value = "圧縮ファイルを選択して下さい。"
            MSG_KBN.Value = "1"
            市町村読込チェック = False
            Exit Function
        End If
        If FileUp市.FileName.Substring(0, 2).ToLower <> "dj" Then
            MSG_STR.Value = "正しい報告データを選択して下さい。"
            MSG_KBN.Value = "1"
            市町村読込チェック = False
            Exit Function
        End If
        If FileUp市.FileName.Substring(2, 2) <> Val(TCD_SV.Value).ToString("00") Then
            MSG_STR.Value = "正しい報告データを選択して下さい。"
            MSG_KBN.Value = "1"
            市町村読込チェック = False
            Exit Function
        End If
        ' Date.Parse requires 年度_SV to hold a parseable date; no Try surrounds this call.
        If FileUp市.FileName.Substring(7, 4) <> Date.Parse(年度_SV.Value).ToString("yyyy") Then
            MSG_STR.Value = "対象年度の報告データではありません。"
            MSG_KBN.Value = "1"
            市町村読込チェック = False
            Exit Function
        End If

        '手動としてアップロードのファイル名を生成(サーバー側)
        SVori = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' The server-side name is "DATA_" plus a millisecond timestamp, ending in "up.zip" or
        ' "up.lzh" to match the upload's extension.
        SVkaku = "/" & "DATA_" & TCD & HCD
        SVkaku = SVkaku + "_" + DateTime.Now.ToString("yyyyMMdd") + "_" + DateTime.Now.ToString("HHmmss") + DateTime.Now.Millisecond.ToString("000")
        If FileUp市.FileName.Substring(FileUp市.FileName.Length - 4, 4).ToLower.Equals(".zip") Then
            SVkaku = SVkaku & "up.zip"
        Else
            SVkaku = SVkaku & "up.lzh"
        End If
        Try
            '先にアップロードしておく
            FileUp市.PostedFile.SaveAs(SVori + "\" + SVkaku)
            '次にKeyに登録しておく
            I += 1
            ReDim Preserve ky.UPFILE(I)
            ky.UPFILE(I).Initialize()
            ky.UPFILE(I).PATH = SVori
            ky.UPFILE(I).FNAME = SVkaku
            ky.UPFILE(I).MOTO = FileUp市.FileName

            If I > -1 Then
                If Not Session("事FMENU1_FILE") Is Nothing Then
                    Session.Remove("事FMENU1_FILE")
                End If
                Session.Add("事FMENU1_FILE", ky.UPFILE)
            End If
        Catch ex As Exception
            MSG_STR.Value = "サーバーへのファイルアップロードに失敗しました。"
            MSG_KBN.Value = "1"
            市町村読込チェック = False
            Exit Function
        Finally
        End Try
        YES処理.Value = "読込選択"
        市町村読込チェック = True

    End Function

    ''' <summary>
    ''' Handles the prefecture upload. Every posted file must pass the same name checks as the
    ''' municipal read, except that only .lzh is allowed. All are then saved under UpPath with their
    ''' own names, overwriting existing files, and recorded in ky.UPFILE and Session. With no file
    ''' chosen, it skips all of this and still returns True.
    ''' </summary>
    Private Function 県読込チェック() As Boolean

        Dim UPLOADPATH As String = ""
        Dim I As Integer = -1

        ReDim ky.UPFILE(0)
        ky.UPFILE(0).Initialize()

        '必須チェック
        県読込チェック = False

        UPLOADPATH = System.Configuration.ConfigurationManager.AppSettings("UpPath")
        If FileUp県.FileName.Length <> 0 Then

            Try
                'チェック
                For ix As Integer = 0 To Request.Files.Count - 1 Step 1
                    ' GetFileName strips any client-side folder from the posted name before the
                    ' checks and the save.
                    Dim sFileName As String = Path.GetFileName(Request.Files(ix).FileName)

                    If sFileName.Length <> 15 Then
                        MSG_STR.Value = "正しい報告データを選択して下さい。"
                        MSG_KBN.Value = "1"
                        県読込チェック = False
                        Exit Function
                    End If
                    If sFileName.Substring(sFileName.Length - 4, 4).ToLower <> ".lzh" Then
                        MSG_STR.Value = "正しい報告データを選択して下さい。"
                        MSG_KBN.Value = "1"
                        県読込チェック = False
                        Exit Function
                    End If
                    If sFileName.Substring(0, 2).ToLower <> "dj" Then
                        MSG_STR.Value = "正しい報告データを選択して下さい。"
                        MSG_KBN.Value = "1"
                        県読込チェック = False
                        Exit Function
                    End If
                    If sFileName.Substring(2, 2) <> Val(TCD_SV.Value).ToString("00") Then
                        MSG_STR.Value = "正しい報告データを選択して下さい。"
                        MSG_KBN.Value = "1"
                        県読込チェック = False
                        Exit Function
                    End If
                    If sFileName.Substring(7, 4) <> Date.Parse(年度_SV.Value).ToString("yyyy") Then
                        MSG_STR.Value = "対象年度の報告データではありません。"
                        MSG_KBN.Value = "1"
                        県読込チェック = False
                        Exit Function
                    End If
                Next ix
            Catch ex As Exception
                MSG_STR.Value = "サーバーへのファイルアップロードに失敗しました。"
                MSG_KBN.Value = "1"
                県読込チェック = False
                Exit Function
            Finally
            End Try

            '手動としてアップロードのファイル名を生成(サーバー側)
            Try
                ' Saving starts only after every file has passed the checks above, so one bad name
                ' means nothing is saved.
                For ix As Integer = 0 To Request.Files.Count - 1 Step 1
                    Dim svF = Request.Files(ix)
                    '上書き保存する
                    svF.SaveAs(UPLOADPATH + "\" + Path.GetFileName(svF.FileName))
                    '次にKeyに登録しておく
                    I += 1
                    ReDim Preserve ky.UPFILE(I)
                    ky.UPFILE(I).Initialize()
                    ky.UPFILE(I).PATH = UPLOADPATH
                    ky.UPFILE(I).FNAME = Path.GetFileName(svF.FileName)
                Next ix

                If I > -1 Then
                    If Not Session("事FMENU1_FILE") Is Nothing Then
                        Session.Remove("事FMENU1_FILE")
                    End If
                    Session.Add("事FMENU1_FILE", ky.UPFILE)
                End If
            Catch ex As Exception
                MSG_STR.Value = ex.Message
                MSG_KBN.Value = "1"
                県読込チェック = False
                Exit Function
            Finally
            End Try

        End If
        ' YES処理 = "読込選択" lets Button4 and Button5 act on the saved files.
        YES処理.Value = "読込選択"
        県読込チェック = True

    End Function


End Class
