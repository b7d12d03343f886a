' A page that runs a long 実績報告 import in the background while a timer polls its progress and
' result. Page_Load copies the session parameter set into fields. The first Timer1 tick builds a
' per-user, timestamped result-file path, keeps it in view state and starts Check_Main on a pool
' thread; the tick also snapshots the session FMENU1R record into gFMENU1R for that thread. 読込処理
' writes "flag,message,target" lines to the result file through cm2.TaskWrite. Every tick reads
' that line back and either updates the progress label or stores RET/MES in the session FMENU1R
' and redirects.
Partial Public Class 実行中
    Inherits System.Web.UI.Page

    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As String = ""
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    Private gchkkey As String
    Private gupdchk(8) As String

    Private cm As New ClsCommon
    Private cm2 As New ClsCommon2
    Private pm As New ClsCommon.Param_Struct
    Private pdfpath() As String

    Dim cnt As Integer = 0
    Dim ZeroErrorYoshiki As New List(Of ErrorYoshikiInfo)
    Private ky As New cls共有
    ''' <summary>
    ''' Filled on the request thread in Timer1_Tick just before the task starts, so 読込処理 takes the
    ''' FMENU1R paths, kill list and counters from this field rather than from the session.
    ''' </summary>
    Private gFMENU1R As cls共有.tag_FMENU1R

    ''' <summary>
    ''' With no "Param" in the session the user is sent to the login page in timeout mode; otherwise
    ''' every g-field is copied from the stored Param_Struct, so all later handlers work on these
    ''' copies.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If (Session("Param") Is Nothing) Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")

        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
    End Sub

    ''' <summary>
    ''' A tick does two things: when the 1000 ms interval marks the start-up tick it launches the
    ''' job, and on every tick, including that one, it polls the result file and acts on its flag.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim File As String

        Dim readData As String

        ' Raising the interval to 10000 makes this start-up block run only once per page, because
        ' later ticks no longer match 1000.
        If Timer1.Interval = 1000 Then
            Timer1.Interval = 10000

            '2019/07/29 タスク一覧対応 結果ファイル名設定 START
            '読込処理結果ファイル
            Dim savetbl As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath") & "\" & guserid & DateTime.Now.ToString("yyyyMMddHHmmssfff") & ".tmp"
            ' Later ticks of this page read this same path from its view state.
            ViewState("ResultFile") = savetbl
            '2019/07/29 タスク一覧対応 結果ファイル名設定 E N D

            Dim f1 As String = "kokuho"
            ' The ODBC data source name defaults to "kokuho" and is overridden by the session
            ' "DSN" value when one is present.
            If Session("DSN") IsNot Nothing Then
                f1 = CType(Session("DSN"), String)
            End If
            ' P must be five comma-separated values; a blank or mismatched P goes to Err_Rtn,
            ' which logs it and redirects to the menu page.
            Dim P As String = Page.Request.QueryString.Get("P")
            If P = "" Then
                Err_Rtn("実行処理,実績報告実行処理エラー", "パラメータエラー")
            End If
            Dim pPara() As String = P.Split(","c)
            If pPara.Length <> 5 Then
                Err_Rtn("実行処理,実績報告実行処理エラー", "パラメータエラー")
            End If
            ' The array grows from 5 to 7 slots so that the task receives the DSN in slot 5 and
            ' the result-file path in slot 6, which 読込処理 reads as pFILEPATH and pSECFILEPATH.
            ReDim Preserve pPara(6)
            pPara(5) = f1
            pPara(6) = savetbl
            ' The label starts at 1 / 2300 to match the first "M,   1,2300" line that 読込処理 writes.
            If pPara(0) = "I1" Then
                Me.lbMess2.Text = "処理状況：   1 / 2300"
            End If

            gFMENU1R = CType(Session("事FMENU1R"), cls共有.tag_FMENU1R)
            ' The task is not awaited, so the tick returns at once and the page learns of progress
            ' only through the result file.
            Task.Run(Sub() Task_Run(pPara))
        End If

        File = CType(ViewState("ResultFile"), String)


        '読込データがあるか確認
        readData = cm2.TaskRead(File)

        ' The line is split on commas into flag, message or count, and target page; for example
        ' "M,   1,2300" becomes "M", "   1", "2300".
        If readData <> "" Then
            Dim Jobret() As String = readData.Split(","c)

            If Jobret.Length < 3 Then
                Err_Rtn("実行処理,実績報告実行処理エラー", Jobret(1))
            End If

            ' Flags "0", "9" and "7" store the flag and message as RET and MES in the session
            ' FMENU1R, if present, and then redirect to the target in field 2; "M" only updates
            ' the label.
            Select Case Jobret(0)
                Case "0"
                    ' A "0" line only acts when its target is JFDMENU1.aspx, which is the only
                    ' target 読込処理 writes; any other target is ignored and polling continues.
                    If Jobret(2) = "JFDMENU1.aspx" Then
                        If Session("事FMENU1R") IsNot Nothing Then
                            Dim FMENU1R As New cls共有.tag_FMENU1R
                            FMENU1R = CType(Session("事FMENU1R"), cls共有.tag_FMENU1R)
                            FMENU1R.RET = Jobret(0)
                            FMENU1R.MES = Jobret(1)
                            Session("事FMENU1R") = FMENU1R
                        End If
                        Response.Redirect(Jobret(2), True)
                    End If
                Case "M"
                    ' Val trims the padded count, so "   1" and "2300" display as 1 / 2300.
                    Me.lbMess2.Text = "処理状況：" & Val(Jobret(1)) & " / " & Val(Jobret(2))

                Case "9"
                    ' Err_Rtn2 only logs, so the redirect below goes to the target page named in
                    ' the result line instead of to the menu.
                    Err_Rtn2("実行処理,実績報告実行処理エラー", Jobret(1))

                    If Session("事FMENU1R") IsNot Nothing Then
                        Dim FMENU1R As New cls共有.tag_FMENU1R
                        FMENU1R = CType(Session("事FMENU1R"), cls共有.tag_FMENU1R)
                        FMENU1R.RET = Jobret(0)
                        FMENU1R.MES = Jobret(1)
                        Session("事FMENU1R") = FMENU1R
                    End If
                    Response.Redirect(Jobret(2), True)
                Case "7" 'ロック解除ボタンクリック！！
                    If Session("事FMENU1R") IsNot Nothing Then
                        Dim FMENU1R As New cls共有.tag_FMENU1R
                        FMENU1R = CType(Session("事FMENU1R"), cls共有.tag_FMENU1R)
                        FMENU1R.RET = Jobret(0)
                        FMENU1R.MES = Jobret(1)
                        Session("事FMENU1R") = FMENU1R
                    End If
                    Response.Redirect(Jobret(2), True)
                ' This branch also catches the "1" flag that 読込処理 writes when the report file is
                ' missing, so that case ends with a log entry and a redirect to the menu page.
                Case Else
                    Err_Rtn("実行処理,実績報告実行処理エラー", Jobret(1))
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Check_Main runs in a second task that is waited on here; because Task_Run is itself started
    ''' with Task.Run, only a pool thread blocks, and the returned string is discarded.
    ''' </summary>
    Private Sub Task_Run(ByVal pPara() As String)
        Dim ret As String = ""
        Task.Run(
            Sub()
                ret = Check_Main(pPara)
            End Sub).Wait()
    End Sub

    ''' <summary>
    ''' The log line is written only when an error detail is given; the message's commas become
    ''' double spaces, and the redirect to gmenu happens either way.
    ''' </summary>
    Private Sub Err_Rtn(ByVal pMsg As String, Optional ByVal pErr As String = "")
        Dim user_ip As String
        Dim browser_info As String
        Dim userid As String

        If pErr <> "" Then
            user_ip = System.Web.HttpContext.Current.Request.UserHostAddress
            browser_info = Request.Browser.Browser & Request.Browser.Version
            userid = guserid
            If userid = "" AndAlso Not Session("USERID") Is Nothing Then
                userid = Session("USERID")
            End If
            cm.LogWrite("USERIP=" & user_ip & " BROWSER=" & browser_info & " USER=" & userid & "  " & pMsg.Replace(",", "  ") & ":" & pErr)
        End If

        Response.Redirect(gmenu & "?msg=" & pMsg)

    End Sub

    ''' <summary>
    ''' It logs exactly like Err_Rtn but never redirects, leaving navigation to the caller.
    ''' </summary>
    Private Sub Err_Rtn2(ByVal pMsg As String, Optional ByVal pErr As String = "")
        Dim user_ip As String
        Dim browser_info As String
        Dim userid As String

        If pErr <> "" Then
            user_ip = System.Web.HttpContext.Current.Request.UserHostAddress
            browser_info = Request.Browser.Browser & Request.Browser.Version
            userid = guserid
            If userid = "" AndAlso Not Session("USERID") Is Nothing Then
                userid = Session("USERID")
            End If
            cm.LogWrite("USERIP=" & user_ip & " BROWSER=" & browser_info & " USER=" & userid & "  " & pMsg.Replace(",", "  ") & ":" & pErr)
        End If

    End Sub

    ''' <summary>
    ''' The return value is preset to a parameter-error line and never changed; only mode "I1" runs
    ''' 読込処理, and the real outcome reaches the page through the result file.
    ''' </summary>
    Private Function Check_Main(pPara() As String) As String

        Check_Main = "9,パラメーターエラー"
        Select Case pPara(0)
            Case "I1"
                読込処理(pPara)
            Case Else
                Exit Function
        End Select

    End Function

    ''' <summary>
    ''' The work happens inside one transaction: validate the uploaded report, load work tables,
    ''' flag insurers that have data, run the follow-up steps and move or delete the uploaded files.
    ''' The Finally block always writes a final "flag,message,JFDMENU1.aspx" line.
    ''' </summary>
    Private Function 読込処理(ByVal pPara() As String) As Boolean

        Dim CTlT As New FPDCLASSjH30
        Dim CFILE As String = ""
        Dim FlOPEN As Boolean = False
        Dim TRANOPEN As Boolean = False

        Dim ERRMSG As String = ""
        Dim SQLLOOK As String = ""
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing

        Dim wNendo As String = ""
        Dim wNendo2 As String = ""
        ' The prefecture number is padded to two digits, for example 7 gives "07", matching the
        ' two characters compared in each record.
        Dim wTCD As String = Val(CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)).ToString("00")
        Dim wHCD As String = Val(CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)).ToString("000")
        Dim wPath As String = ""
        Dim wFold1 As String = ""
        Dim sr As System.IO.StreamReader
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim wRec As String = ""
        Dim wERRCNT As Integer = 0
        Dim KillBuf() As String = Nothing           '削除データ退避用
        Dim KILL_CNT As Integer = -1               '削除データカウンタ
        ReDim KillBuf(0)
        Dim recBuf() As String = Nothing            'データ退避用
        ReDim recBuf(0)
        Dim wCNT1 As Integer = 0
        Dim wCNT2 As Integer = 0

        読込処理 = False
        CTlT.gBack = True

        Dim wERRMSG As String = ""
        Dim wERRFLG As String = "0"
        Dim recread As Boolean = False


        'パラメータ設定
        Dim pHCD0 As String = pPara(1)
        ' Slot 1 picks the file handling at the end ("1" read, "2" update), slot 2 picks the
        ' report file and work table, slot 3 set to "1" enables the DJR step sequence, and slot 4
        ' is the prefecture code used for logging.
        Dim pUPDOWN As String = pPara(2)
        Dim pPath As String = pPara(3)
        Dim pTCD As String = pPara(4)
        Dim pFILEPATH As String = pPara(5)
        Dim pSECFILEPATH As String = pPara(6)

        読込処理 = False

        Try
            ' The year string is parsed twice, once as yyyy/MM/dd for storage and once as a
            ' two-digit year for record checks; for example 2019/04/01 gives "19".
            wNendo = Date.Parse(CStr(gﾈﾝﾄﾞ)).ToString("yyyy/MM/dd")
            wNendo2 = Date.Parse(CStr(gﾈﾝﾄﾞ)).ToString("yy")
            CTlT.Open(pFILEPATH)
            FlOPEN = True
            CTlT.dbj.BeginTransaction()
            TRANOPEN = True

            ' This line is the first progress report the polling tick sees.
            cm2.TaskWrite("M,   1,2300", pSECFILEPATH)

            Dim CTLY As cls共有 = ky
            CTLY.FMENU1R = gFMENU1R


            wPath = CTLY.FMENU1R.pPath
            wFold1 = CTLY.FMENU1R.pFold1
            ReDim KillBuf(CTLY.FMENU1R.KILLBUF.Length)
            KillBuf = CTLY.FMENU1R.KILLBUF
            wERRCNT = CTLY.FMENU1R.ERCNT
            ' IN_CNT doubles as the kill-list length and as the switch for file reading: at -1 no
            ' report file is read, recBuf stays a single empty line and neither municipal nor
            ' union load runs.
            KILL_CNT = CTLY.FMENU1R.IN_CNT

            CTlT.ワーク削除()

            'ファイル確認
            If pUPDOWN = "1" Then
                CFILE = "\JIS07110" '非偶数月実績報告ﾌｧｲﾙ
            Else
                CFILE = "\JIS01000" '偶数月実績報告ﾌｧｲﾙ 共通ﾌｧｲﾙ
            End If

            ' The report is read only when the kill-list count is 0 or more; a missing file ends
            ' the job with flag "1".
            If KILL_CNT > -1 Then
                If System.IO.File.Exists(wPath & "\" & wFold1 & CFILE) = False Then
                    wERRMSG = "「実績報告」のデータではありません。確認して下さい。"
                    wERRFLG = "1"
                    読込処理 = False
                    ' Leaving here still runs Finally, which commits the open transaction
                    ' (including the work-table clearing already done), closes the connection and
                    ' writes the flag "1" result line.
                    Exit Function
                Else
                    '2019/07/29 ID追加対応 READ変更 START
                    sr = New System.IO.StreamReader(String.Concat(wPath, "\", wFold1, CFILE), enc)
                    wRec = sr.ReadToEnd()
                    sr.Close()
                    ' The file is read as Shift-JIS (code page 932) and split on CRLF, so a
                    ' trailing CRLF leaves an empty last element.
                    recBuf = Split(wRec, vbCrLf)
                    '2019/07/29 ID追加対応 READ変更 E N D

                    Dim mm As Boolean = False


                    ' Lines shorter than 7 characters are skipped; any other line must begin with
                    ' the two-digit year and then the prefecture code, for example "1907…" for
                    ' year 19 and prefecture 07, or the job stops with flag "9".
                    For cnt As Integer = 0 To recBuf.Length - 1
                        If recBuf(cnt).Length >= 7 Then
                            If recBuf(cnt).Substring(0, 2) <> wNendo2 Or recBuf(cnt).Substring(2, 2) <> wTCD Then
                                mm = True
                            End If
                        End If
                    Next
                    If mm = True Then
                        wERRMSG = "読込みデータの「年度」又は「都道府県番号」が違います。確認して下さい。"
                        wERRFLG = "9"
                        読込処理 = False
                        Exit Function
                    End If

                    Dim ss As New System.IO.DirectoryInfo(wPath & "\" & wFold1)
                    ' Every file under the upload folder, subfolders included, is recorded in
                    ' FILENAME after the table is emptied, so the table lists only this upload.
                    Dim allFiles = ss.EnumerateFiles("*.*", System.IO.SearchOption.AllDirectories)

                    SQLLOOK = "DELETE FROM FILENAME"
                    CTlT.dbj.ExecuteSql5(SQLLOOK)

                    Dim file As System.IO.FileInfo

                    For Each file In allFiles
                        SQLLOOK = ""
                        SQLLOOK = SQLLOOK & "INSERT INTO FILENAME"
                        SQLLOOK = SQLLOOK & "(ファイル名"
                        SQLLOOK = SQLLOOK & ",NENDO"
                        SQLLOOK = SQLLOOK & ",TCD) VALUES("
                        ' Names are upper-cased and single quotes doubled so they can sit in a
                        ' quoted SQL literal; the prefecture code is inserted unquoted.
                        SQLLOOK = SQLLOOK & "'" & file.Name.ToUpper().Replace("'", "''") & "'"
                        SQLLOOK = SQLLOOK & ",'" & wNendo & "'"
                        SQLLOOK = SQLLOOK & "," & wTCD
                        SQLLOOK = SQLLOOK & ")"

                        CTlT.dbj.ExecuteSql5(SQLLOOK)

                    Next

                    CTlT.WORK_SET(0)

                End If

            End If

            ' Rolling back and clearing TRANOPEN here stops Finally from committing, so a nonzero
            ' error count from FMENU1R discards all work done so far.
            If wERRCNT > 0 Then
                wERRMSG = "読込に失敗しました。"
                wERRFLG = "9"
                If TRANOPEN = True Then
                    TRANOPEN = False
                    CTlT.dbj.RollbackTransaction()
                End If
                読込処理 = False
                Exit Function
            End If

            ' Characters 4–6 hold the insurer number; any current-year line below 300 enables the
            ' municipal load. For example "1907125" sets wCNT1, and "1907301" triggers the second
            ' loop below, which enables the union load.
            For cnt As Integer = 0 To recBuf.Length - 1
                If recBuf(cnt).Length < 7 Then

                ElseIf recBuf(cnt).Substring(0, 2) = wNendo2 And Val(recBuf(cnt).Substring(4, 3)) < 300 Then
                    wCNT1 = 1
                    Exit For
                End If
            Next
            For cnt As Integer = 0 To recBuf.Length - 1
                If recBuf(cnt).Length < 7 Then

                ElseIf recBuf(cnt).Substring(0, 2) = wNendo2 And Val(recBuf(cnt).Substring(4, 3)) > 299 Then
                    wCNT2 = 1
                    Exit For
                End If
            Next

            '保険者毎にワークへ読込み
            ワーク読込共通(CTlT, wNendo, wPath & "\" & wFold1, pSECFILEPATH)
            If wCNT1 = 1 Then
                ワーク読込市町村(CTlT, wNendo, wPath & "\" & wFold1, pSECFILEPATH)
            End If
            If wCNT2 = 1 Then
                ワーク読込組合(CTlT, wNendo, wPath & "\" & wFold1, pSECFILEPATH)
            End If

            ' If both work tables are still Nothing after loading, the job fails and rolls back.
            If CTlT.JISYFDW2 Is Nothing And CTlT.JISY01W1 Is Nothing Then
                wERRMSG = "読込に失敗しました。"
                wERRFLG = "9"
                If TRANOPEN = True Then
                    TRANOPEN = False
                    CTlT.dbj.RollbackTransaction()
                End If
                読込処理 = False
                Exit Function
            End If

            CTlT.SORT_TBL("JISYFDW2", "様式", "REC", "", "", "", "")
            If pPath = "1" Then
                CTlT.DJRK0400()
                CTlT.DJRK0400B()
                CTlT.DJRK0402()
                CTlT.DJRK0402B()
                CTlT.DJRY0100()
                CTlT.DJRY04001()
                CTlT.DJRY04002()
                CTlT.DJRY04003()
                CTlT.DJRY04004()
                CTlT.DJRYFDW2()
            End If

            '保険者名称の設定
            Dim wsql As String
            wsql = ""
            wsql = wsql & "SELECT * FROM 保険者マスタ"
            wsql = wsql & " ORDER BY HCD"
            ' Loading the rows into a DataTable lets the ODBC reader close before the UPDATE
            ' statements run on the same connection.
            rs = CTlT.dbj.ExecuteSql2(wsql)
            Dim dtHKN As New System.Data.DataTable
            dtHKN.Load(rs)
            rs.Close()
            Dim rd As System.Data.DataTableReader = dtHKN.CreateDataReader()

            'データ件数を取得
            If rd.HasRows Then
                Do While rd.Read
                    If pUPDOWN = "1" Then
                        ' An insurer is marked SEL=1 when the chosen work table has rows for its
                        ' HCD and TCD; the odd-month file also requires 様式 Y07011.
                        If CTlT.ワーク有(Val(rd("HCD")).ToString("000"), "JISYFDW2", "HCD", "TCD=" & Val(rd("TCD")).ToString("00") & " AND 様式='Y07011'") Then
                            wsql = ""
                            wsql = wsql & "UPDATE 保険者マスタ"
                            wsql = wsql & "  SET SEL=1"
                            wsql = wsql & " WHERE TCD=" & rd("TCD")
                            wsql = wsql & "   AND HCD=" & rd("HCD")

                            CTlT.dbj.ExecuteSql5(wsql)
                        End If
                    Else
                        If CTlT.ワーク有(Val(rd("HCD")).ToString("000"), "JISY01W1", "HCD", "TCD=" & Val(rd("TCD")).ToString("00")) Then
                            wsql = ""
                            wsql = wsql & "UPDATE 保険者マスタ"
                            wsql = wsql & "  SET SEL=1"
                            wsql = wsql & " WHERE TCD=" & rd("TCD")
                            wsql = wsql & "   AND HCD=" & rd("HCD")

                            CTlT.dbj.ExecuteSql5(wsql)
                        End If
                    End If
                Loop
            End If

            CTlT.保険者マスタ_READ()

            読込(CTlT, wNendo, wTCD, pSECFILEPATH)

            '健診_法定_一般
            If pUPDOWN = "1" Then
                JSFD3(CTlT, wNendo)
            Else
                JSFD2(CTlT, wNendo)
                JTFD2(CTlT, wNendo)
            End If

            'JAN作成
            Dim CJAN As New ClsJan
            CJAN.JAN作成(CTlT, wNendo, wTCD, 0, 1, 1, 887)
            CJAN.JAN更新(CTlT, wNendo, wTCD, 0, 1, 1, 887)

            ' Mode "2" adds the JSKCL step and, below, moves the kill-list files from UpPath into
            ' CompPath, overwriting copies already there.
            If pHCD0 = "2" Then
                JSKCL(CTlT, wNendo, wTCD)
            End If


            ' This progress line shows 2300 / 2300 before the file handling and the final result
            ' line.
            cm2.TaskWrite("M,2300,2300", pSECFILEPATH)

            '処理区分：更新
            If pHCD0 = "2" Then
                Dim fPath As String = System.Configuration.ConfigurationManager.AppSettings("CompPath")
                For cnt As Integer = 0 To KILL_CNT - 1
                    Dim wfile As String = KillBuf(cnt)
                    System.IO.File.Copy(System.Configuration.ConfigurationManager.AppSettings("UpPath") & "\" & wfile, fPath & "\" & wfile, True)
                    System.IO.File.Delete(System.Configuration.ConfigurationManager.AppSettings("UpPath") & "\" & wfile)
                Next
            End If

            ' Mode "1" deletes the kill-list files from the upload path instead of moving them;
            ' only the first KILL_CNT entries are handled.
            If pHCD0 = "1" Then '処理区分 ： 読込用
                Dim fPath As String = ""
                For cnt As Integer = 0 To KILL_CNT - 1
                    Dim wfile As String = KillBuf(cnt)
                    System.IO.File.Delete(wPath & "\" & wfile)
                Next
            End If

            ' The whole extracted folder is deleted recursively after the kill-list files are
            ' handled.
            System.IO.Directory.Delete(wPath & "\" & wFold1, True)

            If wERRCNT > 0 Then
                wERRMSG = "読込に失敗した報告データがあります。" & vbCrLf & "「実績報告」データ入力処理が完了しました。"
                wERRFLG = "9"
                If pHCD0 = "1" Then '処理区分 ： 読込用
                    cm.Log_Put2(CTlT.dbj, guserid, wNendo, wNendo, pTCD, "実績報告", "データ入力処理（エラー有）", "")
                Else
                    cm.Log_Put2(CTlT.dbj, guserid, wNendo, wNendo, pTCD, "実績報告", "データ入力処理（エラー有）", "")
                End If
            Else
                If pHCD0 = "1" Then '処理区分 ： 読込用
                    cm.Log_Put2(CTlT.dbj, guserid, wNendo, wNendo, pTCD, "実績報告", "データ入力処理（正常終了）", "")
                Else
                    cm.Log_Put2(CTlT.dbj, guserid, wNendo, wNendo, pTCD, "実績報告", "データ入力処理（正常終了）", "")
                End If
                wERRMSG = "「実績報告」データ入力処理が完了しました。"
                wERRFLG = "0"
            End If

        Catch ex As Exception
            ' With no open connection the log row is skipped, so the result line still reports the failure.
            If FlOPEN = True Then
                cm.Log_Put2(CTlT.dbj, guserid, wNendo, wNendo, pTCD, "実績報告", "データ入力処理（失敗）", "")
            End If
            If TRANOPEN = True Then
                TRANOPEN = False
                CTlT.dbj.RollbackTransaction()
            End If
            wERRMSG = ex.Message
            wERRFLG = "9"
            読込処理 = False
        Finally
            ' A transaction still open here belongs to a successful run or an early exit, so it is
            ' committed; the Catch and error exits clear TRANOPEN after their rollback.
            If TRANOPEN = True Then
                TRANOPEN = False
                CTlT.dbj.CommitTransaction()
            End If


            If FlOPEN = True Then
                'データセットのクローズ
                CTlT.Close()
            End If

            ' recread is never set to True, so this block runs on every exit path and hands the
            ' flag and message to the polling tick.
            If recread = False Then
                Dim JobResult As String = ""
                If wERRFLG = "0" Then
                    JobResult = "0" & "," & wERRMSG & "," & "JFDMENU1.aspx"
                Else
                    JobResult = wERRFLG & "," & wERRMSG & "," & "JFDMENU1.aspx"
                End If

                'ファイルの書き込み
                cm2.TaskWrite(JobResult, pSECFILEPATH)
            End If

        End Try

    End Function

End Class
