''' <summary>
''' Produces merged PDF reports in two requests. The first request carries a report code in query
''' parameter P; it parks the code in session and emits script that posts the form back to this
''' page. The postback runs the matching print routine on a worker task and waits for it. Page_Load
''' copies the session Param_Struct into fields, and Print_Main copies them onto the shared ClsPrint
''' object pr1 and picks a routine by code. Each routine opens pr1, calls *_Print methods, collects
''' each PDF path they produce, merges the paths with Pdf_Add and closes pr1. Each routine returns
''' "status,text", which Print_Main prefixes with a label and Page_Load splits to redirect to the
''' PDF or show an alert.
''' </summary>
Public Class GPRINT
    Inherits System.Web.UI.Page

    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer              '   รหัสหน่วยงาน
    ''' <summary>
    ''' Working month. Page_Load fills it from session, but the monthly routines overwrite it while
    ''' stepping from gﾈﾝｹﾞﾂS to gﾈﾝｹﾞﾂE, so after them it holds the month past the range end.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Base year value from session. Each form section that replaces pr1.gﾈﾝﾄﾞ with a derived year
    ''' writes this value back afterwards, so the next section starts from the session value again.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' gikbn3 decides which E-form routine is called: a value of 1 selects the date-dependent pair,
    ''' and any other value selects the single alternative routine.
    ''' </summary>
    Dim gikbn1, gikbn2, gikbn3 As Integer
    ''' <summary>
    ''' gskbn1 and gskbn2 are passed to Print02S as its form filter and insurer filter, so for code
    ''' "GS" they must hold one of the codes that routine compares against.
    ''' </summary>
    Dim gskbn1, gskbn2, gskbn3 As String
    Dim gopt1 As Integer
    ''' <summary>
    ''' Inclusive lower bound of the month loop in Print02 and Print02S; together with gﾈﾝｹﾞﾂE it
    ''' decides how many months are printed.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂS As Date                         '   ฐานปี-เดือน_เริ่มต้น
    Dim gﾈﾝｹﾞﾂE As Date                         '   ฐานปี-เดือน_สิ้นสุด

    Dim gupdchk(8) As String
    Dim gchkkey As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced by the session copy in Page_Load; the New value only matters while the redirect on
    ''' a missing session is under way.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct
    Dim pdfpath() As String
    Dim cnt As Integer = 0
    ''' <summary>
    ''' Single printer object shared by every routine. Its properties are copied from the page
    ''' fields before each run, and its gPdfFile is read right after each successful *_Print call,
    ''' before the next call can replace it.
    ''' </summary>
    Dim pr1 As New ClsPrint
    ''' <summary>
    ''' Connection name passed to pr1; defaults to "kokuho" unless the session holds a "DSN" value.
    ''' </summary>
    Dim gdsn As String
    ''' <summary>
    ''' Selection flags read from session "PriSel". An index whose value is 1 enables the form
    ''' section checked against that index.
    ''' </summary>
    Dim Psel As New ClsCommon.PriSel_Struct

    ''' <summary>
    ''' Handles both stages of the page. A first request that has a P value schedules a self-post
    ''' and stops. A postback first shows any stored result, then runs a pending print job and shows
    ''' its result.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without a session Param_Struct there is nothing to print for. Response.Redirect with one
        ' argument ends the response, so the field copies below do not run.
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
        ' Val yields 0 for text that does not start with a number, so a missing or non-numeric
        ' option becomes 0 rather than raising an error.
        gopt1 = CInt(Val(pm.gopt1))
        gﾈﾝｹﾞﾂS = pm.gﾈﾝｹﾞﾂS
        gﾈﾝｹﾞﾂE = pm.gﾈﾝｹﾞﾂE

        ' First request only: the report code arrives in the query string and is parked in session
        ' for the postback, which does the actual printing.
        If Not IsPostBack Then
            '----- 印刷パラメターから処理無名を取得
            Param.Style.Add("visibility", "hidden")
            ExeBtn.Style.Add("visibility", "hidden")
            Dim ExecPrint As String = Me.Page.Request.QueryString.Get("P")
            Param.Text = ExecPrint
            ' Session("Para") hands the code to the postback; the postback clears it after
            ' reading, so each code is printed once.
            Session("Para") = ExecPrint
            ' Only the ERR1 and ERR3 codes show the in-progress check message; the other codes
            ' leave lbMess as it is.
            If ExecPrint = "ERR1" Or ExecPrint = "ERR3" Then            '   ﾁｪｯｸ処理か否か
                lbMess.Text = "ﾁｪｯｸ処理実行中"
            End If
            ' An empty or missing P skips the self-post entirely, and the page renders without
            ' starting a job.
            If ExecPrint <> "" Then
                ' Drops any result left by an earlier job, so the coming postback cannot show or
                ' redirect to a stale PDF.
                Session.Remove("Result")
                Dim Ctrl As String = Form.ClientID
                Dim sScript As String
                ' Client script that switches the form to POST, targets this page with
                ' subdisp=true and submits. The submit produces the postback that reaches the Else
                ' branch and runs the job.
                sScript = Ctrl & ".method = ""post"";" &
                          Ctrl & ".action = ""GPRINT.aspx?subdisp=true"";" &
                          Ctrl & ".submit();"
                ' Registered with key "startup". A second registration under the same key in one
                ' request would be ignored.
                ClientScript.RegisterStartupScript(Me.GetType, "startup", sScript, True)
                ClientScript.RegisterStartupScript(Me.GetType, "timer", "exec_timer();", True)
                ' Stops here so nothing else runs on the first request; printing happens only in
                ' the postback.
                Exit Sub
            End If
        Else
            '----- 印刷終了?
            Dim ExecCmd As String = ""
            ' A result stored by an earlier postback is shown first, before any new job starts.
            If Session("Result") IsNot Nothing Then
                ExecCmd = CType(Session("Result"), String)
                ' Cleared right after reading, so the same result is handled only once.
                Session("Result") = ""
            End If
            If ExecCmd <> "" Then
                ' Expected format is "label,status,text". For example, "label,0,url" has three
                ' parts with status 0, which leads to a redirect.
                Dim as1() As String = ExecCmd.Split(","c)
                ' Fewer than three parts means the routine returned nothing. An unknown code gives
                ' "", and a failed merge gives "label,"; both show the label with the generic
                ' failure text.
                If as1.Length < 3 Then
                    JMsgBox2(as1(0), "印刷処理に失敗しました。")
                ElseIf as1(1) = "0" Then
                    ' Status 0 means the third part is the merged PDF URL, and the browser is sent
                    ' straight to it.
                    Response.Redirect(as1(2))
                Else
                    ' Status 1 (nothing to print) and status 9 (exception message) both end up
                    ' here as an alert titled by the label.
                    JMsgBox2(as1(0), as1(2))
                End If
            End If
            '----- 印刷開始?
            Dim ExecPrint As String = ""
            ' Reads the code parked on the first request. Clearing it stops a repeated postback
            ' from printing the same job again.
            If Session("Para") IsNot Nothing Then
                ExecPrint = CType(Session("Para"), String)
                Session("Para") = ""
            End If
            If ExecPrint <> "" Then
                ' Default connection name, replaced by the session "DSN" value when one exists.
                gdsn = "kokuho"
                If Session("DSN") IsNot Nothing Then
                    gdsn = CStr(Session("DSN"))
                End If
                ' Physical application root, given to pr1 before the job runs, presumably so it
                ' can find its files.
                pr1.gCurrentDir = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")
                Dim ExecRes As String = ""
                ' Runs Print_Main on the thread pool. Wait blocks this request until the job
                ' finishes, so ExecRes is complete before it is read; the lambda writes it through
                ' closure capture.
                Dim execTask As Task = Task.Run(Sub() ExecRes = Print_Main(ExecPrint))
                execTask.Wait()
                ' Keeps the result in session as well. A later postback will process it again in
                ' the block above and then clear it.
                Session("Result") = ExecRes
                ' Same three-part parse as above, applied straight away to the job that just ran.
                Dim as1() As String = ExecRes.Split(","c)
                If as1.Length < 3 Then
                    JMsgBox2(as1(0), "印刷処理に失敗しました。")
                ElseIf as1(1) = "0" Then
                    Response.Redirect(as1(2))
                Else
                    JMsgBox2(as1(0), as1(2))
                End If

            End If

            ' Registered on every postback that reaches this line; a status-0 result has already
            ' redirected and ended the response before this point.
            ClientScript.RegisterStartupScript(Me.GetType, "timer", "exec_timer();", True)
        End If

    End Sub

    ''' <summary>
    ''' Copies the page's session-derived fields onto pr1 and then calls one print routine chosen by
    ''' code. The routine's "status,text" result is prefixed with a label, so Page_Load always
    ''' receives a label as its first part.
    ''' </summary>
    Private Function Print_Main(ByVal pPara As String) As String
        Dim Result As String = ""
        ' These copies must happen before the routine runs, because each *_Print call reads its
        ' parameters from pr1 rather than from the page.
        pr1.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        pr1.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        pr1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        pr1.gdiv = gdiv
        pr1.gikbn1 = gikbn1
        pr1.gikbn2 = gikbn2
        pr1.gikbn3 = gikbn3
        pr1.gskbn1 = gskbn1
        pr1.gskbn2 = gskbn2
        pr1.gskbn3 = gskbn3
        pr1.gdsn = gdsn
        pr1.gopt1 = gopt1
        '------------------------------------------------
        Select Case pPara
            Case "G" '"月報一括印刷"
                Result = "月報一括印刷," & Print02()
            Case "GS" '"月報一括印刷"
                Result = "月報一括印刷," & Print02S(gskbn1, gskbn2)
            Case "BT1" '"別添１"
                Result = "別添１一括印刷," & Print03()
            Case "CIP" '"一般分一括印刷"
                Result = "Ｃ表一般分印刷," & Print04()
            Case "FIP" '"一般分一括印刷"
                Result = "Ｆ表一般分印刷," & Print05()
            Case "ERR1" '"エラー一括印刷"
                Result = "エラー印刷," & Print06()
            Case "ERR2" '"エラー一括印刷"
                Result = "エラー印刷," & Print07()
            Case "ERR3" '"エラー一括印刷"
                Result = "エラー印刷," & Print08()
            Case "ERR4" '"エラー一括印刷"
                Result = "エラー印刷," & Print09()
            ' An unknown code leaves Result empty, which Page_Load reports through the
            ' fewer-than-three-parts path.
            Case Else
        End Select
        Return Result
    End Function


    ''' <summary>
    ''' Prints every form selected in PriSel for each month from gﾈﾝｹﾞﾂS to gﾈﾝｹﾞﾂE. It picks the
    ''' *_Print variant for each form by comparing the month against cutoff dates, and for some
    ''' forms it temporarily sets pr1.gﾈﾝﾄﾞ to a year derived from the month. All produced PDFs are
    ''' merged into one file.
    ''' </summary>
    Private Function Print02()

        '-------------------------------------------------------------------------------
        '   月報一括印刷
        '-------------------------------------------------------------------------------
        Dim Result As String = ""
        ' Counts successful prints and is also the next free index in SelFiles.
        Dim PrintCnt As Integer = 0
        ' Starts with one empty slot. Each success grows the array to exactly PrintCnt+1 entries,
        ' so after two successes it holds indices 0 and 1.
        Dim SelFiles(0) As String

        Try

            ' Open must come before any *_Print call; the Finally block closes pr1 even when a
            ' call throws.
            pr1.Open()
            ' Assumes the session holds a PriSel_Struct. If it does not, the failure surfaces as a
            ' status-9 message from the Catch block.
            Psel = CType(Session("PriSel"), ClsCommon.PriSel_Struct)

            '月報
            gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂS

            ' Inclusive loop over the months. If gﾈﾝｹﾞﾂS is later than gﾈﾝｹﾞﾂE the body never
            ' runs, and the result is status 1.
            Do While gﾈﾝｹﾞﾂ <= gﾈﾝｹﾞﾂE
                '----- 
                pr1.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ

                '----- 様式A
                If Psel.Sel(1) = 1 Then
                    ' The date is compared with the string, which is converted to a Date, so the
                    ' newest routine is checked first and each older routine covers the months
                    ' below the next cutoff.
                    If gﾈﾝｹﾞﾂ >= "2026/04/01" Then
                        If pr1.GA0印6_Print Then
                            ' Standard append step: grow the array by one keeping existing
                            ' entries, store the file that pr1 just produced, then advance the
                            ' count.
                            ReDim Preserve SelFiles(PrintCnt)
                            SelFiles(PrintCnt) = pr1.gPdfFile
                            PrintCnt += 1
                        End If
                    Else
                        If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                            If pr1.GA0印5_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        Else
                            If pr1.GA0印4_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        End If
                    End If
                End If


                '----- 様式B1
                If Psel.Sel(2) = 1 Then
                    ' B1 is printed only for April and May months; the other months skip this
                    ' section entirely.
                    If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                        ' Left takes the first four characters of the date's string form, so it
                        ' relies on a year-first format. For month 05 of year Y this gives Y-1 as
                        ' the year and sets "Y-1/01/01" as pr1's year value.
                        pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                        If gﾈﾝｹﾞﾂ >= "2027/04/01" Then

                            If pr1.GB0印111_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                            If pr1.GB0印912_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                            If pr1.GB0印92_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                            If pr1.GB0印922_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If

                        Else
                            ' Below the newest cutoff, one of three routines is chosen by two
                            ' further cutoffs. The three routines after that choice run in every
                            ' case.
                            If gﾈﾝｹﾞﾂ >= "2019/04/01" Then
                                If gﾈﾝｹﾞﾂ >= "2024/01/01" Then
                                    If pr1.GB0印101_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                ElseIf gﾈﾝｹﾞﾂ >= "2023/04/01" Then
                                    If pr1.GB0印91_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                Else
                                    If pr1.GB0印81_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                End If
                                ' Runs for every month in this branch regardless of which of the
                                ' three routines was chosen above, so a month can add up to four
                                ' files here.
                                If pr1.GB0印82_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                                If pr1.GB0印812_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                                If pr1.GB0印822_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            Else
                                If pr1.GB0印71_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                                If pr1.GB0印72_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If
                        End If

                        ' Restores the session year value so that later sections do not inherit
                        ' the derived year.
                        pr1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    End If
                End If

                '----- 様式B2
                If Psel.Sel(3) = 1 Then
                    ' Derives the year from the month: January to March belong to the previous
                    ' year and April to December to the current one. For month 02 of year Y this
                    ' gives Y-1/01/01, and for month 07 it gives Y/01/01.
                    Select Case gﾈﾝｹﾞﾂ.ToString("MM")
                        Case "01" To "03"
                            pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                        Case "04" To "12"
                            pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) & "/01/01"
                    End Select

                    ' The same cutoff order as in the A section: newest routine set first, then
                    ' older sets by date.
                    If gﾈﾝｹﾞﾂ >= "2026/04/01" Then

                        If pr1.GB0印111_Print Then
                            ReDim Preserve SelFiles(PrintCnt)
                            SelFiles(PrintCnt) = pr1.gPdfFile
                            PrintCnt += 1
                        End If
                        If pr1.GB0印912_Print Then
                            ReDim Preserve SelFiles(PrintCnt)
                            SelFiles(PrintCnt) = pr1.gPdfFile
                            PrintCnt += 1
                        End If
                        If pr1.GB0印92_Print Then
                            ReDim Preserve SelFiles(PrintCnt)
                            SelFiles(PrintCnt) = pr1.gPdfFile
                            PrintCnt += 1
                        End If
                        If pr1.GB0印922_Print Then
                            ReDim Preserve SelFiles(PrintCnt)
                            SelFiles(PrintCnt) = pr1.gPdfFile
                            PrintCnt += 1
                        End If

                    Else

                        If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                            ' Inside the middle range, a later cutoff picks the newest of three
                            ' routines before the three shared routines run.
                            If gﾈﾝｹﾞﾂ >= "2024/01/01" Then
                                If pr1.GB0印101_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            ElseIf gﾈﾝｹﾞﾂ >= "2022/04/01" Then
                                If pr1.GB0印91_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            Else
                                If pr1.GB0印81_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If
                            If pr1.GB0印82_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                            If pr1.GB0印812_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                            If pr1.GB0印822_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        Else

                            If pr1.GB0印71_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                            If pr1.GB0印72_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        End If
                    End If

                    ' Restores pr1.gﾈﾝﾄﾞ after B2 for every month, not only April and May.
                    pr1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                End If


                ' The C sections use the previous year only in April and May; in other months they
                ' print with the year value already on pr1.
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                End If
                '----- 様式C1
                If Psel.Sel(4) = 1 Then
                    ' C1, C2 and C3 each make one call with no date-based variant.
                    If pr1.GC0印61_Print Then
                        ReDim Preserve SelFiles(PrintCnt)
                        SelFiles(PrintCnt) = pr1.gPdfFile
                        PrintCnt += 1
                    End If
                End If
                '----- 様式C2
                If Psel.Sel(5) = 1 Then
                    If pr1.GC0印52_Print Then
                        ReDim Preserve SelFiles(PrintCnt)
                        SelFiles(PrintCnt) = pr1.gPdfFile
                        PrintCnt += 1
                    End If
                End If
                '----- 様式C3
                If Psel.Sel(6) = 1 Then
                    If pr1.GC0印53_Print Then
                        ReDim Preserve SelFiles(PrintCnt)
                        SelFiles(PrintCnt) = pr1.gPdfFile
                        PrintCnt += 1
                    End If
                End If
                ' Undoes the April and May adjustment made for the C sections before the E section
                ' decides its own year.
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    pr1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                End If

                '----- 様式E
                If Psel.Sel(7) = 1 Then
                    ' Like B1, the E section runs only in April and May and uses the previous
                    ' year.
                    If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                        pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                        ' gikbn3 = 1 picks between two date-dependent routines; any other value
                        ' always uses the single remaining routine.
                        If gikbn3 = 1 Then
                            If gﾈﾝｹﾞﾂ >= "2019/04/01" Then
                                If pr1.GE0印51_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            Else
                                If pr1.GE0印41_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If
                        Else
                            If pr1.GE0印42_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        End If
                        pr1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    End If
                End If

                '----- 様式F1
                If Psel.Sel(8) = 1 Then
                    ' The same January-to-March rule as B2: for month 03 of year Y the year
                    ' becomes Y-1/01/01.
                    Select Case gﾈﾝｹﾞﾂ.ToString("MM")
                        Case "01" To "03"
                            pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                        Case "04" To "12"
                            pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) & "/01/01"
                    End Select

                    ' The same three-way choice as the E section, but with a different cutoff date
                    ' and no April or May restriction.
                    If gikbn3 = 1 Then
                        If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                            If pr1.GE0印51_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        Else
                            If pr1.GE0印41_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        End If
                    Else
                        If pr1.GE0印42_Print Then
                            ReDim Preserve SelFiles(PrintCnt)
                            SelFiles(PrintCnt) = pr1.gPdfFile
                            PrintCnt += 1
                        End If
                    End If
                    ' Restores the session year value after this section for every month.
                    pr1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                End If

                '----- 様式G1
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                End If
                ' Each G form is a single call with no date variant.
                If Psel.Sel(9) = 1 Then
                    If pr1.GF0印61_Print Then
                        ReDim Preserve SelFiles(PrintCnt)
                        SelFiles(PrintCnt) = pr1.gPdfFile
                        PrintCnt += 1
                    End If
                End If
                '----- 様式G2
                If Psel.Sel(10) = 1 Then
                    If pr1.GF0印52_Print Then
                        ReDim Preserve SelFiles(PrintCnt)
                        SelFiles(PrintCnt) = pr1.gPdfFile
                        PrintCnt += 1
                    End If
                End If
                ' Restores the session year value before the next month starts.
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    pr1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                End If

                ' Steps one month. Starting from the 1st keeps the day at 1; a start day past the
                ' 28th is clamped at the first short month and stays at that lower day afterwards.
                gﾈﾝｹﾞﾂ = DateAdd("M", 1, gﾈﾝｹﾞﾂ)

            Loop


            ' No successful prints over the whole range gives status 1 with a no-data message.
            If PrintCnt = 0 Then
                Result = "1,印刷データが有りません。"
            Else
                ' Merges the collected files. If Pdf_Add returns False, Result stays empty and
                ' Print_Main's label produces a two-part string, which Page_Load reports as a
                ' generic failure.
                If pr1.Pdf_Add(SelFiles) Then
                    Result = "0," & pr1.gPdfFileUrl
                End If

            End If

        Catch ex As Exception
            ' Any exception, including one from the session cast or a *_Print call, becomes status
            ' 9 with its message. A message containing commas shows only the part before the first
            ' comma.
            Result = "9," & ex.Message
        Finally
            ' Runs on success and on failure, pairing with the Open at the start of the Try.
            pr1.Close()
        End Try
        '------------------------------------------------------------------------------
        Return Result

    End Function

    ''' <summary>
    ''' Filtered version of Print02. w様式 limits the run to one form code or "ALL", and w保険者 limits
    ''' it to one insurer code ("000", "999", "888") or "ALL". Before each call it sets
    ''' pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ to 0, 999 or 888 and does not restore it.
    ''' </summary>
    Private Function Print02S(w様式 As String, w保険者 As String)

        '-------------------------------------------------------------------------------
        '   月報一括印刷
        '-------------------------------------------------------------------------------
        Dim Result As String = ""
        Dim PrintCnt As Integer = 0
        Dim SelFiles(0) As String

        Try

            pr1.Open()
            ' Same PriSel selection flags as Print02; a section must be both selected here and
            ' allowed by the form filter.
            Psel = CType(Session("PriSel"), ClsCommon.PriSel_Struct)

            '月報
            gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂS
            ' Inclusive month loop with the same bounds and stepping as Print02.
            Do While gﾈﾝｹﾞﾂ <= gﾈﾝｹﾞﾂE
                pr1.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ

                '----- 様式A
                If Psel.Sel(1) = 1 Then
                    ' A form runs when w様式 names it exactly or is "ALL"; any other value skips it.
                    If w様式 = "A" Or w様式 = "ALL" Then
                        If gﾈﾝｹﾞﾂ >= "2026/04/01" Then

                            ' With "ALL" the three insurer blocks all run in order (0, 999, 888),
                            ' so one month can add three A files.
                            If w保険者 = "000" Or w保険者 = "ALL" Then
                                ' Each call is preceded by its own insurer assignment, so the
                                ' value left by an earlier block never leaks into the next call.
                                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                                If pr1.GAS印6_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If
                            If w保険者 = "999" Or w保険者 = "ALL" Then
                                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                                If pr1.GAS印6_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If
                            If w保険者 = "888" Or w保険者 = "ALL" Then
                                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                                If pr1.GAS印6_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If

                        ElseIf gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                            If w保険者 = "000" Or w保険者 = "ALL" Then
                                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                                If pr1.GAS印5_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If
                            If w保険者 = "999" Or w保険者 = "ALL" Then
                                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                                If pr1.GAS印5_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If
                            If w保険者 = "888" Or w保険者 = "ALL" Then
                                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                                If pr1.GAS印5_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If

                        Else
                            If w保険者 = "000" Or w保険者 = "ALL" Then
                                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                                If pr1.GAS印4_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If
                            If w保険者 = "999" Or w保険者 = "ALL" Then
                                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                                If pr1.GAS印4_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If
                            If w保険者 = "888" Or w保険者 = "ALL" Then
                                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                                If pr1.GAS印4_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If
                        End If
                    End If
                End If

                '----- 様式B1
                If Psel.Sel(2) = 1 Then
                    ' B1 is matched by the code "BZ", not "B"; "B" selects the B2 section below.
                    If w様式 = "BZ" Or w様式 = "ALL" Then
                        If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                            pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                            If gﾈﾝｹﾞﾂ >= "2027/04/01" Then
                                ' In the newest branch only insurers 999 and 888 produce output;
                                ' "000" adds nothing here.
                                If w保険者 = "999" Or w保険者 = "ALL" Then
                                    pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                                    If pr1.GBS印111_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                    If pr1.GBS印912_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                End If
                                If w保険者 = "888" Or w保険者 = "ALL" Then
                                    pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                                    If pr1.GBS印92_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                    If pr1.GBS印922_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                End If
                            Else
                                If gﾈﾝｹﾞﾂ >= "2019/04/01" Then
                                    ' Insurer 999 gets one of three routines chosen by date,
                                    ' followed by a shared routine.
                                    If w保険者 = "999" Or w保険者 = "ALL" Then
                                        pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                                        If gﾈﾝｹﾞﾂ >= "2024/01/01" Then
                                            If pr1.GBS印101_Print Then
                                                ReDim Preserve SelFiles(PrintCnt)
                                                SelFiles(PrintCnt) = pr1.gPdfFile
                                                PrintCnt += 1
                                            End If
                                        ElseIf gﾈﾝｹﾞﾂ >= "2023/04/01" Then
                                            If pr1.GBS印91_Print Then
                                                ReDim Preserve SelFiles(PrintCnt)
                                                SelFiles(PrintCnt) = pr1.gPdfFile
                                                PrintCnt += 1
                                            End If
                                        Else
                                            If pr1.GBS印81_Print Then
                                                ReDim Preserve SelFiles(PrintCnt)
                                                SelFiles(PrintCnt) = pr1.gPdfFile
                                                PrintCnt += 1
                                            End If
                                        End If
                                        If pr1.GBS印812_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                    End If
                                    ' Insurer 888 gets its pair of routines regardless of the
                                    ' inner date cutoffs.
                                    If w保険者 = "888" Or w保険者 = "ALL" Then
                                        pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888

                                        If pr1.GBS印82_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                        If pr1.GBS印822_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                    End If
                                Else
                                    ' Before the middle cutoff all three insurers run the same two
                                    ' routines, one insurer after another.
                                    If w保険者 = "000" Or w保険者 = "ALL" Then
                                        pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0

                                        If pr1.GBS印71_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                        If pr1.GBS印72_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                    End If
                                    If w保険者 = "999" Or w保険者 = "ALL" Then
                                        pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999

                                        If pr1.GBS印71_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                        If pr1.GBS印72_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                    End If
                                    If w保険者 = "888" Or w保険者 = "ALL" Then
                                        pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888

                                        If pr1.GBS印71_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                        If pr1.GBS印72_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                    End If
                                End If
                            End If

                            ' Restores the session year value after B1, inside the April and May
                            ' branch where it was changed.
                            pr1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                        End If
                    End If
                End If

                '----- 様式B2
                If Psel.Sel(3) = 1 Then
                    ' The year is set before the form filter is checked, so it is changed and then
                    ' restored even when B2 is filtered out.
                    Select Case gﾈﾝｹﾞﾂ.ToString("MM")
                        Case "01" To "03"
                            pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                        Case "04" To "12"
                            pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) & "/01/01"
                    End Select
                    ' Code "B" selects this section; the date branches then mirror B1's, with
                    ' different cutoffs.
                    If w様式 = "B" Or w様式 = "ALL" Then
                        If gﾈﾝｹﾞﾂ >= "2026/04/01" Then

                            If w保険者 = "999" Or w保険者 = "ALL" Then
                                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999

                                If pr1.GBS印111_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                                If pr1.GBS印912_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If
                            If w保険者 = "888" Or w保険者 = "ALL" Then
                                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888

                                If pr1.GBS印92_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                                If pr1.GBS印922_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If

                        Else
                            ' In the middle range, insurer 999 gets a date-chosen routine plus a
                            ' shared one, and insurer 888 gets two fixed routines.
                            If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                                If w保険者 = "999" Or w保険者 = "ALL" Then
                                    pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                                    If gﾈﾝｹﾞﾂ >= "2024/01/01" Then
                                        If pr1.GBS印101_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                    ElseIf gﾈﾝｹﾞﾂ >= "2022/04/01" Then
                                        If pr1.GBS印91_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                    Else
                                        If pr1.GBS印81_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                    End If

                                    If pr1.GBS印812_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                End If
                                If w保険者 = "888" Or w保険者 = "ALL" Then
                                    pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888

                                    If pr1.GBS印82_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                    If pr1.GBS印822_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                End If
                            Else
                                ' Before the middle cutoff each of the three insurers gets the
                                ' same two routines.
                                If w保険者 = "000" Or w保険者 = "ALL" Then
                                    pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0

                                    If pr1.GBS印71_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                    If pr1.GBS印72_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                End If
                                If w保険者 = "999" Or w保険者 = "ALL" Then
                                    pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999

                                    If pr1.GBS印71_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                    If pr1.GBS印72_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                End If
                                If w保険者 = "888" Or w保険者 = "ALL" Then
                                    pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888

                                    If pr1.GBS印71_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                    If pr1.GBS印72_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Restores the session year value after B2 for every month.
                    pr1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                End If
                ' The same previous-year rule for April and May as in Print02, covering the three
                ' C sections.
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                End If
                '----- 様式C1
                If Psel.Sel(4) = 1 Then
                    ' The C forms print only for insurers 999 and 888; "000" adds nothing for
                    ' them.
                    If w様式 = "C1" Or w様式 = "ALL" Then
                        If w保険者 = "999" Or w保険者 = "ALL" Then
                            pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                            If pr1.GCS印61_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        End If
                        If w保険者 = "888" Or w保険者 = "ALL" Then
                            pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                            If pr1.GCS印61_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        End If
                    End If
                End If
                '----- 様式C2
                If Psel.Sel(5) = 1 Then
                    If w様式 = "C2" Or w様式 = "ALL" Then
                        If w保険者 = "999" Or w保険者 = "ALL" Then
                            pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                            If pr1.GCS印52_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        End If
                        If w保険者 = "888" Or w保険者 = "ALL" Then
                            pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                            If pr1.GCS印52_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        End If
                    End If
                End If

                '----- 様式Ｃ3
                If Psel.Sel(6) = 1 Then
                    If w様式 = "C3" Or w様式 = "ALL" Then
                        If w保険者 = "999" Or w保険者 = "ALL" Then
                            pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                            If pr1.GCS印53_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        End If
                        If w保険者 = "888" Or w保険者 = "ALL" Then
                            pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                            If pr1.GCS印53_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        End If
                    End If
                End If
                ' Undoes the C-section adjustment before the E section.
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    pr1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                End If

                '----- 様式E
                If Psel.Sel(7) = 1 Then
                    ' The E section is matched by "EZ" and runs only in April and May.
                    If w様式 = "EZ" Or w様式 = "ALL" Then
                        If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                            pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                            ' Only insurer "000" produces E output; inside it, gikbn3 and the date
                            ' pick the routine as in Print02.
                            If w保険者 = "000" Or w保険者 = "ALL" Then
                                pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                                If gikbn3 = 1 Then
                                    If gﾈﾝｹﾞﾂ >= "2019/04/01" Then
                                        If pr1.GES印51_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                    Else
                                        If pr1.GES印41_Print Then
                                            ReDim Preserve SelFiles(PrintCnt)
                                            SelFiles(PrintCnt) = pr1.gPdfFile
                                            PrintCnt += 1
                                        End If
                                    End If
                                Else
                                    If pr1.GES印42_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                End If
                            End If
                            ' Restored inside the April and May branch, where the derived year was
                            ' set.
                            pr1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                        End If
                    End If
                End If

                '----- 様式G1
                If Psel.Sel(8) = 1 Then
                    Select Case gﾈﾝｹﾞﾂ.ToString("MM")
                        Case "01" To "03"
                            pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                        Case "04" To "12"
                            pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) & "/01/01"
                    End Select
                    ' Code "E" selects this section, which is distinct from "EZ" above.
                    If w様式 = "E" Or w様式 = "ALL" Then
                        If w保険者 = "000" Or w保険者 = "ALL" Then
                            pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                            If gikbn3 = 1 Then
                                If gﾈﾝｹﾞﾂ >= "2018/04/01" Then
                                    If pr1.GES印51_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                Else
                                    If pr1.GES印41_Print Then
                                        ReDim Preserve SelFiles(PrintCnt)
                                        SelFiles(PrintCnt) = pr1.gPdfFile
                                        PrintCnt += 1
                                    End If
                                End If
                            Else
                                If pr1.GES印42_Print Then
                                    ReDim Preserve SelFiles(PrintCnt)
                                    SelFiles(PrintCnt) = pr1.gPdfFile
                                    PrintCnt += 1
                                End If
                            End If
                        End If
                    End If
                    pr1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                End If

                '----- 様式G1
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    ' Previous-year rule for April and May, applied around the F1 and F2 sections.
                    pr1.gﾈﾝﾄﾞ = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                End If
                If Psel.Sel(9) = 1 Then
                    ' The F1 and F2 forms print only for insurer "000".
                    If w様式 = "F1" Or w様式 = "ALL" Then
                        If w保険者 = "000" Or w保険者 = "ALL" Then
                            pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                            If pr1.GFS印61_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        End If
                    End If
                End If
                '----- 様式G2
                If Psel.Sel(10) = 1 Then
                    If w様式 = "F2" Or w様式 = "ALL" Then
                        If w保険者 = "000" Or w保険者 = "ALL" Then
                            pr1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                            If pr1.GFS印52_Print Then
                                ReDim Preserve SelFiles(PrintCnt)
                                SelFiles(PrintCnt) = pr1.gPdfFile
                                PrintCnt += 1
                            End If
                        End If
                    End If
                End If
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    pr1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                End If
                ' Advances one month, with the same day clamping as Print02.
                gﾈﾝｹﾞﾂ = DateAdd("M", 1, gﾈﾝｹﾞﾂ)

            Loop


            ' Same status handling as Print02: 1 when nothing printed, 0 with the URL after a
            ' successful merge, and an empty Result when the merge fails.
            If PrintCnt = 0 Then
                Result = "1,印刷データが有りません。"
            Else
                If pr1.Pdf_Add(SelFiles) Then
                    Result = "0," & pr1.gPdfFileUrl
                End If

            End If

        Catch ex As Exception
            Result = "9," & ex.Message
        Finally
            pr1.Close()
        End Try
        '------------------------------------------------------------------------------
        Return Result

    End Function

    ''' <summary>
    ''' Prints up to four attachment forms for the single month in gﾈﾝｹﾞﾂ, without looping. Each
    ''' form's year value comes from Prf_BtNendoGet, and the files are merged as in the other
    ''' routines.
    ''' </summary>
    Private Function Print03()
        '-------------------------------------------------------------------------------
        '   別添１一括印刷
        '-------------------------------------------------------------------------------
        Dim Result As String = ""
        Dim PrintCnt As Integer = 0
        Dim SelFiles(0) As String

        Try
            pr1.Open()
            Psel = CType(Session("PriSel"), ClsCommon.PriSel_Struct)
            '----- 
            If Psel.Sel(1) = 1 Then
                ' Uses the January-to-March rule to set pr1's year for the first form.
                pr1.gﾈﾝﾄﾞ = Prf_BtNendoGet("B1")

                ' One cutoff picks between two variants of the first form, based on the session
                ' month.
                If gﾈﾝｹﾞﾂ >= "2025/04/01" Then
                    If pr1.HT01印9_Print Then
                        ReDim Preserve SelFiles(PrintCnt)
                        SelFiles(PrintCnt) = pr1.gPdfFile
                        PrintCnt += 1
                    End If
                Else
                    If pr1.HT01印8_Print Then
                        ReDim Preserve SelFiles(PrintCnt)
                        SelFiles(PrintCnt) = pr1.gPdfFile
                        PrintCnt += 1
                    End If
                End If
            End If
            '----- 
            If Psel.Sel(2) = 1 Then
                ' The other three forms use the January-to-May rule. pr1.gﾈﾝﾄﾞ is not restored
                ' afterwards, but each section sets it again before its call.
                pr1.gﾈﾝﾄﾞ = Prf_BtNendoGet("B12")
                If pr1.HT012印51_Print Then
                    ReDim Preserve SelFiles(PrintCnt)
                    SelFiles(PrintCnt) = pr1.gPdfFile
                    PrintCnt += 1
                End If
            End If
            '----- 
            If Psel.Sel(3) = 1 Then
                pr1.gﾈﾝﾄﾞ = Prf_BtNendoGet("B12")
                If pr1.HT012印52_Print Then
                    ReDim Preserve SelFiles(PrintCnt)
                    SelFiles(PrintCnt) = pr1.gPdfFile
                    PrintCnt += 1
                End If
            End If
            '----- 
            If Psel.Sel(4) = 1 Then
                pr1.gﾈﾝﾄﾞ = Prf_BtNendoGet("B12")
                If pr1.HT012印53_Print Then
                    ReDim Preserve SelFiles(PrintCnt)
                    SelFiles(PrintCnt) = pr1.gPdfFile
                    PrintCnt += 1
                End If
            End If

            '------------------------------------------------------------------------------
            If PrintCnt = 0 Then
                Result = "1,印刷データが有りません。"
            Else
                If pr1.Pdf_Add(SelFiles) Then
                    Result = "0," & pr1.gPdfFileUrl
                End If

            End If

        Catch ex As Exception
            Result = "9," & ex.Message
        Finally
            pr1.Close()
        End Try
        '------------------------------------------------------------------------------
        Return Result
    End Function

    ''' <summary>
    ''' Prints one fixed C-table report, with no selection flags and no month loop; it returns
    ''' status 1 when that call produces nothing.
    ''' </summary>
    Private Function Print04()

        '-------------------------------------------------------------------------------
        '   Ｃ表一般分一括印刷
        '-------------------------------------------------------------------------------
        Dim Result As String = ""
        Dim PrintCnt As Integer = 0
        Dim SelFiles(0) As String
        Try


            pr1.Open()


            ' pr1 already holds the session values copied by Print_Main, including the session
            ' month and year.
            If pr1.GC0印一11_Print Then
                ReDim Preserve SelFiles(PrintCnt)
                SelFiles(PrintCnt) = pr1.gPdfFile
                PrintCnt += 1
            End If


            '------------------------------------------------------------------------------
            If PrintCnt = 0 Then
                Result = "1,印刷データが有りません。"
            Else
                If pr1.Pdf_Add(SelFiles) Then
                    Result = "0," & pr1.gPdfFileUrl
                End If

            End If

        Catch ex As Exception
            Result = "9," & ex.Message
        Finally
            pr1.Close()
        End Try
        '------------------------------------------------------------------------------
        Return Result
    End Function

    ''' <summary>
    ''' Same single-report pattern as Print04, for the F-table report.
    ''' </summary>
    Private Function Print05()

        '-------------------------------------------------------------------------------
        '   Ｆ表一般分一括印刷
        '-------------------------------------------------------------------------------
        Dim Result As String = ""
        Dim PrintCnt As Integer = 0
        Dim SelFiles(0) As String
        Try


            pr1.Open()


            If pr1.GF0印一11_Print Then
                ReDim Preserve SelFiles(PrintCnt)
                SelFiles(PrintCnt) = pr1.gPdfFile
                PrintCnt += 1
            End If


            '------------------------------------------------------------------------------
            If PrintCnt = 0 Then
                Result = "1,印刷データが有りません。"
            Else
                If pr1.Pdf_Add(SelFiles) Then
                    Result = "0," & pr1.gPdfFileUrl
                End If

            End If

        Catch ex As Exception
            Result = "9," & ex.Message
        Finally
            pr1.Close()
        End Try
        '------------------------------------------------------------------------------
        Return Result
    End Function

    ''' <summary>
    ''' Single error-report print for code ERR1, the code whose first request shows the
    ''' check-in-progress message.
    ''' </summary>
    Private Function Print06()

        '-------------------------------------------------------------------------------
        '   エラー一括印刷
        '-------------------------------------------------------------------------------
        Dim Result As String = ""
        Dim PrintCnt As Integer = 0
        Dim SelFiles(0) As String
        Try


            pr1.Open()


            ' A False return from the call means no file was produced, which leads to status 1.
            If pr1.GNERR印_Print Then
                ReDim Preserve SelFiles(PrintCnt)
                SelFiles(PrintCnt) = pr1.gPdfFile
                PrintCnt += 1
            End If


            '------------------------------------------------------------------------------
            If PrintCnt = 0 Then
                Result = "1,印刷データが有りません。"
            Else
                If pr1.Pdf_Add(SelFiles) Then
                    Result = "0," & pr1.gPdfFileUrl
                End If

            End If

        Catch ex As Exception
            Result = "9," & ex.Message
        Finally
            pr1.Close()
        End Try
        '------------------------------------------------------------------------------
        Return Result
    End Function

    ''' <summary>
    ''' Single error-report print for code ERR2, with the same status handling as the other
    ''' single-report routines.
    ''' </summary>
    Private Function Print07()

        '-------------------------------------------------------------------------------
        '   エラー一括印刷
        '-------------------------------------------------------------------------------
        Dim Result As String = ""
        Dim PrintCnt As Integer = 0
        Dim SelFiles(0) As String
        Try


            pr1.Open()


            If pr1.GNERR印2_Print Then
                ReDim Preserve SelFiles(PrintCnt)
                SelFiles(PrintCnt) = pr1.gPdfFile
                PrintCnt += 1
            End If


            '------------------------------------------------------------------------------
            If PrintCnt = 0 Then
                Result = "1,印刷データが有りません。"
            Else
                If pr1.Pdf_Add(SelFiles) Then
                    Result = "0," & pr1.gPdfFileUrl
                End If

            End If

        Catch ex As Exception
            Result = "9," & ex.Message
        Finally
            pr1.Close()
        End Try
        '------------------------------------------------------------------------------
        Return Result
    End Function

    ''' <summary>
    ''' Single error-report print for code ERR3, which also shows the check message on its first
    ''' request.
    ''' </summary>
    Private Function Print08()

        '-------------------------------------------------------------------------------
        '   エラー一括印刷
        '-------------------------------------------------------------------------------
        Dim Result As String = ""
        Dim PrintCnt As Integer = 0
        Dim SelFiles(0) As String
        Try


            pr1.Open()


            If pr1.HTERR印_Print Then
                ReDim Preserve SelFiles(PrintCnt)
                SelFiles(PrintCnt) = pr1.gPdfFile
                PrintCnt += 1
            End If


            '------------------------------------------------------------------------------
            If PrintCnt = 0 Then
                Result = "1,印刷データが有りません。"
            Else
                If pr1.Pdf_Add(SelFiles) Then
                    Result = "0," & pr1.gPdfFileUrl
                End If

            End If

        Catch ex As Exception
            Result = "9," & ex.Message
        Finally
            pr1.Close()
        End Try
        '------------------------------------------------------------------------------
        Return Result
    End Function

    ''' <summary>
    ''' Single error-report print for code ERR4.
    ''' </summary>
    Private Function Print09()

        '-------------------------------------------------------------------------------
        '   エラー一括印刷
        '-------------------------------------------------------------------------------
        Dim Result As String = ""
        Dim PrintCnt As Integer = 0
        Dim SelFiles(0) As String
        Try


            pr1.Open()


            If pr1.HTERR印2_Print Then
                ReDim Preserve SelFiles(PrintCnt)
                SelFiles(PrintCnt) = pr1.gPdfFile
                PrintCnt += 1
            End If


            '------------------------------------------------------------------------------
            If PrintCnt = 0 Then
                Result = "1,印刷データが有りません。"
            Else
                If pr1.Pdf_Add(SelFiles) Then
                    Result = "0," & pr1.gPdfFileUrl
                End If

            End If

        Catch ex As Exception
            Result = "9," & ex.Message
        Finally
            pr1.Close()
        End Try
        '------------------------------------------------------------------------------
        Return Result
    End Function

    ''' <summary>
    ''' Returns the year value for an attachment form, derived from the session month. Any code
    ''' other than "B1" or "B12" returns gﾈﾝﾄﾞ unchanged.
    ''' </summary>
    Private Function Prf_BtNendoGet(w様式 As String) As Date

        Prf_BtNendoGet = gﾈﾝﾄﾞ
        Select Case w様式
            Case "B1"
                ' "B1": January to March count toward the previous year. Month 03 of year Y gives
                ' Y-1/01/01, and month 04 gives Y/01/01.
                Select Case gﾈﾝｹﾞﾂ.ToString("MM")
                    Case "01" To "03"
                        ' Like the other year derivations, this relies on the date's string form
                        ' starting with the four-digit year; the "/01/01" string is converted back
                        ' to a Date on return.
                        Prf_BtNendoGet = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                    Case "04" To "12"
                        Prf_BtNendoGet = Left(gﾈﾝｹﾞﾂ, 4) & "/01/01"
                End Select
            Case "B12"
                Select Case gﾈﾝｹﾞﾂ.ToString("MM")
                    ' "B12" pushes the boundary to May. Month 05 of year Y gives Y-1/01/01, and
                    ' month 06 gives Y/01/01.
                    Case "01" To "05"
                        Prf_BtNendoGet = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                    Case "06" To "12"
                        Prf_BtNendoGet = Left(gﾈﾝｹﾞﾂ, 4) & "/01/01"
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Registers script that opens pName in a new sized window named pTitle. The script includes
    ''' its own script tags because the three-argument overload does not add them.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim newKey As New Random
        ' A random key from 0 to 99998 lets several calls in one request register separate
        ' scripts, since a repeated key would be ignored; two calls can still draw the same key.
        Dim Key As Integer = newKey.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & Key.ToString("00000"), "<script type='text/javascript'>" &
            "window.open('" & pName & "','" & pTitle &
            "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    ''' <summary>
    ''' Shows an alert with pMsg1 on the first line and pMsg2 on the second, then closes the window.
    ''' Only the key "Error" is used, so only the first call in a request takes effect.
    ''' </summary>
    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim Msg As String
        ' Makes pMsg2 fit inside a single-quoted script string: backslashes are doubled, line
        ' breaks are removed, and both quote characters are dropped.
        pMsg2 = pMsg2.Replace("\", "\\").Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The "\n" here stays a literal backslash-n in the script, and the alert turns it into a
        ' line break between the two messages.
        Msg = "alert('" & pMsg1 & "\n" & pMsg2 & "');window.close();"
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Error", Msg, True)
    End Sub
End Class
