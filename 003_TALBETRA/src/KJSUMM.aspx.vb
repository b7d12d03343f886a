' Runs a long aggregation job for one prefecture and year in the background while the browser
' polls its progress through a timer. On the first timer tick the page builds a parameter list
' from the query string, the data source name and a result file path for this run, then starts the
' job on a separate task and returns at once. Sum01 (kind "JJ") or Sum02 (kind "JH") drives
' ClsSumm through a fixed sequence of steps and writes "M,step,total" lines to the result file as
' it goes. It then updates the status table in Prs_JSK集 and writes "0,title,page" on success or
' "9,message" on failure. Every tick reads that file back and either updates the progress label,
' redirects to the page named in the success line, or goes to Err_Rtn; the file path travels
' between postbacks in view state.
Option Explicit On
Imports System.Threading.Tasks
Imports System.Data.Odbc
Public Class JSUMM
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Login user id taken from the session parameters; it forms part of the result file name and
    ''' goes into error log lines.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Copied from the session parameters; the background job passes it to ClsSumm, uses it in the
    ''' existence checks of Sum02 and hands it to Prs_JSK集 to choose the rows to update.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Year value from the session parameters; the job hands it to ClsSumm and writes it as NENDO
    ''' in SQL text, where the Date becomes a string in the current culture's default format.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    ''' <summary>
    ''' Menu page that Err_Rtn redirects to, with the error text in the msg query value.
    ''' </summary>
    Dim gmenu As String
    ''市町村用
    Dim gikbn1 As Integer                       '依頼区分１
    Dim gikbn2 As Integer                       '依頼区分２
    Dim gikbn3 As Integer                       '依頼区分３
    Dim gskbn1 As String                        '作成区分１(有無)
    Dim gskbn2 As String                        '作成区分２(有無)
    Dim gskbn3 As String                        '作成区分３
    Dim gchkkey As String
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Used in this page only for the error log line written by Err_Rtn.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Reads and writes the result file; the background job writes to it and every tick reads it,
    ''' using the same path.
    ''' </summary>
    Dim cm2 As New ClsCommon2
    ''' <summary>
    ''' Replaced in Page_Load by the copy kept in the session; the success branch of the tick
    ''' changes its gmenu and writes it back.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Dim pdfpath() As String
    Dim cnt As Integer = 0                  '処理順格納要素数
    Dim g有無f1(99)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Restores the login context on each request, including every timer postback, because each
    ''' postback runs on a new page instance. When the session has no parameters the user is sent to
    ''' the login page, and Response.Redirect ends the response there, so the copies below run only
    ''' when the session holds them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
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
    ''集計処理タイマー
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' An interval of 1000 marks the first tick. Raising it to 10000 just below makes later
        ' ticks skip this block, so the job is started once per page, and it also sets the polling
        ' period for the rest of the run.
        If Timer1.Interval = 1000 Then
            Dim xPara() As String
            ''表示
            Timer1.Interval = 10000

            ' WorkPath from the application settings is the folder that holds the result files of
            ' all runs.
            Dim xxpath As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
            Dim gResultFile As String
            ' The file name is the user id plus a timestamp down to milliseconds.
            gResultFile = xxpath & "\" & guserid & DateTime.Now.ToString("yyyyMMddHHmmssfff") & ".tmp"
            ' Each tick runs on a new page instance, so the path has to live in the page's view
            ' state to be found again on the next poll.
            ViewState("ResultFile") = gResultFile

            ' A default data source name is used unless the session names another one.
            Dim gDSN As String = "kokuho"
            If Session("DSN") IsNot Nothing Then gDSN = Session("DSN")

            Dim rtn As String
            ' P holds the job kind and sub-code, for example "JH,99". A missing P gives Nothing,
            ' which VB compares equal to "", so it also takes the error path; Err_Rtn redirects
            ' and ends the response, so the split below is not reached.
            rtn = Page.Request.QueryString.Get("P")
            If rtn = "" Then
                Err_Rtn("県集計処理,実績報告集計処理エラー", "パラメータエラー")
            End If
            Dim xArgs() As String = rtn.Split(","c)
            ' Only the first two values of P are kept, so "JH,99,x" becomes "JH,99" before the
            ' data source and file path are added.
            If xArgs.Length > 2 Then
                rtn = xArgs(0) & "," & xArgs(1)
            End If
            rtn &= "," & gDSN
            ' The job parameters are now kind, sub-code, data source and result file path, for
            ' example {"JH","99",dsn,path}. The job reads them by position 1, 2 and 3, which lines
            ' up only when P carried at least two values.
            rtn &= "," & gResultFile
            xPara = rtn.Split(",")
            ''メインを子タスクで起動
            Task.Run(Sub() Task_Run(xPara))
            ' The first label uses the same totals that Sum01 (5) and Sum02 (100) write in their
            ' progress lines; any other kind shows only the start text.
            If xPara(0) = "JJ" Then
                lbMess2.Text = "処理状況：" & "1" & " / " & "5"
            ElseIf xPara(0) = "JH" Then
                lbMess2.Text = "処理状況：" & "1" & " / " & "100"
            Else
                lbMess2.Text = "処理状況：" & "開始"
            End If
        End If

        '' 一時ファイルを読込
        Dim rfile As String
        ' On later ticks the file path comes back from view state, since the setup block above no
        ' longer runs.
        rfile = CType(ViewState("ResultFile"), String)
        '' 一時ファイルを読込
        Dim mParam As String = cm2.TaskRead(rfile)
        ''一時ファイル読込が0以外（処理中）
        If mParam <> "" Then
            ' Lines are "0,title,page" on success, "M,step,total" for progress and "9,message" on
            ' failure. A comma inside the failure message splits it, so only the text before that
            ' comma reaches rPara(1).
            Dim rPara() As String = mParam.Split(",")
            ' A line without a comma matches none of these forms, so its whole text goes to the
            ' error path.
            If rPara.Length < 2 Then
                '異常発生
                Err_Rtn("県集計処理,実績報告集計処理エラー", mParam)
            End If
            Select Case rPara(0)
                Case "0"
                    ''正常終了
                    pm.gmenu = rPara(2)
                    Session("Param") = pm
                    Response.Redirect(rPara(2))                             ''呼出元に戻る
                Case "M"
                    ''表示
                    lbMess2.Text = "処理状況：" & Val(rPara(1)) & " / " & Val(rPara(2))
                Case "9"

                    ''異常終了
                    Err_Rtn("県集計処理,実績報告集計処理エラー", rPara(1))
                    Exit Sub
            End Select
        End If


    End Sub
    ''メインの実行
    Private Sub Task_Run(pPara() As String)
        ' Runs Tenki_Main on one more task and waits for it; the wait blocks only the task started
        ' from the tick, not the request, and the returned text is not used.
        Dim Rtn As String = ""
        Task.Run(Sub() Rtn = Tenki_Main(pPara)).Wait()
    End Sub
    ''エラーログ出力
    Private Sub Err_Rtn(pMsg As String, Optional pErr As String = "")
        ' Logging happens only when an error detail is given. The redirect at the end happens in
        ' every case and goes to gmenu, so it depends on Page_Load having filled that field.
        If pErr <> "" Then
            Dim xIP As String
            Dim xBrowser As String
            Dim xGuserid As String
            ''ログイン情報
            xIP = System.Web.HttpContext.Current.Request.UserHostAddress
            ' Browser name followed directly by its version, as reported by the request.
            xBrowser = Request.Browser.Browser & Request.Browser.Version
            xGuserid = guserid
            ' When the page has no user id, the value stored under USERID in the session is used;
            ' if that is also missing the log line carries an empty user.
            If xGuserid = "" Then
                If Session("USERID") IsNot Nothing Then
                    xGuserid = Session("USERID")
                End If
            End If
            ' Commas in the message become two spaces, so "県集計処理,実績報告集計処理エラー" is logged as two
            ' space-separated parts, followed by a colon and the error detail.
            cm.LogWrite("USERIP=" & xIP & " BROWSER=" & xBrowser & " USER=" & xGuserid & "  " & pMsg.Replace(",", "  ") & ":" & pErr)
        End If
        ' The message keeps its comma in the redirect. Response.Redirect ends the response, so
        ' code after a call to Err_Rtn does not run.
        Response.Redirect(gmenu & "?msg=" & pMsg)
    End Sub
    Private Function Tenki_Main(pPara() As String) As String
        ''　第1引数   処理区分    "JJ"：実績報告　　"JH"：実績報告等

        Dim rtn As String = "9,パラメーターエラー"

        ' Kind "JJ" runs Sum01 and "JH" runs Sum02. Any other kind runs neither, so nothing in
        ' this code writes to the result file and the page keeps showing its start text.
        Select Case pPara(0)
            Case "JJ"
                Sum01(pPara)
            Case "JH"
                Sum02(pPara)
        End Select
        Return rtn

    End Function
    ''' <summary>
    ''' Runs the JB61 and JB62 series of ClsSumm steps on one open connection and reports progress
    ''' against a total of 5. It then marks the status rows through Prs_JSK集 and writes the success
    ''' line that names JMENU3.aspx. Any exception is written as "9,message" so the polling page can
    ''' show it.
    ''' </summary>
    Private Function Sum01(pPara() As String) As String

        Dim clsSumm As New ClsSumm

        '   クラス生成
        Dim xDSN As String = pPara(2)

        clsSumm.gBack = True

        Dim msgWork As String = "ok"
        ' Conect is True only between a successful Open and the normal Close, so the Finally block
        ' closes the connection only when an exception skipped that Close.
        Dim Conect As Boolean = False
        ' Max_cnt is the denominator shown on the page; Work_cnt counts the progress lines written
        ' so far.
        Dim Max_cnt As Integer = 5
        Dim Work_cnt As Integer = 0

        Try
            clsSumm.Open(xDSN)
            Conect = True

            clsSumm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ

            clsSumm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Prefecture and year stay fixed for the whole run; insurer 0 and division 0 are
            ' starting settings that each block below overrides before its own steps.
            clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
            clsSumm.gdiv = 0   '  全て

            ' Sub-code "11" runs only the JB61 block, "12" only the JB62 block and "99" both, in
            ' that order. Any other sub-code skips both and goes straight to the status update and
            ' the success line.
            If pPara(1) = "99" Or pPara(1) = "11" Then
                Work_cnt += 1
                ' Progress is reported before the block starts. With "99" the lines read 1/5 and
                ' 2/5 for the two blocks and 3/5 before the status update; with "11" or "12" they
                ' read 1/5 and 2/5.
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gdiv = 0   '  全て
                ' The first step runs twice on the same object, first with insurer 888 and then
                ' with 999. Steps 2 to 9 that follow run with 999 still set and division 0.
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888  '  月間計算の時、888　（有無で判定するため）
                clsSumm.JB61集1()
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  年計算の時、999
                clsSumm.JB61集1()

                clsSumm.JB61集2()
                clsSumm.JB61集3()
                clsSumm.JB61集35()
                clsSumm.JB61集4()
                clsSumm.JB61集45()
                clsSumm.JB61集5()
                clsSumm.JB61集6()
                clsSumm.JB61集7()
                clsSumm.JB61集75()
                clsSumm.JB61集8()
                clsSumm.JB61集85()
                clsSumm.JB61集9()

            End If


            ' The JB62 block repeats the JB61 sequence step for step, with the same insurer and
            ' division settings.
            If pPara(1) = "99" Or pPara(1) = "12" Then
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gdiv = 0   '  全て
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888  '  月間計算の時、888　（有無で判定するため）
                clsSumm.JB62集1()
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  年計算の時、999
                clsSumm.JB62集1()

                clsSumm.JB62集2()
                clsSumm.JB62集3()
                clsSumm.JB62集35()
                clsSumm.JB62集4()
                clsSumm.JB62集45()
                clsSumm.JB62集5()
                clsSumm.JB62集6()
                clsSumm.JB62集7()
                clsSumm.JB62集75()
                clsSumm.JB62集8()
                clsSumm.JB62集85()
                clsSumm.JB62集9()

            End If
            ' The aggregation connection is closed and Conect cleared before Prs_JSK集, which opens
            ' its own connection, so the Finally block does not close it a second time.
            clsSumm.Close()
            Conect = False
            Work_cnt += 1
            cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
            ' An error in Prs_JSK集 is passed up to the Catch below, so the success line is not
            ' written.
            Prs_JSK集(pPara, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            ' The success line has three values; the tick reads the third as the page to redirect
            ' to.
            Dim Rtn As String = "0,県集計処理,"
            '  JMENU3.aspx  追加
            Rtn &= "JMENU3.aspx"
            cm2.TaskWrite(Rtn, pPara(3))
        Catch ex As Exception
            msgWork = "ng"
            ' A failure in any step skips the remaining steps and the success line. The Finally
            ' block then closes the connection if it is still open.
            cm2.TaskWrite("9," & ex.Message, pPara(3))
        Finally
            If Conect Then
                clsSumm.Close()
            End If
        End Try

        Return msgWork
    End Function
    ''' <summary>
    ''' Runs the twelve JH step groups on one ClsSumm connection; sub-codes "1" to "10", "13" and
    ''' "14" pick one group, and "99" runs them all in order. Each step is reported against a fixed
    ''' total of 100. With "99" the groups write 86 progress lines and the line before the status
    ''' update reads 87/100, so the total is a fixed denominator rather than a step count.
    ''' Afterwards the method updates the status table and writes the same success line as Sum01.
    ''' </summary>
    Private Function Sum02(pPara() As String) As String
        Dim clsSumm As New ClsSumm

        '   クラス生成
        Dim xDSN As String = pPara(2)

        clsSumm.gBack = True

        Dim msgWork As String = "ok"
        Dim Conect As Boolean = False
        ' Fixed denominator for the progress lines of this job kind.
        Dim Max_cnt As Integer = 100
        Dim Work_cnt As Integer = 0

        Try
            clsSumm.Open(xDSN)
            Conect = True

            clsSumm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ

            clsSumm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
            clsSumm.gdiv = 0   '  全て

            ' Groups 1 to 5 share one pattern, each pass preceded by its own progress line: a
            ' yearly pass with insurer 999 and gdiv 1, a monthly pass with 888 and gdiv 2, and a
            ' single pass with 0 and gdiv 3.
            If pPara(1) = "99" Or pPara(1) = "1" Then
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　年　集２
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  年計算の時、999
                clsSumm.gdiv = 1
                clsSumm.JBB0集1()
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　月　集２
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888  '  月間計算の時、888　（有無で判定するため）
                clsSumm.gdiv = 2
                clsSumm.JBB0集2()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　単　集２
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
                clsSumm.gdiv = 3
                clsSumm.JBB0集3()
            End If

            If pPara(1) = "99" Or pPara(1) = "2" Then
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　年　集１
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  年計算の時、999
                clsSumm.gdiv = 1
                ' In this group each pass runs its A step before the matching plain step.
                clsSumm.JBC11集1A()
                clsSumm.JBC11集1()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　月　集１
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888  '  月間計算の時、888　（有無で判定するため）
                clsSumm.gdiv = 2
                clsSumm.JBC11集2A()
                clsSumm.JBC11集2()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　単　集１
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
                clsSumm.gdiv = 3
                clsSumm.JBC11集3A()
                clsSumm.JBC11集3()
            End If


            If pPara(1) = "99" Or pPara(1) = "3" Then
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　年　集２
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  年計算の時、999
                clsSumm.gdiv = 1
                clsSumm.JBC12集1()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　月　集２
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888  '  月間計算の時、888　（有無で判定するため）
                clsSumm.gdiv = 2
                clsSumm.JBC12集2()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　単　集２
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
                clsSumm.gdiv = 3
                clsSumm.JBC12集3()
            End If


            If pPara(1) = "99" Or pPara(1) = "4" Then
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　年　集４
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  年計算の時、999
                clsSumm.gdiv = 1
                clsSumm.JBC13集1()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　月　集４
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888  '  月間計算の時、888　（有無で判定するため）
                clsSumm.gdiv = 2
                clsSumm.JBC13集2()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　単　集４
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
                clsSumm.gdiv = 3
                clsSumm.JBC13集3()
            End If


            If pPara(1) = "99" Or pPara(1) = "5" Then
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　年　後期高齢者集計
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  年計算の時、999
                clsSumm.gdiv = 1
                clsSumm.JBC2集1()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　月　後期高齢者集計
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888  '  月間計算の時、888　（有無で判定するため）
                clsSumm.gdiv = 2
                clsSumm.JBC2集2()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　単　後期高齢者集計
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
                clsSumm.gdiv = 3
                clsSumm.JBC2集3()
            End If


            ' Group 6 runs the same four calls for each division value 1 to 9, 12 to 15 and 17 to
            ' 20, seventeen passes in all, with insurer 0. The division is set on the object and
            ' also passed as the argument to JB4集2 and JB4集3.
            If pPara(1) = "99" Or pPara(1) = "6" Then
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 1
                ' Each pass calls JB4集0 first, then the step for its own division, then JB4集2 and
                ' JB4集3.
                clsSumm.JB4集0()
                clsSumm.JB401集()
                clsSumm.JB4集2(1)
                clsSumm.JB4集3(1)

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 2
                clsSumm.JB4集0()
                clsSumm.JB402集()
                clsSumm.JB4集2(2)
                clsSumm.JB4集3(2)

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 3
                clsSumm.JB4集0()
                clsSumm.JB403集()
                clsSumm.JB4集2(3)
                clsSumm.JB4集3(3)

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 4
                clsSumm.JB4集0()
                clsSumm.JB404集()
                clsSumm.JB4集2(4)
                clsSumm.JB4集3(4)

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 5
                clsSumm.JB4集0()
                clsSumm.JB405集()
                clsSumm.JB4集2(5)
                clsSumm.JB4集3(5)

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 6
                clsSumm.JB4集0()
                clsSumm.JB406集()
                clsSumm.JB4集2(6)
                clsSumm.JB4集3(6)

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 7
                clsSumm.JB4集0()
                clsSumm.JB407集()
                clsSumm.JB4集2(7)
                clsSumm.JB4集3(7)


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 8
                clsSumm.JB4集0()
                clsSumm.JB408集()
                clsSumm.JB4集2(8)
                clsSumm.JB4集3(8)

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 9
                clsSumm.JB4集0()
                clsSumm.JB409集()
                clsSumm.JB4集2(9)
                clsSumm.JB4集3(9)

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 12
                clsSumm.JB4集0()
                clsSumm.JB412集()
                clsSumm.JB4集2(12)
                clsSumm.JB4集3(12)

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 13
                clsSumm.JB4集0()
                clsSumm.JB413集()
                clsSumm.JB4集2(13)
                clsSumm.JB4集3(13)

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 14
                clsSumm.JB4集0()
                clsSumm.JB414集()
                clsSumm.JB4集2(14)
                clsSumm.JB4集3(14)

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 15
                clsSumm.JB4集0()
                clsSumm.JB415集()
                clsSumm.JB4集2(15)
                clsSumm.JB4集3(15)

                '  追加　2020/04/17
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 17
                clsSumm.JB4集0()
                clsSumm.JB417集()
                clsSumm.JB4集2(17)
                clsSumm.JB4集3(17)

                '  追加　2020/04/17
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 18
                clsSumm.JB4集0()
                clsSumm.JB418集()
                clsSumm.JB4集2(18)
                clsSumm.JB4集3(18)

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 19
                clsSumm.JB4集0()
                clsSumm.JB419集()
                clsSumm.JB4集2(19)
                clsSumm.JB4集3(19)

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 20
                clsSumm.JB4集0()
                clsSumm.JB420集()
                clsSumm.JB4集2(20)
                clsSumm.JB4集3(20)


            End If

            ' Group 7 is a single progress step that runs three JB51 calls with insurer 0 and
            ' division 0.
            If pPara(1) = "99" Or pPara(1) = "7" Then
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''現物併用集計      2020/02/13    
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB51集1()
                clsSumm.JB51集3()
                clsSumm.JB51集4()
            End If

            If pPara(1) = "99" Or pPara(1) = "8" Then
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　単独特便　XXXX　修了見込額無くし　2015/10/20　ＳＴＡＲＴ
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
                ' Group 8 runs divisions 1 to 6 in turn. Each calls JB52集1 and then its own step,
                ' ending in 9, A, B, C, D and E respectively.
                clsSumm.gdiv = 1   '  全て
                clsSumm.JB52集1()

                clsSumm.JB52集9()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　国保組織　XXXX　修了見込額無くし　2015/10/20　ＳＴＡＲＴ
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
                clsSumm.gdiv = 2   '  全て
                clsSumm.JB52集1()

                clsSumm.JB52集A()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　退職　XXXX　修了見込額無くし　2015/10/20　ＳＴＡＲＴ
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
                clsSumm.gdiv = 3   '  全て
                clsSumm.JB52集1()

                clsSumm.JB52集B()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　被扶養　XXXX　修了見込額無くし　2015/10/20　ＳＴＡＲＴ
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
                clsSumm.gdiv = 4   '  全て
                clsSumm.JB52集1()

                clsSumm.JB52集C()

                ''　　　日雇　　追加 2012/08/01
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
                clsSumm.gdiv = 5   '  全て
                clsSumm.JB52集1()

                clsSumm.JB52集D()

                ''　後期高齢者　追加 2012/09/07
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  ０　全て
                clsSumm.gdiv = 6   '  全て
                clsSumm.JB52集1()

                clsSumm.JB52集E()

            End If
            ''総括報告（保険者用）処理
            If pPara(1) = "99" Or pPara(1) = "9" Then
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''前期高齢者　追加　2019/11/05
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  年計算の時、999
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB53集0()

                clsSumm.JB53集1()
                clsSumm.JB53集2()
                clsSumm.JB53集3()
                clsSumm.JB53集6()
                clsSumm.JB53集7()
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''後期高齢者準備金　追加　2018/08/08
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  年計算の時、999
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB54集0()

                clsSumm.JB54集1()
                clsSumm.JB53集2()
                clsSumm.JB54集3()
                clsSumm.JB53集6()
                clsSumm.JB54集7()
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　一般拠出金等額　追加　2019/06/10
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  年計算の時、999
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB55集0()

                clsSumm.JB55集1()
                clsSumm.JB53集2()
                clsSumm.JB55集3()
                clsSumm.JB53集6()
                clsSumm.JB55集7()
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　特定保険者拠出金等額　追加　2019/06/10
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  年計算の時、999
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB56集0()

                clsSumm.JB56集1()
                clsSumm.JB53集2()
                clsSumm.JB56集3()
                clsSumm.JB53集6()
                clsSumm.JB56集7()
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　特定健診・特定保健指導　追加　2008/04/30
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888  '  月間計算の時、888　（有無で判定するため）
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB57集0()

                clsSumm.JB57集1()
                clsSumm.JB53集2()
                clsSumm.JB57集3()
                clsSumm.JB53集6()
                clsSumm.JB57集7()
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''特定保険者健診・保健指導 2008.12.30
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888  '  月間計算の時、888　（有無で判定するため）
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB58集0()

                clsSumm.JB58集1()
                clsSumm.JB53集2()
                clsSumm.JB58集3()
                clsSumm.JB53集6()
                clsSumm.JB58集7()
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''特定保険者　支払基金　2008.12.30
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888  '  月間計算の時、888　（有無で判定するため）
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB59集0()

                clsSumm.JB59集1()
                clsSumm.JB53集2()
                clsSumm.JB59集3()
                clsSumm.JB53集6()
                clsSumm.JB59集7()
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''　　　　　　　　退職者医療　　追加　2008/04/30
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888  '  月間計算の時、888　（有無で判定するため）
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB5A集0()

                clsSumm.JB5A集1()
                clsSumm.JB53集2()
                clsSumm.JB5A集3()
                clsSumm.JB53集6()
                clsSumm.JB5A集7()
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''総括報告(前期高齢除く)
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  年計算の時、999
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB5B集0()

                ' 5B runs the 集1 steps of 53 to 56 again, and 5C below does the same for 57 to 5A,
                ' so these steps run twice within the group.
                clsSumm.JB53集1()
                clsSumm.JB54集1()
                clsSumm.JB55集1()
                clsSumm.JB56集1()
                clsSumm.JB53集2()
                clsSumm.JB5B集6()
                clsSumm.JB53集6()
                clsSumm.JB5B集A()
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                ''総括報告（退職）
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888  '  月間計算の時、888　（有無で判定するため）
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB5C集0()

                clsSumm.JB57集1()
                clsSumm.JB58集1()
                clsSumm.JB59集1()
                clsSumm.JB5A集1()
                clsSumm.JB53集2()
                clsSumm.JB5C集6()
                clsSumm.JB53集6()
                clsSumm.JB5C集A()
            End If
            ''総括報告（被保険者数）処理
            If pPara(1) = "99" Or pPara(1) = "10" Then
                ' Group 10 is a single step of four JB5D calls with insurer 0.
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB5D集0()

                clsSumm.JB5D集1()
                clsSumm.JB5D集2()
                clsSumm.JB5D集3()
            End If

            If pPara(1) = "99" Or pPara(1) = "13" Then
                ' Group 13 has two steps, JB81 and JB82, each running its 集0 to 集3 calls in order
                ' with insurer 0.
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  月計
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB81集0()

                clsSumm.JB81集1()
                clsSumm.JB81集2()
                clsSumm.JB81集3()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0   '  月計
                clsSumm.gdiv = 0   '  全て
                clsSumm.JB82集0()

                clsSumm.JB82集1()
                clsSumm.JB82集2()
                clsSumm.JB82集3()


            End If

            If pPara(1) = "99" Or pPara(1) = "14" Then
                ' Group 14 has thirty-four steps with one progress line each, all with insurer
                ' 999. gdiv is 0 except for J05H (1) and J09002 to J09004 (1, 2 and 3).
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.JBG公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J05公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 1   '  全て

                clsSumm.J05H公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07011公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07013公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07015公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07016公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07021公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07022公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07023公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07024公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07025公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07026公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07031公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07032公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07033公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07034公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07035公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07036公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07041公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07043公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07045公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J07046公集1()
                ''  後期高齢者関連を追加 2013/05/14
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                ' The 集0 and 集1 calls run only when ClsSumm.Exist returns True for this table and
                ' the year's HCD 999 condition, while the 集2 call runs either way. J01 and JK41
                ' below follow the same pattern.
                If clsSumm.Exist(2, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY07001C公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
                    clsSumm.J0600B公集0()

                    clsSumm.J0600B公集1()
                End If

                clsSumm.J0600B公集2()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J09001公集1()


                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 1   '  全て

                clsSumm.J09002公集1()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 2   '  全て

                clsSumm.J09003公集1()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 3   '  全て

                clsSumm.J09004公集1()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J09005公集1()

                ''２０１３　再配布分
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J09006公集1()

                '  支払基金追加 2012/02/30
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                clsSumm.J10公集1()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                ' Checks JISY01公 for the year's HCD 999 rows before the J01 集0 and 集1 calls;
                ' J01公集2 runs whatever the result.
                If clsSumm.Exist(2, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY01公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then     '####20160702 ADD
                    ''　支払基金処理（市町村データより）　　2015/02/16
                    clsSumm.J01公集0()


                    clsSumm.J01公集1()
                End If

                clsSumm.J01公集2()


                '  高確法拠出金      2013/11/13
                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て

                ' Checks JISK04公 in the same way before the JK41 集0 and 集1 calls; JK41公集2 runs
                ' whatever the result.
                If clsSumm.Exist(2, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISK04公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
                    clsSumm.JK41公集0()

                    clsSumm.JK41公集1()
                End If

                clsSumm.JK41公集2()

                Work_cnt += 1
                cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
                clsSumm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999  '  月計
                clsSumm.gdiv = 0   '  全て


                ''　高確法分収金         2013/10/15
                clsSumm.JK41B公集0()

                clsSumm.JK41B公集1()

                clsSumm.JK41B公集2()
            End If
            ' As in Sum01, the aggregation connection is closed before the status update, so
            ' Finally does not close it twice.
            clsSumm.Close()
            Conect = False

            ' With "99" this line reads 87/100.
            Work_cnt += 1
            cm2.TaskWrite("M," & Work_cnt.ToString & "," & Max_cnt.ToString, pPara(3))
            Prs_JSK集(pPara, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Dim Rtn As String = "0,県集計処理,"
            Rtn &= "JMENU3.aspx"
            cm2.TaskWrite(Rtn, pPara(3))     ' 追加　2020/06/01
        Catch ex As Exception
            msgWork = "ng"
            cm2.TaskWrite("9," & ex.Message, pPara(3))
        Finally
            If Conect Then
                clsSumm.Close()
            End If
        End Try

        Return msgWork
    End Function
    ''' <summary>
    ''' Marks the run in 状況県F for each insurer master row of the prefecture that has HCD 0, using
    ''' its own ODBC connection to the data source in pPara(2). For each row it first updates the
    ''' status row for the year with DIV 'J'. When ExecuteSql5 returns 0 it inserts a new row with
    ''' the same flag values.
    ''' </summary>
    Private Sub Prs_JSK集(pPara() As String, gTCD As Integer, gNENDO As Date)
        Dim rDr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim odbcDB As New OdbcDbIf2
        ''DSNを設定
        Dim gDSN As String = pPara(2)

        strSQL = ""
        strSQL &= " SELECT * FROM 保険者マスタ"
        ' Because of this filter every row read has HCD 0, so the status row touched is the
        ' prefecture-level row for TCD.
        strSQL &= "  WHERE TCD=" & gTCD & " AND HCD=0"
        Try
            Dim rtn As Integer
            ' This connection is separate from the ClsSumm connection, which Sum01 and Sum02 close
            ' before calling this method.
            odbcDB.Connect(gDSN, "kokuho", "kokuho", -1)
            rDr = odbcDB.ExecuteSql2(strSQL, -1)

            ' When no master row matches, no status row is written and the method ends without
            ' error.
            If rDr.HasRows = True Then
                While rDr.Read
                    strSQL = ""
                    strSQL &= "UPDATE 状況県F"
                    strSQL &= "   SET 保険者F = 1"
                    strSQL &= "      ,ﾁｪｯｸ未F = 0"
                    strSQL &= "      ,集計F   = 1"
                    strSQL &= "      ,印刷F   = 1"
                    strSQL &= "      ,ﾌﾛｯﾋﾟｨF = 1"
                    strSQL &= "      ,完了F   = 0"
                    ' The check date and time come from the server clock. Date values, here and
                    ' for NENDO, enter the SQL text in the current culture's default string
                    ' format.
                    strSQL &= "      ,ﾁｪｯｸ日付 = '" & Date.Today & "'"
                    strSQL &= "      ,ﾁｪｯｸ時間 = '" & Date.Now.ToLongTimeString() & "'"
                    strSQL &= "      ,印刷日付 = Null"
                    strSQL &= "      ,印刷時間 = Null"
                    strSQL &= " WHERE NENDO = '" & gNENDO & "'"
                    strSQL &= "   AND TCD  = " & rDr.Item("TCD")
                    strSQL &= "   AND HCD  = " & rDr.Item("HCD")
                    strSQL &= "   AND DIV  = 'J'"
                    rtn = odbcDB.ExecuteSql5(strSQL, -1)
                    ' A return of 0 from the update is taken to mean no status row exists yet. The
                    ' insert then adds one with TUKI Null and the same flags, plus ﾁｪｯｸF set to 1,
                    ' a column the update does not touch.
                    If rtn = 0 Then
                        strSQL = ""
                        strSQL &= "INSERT INTO 状況県F"
                        strSQL &= "  ("
                        strSQL &= "   NENDO"
                        strSQL &= "  ,TUKI"
                        strSQL &= "  ,TCD"
                        strSQL &= "  ,HCD"
                        strSQL &= "  ,DIV"
                        strSQL &= "  ,保険者F"
                        strSQL &= "  ,ﾁｪｯｸF"
                        strSQL &= "  ,ﾁｪｯｸ未F"
                        strSQL &= "  ,集計F"
                        strSQL &= "  ,印刷F"
                        strSQL &= "  ,ﾌﾛｯﾋﾟｨF"
                        strSQL &= "  ,完了F"
                        strSQL &= "  ,ﾁｪｯｸ日付"
                        strSQL &= "  ,ﾁｪｯｸ時間"
                        strSQL &= "  ,印刷日付"
                        strSQL &= "  ,印刷時間"
                        strSQL &= ") Values  ("
                        strSQL &= "'" & gNENDO & "'"
                        strSQL &= ",Null"
                        strSQL &= "," & rDr.Item("TCD")
                        strSQL &= "," & rDr.Item("HCD")
                        strSQL &= ",'J'"
                        strSQL &= ",1"
                        strSQL &= ",1"
                        strSQL &= ",0"
                        strSQL &= ",1"
                        strSQL &= ",1"
                        strSQL &= ",1"
                        strSQL &= ",0"
                        strSQL &= ",'" & Date.Today & "'"
                        strSQL &= ",'" & Date.Now.ToLongTimeString() & "'"
                        strSQL &= ",Null"
                        strSQL &= ",Null"
                        strSQL &= ")"
                        rtn = odbcDB.ExecuteSql5(strSQL, -1)
                    End If
                End While
            End If
        Catch ex As Exception
            ' The error is passed back to Sum01 or Sum02, which write it to the result file.
            Throw New Exception("Prs_JSK集 " & ex.Message, ex)
        Finally
            ' The reader is disposed and the connection closed whether or not a statement failed.
            If Not rDr Is Nothing Then rDr.Dispose()
            odbcDB.Disconnect()

        End Try

    End Sub
    ''' <summary>
    ''' Runs SELECT pData FROM pTable, adding WHERE pCond when a condition is given, on the data
    ''' source in pPara(2). pKbn 1 returns True when at least one row comes back; any other pKbn
    ''' returns True when none does, so pKbn 2 with an empty result gives True. Errors are rethrown
    ''' with the method name in front.
    ''' </summary>
    Public Function Exist(pPara() As String, pKbn As Integer, pTable As String, pData As String, Optional pCond As String = "") As Boolean

        Dim rBool As Boolean = False        ''戻り値(0)

        Dim odbcDB As New OdbcDbIf2
        Dim rDr As OdbcDataReader = Nothing
        ''DSNを設定
        Dim gDSN As String = pPara(2)

        Dim strSQL As String = ""

        ' For example, pData TCD, pTable T and pCond "HCD = 999" give SELECT TCD FROM T WHERE HCD
        ' = 999;
        strSQL = "SELECT " & pData & " FROM " & pTable

        If pCond <> "" Then
            strSQL &= " WHERE " & pCond
        End If

        strSQL &= ";"

        Try
            ' Opens its own connection for this single query; Finally disposes the reader and
            ' disconnects even when the query fails.
            odbcDB.Connect(gDSN, "kokuho", "kokuho", -1)

            rDr = odbcDB.ExecuteSql2(strSQL, -1)
            If rDr.HasRows = True Then
                If pKbn = 1 Then
                    rBool = True
                Else
                    rBool = False
                End If
            Else
                If pKbn = 1 Then
                    rBool = False
                Else
                    rBool = True
                End If
            End If
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        Finally
            If Not rDr Is Nothing Then rDr.Dispose()
            odbcDB.Disconnect()
        End Try
        Return rBool

    End Function

    ''' <summary>
    ''' Opens pName in a new browser window named pTitle, 900 by 750 pixels, once the page has been
    ''' rendered.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Random().Next(99999) gives 0 to 99998, formatted as five digits for the script key, so
        ' repeated calls on one page usually get distinct keys; a key registered twice on the same
        ' page is added only once.
        Dim cval As Integer = New Random().Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & cval.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & "</" & "script>")
    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines in a browser alert, then closes the window.
    ''' </summary>
    Private Sub JMsgBox2(pMsg1 As String, pMsg2 As String)
        Dim xMsg As String
        ' pMsg2 loses line breaks and both kinds of quote, since any of them would end or split
        ' the single-quoted alert string.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        xMsg = "alert('" & pMsg1 & "\n" & pMsg2 & "');window.close();"
        ' The block is registered under the key Error with script tags added, so a second call on
        ' the same page does not register it again.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Error", xMsg, True)
    End Sub
End Class
