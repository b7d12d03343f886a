' Runs a monthly-report CSV export in the background while the page polls for its outcome on a
' timer. On the first tick, Timer1_Tick packs the query-string fields, the ODBC DSN and a per-run
' result-file path into a ten-slot array and hands it to Task_Run, which calls Check_Main and, for
' kind "O1", 月報CSV出力. That function reads its table and item settings from csv_tblnm and
' csv_tblitem and builds an in-memory DataTable from 保険者マスタ. It fills that table from the selected
' monthly tables, sorts it and writes a Shift-JIS CSV file. It reports back by writing
' "code,message,page" to the result file through cm2.TaskWrite and by storing download info in the
' shared DwnResults dictionary under the same path. Later ticks read that file, move the download
' info into Session("DWNLOAD") and redirect to the page named in its last field.
Imports System.Data.Odbc
Imports System.Text
Imports System.IO
Imports System.Web
Imports System.Web.UI

''' <summary>
''' Each request gets a new instance, so the fields below hold values for that request only; the
''' background export reads them from the instance whose first tick started it.
''' </summary>
Public Class 実行中
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Filled from the session in Page_Load: guserid, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ shape the
    ''' export's file name and log entry, gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ go into the log, and gmenu is the
    ''' redirect target of Err_Rtn.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As String = ""
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String '2019/02/19 選択機能追加
    Dim cm As New ClsCommon
    Dim cm2 As New ClsCommon2       '2019/01/05 月管理機能追加に伴う共通クラス追加
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    Dim pdfpath As String()
    Dim cnt As Integer = 0
    Dim ZeroErrorYoshiki As New List(Of ErrorYoshikiInfo)()
    ''' <summary>
    ''' Shared across requests because the export finishes on a worker thread with no session, while
    ''' a later poll runs in a different page instance; entries are keyed by the result-file path,
    ''' set by 月報CSV出力 and taken out by Timer1_Tick with TryRemove.
    ''' </summary>
    Private Shared ReadOnly DwnResults As New System.Collections.Concurrent.ConcurrentDictionary(Of String, Object)()

    Structure ErrorYoshikiInfo
        Sub New(Hno As Integer, YoshikiName As String)
            _Hno = Hno
            _YoshikiName = YoshikiName
        End Sub
        Public _Hno As Integer
        Public _YoshikiName As String
    End Structure

    ''' <summary>
    ''' Without Session("Param") the user is sent to the login page in timeout mode; otherwise the
    ''' session values are copied into the fields so Err_Rtn and the background export can use them
    ''' without touching the session.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' セッションの存在チェック
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")                               'セッション情報をパラメーターへ格納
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
    ''' The 1000 ms interval marks the first tick, which lengthens the interval to 10 seconds and
    ''' starts the export; every tick then checks the result file and advances the progress label.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim retstr As String
        If Timer1.Interval = 1000 Then
            Timer1.Interval = 10000
            ' A per-run path made of WorkPath, the user id and a timestamp to the millisecond;
            ' kept in ViewState so later postbacks poll the same file, and passed to the export as
            ' the key for both its result text and its DwnResults entry.
            Dim ResultFile As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath") & "\" & guserid & System.DateTime.Now.ToString("yyyyMMddHHmmssfff") & ".tmp"
            ViewState("ResultFile") = ResultFile
            '接続先の取得
            Dim DB_DSN = "kokuho"
            If Not Session("DSN") Is Nothing Then
                DB_DSN = Session("DSN")
            End If

            ' P is a comma-separated list whose fields 0 to 7 are read by 月報CSV出力 as kind, insurer
            ' selection flag, insurer code, log text, start date, end date, settings seq and
            ' download name.
            Dim Para As String = Page.Request.QueryString.Get("P")
            If Para = "" Then
                Err_Rtn("実行処理,月報年報実行処理エラー", "パラメータエラー")
            End If
            Dim PFields As String() = Para.Split(","c)
            Dim PPara(9) As String
            ' At most eight fields are copied, so extra fields are dropped and missing ones stay
            ' Nothing; slots 8 and 9 carry the DSN and the result-file path.
            Array.Copy(PFields, PPara, Math.Min(PFields.Length, 8))
            PPara(8) = DB_DSN
            PPara(9) = ResultFile
            ' The tick returns at once and the export runs on the thread pool, reporting back only
            ' through the result file and DwnResults.
            Task.Run(Sub() Me.Task_Run(PPara))
        End If
        Dim ResultFile2 As String = ViewState("ResultFile")      'function4で作成された月報の一時ファイル2018/8/3編集
        ' An empty result is treated as not finished yet, so the tick only advances the label; a
        ' finished run leaves text of the form code,message,page.
        retstr = cm2.TaskRead(ResultFile2)
        If retstr <> "" Then
            Dim dwnInfo As Object = Nothing
            ' TryRemove both fetches and deletes the entry, so the download info moves into the
            ' session at most once; a failed run stores none, and Session("DWNLOAD") is then left
            ' unchanged.
            If DwnResults.TryRemove(ResultFile2, dwnInfo) Then
                If Not Session("DWNLOAD") Is Nothing Then
                    Session.Remove("DWNLOAD")
                End If
                Session.Add("DWNLOAD", dwnInfo)
            End If
            ' The message can itself contain commas, so the target page is taken from the last
            ' field rather than index 2; a result with fewer than three fields goes through
            ' Err_Rtn with its second field.
            Dim arRes As String() = retstr.Split(",")
            If arRes.Length < 3 Then
                Err_Rtn("実行処理,変更決定実行処理エラー", arRes(1))
            Else
                Response.Redirect(arRes(arRes.Length - 1))
            End If
        End If
        ' One circle per tick up to ten, then cleared and started again.
        If lbMess2.Text.Length < 10 Then
            lbMess2.Text &= "〇"
        Else
            lbMess2.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Runs Check_Main on a further pool thread and blocks until it ends; Wait wraps any failure in
    ''' an AggregateException, and GetBaseException unwraps it so the result file gets the original
    ''' message with code 9 and the return page.
    ''' </summary>
    Private Sub Task_Run(pPara As String())
        Dim retstr As String = ""
        Try
            Task.Run(Sub()
                         retstr = Check_Main(pPara)
                     End Sub).Wait()
        Catch ex As Exception
            cm2.TaskWrite("9," & ex.GetBaseException().Message & ",CSV選択画面.aspx", pPara(9))
        End Try
    End Sub


    ''' <summary>
    ''' When pErr is given, the failure is logged with client address, browser and user
    ''' (Session("USERID") when guserid is empty), with commas in pMsg turned into spaces; in every
    ''' case the user is redirected to gmenu with pMsg in the query string.
    ''' </summary>
    Private Sub Err_Rtn(ByVal pMsg As String, Optional ByVal pErr As String = "")

        If pErr <> "" Then
            Dim ip As String = HttpContext.Current.Request.UserHostAddress
            Dim brws As String = Request.Browser.Browser & Request.Browser.Version
            Dim userid As String = guserid
            If userid = "" AndAlso Not Session("USERID") Is Nothing Then
                userid = Session("USERID")
            End If
            cm.LogWrite("USERIP=" & ip & " BROWSER=" & brws & " USER=" & userid & "  " & pMsg.Replace(",", "  ") & ":" & pErr)
        End If
        Response.Redirect(gmenu & "?msg=" & pMsg)
    End Sub

    ''' <summary>
    ''' Dispatches on the kind in slot 0, where only "O1" runs an export; the returned string stays
    ''' the initial value, since outcomes travel through the result file.
    ''' </summary>
    Private Function Check_Main(pPara As String()) As String
        Dim retstr As String = "9,パラメーターエラー"
        Dim kbn As String = pPara(0)
        Select Case kbn
            Case "O1"
                月報CSV出力(pPara)
        End Select

        Return retstr
    End Function

    ''' <summary>
    ''' Works in passes: table list, item list, work-table columns, skeleton rows per insurer and
    ''' month, data fill per table, then sorting and output. It returns False on every path; success
    ''' or failure is told by the result file, written with code 0 in Finally or code 9 in Catch or
    ''' the no-data branch.
    ''' </summary>
    Private Function 月報CSV出力(pPara As String()) As Boolean
        Dim rtn As Boolean = False
        Dim db As New OdbcDbIf2
        Dim reader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        ' Indexed 1 to 30 by the slot number in csv_tblnm; slot 0 is not used.
        Dim ins_tbl(30) As String 'テーブル名格納
        Dim tblids As Integer = 0
        Dim srctable As String()
        Dim srccol As String()
        Dim itmnm As String()
        Dim COLCNT As Integer = 0
        Dim RECCNT As Integer = 0
        ' Set while reading csv_tblnm: hbc for the getub0/getub02/getue0 group, tbc for the
        ' getuc/getuf group, nbc for any other table except 保険者マスタ; together they decide which
        ' month rows the skeleton pass creates.
        Dim hbc As Integer = 0
        Dim tbc As Integer = 0
        Dim nbc As Integer = 0
        ' Set to 1 after the first tnm or hnm item, so later items with the same number are
        ' skipped and only one TNM and one HNM column exist.
        Dim tnlen As Integer
        Dim hnlen As Integer
        Dim eline As String = ""
        Dim retcod As String = "0"     '0=正常終了,4=エラー終了(一応エラーコード2018/1/26編集)
        Dim perr As Boolean = False

        Dim para As String = pPara(3) '選択項目格納用

        Dim stream As StreamWriter
        Dim ssEnc As Encoding

        Dim strCSV As String = ""
        Dim strToday As String = DateTime.Now.ToString("yyyyMMdd_HHmmss") & DateTime.Now.Millisecond.ToString("000")
        Dim strPath As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath") '2018/11/4「WorkPath」対応 編集
        ' For example gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 1 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 23 give "/DATA_01023_" plus the timestamp;
        ' the file on disk has no extension, and the ".CSV" name is only the download name built
        ' later.
        Dim strFileName As String = "/DATA_" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000") & "_" & strToday      '保存ファイル名
        ssEnc = Encoding.GetEncoding(932)   '書式(Shift-JIS)
        ' Opened before the Try, so a failure here is caught by Task_Run rather than by this
        ' function; code page 932 is Shift-JIS, and False overwrites rather than appends.
        stream = New StreamWriter(strPath & strFileName, False, ssEnc)

        Dim isopen As Boolean = True

        Try
            db.Connect(pPara(8), "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)

            '---------------------------------------------------------------------------------------------------------
            ' 出力内容テーブル取得(出力条件)
            '---------------------------------------------------------------------------------------------------------
            SQLSTR = ""
            SQLSTR = SQLSTR & " SELECT * From csv_tblnm"
            SQLSTR = SQLSTR & " WHERE kind = 'G'"
            ' CInt makes the seq numeric before it enters the SQL text; a non-numeric field throws
            ' and ends in the Catch.
            SQLSTR = SQLSTR & "   AND seq  = " & CInt(pPara(6))
            reader = db.ExecuteSql2(SQLSTR, -1)

            ' Only the first matching row is read. The loop stops at the first NULL slot, skips
            ' empty names and keeps 保険者マスタ out of ins_tbl, so tblids ends as the highest slot
            ' number stored.
            If reader.HasRows = True Then
                reader.Read()
                For ic = 1 To 30
                    If IsDBNull(reader("table" & ic.ToString("00"))) Then
                        Exit For
                    End If
                    If reader("table" & ic.ToString("00")) <> "" Then
                        Select Case reader("table" & ic.ToString("00"))
                            Case "getub0", "getub02", "getue0"
                                hbc = 1                        'テーブル名使用
                            Case "getuc0", "getuc02", "getuc03", "getuc04", "getuc05", "getuf0", "getuf02", "getuf03", "getuf04", "getuf05"
                                tbc = 1                        'テーブル名使用
                            Case Else
                                If reader("table" & ic.ToString("00")).ToString <> "保険者マスタ" Then
                                    nbc = 1                     '表示名使用
                                End If
                        End Select
                        If reader("table" & ic.ToString("00")) <> "保険者マスタ" Then
                            ins_tbl(ic) = reader("table" & ic.ToString("00"))
                            tblids = ic
                        End If
                    End If
                Next
            End If
            reader.Dispose()
            '---------------------------------------------------------------------------------------------------------
            ' データ出力項目取得(出力条件)                                       
            '---------------------------------------------------------------------------------------------------------
            ReDim srctable(0)
            ReDim srccol(0)
            ReDim itmnm(0)

            SQLSTR = ""
            ' Picks the enabled, selected items of this seq in display order; 項目番号１, 項目番号２ and 項目名
            ' come from 項目名 by table and item name through a LEFT join, so unmatched items still
            ' come back.
            SQLSTR = SQLSTR & "SELECT IT.*,KM.項目番号１,KM.項目番号２,KM.項目名"
            SQLSTR = SQLSTR & "  FROM csv_tblitem AS IT"
            SQLSTR = SQLSTR & "      LEFT JOIN 項目名 AS KM"
            SQLSTR = SQLSTR & "             ON(IT.tbl_nm = KM.テーブル名 AND IT.itm_nm = KM.項目番号１)"
            SQLSTR = SQLSTR & " WHERE kind = 'G'"
            SQLSTR = SQLSTR & "   AND seq  = " & CInt(pPara(6))
            SQLSTR = SQLSTR & "   AND use  = 1"
            SQLSTR = SQLSTR & "   AND sel  = 1"
            SQLSTR = SQLSTR & " ORDER BY srt,dseq"

            reader = db.ExecuteSql2(SQLSTR, -1)

            If reader.HasRows = True Then
                While reader.Read
                    'TNM,HNMがある場合はテーブルNMとして処理する
                    If tnlen = 1 And reader("項目番号１") = "tnm" Then
                    Else
                        If hnlen = 1 And reader("項目番号１") = "hnm" Then
                        Else
                            '20210519:追記

                            'リスト個数拡張
                            If reader("項目番号１") = "tnm" Then
                                tnlen = 1
                            End If
                            If reader("項目番号１") = "hnm" Then
                                hnlen = 1
                            End If
                            ' The arrays are 1-based: slot 0 stays empty from the ReDim above, and
                            ' COLCNT is the index of the last item.
                            COLCNT = COLCNT + 1
                            ReDim Preserve srctable(COLCNT)
                            ReDim Preserve srccol(COLCNT)
                            ReDim Preserve itmnm(COLCNT)
                            ' Column name for ordinary items, e.g. "getub0.x" for item x of
                            ' getub0; the fill pass matches the part before the dot to the table
                            ' being read.
                            srctable(COLCNT) = reader("tbl_nm") & "." & reader("itm_nm")
                            srccol(COLCNT) = reader("itm_nm")
                            ' Header text: 項目番号２ padded or cut to 7 characters by LSet, made
                            ' full-width by StrConv, then ":" and 項目名; "A1" becomes full-width
                            ' "Ａ１" followed by five full-width spaces.
                            itmnm(COLCNT) = StrConv(LSet(reader("項目番号２"), 7), vbWide, 0) & ":" & reader("項目名")
                        End If
                    End If
                End While
            End If

            reader.Dispose()
            '---------------------------------------------------------------------------------------------------------
            ' CSVテーブル作成
            '---------------------------------------------------------------------------------------------------------
            Dim dtwrk As New DataTable("WORK")
            ' Slot 0 has no name and is skipped. TCD and HCD become Integer columns so they sort
            ' numerically; NENDO, TUKI, TNM and HNM keep the bare item name so later code can
            ' address them without a table prefix; every other item is named table.item.
            For sc = 0 To (srctable.Length - 1)
                If srccol(sc) <> "" Then
                    Select Case srccol(sc).ToUpper
                        Case "TCD", "HCD"           'TCD,HCDを追加
                            dtwrk.Columns.Add(srccol(sc), GetType(Integer))
                        Case "NENDO", "TUKI", "TNM", "HNM" '//ハードコーディングが望ましくないが高速化であえて
                            dtwrk.Columns.Add(srccol(sc), GetType(String))
                        Case Else
                            dtwrk.Columns.Add(srctable(sc), GetType(String))
                    End Select
                End If
            Next

            '---------------------------------------------------------------------------------------------------------
            ' ファイル名生成
            '---------------------------------------------------------------------------------------------------------
            Dim filename As String = ""

            ' Download name from slot 7 with both half-width and full-width spaces removed.
            filename = pPara(7) & ".CSV"

            filename = filename.Replace(" ", "").Replace("　", "")

            '---------------------------------------------------------------------------------------------------------
            ' ヘッダー項目作成
            '---------------------------------------------------------------------------------------------------------
            For hdc = 1 To COLCNT
                If hdc > 1 Then
                    strCSV = strCSV & ","
                End If
                strCSV = strCSV & itmnm(hdc)
            Next
            stream.WriteLine(strCSV)

            '20210524 追記
            Dim sDateF As String = ""
            Dim sDateT As String = ""
            Dim iTukiC As Integer = 0
            Dim fdate As String = ""

            sDateF = pPara(4)
            sDateT = pPara(5)
            ' Whole months between the two dates; the month loops run from 0 to this value
            ' inclusive, so a start on the 1st of April and an end on the 30th of June give 2 and
            ' three months.
            iTukiC = GetElapsedMonths(CDate(sDateF), CDate(sDateT))


            '---------------------------------------------------------------------------------------------------------
            ' データを抜き出してテーブル内容をworkテーブルに変換します                            
            ' work teble to csv                                                        
            '---------------------------------------------------------------------------------------------------------

            'nendo & tuki
            SQLSTR = " SELECT * FROM 保険者マスタ"
            ' Slot 1 equal to 1 limits the run to the insurer in slot 2; otherwise every 保険者マスタ
            ' row with sel = 1 is used. The fill pass builds the same filter, so both passes see
            ' the same insurers.
            If pPara(1) = 1 Then 'For Vision 8.0 （２０１８／１／２０編集）
                SQLSTR = SQLSTR & " WHERE   保険者マスタ.hcd = " & CInt(pPara(2))
            Else
                SQLSTR = SQLSTR & " WHERE   保険者マスタ.sel = 1"
            End If
            reader = db.ExecuteSql2(SQLSTR, -1)

            Dim row As DataRow

            '20210524 追記 中間報告中に尚且つ仮確定報告が存在する場合は所属レセプトと後期高齢者分も同時に取得する対応
            If reader.HasRows Then
                While reader.Read()
                    ' Skeleton pass: one or two empty rows per insurer and month, keyed by nendo,
                    ' tuki, tcd and hcd, which the fill pass completes; writing them by name needs
                    ' those four items among the selected columns.
                    For jicnt As Integer = 0 To iTukiC
                        row = dtwrk.NewRow()
                        ' Each month is counted from the start date, not from the previous month,
                        ' so AddMonths clamping does not build up: a start on the 31st gives the
                        ' 30th in a 30-day month and the 31st again afterward.
                        fdate = DateTime.Parse(sDateF).AddMonths(jicnt).ToString("yyyy/MM/dd")
                        ' Two-digit month strings compare correctly as text. April to December
                        ' give January 1 of the same year as nendo, January to March give January
                        ' 1 of the year before, so month 02 of year Y yields (Y-1)/01/01.
                        Select Case DateTime.Parse(fdate).ToString("MM")
                            Case "04" To "12"
                                '20210527 追記　所属コードをtnmカラムからnendoに移動
                                row("nendo") = DateTime.Parse(fdate).ToString("yyyy") & "/01/01"
                            Case "01" To "03"
                                '20210527 追記　所属コードをtnmカラムからnendoに移動
                                row("nendo") = DateTime.Parse(DateTime.Parse(fdate).ToString("yyyy") & "/01/01").AddYears(-1).ToString("yyyy/MM/dd")
                        End Select
                        ' With nbc or hbc set, every month of the range gets this row.
                        If nbc = 1 Or hbc = 1 Then '@単費と同じ処理
                            row("tuki") = fdate
                            row("tcd") = reader("TCD")
                            row("hcd") = reader("HCD")
                            If dtwrk.Columns.Contains("TNM") Then
                                row("TNM") = reader("TNM")
                            End If
                            If dtwrk.Columns.Contains("HNM") Then
                                row("HNM") = reader("HNM")
                            End If
                            dtwrk.Rows.Add(row)
                            dtwrk.AcceptChanges()
                        End If
                        ' With only tbc set, April and May are skipped here; for them only the
                        ' prior-year row below is added.
                        If nbc = 0 And hbc = 0 And tbc = 1 And DateTime.Parse(fdate).ToString("MM") <> "04" And DateTime.Parse(fdate).ToString("MM") <> "05" Then
                            row("tuki") = fdate
                            row("tcd") = reader("TCD")
                            row("hcd") = reader("HCD")
                            If dtwrk.Columns.Contains("TNM") Then
                                row("TNM") = reader("TNM")
                            End If
                            If dtwrk.Columns.Contains("HNM") Then
                                row("HNM") = reader("HNM")
                            End If
                            dtwrk.Rows.Add(row)
                            dtwrk.AcceptChanges()
                        End If

                        '2021/05/24 4月5月のゲート処理
                        If (hbc = 1 Or tbc = 1) And (DateTime.Parse(fdate).ToString("MM") = "04" Or DateTime.Parse(fdate).ToString("MM") = "05") Then
                            ' A fresh row is needed because the one above may already be in the
                            ' table.
                            row = dtwrk.NewRow()
                            row("nendo") = DateTime.Parse(DateTime.Parse(fdate).ToString("yyyy") & "/01/01").AddYears(-1).ToString("yyyy/MM/dd")
                            row("tuki") = fdate
                            row("tcd") = reader("TCD")
                            row("hcd") = reader("HCD")
                            If dtwrk.Columns.Contains("TNM") Then
                                row("TNM") = reader("TNM")
                            End If
                            If dtwrk.Columns.Contains("HNM") Then
                                row("HNM") = reader("HNM")
                            End If
                            dtwrk.Rows.Add(row)
                            dtwrk.AcceptChanges()
                        End If

                    Next
                End While
            End If

            reader.Dispose()

            '---------------------------------------------------------------------------------------------------------
            ' 抜き出したデータを テーブルに追加
            '---------------------------------------------------------------------------------------------------------

            '-----------------------------------------------
            ' 保険者マスタループ
            '-----------------------------------------------
            SQLSTR = " SELECT * FROM 保険者マスタ"
            If pPara(1) = 1 Then 'For Vision 8.0 （２０１８／１／２０編集）
                SQLSTR = SQLSTR & " WHERE   保険者マスタ.hcd = " & CInt(pPara(2))
            Else
                SQLSTR = SQLSTR & " WHERE   保険者マスタ.sel = 1"
            End If
            reader = db.ExecuteSql2(SQLSTR, -1)

            If reader.HasRows Then
                '-----------------------------------------------
                ' 保険者マスタループ
                '-----------------------------------------------
                While reader.Read()
                    '-----------------------------------------------
                    ' データ年月ループ
                    ' 出力対象テーブル毎に TCD HCD NENDO TUKI でデータを取得します。
                    '20210524 追記
                    '-----------------------------------------------

                    For jicnt As Integer = 0 To iTukiC
                        fdate = DateTime.Parse(sDateF).AddMonths(jicnt).ToString("yyyy/MM/dd")

                        '-----------------------------------------------
                        ' 選択テーブルループ
                        '-----------------------------------------------
                        For tc = 1 To (tblids) '20181222編集
                            SQLSTR = ""
                            SQLSTR = SQLSTR & "SELECT * FROM " & ins_tbl(tc) '20181221標準修正対応 編集
                            SQLSTR = SQLSTR & " WHERE TCD=" & reader("tcd") & " AND HCD=" & reader("hcd")

                            SQLSTR = SQLSTR & "   AND TUKI='" & fdate & "'"

                            Dim reader2 As OdbcDataReader = Nothing
                            reader2 = db.ExecuteSql2(SQLSTR, -1)
                            If reader.HasRows Then
                                '-----------------------------------------------
                                ' テーブルデータループ
                                ' 選択項目毎に抜き出した内容をwork テーブルへ格納します
                                '-----------------------------------------------
                                While reader2.Read()
                                    Dim NENDO As String = reader2("nendo")
                                    Dim drsSelect As DataRow()
                                    '中間報告の抜き出し（順番同じ保険者はcloneもみていったほうがよい）
                                    drsSelect = dtwrk.Select("NENDO='" + NENDO + "' AND TUKI='" + fdate + "' AND HCD=" & reader("HCD"))
                                    If Not drsSelect Is Nothing Then

                                        If drsSelect.Length > 0 Then
                                            For Each selRow In drsSelect
                                                For sc = 1 To (COLCNT)                 'workテーブルカラムループ
                                                    ' Only items of the table just read are copied; key
                                                    ' columns are skipped because the skeleton pass
                                                    ' already set them.
                                                    If srctable(sc).Split(".")(0) = ins_tbl(tc) Then                     '20181221標準修正対応

                                                        Select Case srccol(sc).ToUpper
                                                            Case "TCD", "HCD", "NENDO", "TUKI", "TNM", "HNM"                          'TCD,HCDは項目に存在しないので対象外にする
                                                            Case Else
                                                                selRow.BeginEdit()
                                                                selRow(srctable(sc)) = reader2(srccol(sc))
                                                                selRow.EndEdit()
                                                        End Select
                                                    End If
                                                Next
                                                dtwrk.AcceptChanges()
                                            Next
                                        End If
                                    End If
                                End While
                            End If
                            reader2.Close()
                            reader2 = Nothing

                        Next
                    Next

                End While
            End If

            reader.Close()
            reader = Nothing


            '---------------------------------------------------------------------------------------------------------
            ' データ出力
            '---------------------------------------------------------------------------------------------------------
            'CSVファイルに書き出しする時の 並び順番 'データテーブル取得                                       
            Dim dtsort As DataTable
            ' TCD and HCD are Integer columns and NENDO and TUKI are yyyy/MM/dd strings, so this
            ' sort orders codes numerically and dates chronologically.
            Dim dvsort As New DataView(dtwrk)
            dvsort.Sort = "TCD,HCD,NENDO,TUKI"
            dtsort = dvsort.ToTable

            Dim drsort As DataRow()
            drsort = dtsort.Select              '2018/10/20
            If Not drsort Is Nothing Then
                If drsort.Length > 0 Then
                    Dim drow As DataRow
                    For Each drow In dtsort.Rows
                        strCSV = ""
                        For dc = 1 To COLCNT
                            If dc > 1 Then
                                strCSV = strCSV & ","
                            End If

                            'CSV出力時点で、第二引数に'%'を拾った場合、文字列の頭のゼロが保護されないため一部編集 2019/09/10
                            Select Case True
                                ' Like without a wildcard acts as an equality test. Date items are
                                ' reformatted to yyyy/MM/dd, NENDO and TUKI read from their bare
                                ' columns and the others from table.item; NULL or empty gives an
                                ' empty field.
                                Case srccol(dc).ToUpper Like "NENDO", srccol(dc).ToUpper Like "TUKI", srccol(dc).ToUpper Like "開始年月日", srccol(dc).ToUpper Like "CDATE", srccol(dc).ToUpper Like "FDATE"
                                    Dim dcol As String = If(srccol(dc).ToUpper = "NENDO" OrElse srccol(dc).ToUpper = "TUKI", srccol(dc), srctable(dc))
                                    If Not IsDBNull(drow(dcol)) Then
                                        If drow(dcol) <> "" Then
                                            strCSV = strCSV & Date.Parse(drow(dcol)).ToString("yyyy/MM/dd")
                                        Else
                                            strCSV = strCSV & "" & ""
                                        End If
                                    Else
                                        strCSV = strCSV & "" & ""
                                    End If

                                ' Key values are wrapped in double quotes.
                                Case srccol(dc).ToUpper Like "TCD", srccol(dc).ToUpper Like "HCD", srccol(dc).ToUpper Like "TNM", srccol(dc).ToUpper Like "HNM"
                                    strCSV = strCSV & """" & drow(srccol(dc)) & """"
                                ' MSG and MOJI items are quoted only when they contain a comma, so
                                ' their text stays one field.
                                Case srccol(dc).ToUpper Like "MSG*", srccol(dc).ToUpper Like "MOJI*"
                                    If Not IsDBNull(drow(srctable(dc))) Then
                                        If drow(srctable(dc)).ToString.IndexOf(",") >= 0 Then
                                            strCSV = strCSV & """" & drow(srctable(dc)) & """"
                                        Else
                                            strCSV = strCSV & "" & drow(srctable(dc))
                                        End If
                                    Else
                                        strCSV = strCSV & "" & ""
                                    End If
                                Case Else
                                    strCSV = strCSV & drow(srctable(dc))
                            End Select
                        Next
                        stream.WriteLine(strCSV)
                        RECCNT = RECCNT + 1
                    Next
                End If
            End If

            stream.Close()
            isopen = False

            '20190110 計算結果無し時の表示修正
            If RECCNT = 0 Then
                ' エラーメッセージ
                '2019/01/05 月管理機能追加に伴う処理追加
                eline = "出力対象データが有りませんでした。"
                ' perr set to True keeps Finally from writing a success line over this code 9
                ' result.
                cm2.TaskWrite("9," & eline & ",CSV選択画面.aspx", pPara(9))
                perr = 1
                Return rtn
            End If

            Dim DWNName As String = pPara(7) '2018/10/20
            ' Log_Put runs inside the Try, so a failed log insert turns the run into a code 9
            ' result and no download is offered.
            Log_Put(db, guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, para, "事業月報", "月報ＣＳＶ出力:" & DWNName)
            eline = DWNName & "を出力しました。"

            '実行中.aspx連携 2018/10/20
            Dim tmpDWNLOADInfo As New cls共有
            tmpDWNLOADInfo.DWNFILE.Initialize()
            tmpDWNLOADInfo.DWNFILE.DWNNAME = filename
            tmpDWNLOADInfo.DWNFILE.DWNPATH = strPath & strFileName
            ' Stored before Finally writes the code 0 result, so by the time a poll sees the
            ' result file the download info is waiting under the same key.
            DwnResults(pPara(9)) = tmpDWNLOADInfo.DWNFILE
            '実行中.aspx連携ここまで 2018/10/20

        Catch ex As Exception
            ' As in the no-data branch, perr stops Finally from writing a success line over this
            ' result.
            eline = ex.Message
            '2019/01/05 月管理機能追加に伴う処理追加
            cm2.TaskWrite("9," & eline & ",CSV選択画面.aspx", pPara(9))
            perr = 1
            Return rtn
        Finally
            ' Runs on every path, including the early returns: disconnects, closes the stream if
            ' the normal close was not reached, and writes the success result only when no error
            ' branch set perr.
            db.Disconnect()
            If isopen Then
                stream.Close()   '追加2018/4/8
            End If
            If perr = 0 Then
                Dim msg As String = ""
                If retcod = "0" Then
                    msg = "0," & eline & ",CSV選択画面.aspx"
                Else
                    msg = retcod & "," & eline & ",CSV選択画面.aspx"
                End If
                cm2.TaskWrite(msg, pPara(9))
            End If

        End Try

        Return rtn
    End Function
    ''' <summary>
    ''' 業務ログ書き込み
    ''' </summary>
    ''' <param name="pdb">コネクションオブジェクト</param>
    ''' <param name="pId">ユーザーID</param>
    ''' <param name="pNendo">ログ情報：年度</param>
    ''' <param name="pTuki">ログ情報：月</param>
    ''' <param name="pHnam">ログ情報：保険者名</param>
    ''' <param name="pGyomu">ログ情報：業務機能名（例：基準管理）</param>
    ''' <param name="pExp">ログ情報：説明（操作説明（例：XXXボタンクリック））</param>
    ''' <param name="pDel">削除フラグ（有：*）</param>
    Public Function Log_Put(pdb As OdbcDbIf2, pId As String, pNendo As String, pTuki As String, pHnam As String,
                                    pGyomu As String, pExp As String, Optional pDel As String = "") As Boolean
        Dim SQLSTR As String

        Dim rtn As Boolean = False

        ' Each value has single quotes doubled before it goes into its SQL literal; date and time
        ' come from the server clock as yyyy/MM/dd and HH:mm:ss.
        SQLSTR = "insert into log情報 (id,nendo,tuki,hnm,業務,動作内容,日付,時間,削除flg) "
        SQLSTR = SQLSTR & "VALUES('" & Replace(pId, "'", "''") & "','" & Replace(pNendo, "'", "''") & "','" & Replace(pTuki, "'", "''") & "','" & Replace(pHnam, "'", "''") & "','" & Replace(pGyomu, "'", "''") & "','" & Replace(pExp, "'", "''") & "','"
        SQLSTR = SQLSTR & Now.ToString("yyyy/MM/dd") & "','" & Now.ToString("HH:mm:ss") & "','" & Replace(pDel, "'", "''") & "');"
        Try
            pdb.ExecuteSql(SQLSTR, -1)
            rtn = True
            Exit Try
        Catch ex As Exception
            ' Failures are rethrown with a "Log_Put" prefix and the original as inner exception,
            ' so the caller's handler reports the message.
            Throw New Exception("Log_Put " & ex.Message, ex)
        Finally

        End Try
        Return rtn
    End Function

    '20210524 追記
    ''' <summary>
    ''' 経過月取得
    ''' </summary>
    ''' <param name="baseDay">開始年月日</param>
    ''' <param name="day">終了年月日</param>
    ''' <returns>baseDayからdayまでの経過月</returns>
    Private Function GetElapsedMonths(baseDay As DateTime, day As DateTime) As Integer
        ' An end before the start counts as zero months, so the month loops still run once.
        If (day < baseDay) Then
            Return 0
        End If

        ' Calendar month difference, then adjusted by day of month: a start on the 15th of January
        ' and an end on the 10th of March give 2, then 1, because the 10th is before the 15th and
        ' is not a month end.
        Dim months As Integer = ((day.Year - baseDay.Year) * 12) + (day.Month - baseDay.Month)

        If (baseDay.Day <= day.Day) Then
            Return months
        End If

        ' An end on the last day of its month counts as a full month even if the start day is
        ' later: a start on the 31st of January and an end on the 28th of a 28-day February give
        ' 1.
        If (day.Day = DateTime.DaysInMonth(day.Year, day.Month) AndAlso day.Day <= baseDay.Day) Then
            Return months
        End If

        Return months - 1
    End Function


    ''' <summary>
    ''' 経過年取得
    ''' </summary>
    ''' <param name="baseDay">基準となる日付</param>
    ''' <param name="day">対象日付</param>
    ''' <returns>baseDayからdayまでの経過年</returns>
    Private Function GetElapsedYears(baseDay As DateTime, day As DateTime) As Integer
        ' Full months divided by 12 with integer division, so 23 months give 1.
        Return GetElapsedMonths(baseDay, day) \ 12
    End Function
End Class
