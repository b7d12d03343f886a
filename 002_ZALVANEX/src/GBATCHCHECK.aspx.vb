' Runs a batch of data checks in the background and shows their progress on this page through a
' timer. The first Timer1 tick reads a comma-separated parameter list from the query string, adds
' the DSN and a result file path for this run, and starts Check_Main on another thread. Check01 to
' Check04 call checker methods on a ClsCheck or ClsTokuCheck object and write progress lines and
' one closing line to that file through cm2.TaskWrite. Each later tick reads the file with
' cm2.TaskRead and then updates the progress label, redirects to the next page with menu fields
' saved in the session Param, or calls Err_Rtn. Page_Load must fill the page fields from the
' session first, because the check methods read those fields from the page instance while running
' on the background thread.
Imports System.Data.Odbc
Imports System.Threading.Tasks

Public Class GCHECK
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Filled from the session Param in Page_Load on every request, then copied into each checker
    ''' object before a check step runs.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Not kept as loaded: Prs_ParamSet overwrites it before each check step, depending on the form
    ''' code and the month of gﾈﾝｹﾞﾂ.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer

    ''' <summary>
    ''' Menu and selection fields copied from the session Param; Prs_ParamSet clears the gikbn and
    ''' gskbn fields at every check step.
    ''' </summary>
    Dim gmenu As String, gikbn1 As Integer, gikbn2 As Integer, gikbn3 As Integer
    Dim gskbn1 As String, gskbn2 As String, gskbn3 As String
    Dim gchkkey As String, gupdchk(8) As String
    Dim gopt1 As String

    Dim cm As New ClsCommon
    Dim cm2 As New ClsCommon2
    ''' <summary>
    ''' Holds the session Param object. Check04 reads gmenu3 from it for the redirect line, and
    ''' Timer1_Tick writes the finished run's menu fields back into it before storing it in the
    ''' session again.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Dim pdfpath() As String

    Dim cnt As Integer = 0
    Dim g有無f1(99), g有無f2(99)

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' With no session Param the user is sent to the login page in timeout mode; otherwise
        ' every field below is refreshed, because page fields start empty on each postback.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1 : gikbn2 = pm.gikbn2 : gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1 : gskbn2 = pm.gskbn2 : gskbn3 = pm.gskbn3
        gopt1 = pm.gopt1

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim pResultFile As String
        Dim mstr As String
        ' Interval 1000 marks the first tick. Setting it to 10000 right away means the start block
        ' runs once per page, and later ticks only poll the result file every ten seconds.
        If Timer1.Interval = 1000 Then
            Timer1.Interval = 10000
            'パラメータ編集
            ' [一括チェック, 帳票名, PDFファイル名, チェック結果ファイル]

            'chkargsは共通関数のTaskRunで使われるため、文字列配列で渡す
            Dim chkargs As String()
            ' Each run gets its own result file: WorkPath setting, user id and a timestamp down to
            ' milliseconds, so two runs by one user a millisecond apart still get different names.
            pResultFile = System.Configuration.ConfigurationManager.AppSettings("WorkPath") & "\" & guserid & DateTime.Now.ToString("yyyyMMddHHmmssfff") & ".tmp"
            ' Kept in view state so later ticks, which only poll, can find the same file.
            ViewState("ResultFile") = pResultFile

            ' The DSN defaults to "kokuho" unless the login stored another database name in the
            ' session.
            Dim dsn = "kokuho"
            If Session("DSN") IsNot Nothing Then
                dsn = CStr(Session("DSN")) 'ログインデータベース名をセット
            End If
            mstr = Me.Page.Request.QueryString.Get("P")
            If mstr = "" Then Err_Rtn("一括チェック処理,月報一括チェック処理エラー", "パラメータエラー")
            ' G1 and G3 requests come with one field fewer than G2 and G4, so a trailing "0" is
            ' added here to make every request ten fields long before the count check.
            If mstr.Substring(0, 2) = "G1" Or mstr.Substring(0, 2) = "G3" Then '一覧選択ではないため月データのレコードカウントシーケンスを追加
                mstr = mstr & ",0"
            End If
            ' The ten fields are: the check code at index 0, the per-form flags at 1 to 8, and the
            ' numeric selection (hcode) at 9, which Check02 to Check04 read.
            chkargs = mstr.Split(",")
            If chkargs.Length <> 10 Then Err_Rtn("一括チェック処理,月報一括チェック処理エラー", "パラメータエラー")
            ' Grows the array to twelve slots (indexes 0 to 11), so the checks can read the DSN at
            ' index 10 and the result file path at index 11.
            ReDim Preserve chkargs(11)
            chkargs(10) = dsn
            chkargs(11) = pResultFile
            ' Not awaited. The request ends while the checks go on, and from here on the only link
            ' between the running check and this page is the result file.
            Task.Run(Sub() Task_Run(chkargs))
            ' These totals match the step counts each check method reports: 10 for G1 and G2, 17
            ' for G3, 13 for G4. The label shows step 1 until the first progress line comes in.
            If chkargs(0) = "G1" Or chkargs(0) = "G2" Then
                lbMess2.Text = "処理状況：1 / 10"
            ElseIf chkargs(0) = "G3" Then
                lbMess2.Text = "処理状況：1 / 17"
            ElseIf chkargs(0) = "G4" Then
                lbMess2.Text = "処理状況：1 / 13"
            Else
                lbMess2.Text = "処理状況：開始"
            End If
        End If
        ' Page fields are rebuilt on every postback, so the result file path has to come back from
        ' the page's view state. Only the tick that started the batch set it.
        pResultFile = ViewState("ResultFile")
        ' An empty result means the background work has written nothing to act on yet, so this
        ' tick leaves the page as it is.
        Dim res As String = cm2.TaskRead(pResultFile)
        If res <> "" Then
            Dim pSpl As String()
            pSpl = res.Split(",")
            ' A line with fewer than two comma-separated fields cannot be parsed, so the raw text
            ' is logged as the error.
            If pSpl.Length < 2 Then Err_Rtn("一括チェック処理,事業月報一括チェック処理エラー", res)

            ' "0" is the closing line a check writes once it succeeds, "M" is a progress line, and
            ' "9" carries an exception message from a check.
            Select Case pSpl(0)
                Case "0"
                    ' Field positions follow the closing line built in Check01 to Check04. For
                    ' example, with
                    ' "0,一括チェック処理,GMENU11.aspx,GNERR様.aspx,HCD選択.aspx,GNERR様.aspx,GSCK1.aspx,G,,"
                    ' gmenu becomes GMENU11.aspx, the redirect goes to GNERR様.aspx, gmenu3 becomes
                    ' GSCK1.aspx, gskbn1 becomes "G" and gskbn2 becomes empty.
                    pm.gmenu = pSpl(2)
                    pm.gmenu1 = pSpl(4)
                    pm.gmenu2 = pSpl(5)
                    pm.gmenu3 = pSpl(6)
                    pm.gskbn1 = pSpl(7)
                    pm.gskbn2 = pSpl(8)

                    ' The session must be updated before the redirect, so the next page reads the
                    ' new menu fields.
                    Session("Param") = pm
                    Response.Redirect(pSpl(3))
                Case "M"
                    ' A line "M,3,10" shows 3 / 10. Val turns the two fields into numbers.
                    lbMess2.Text = "処理状況：" & Val(pSpl(1)) & " / " & Val(pSpl(2))
                Case "9"
                    Err_Rtn("一括チェック処理,事業月報一括チェック処理エラー", pSpl(1))

            End Select

        End If

    End Sub

    '別スレッドでチェックプロセスを実行する（エラー以外で画面遷移が発生するため）
    Private Sub Task_Run(pPara As String())
        'Check_Mainを非同期で実行し、実行中に待機する
        Dim status As String = ""
        ' The outer task started by Timer1_Tick blocks here until Check_Main returns. The result
        ' reaches the page only through what the check method wrote to the result file.
        Dim t As Task = Task.Run(Sub() status = Check_Main(pPara))
        t.Wait()
    End Sub

    ''' <summary>
    ''' When pErr is not empty, one log line is written with client address, browser, user and
    ''' message, with the message's commas turned into spaces. Without a page user id, the session
    ''' USERID is used.
    ''' </summary>
    Private Sub Err_Rtn(pMsg As String, Optional pErr As String = "")
        If pErr <> "" Then
            Dim uip = HttpContext.Current.Request.UserHostAddress
            Dim browser = Me.Request.Browser.Browser & Me.Request.Browser.Version
            Dim usr = Me.guserid
            If usr = "" AndAlso Session("USERID") IsNot Nothing Then
                usr = CStr(Session("USERID"))
            End If
            cm.LogWrite("USERIP=" & uip & " BROWSER=" & browser & " USER=" & usr & "  " & pMsg.Replace(",", "  ") & ":" & pErr)
        End If
        ' Sends the user back to the menu page from the session with the message in the query
        ' string. Response.Redirect with one argument ends the response, so callers do not go on
        ' past this call.
        Response.Redirect(gmenu & "?msg=" & pMsg)
        Exit Sub
    End Sub

    'パラメータは、共通関数である程度取得済
    Private Function Check_Main(pPara As String()) As String
        Dim rtn As String = "9,パラメーターエラー" '
        Select Case pPara(0)
            Case "G1"
                rtn = Check01(pPara)
            Case "G2"
                rtn = Check02(pPara)
            Case "G3"
                rtn = Check03(pPara)
            Case "G4"
                rtn = Check04(pPara)
            Case Else

        End Select
        Return rtn
    End Function

    ''' <summary>
    ''' Runs checks G1 with no selection code (0 is passed to each checker). Every step first bumps
    ''' cnt and writes "M,cnt,10" to the result file, so the page can show progress. The worst case
    ''' adds up to the 10 shown: start, seven form steps (A, B, C, E, F, BZ, EZ) and the two closing
    ''' steps.
    ''' </summary>
    Private Function Check01(pPara As String()) As String
        Dim cf As New ClsCheck
        Dim dsn As String
        dsn = pPara(10)
        cf.gBack = True
        Dim status As String = "ok"
        Dim opnflg As Boolean = False
        Dim prct As Integer = 10 'チェックロジックの数（表示用）
        Dim cnt As Integer = 0
        Dim chkmode As String = gopt1
        Try

            ' opnflg is set only after Open returns, so Finally closes only a connection that was
            ' really opened.
            cf.Open(dsn)
            opnflg = True
            cnt += 1 'globalのシーケンスの管理
            cm2.TaskWrite("M," & cnt.ToString & "," & prct.ToString, pPara(11)) 'globalのchkシーケンスの管理
            cf.GERRW削()
            ' Each form step runs only if its flag field is 1. VB compares the string field with
            ' the number 1 by converting between types.
            If pPara(1) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & prct.ToString, pPara(11))
                ' Prs_ParamSet must run before the fields are copied, because it changes gﾈﾝﾄﾞ for
                ' this form and cf needs the new value.
                Prs_ParamSet("A")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                ' The string literal is converted to a Date for the comparison, so the checker
                ' version depends on which side of 2026/04/01 and 2018/04/01 gﾈﾝｹﾞﾂ falls.
                If gﾈﾝｹﾞﾂ >= "2026/04/01" Then
                    cf.GA0CHK7(0)
                ElseIf gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GA0CHK6(0)
                Else
                    cf.GA0CHK5(0)
                End If
            End If

            If pPara(2) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & prct.ToString, pPara(11))
                Prs_ParamSet("B")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                If gﾈﾝｹﾞﾂ >= "2026/04/01" Then
                    ' Here the insurer number decides which B check runs: 1 to 299 runs the "1"
                    ' variant, any other number runs the "2" variant.
                    If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
                        cf.GB0CHK91(0)
                    Else
                        cf.GB0CHK92(0)
                    End If
                ElseIf gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
                        cf.GB0CHK81(0)
                    Else
                        cf.GB0CHK82(0)
                    End If
                Else
                    cf.GB0CHK7(0)
                End If
            End If


            If pPara(3) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & prct.ToString, pPara(11))
                Prs_ParamSet("C")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                cf.GC0CHK511(0)
                cf.GC0CHK512(0)
                cf.GC0CHK521(0)
                If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GC0CHK631(0)
                Else
                    cf.GC0CHK531(0)
                End If
            End If

            ' E and F steps are skipped completely from 2026/04/01 onward, and then add no
            ' progress step either.
            If pPara(5) = 1 And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & prct.ToString, pPara(11))
                Prs_ParamSet("E")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GE0CHK6(0)
                Else
                    cf.GE0CHK5(0)
                End If
            End If
            If pPara(6) = 1 And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & prct.ToString, pPara(11))
                Prs_ParamSet("F")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                cf.GF0CHK511(0)
                If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GF0CHK621(0)
                Else
                    cf.GF0CHK521(0)
                End If
            End If

            ' The BZ and EZ steps run only when gﾈﾝｹﾞﾂ falls in April or May. ToString("MM")
            ' always gives two digits, such as "04".
            If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                If pPara(7) = 1 Then
                    cnt += 1 'globalのシーケンスの管理
                    cm2.TaskWrite("M," & cnt.ToString & "," & prct.ToString, pPara(11))
                    Prs_ParamSet("BZ")
                    cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                    cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                    cf.gdiv = Me.gdiv
                    ' The cut-off dates here are one year later than in the B step (2027/04/01 and
                    ' 2019/04/01). Prs_ParamSet also sets gﾈﾝﾄﾞ to the year before for BZ.
                    If gﾈﾝｹﾞﾂ >= "2027/04/01" Then
                        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
                            cf.GB0CHK91(0)
                        Else
                            cf.GB0CHK92(0)
                        End If
                    ElseIf gﾈﾝｹﾞﾂ >= "2019/04/01" Then
                        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
                            cf.GB0CHK81(0)
                        Else
                            cf.GB0CHK82(0)
                        End If
                    Else
                        cf.GB0CHK7(0)
                    End If
                End If

                If pPara(8) = 1 And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                    cnt += 1 'globalのシーケンスの管理
                    cm2.TaskWrite("M," & cnt.ToString & "," & prct.ToString, pPara(11))
                    Prs_ParamSet("EZ")
                    cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                    cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                    cf.gdiv = Me.gdiv
                    If gﾈﾝｹﾞﾂ >= "2019/04/01" Then
                        cf.GE0CHK6(0)
                    Else
                        cf.GE0CHK5(0)
                    End If
                End If
            End If

            cnt += 1 'globalのシーケンスの管理
            cm2.TaskWrite("M," & cnt.ToString & "," & prct.ToString, pPara(11))
            ' After the form checks come two closing steps, GNERR作 and then ERRCD削, each reported
            ' as its own progress step.
            cf.GNERR作(65)

            cnt += 1 'globalのシーケンスの管理
            cm2.TaskWrite("M," & cnt.ToString & "," & prct.ToString, pPara(11))
            cf.ERRCD削()

            '帳票リストに帳票名セット
            Dim mstr As String
            mstr = "0,一括チェック処理,GMENU11.aspx,"
            ' From 2018/04/01 a gopt1 other than "0" or empty moves the last menu page to
            ' H_CHK完.aspx. Before that date the line ends in "0" instead of an empty field.
            If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                If Me.gopt1 = "0" Or Me.gopt1 = "" Then
                    mstr &= "GNERR様.aspx,HCD選択.aspx,GNERR様.aspx,GSCK1.aspx,G,,"
                Else
                    mstr &= "GNERR様.aspx,HCD選択.aspx,GNERR様.aspx,H_CHK完.aspx,G,,"
                End If
            Else
                mstr &= "GNERR様.aspx,HCD選択.aspx,GNERR様.aspx,GSCK1.aspx,G,,0"
            End If
            ' Written last, so the page sees the "0" line only after every check step has finished
            ' without an exception.
            cm2.TaskWrite(mstr, pPara(11))

        Catch ex As Exception
            ' Any exception in the steps turns into a "9" line with the message; the next tick
            ' hands it to Err_Rtn. The status returned is never seen by the page.
            status = "ng"
            cm2.TaskWrite("9," & ex.Message, pPara(11))
        Finally
            If opnflg Then
                cf.Close()
            End If

        End Try

        Return status
    End Function

    ''' <summary>
    ''' Runs the same form steps as Check01 for G2, with 10 steps in all, but passes the selection
    ''' code from pPara(9) to every checker. For B and BZ it runs both insurer-number variants
    ''' instead of picking one.
    ''' </summary>
    Private Function Check02(pPara As String()) As String
        Dim cf As New ClsCheck
        Dim dsn As String
        dsn = pPara(10)
        cf.gBack = True
        Dim status As String = "ok"
        ' Val gives 0 for a field that is empty or not numeric, and 0 leads to the same closing
        ' menus that Check01 uses.
        Dim hcode As Integer = Val(pPara(9))
        Dim opnflg As Boolean = False
        Dim pid As Integer = 10
        Dim cnt As Integer = 0
        Try


            cf.Open(dsn)
            opnflg = True
            cnt += 1 'globalのシーケンスの管理
            cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11)) 'globalのchkシーケンスの管理
            cf.GERRW削()
            If pPara(1) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("A")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                If gﾈﾝｹﾞﾂ >= "2026/04/01" Then
                    cf.GA0CHK7(hcode)
                ElseIf gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GA0CHK6(hcode)
                Else
                    cf.GA0CHK5(hcode)
                End If
            End If

            If pPara(2) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("B")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                If gﾈﾝｹﾞﾂ >= "2026/04/01" Then
                    cf.GB0CHK91(hcode)
                    cf.GB0CHK92(hcode)
                ElseIf gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GB0CHK81(hcode)
                    cf.GB0CHK82(hcode)
                Else
                    cf.GB0CHK7(hcode)
                End If
            End If

            If pPara(3) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("C")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                cf.GC0CHK511(hcode)
                cf.GC0CHK512(hcode)
                cf.GC0CHK521(hcode)
                If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GC0CHK631(hcode)
                Else
                    cf.GC0CHK531(hcode)
                End If
            End If

            If pPara(5) = 1 And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("E")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GE0CHK6(hcode)
                Else
                    cf.GE0CHK5(hcode)
                End If
            End If
            If pPara(6) = 1 And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("F")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                cf.GF0CHK511(hcode)
                If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GF0CHK621(hcode)
                Else
                    cf.GF0CHK521(hcode)
                End If
            End If

            If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                If pPara(7) = 1 Then
                    cnt += 1 'globalのシーケンスの管理
                    cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                    Prs_ParamSet("BZ")
                    cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                    cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                    cf.gdiv = Me.gdiv
                    If gﾈﾝｹﾞﾂ >= "2027/04/01" Then
                        cf.GB0CHK91(hcode)
                        cf.GB0CHK92(hcode)
                    ElseIf gﾈﾝｹﾞﾂ >= "2019/04/01" Then
                        cf.GB0CHK81(hcode)
                        cf.GB0CHK82(hcode)
                    Else
                        cf.GB0CHK7(hcode)
                    End If
                End If

                If pPara(8) = 1 And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                    cnt += 1 'globalのシーケンスの管理
                    cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                    Prs_ParamSet("EZ")
                    cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                    cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                    cf.gdiv = Me.gdiv
                    If gﾈﾝｹﾞﾂ >= "2019/04/01" Then
                        cf.GE0CHK6(hcode)
                    Else
                        cf.GE0CHK5(hcode)
                    End If
                End If
            End If

            '共通部分
            cnt += 1 'globalのシーケンスの管理
            cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
            cf.GNERR作(65)
            cnt += 1 'globalのシーケンスの管理
            cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
            cf.ERRCD削()

            '帳票リストに帳票名セット
            Dim mstr As String
            mstr = "0,一括チェック処理,GMENU21.aspx,"
            ' With a selection code, the run redirects to HCD選択.aspx and uses GSCK2.aspx with an
            ' "F" in the gskbn2 field; with hcode 0 it behaves like G1.
            If hcode = 0 Then
                mstr &= "GNERR様.aspx,HCD選択.aspx,GNERR様.aspx,GSCK1.aspx,G,,"
            Else
                mstr &= "HCD選択.aspx,HCD選択.aspx,GNERR様.aspx,GSCK2.aspx,G,F,"
            End If
            cm2.TaskWrite(mstr, pPara(11))

        Catch ex As Exception
            status = "ng"
            cm2.TaskWrite("9," & ex.Message, pPara(11))
        Finally
            If opnflg Then
                cf.Close()
            End If

        End Try

        Return status
    End Function

    ''' <summary>
    ''' Runs the G3 checks in three passes over one checker, with the insurer number forced to 0,
    ''' then 999, then 888 instead of the session value. The worst case is 17 steps: the start step,
    ''' six form steps in the first pass, four in each later pass, and the two closing steps.
    ''' </summary>
    Private Function Check03(pPara As String()) As String
        Dim cf As New ClsCheck
        Dim dsn As String
        dsn = pPara(10)
        cf.gBack = True
        Dim status As String = "ok"
        Dim hcode As Integer = Val(pPara(9))
        Dim opnflg As Boolean = False
        Dim pid As Integer = 17 'チェックロジックの数（表示用）
        Dim cnt As Integer = 0
        Try

            cf.Open(dsn)
            opnflg = True
            ' Prefecture, month and gdiv are set once for all three passes. Only gﾈﾝﾄﾞ is set
            ' again at each step, because Prs_ParamSet changes it per form.
            cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
            cf.gdiv = Me.gdiv
            cnt += 1 'globalのシーケンスの管理
            cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11)) 'globalのchkシーケンスの管理
            cf.GERRW削()
            ' The first pass, with insurer number 0, covers forms A, B, E, F, BZ and EZ but not C.
            cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0

            If pPara(1) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("A")
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                If gﾈﾝｹﾞﾂ >= "2026/04/01" Then
                    cf.GA0CHK7(0)
                ElseIf gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GA0CHK6(0)
                Else
                    cf.GA0CHK5(0)
                End If
            End If

            If pPara(2) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("B")
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                ' From 2018/04/01 on, this first-pass B step runs no checker but still counts as a
                ' progress step.
                If gﾈﾝｹﾞﾂ < "2018/04/01" Then cf.GB0CHK7(0)
            End If

            If pPara(5) = 1 And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("E")
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GE0CHK6(0)
                Else
                    cf.GE0CHK5(0)
                End If
            End If

            If pPara(6) = 1 And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("F")
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.GF0CHK511(0)
                If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GF0CHK621(0)
                Else
                    cf.GF0CHK521(0)
                End If
            End If

            If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                If pPara(7) = 1 Then
                    cnt += 1 'globalのシーケンスの管理
                    cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                    Prs_ParamSet("BZ")
                    cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                    If gﾈﾝｹﾞﾂ < "2019/04/01" Then cf.GB0CHK7(0)
                End If

                If pPara(8) = 1 And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                    cnt += 1 'globalのシーケンスの管理
                    cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                    Prs_ParamSet("EZ")
                    cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                    If gﾈﾝｹﾞﾂ >= "2019/04/01" Then
                        cf.GE0CHK6(0)
                    Else
                        cf.GE0CHK5(0)
                    End If
                End If
            End If

            ' The second pass (999) runs A, B, C and BZ, and uses the "1" variants of the B
            ' checks.
            cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999

            If pPara(1) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("A")
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                If gﾈﾝｹﾞﾂ >= "2026/04/01" Then
                    cf.GA0CHK7(0)
                ElseIf gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GA0CHK6(0)
                Else
                    cf.GA0CHK5(0)
                End If
            End If

            If pPara(2) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("B")
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                If gﾈﾝｹﾞﾂ >= "2026/04/01" Then
                    cf.GB0CHK91(0)
                ElseIf gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GB0CHK81(0)
                Else
                    cf.GB0CHK7(0)
                End If
            End If

            If pPara(3) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("C")
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.GC0CHK511(0)
                cf.GC0CHK512(0)
                cf.GC0CHK521(0)

                If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GC0CHK631(0)
                Else
                    cf.GC0CHK531(0)
                End If
            End If

            If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                If pPara(7) = 1 Then
                    cnt += 1 'globalのシーケンスの管理
                    cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                    Prs_ParamSet("BZ")
                    cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                    If gﾈﾝｹﾞﾂ >= "2027/04/01" Then
                        cf.GB0CHK91(0)
                    ElseIf gﾈﾝｹﾞﾂ >= "2019/04/01" Then
                        cf.GB0CHK81(0)
                    Else
                        cf.GB0CHK7(0)
                    End If
                End If

            End If

            ' The third pass (888) runs the same forms as the second but uses the "2" variants of
            ' the B checks.
            cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888

            If pPara(1) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("A")
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ

                If gﾈﾝｹﾞﾂ >= "2026/04/01" Then
                    cf.GA0CHK7(0)
                ElseIf gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GA0CHK6(0)
                Else
                    cf.GA0CHK5(0)
                End If
            End If

            If pPara(2) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("B")
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ

                If gﾈﾝｹﾞﾂ >= "2026/04/01" Then
                    cf.GB0CHK92(0)
                ElseIf gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GB0CHK82(0)
                Else
                    cf.GB0CHK7(0)
                End If
            End If

            If pPara(3) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("C")
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.GC0CHK511(0)
                cf.GC0CHK512(0)
                cf.GC0CHK521(0)

                If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                    cf.GC0CHK631(0)
                Else
                    cf.GC0CHK531(0)
                End If
            End If

            If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                If pPara(7) = 1 Then
                    cnt += 1 'globalのシーケンスの管理
                    cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                    Prs_ParamSet("BZ")
                    cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                    If gﾈﾝｹﾞﾂ >= "2027/04/01" Then
                        cf.GB0CHK92(0)
                    ElseIf gﾈﾝｹﾞﾂ >= "2019/04/01" Then
                        cf.GB0CHK82(0)
                    Else
                        cf.GB0CHK7(0)
                    End If
                End If

            End If

            '共通部分
            cnt += 1 'globalのシーケンスの管理
            cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
            cf.GNERR作(65)
            cnt += 1 'globalのシーケンスの管理
            cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
            cf.ERRCD削()

            '帳票リストに帳票名セット
            Dim mstr As String
            mstr = "0,一括チェック処理,GMENU31.aspx,"
            ' G3 always goes to the same pages, whatever the selection code.
            mstr &= "HCD選択.aspx,HCD選択.aspx,GNERR様.aspx,GSKCK1.aspx,G,,"
            cm2.TaskWrite(mstr, pPara(11))

        Catch ex As Exception
            status = "ng"
            cm2.TaskWrite("9," & ex.Message, pPara(11))
        Finally
            If opnflg Then
                cf.Close()
            End If

        End Try

        Return status
    End Function


    ''' <summary>
    ''' Runs the G4 checks on a ClsTokuCheck object, which also receives gopt1, and passes the
    ''' selection code to each checker. The worst case is 13 steps: start, A, B, three C groups, E,
    ''' two F groups, BZ, EZ and the two closing steps.
    ''' </summary>
    Private Function Check04(pPara As String()) As String
        Dim cf As New ClsTokuCheck
        Dim dsn As String
        dsn = pPara(10)
        cf.gBack = True
        Dim status As String = "ok"
        Dim hcode As Integer = Val(pPara(9))
        Dim opnflg As Boolean = False
        Dim pid As Integer = 13
        Dim cnt As Integer = 0
        Try

            cf.Open(dsn)
            opnflg = True
            cnt += 1 'globalのシーケンスの管理
            cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11)) 'globalのchkシーケンスの管理
            cf.GERRW削()

            If pPara(1) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("A")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                cf.gopt1 = Me.gopt1
                If gﾈﾝｹﾞﾂ >= "2026/04/01" Then
                    cf.CHKGA11_4(hcode)
                Else
                    cf.CHKGA11_3(hcode)
                End If
            End If


            If pPara(2) = 1 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("B")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                cf.gopt1 = Me.gopt1
                If gﾈﾝｹﾞﾂ >= "2026/04/01" Then
                    cf.CHKGB11_41(hcode)
                    cf.CHKGB11_412(hcode)
                    cf.CHKGB12_41(hcode)
                Else
                    cf.CHKGB11_31(hcode)
                    cf.CHKGB11_312(hcode)
                    cf.CHKGB12_31(hcode)
                End If
                ' These three B checks run after the date-dependent ones in both branches.
                cf.CHKGB11_32(hcode)
                cf.CHKGB11_322(hcode)
                cf.CHKGB12_32(hcode)
            End If

            ' A C flag of 1 runs all three C groups. 11, 12 or 13 runs only the first, second or
            ' third group, and each group counts as one progress step.
            If pPara(3) = 1 Or pPara(3) = 11 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("C")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                cf.gopt1 = Me.gopt1
                cf.CHKGC11_3(hcode)
                cf.CHKGC12_3(hcode)
                cf.CHKGC13_3(hcode)
                cf.CHKGC14_3(hcode)
                cf.CHKGC15(hcode)
            End If

            If pPara(3) = 1 Or pPara(3) = 12 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("C")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                cf.gopt1 = Me.gopt1
                cf.CHKGC21_3(hcode)
                cf.CHKGC25(hcode)
            End If

            If pPara(3) = 1 Or pPara(3) = 13 Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("C")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                cf.gopt1 = Me.gopt1
                cf.CHKGC31_3(hcode)
                cf.CHKGC32_3(hcode)
                cf.CHKGC33_3(hcode)
                cf.CHKGC34_3(hcode)
                cf.CHKGC35_3(hcode)
            End If

            If pPara(5) = 1 And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("E")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                cf.gopt1 = Me.gopt1
                cf.CHKGE11_3(hcode)
            End If
            ' The F flag works the same way: 1 runs both groups, 11 or 12 runs only one, and
            ' nothing runs from 2026/04/01 on.
            If (pPara(6) = 1 Or pPara(6) = 11) And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("F")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                cf.gopt1 = Me.gopt1
                cf.CHKGF11_3(hcode)
                cf.CHKGF14_3(hcode)
                cf.CHKGF15(hcode)
            End If
            If (pPara(6) = 1 Or pPara(6) = 12) And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                cnt += 1 'globalのシーケンスの管理
                cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                Prs_ParamSet("F")
                cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                cf.gdiv = Me.gdiv
                cf.gopt1 = Me.gopt1
                cf.CHKGF21_3(hcode)
                cf.CHKGF24_3(hcode)
            End If

            If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                If pPara(7) = 1 Then
                    cnt += 1 'globalのシーケンスの管理
                    cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                    Prs_ParamSet("BZ")
                    cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                    cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                    cf.gdiv = Me.gdiv
                    cf.gopt1 = Me.gopt1
                    If gﾈﾝｹﾞﾂ >= "2027/04/01" Then
                        cf.CHKGB11_41(hcode)
                        cf.CHKGB11_412(hcode)
                        cf.CHKGB12_41(hcode)
                    Else
                        cf.CHKGB11_31(hcode)
                        cf.CHKGB11_312(hcode)
                        cf.CHKGB12_31(hcode)
                    End If
                    cf.CHKGB11_32(hcode)
                    cf.CHKGB11_322(hcode)
                    cf.CHKGB12_32(hcode)
                End If

                If pPara(8) = 1 And gﾈﾝｹﾞﾂ < "2026/04/01" Then
                    cnt += 1 'globalのシーケンスの管理
                    cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
                    Prs_ParamSet("EZ")
                    cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    cf.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
                    cf.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
                    cf.gdiv = Me.gdiv
                    cf.gopt1 = Me.gopt1
                    cf.CHKGE11_3(hcode)
                End If
            End If

            cnt += 1 'globalのシーケンスの管理
            cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
            ' The closing steps here use CHKGN作 on ClsTokuCheck instead of GNERR作.
            cf.CHKGN作(65)
            cnt += 1 'globalのシーケンスの管理
            cm2.TaskWrite("M," & cnt.ToString & "," & pid.ToString, pPara(11))
            cf.ERRCD削()

            '帳票リストに帳票名セット
            Dim mstr As String
            mstr = "0,一括チェック処理,GCHK4.aspx,"
            If hcode = 0 Then
                ' The last menu page comes from gmenu3 in the session Param loaded when this run
                ' started. gskbn1 becomes "GT", and gskbn2 becomes "F" when a selection code is
                ' given.
                mstr &= "GNERR様.aspx,HCD選択.aspx,GNERR様.aspx," & pm.gmenu3 & ",GT,,"
            Else
                mstr &= "HCD選択.aspx,HCD選択.aspx,GNERR様.aspx," & pm.gmenu3 & ",GT,F,"
            End If
            cm2.TaskWrite(mstr, pPara(11))

        Catch ex As Exception
            status = "ng"
            cm2.TaskWrite("9," & ex.Message, pPara(11))
        Finally
            If opnflg Then
                cf.Close()
            End If

        End Try

        Return status
    End Function


    ''' <summary>
    ''' Opens its own ODBC connection to the given DSN and deletes the GNERR rows whose ERRCD is
    ''' blank. Any failure is thrown again with the method name in front of the message. The
    ''' connection is closed only when Connect succeeded.
    ''' </summary>
    Public Function ERRCD削(pDsn As String) As Boolean
        Dim ODB As New OdbcDbIf
        Dim rtn = False
        Dim cnnflg As Boolean = False

        Dim sql = "  Delete From GNERR as tb1 "
        sql &= " where tb1.ERRCD = '' "
        Try
            ODB.Connect(pDsn, "kokuho", "YOUR_DB_PASSWORD", -1)
            cnnflg = True
            ODB.ExecuteSql(sql, -1)
            rtn = True
        Catch ex As Exception
            Throw New Exception("ERRCD削 " & ex.Message, ex)
        Finally
            If cnnflg Then
                ODB.Disconnect()
            End If
        End Try

        Return rtn
    End Function


    ''' <summary>
    ''' Sets gﾈﾝﾄﾞ from the month of gﾈﾝｹﾞﾂ and the form code, and clears the gikbn and gskbn
    ''' fields. The year comes from the first four characters of gﾈﾝｹﾞﾂ as text. For example, if
    ''' those read "2020" and the month is 02, form A gives 2019/01/01 and form C gives 2019/01/01
    ''' too. With month 05, form A gives 2020/01/01 and form C still gives 2019/01/01.
    ''' </summary>
    Private Sub Prs_ParamSet(w様式 As String)

        Select Case w様式
            Case "A", "B", "E", ""
                ' The month ranges are compared as two-digit strings, which sort the same way as
                ' the month numbers.
                Select Case gﾈﾝｹﾞﾂ.ToString("MM")
                    Case "01" To "03"
                        ' Subtracting 1 makes VB convert the four characters to a number before
                        ' the string is put together and turned back into a Date.
                        gﾈﾝﾄﾞ = (modString.Left(gﾈﾝｹﾞﾂ, 4) - 1) & "/01/01"

                    Case "04" To "12"
                        gﾈﾝﾄﾞ = modString.Left(gﾈﾝｹﾞﾂ, 4) & "/01/01"
                End Select

            Case "C", "F"
                Select Case gﾈﾝｹﾞﾂ.ToString("MM")
                    Case "01" To "05"
                        gﾈﾝﾄﾞ = (modString.Left(gﾈﾝｹﾞﾂ, 4) - 1) & "/01/01"
                    Case "06" To "12"
                        gﾈﾝﾄﾞ = modString.Left(gﾈﾝｹﾞﾂ, 4) & "/01/01"
                End Select

            ' BZ and EZ always take the year before, whatever the month; the checks call these
            ' forms only in April and May.
            Case "BZ", "EZ"
                gﾈﾝﾄﾞ = (modString.Left(gﾈﾝｹﾞﾂ, 4) - 1) & "/01/01"
        End Select
        gikbn1 = 0 : gikbn2 = 0 : gikbn3 = 0
        gskbn1 = "" : gskbn2 = "" : gskbn3 = ""
    End Sub

    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' The random suffix gives each script a different key. Two startup scripts registered with
        ' the same type and key would be treated as one, and only the first would run. Keys range
        ' from Key00000 to Key99998.
        Dim rndm As New Random()
        Dim getInt As Integer = rndm.Next(99999)
        ' Opens pName in a 900 by 750 window named by pTitle, with scroll bars, resizable, at the
        ' top left of the screen.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & getInt.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox2(pMsg1 As String, pMsg2 As String)
        '入れ子のシングルクォーテーションを外す必要あり
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' Shows both messages in one alert, one per line, then closes the browser window.
        Dim script As String = "alert('" & pMsg1 & "\n" & pMsg2 & "');window.close();"
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Error", script, True)
    End Sub
End Class
