' Runs one of several batch print jobs chosen by the query value P and reports the outcome to the
' browser. The first GET stores P in session and emits script that posts the form back to this
' page with subdisp=true. That postback runs Print_Main on a background task, waits for it, then
' either redirects to the returned location or shows a message. Page_Load copies settings from the
' session Param structure into fields, and Print_Main pushes them into pr1 and pt, so Page_Load
' must run first. Results travel between requests as a comma-separated label, code, text string in
' Session("Result").
Imports TALBETRA.ClsCommon
Imports System.Threading.Tasks

Partial Public Class JPRINT
    Inherits System.Web.UI.Page
    '************************************************
    'グローバル変数
    '************************************************
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer                       '一時利用

    Dim gikbn2 As Integer                       '一時利用
    Dim gikbn3 As Integer                       '一時利用

    Dim gskbn1 As String                        '作業用変数
    Dim gskbn2 As String                        '作業用変数
    Dim gskbn3 As String                        '作業用変数

    Dim gchkkey As String                       'チェック用キー
    Dim gupdchk(8) As String                    '更新チェック用キー

    Dim cm As New ClsCommon
    Dim pm As New Param_Struct
    Dim pdfpath() As String
    Dim cnt As Integer = 0
    Dim pr1 As New ClsPrintJ
    Dim pt As New ClsPrtput
    Dim gdsn As String

    Dim Psel As New PriSel_Struct
    '************************************************
    'イベント
    '************************************************
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without a Param structure the session has expired; Response.Redirect ends the response,
        ' so the copies below run only when pm is valid.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If


        ' Every request, postbacks included, refreshes these fields from the session, because a
        ' page instance keeps nothing between requests.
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

        If Not IsPostBack Then
            '***************************************************************************
            'Pageロード
            '***************************************************************************
            Param.Style.Add("visibility", "hidden")
            ExeBtn.Style.Add("visibility", "hidden")
            ' P selects the print job; it is echoed into the hidden Param box and kept in
            ' Session("Para") for the postback that actually prints.
            Dim para As String = Me.Page.Request.QueryString.Get("P")
            Param.Text = para
            Session("Para") = para
            If para = "ERR1" Then
                lbMess.Text = "ﾁｪｯｸ処理実行中"
            End If
            If para <> "" Then
                Session.Remove("Result")
                '実行処理
                Dim startupscript As String
                With Form
                    Dim n As String
                    n = .ClientID
                    ' The script submits the form back to this same page, so the slow print runs
                    ' in a later postback after this response has already rendered.
                    startupscript = n & ".method = ""post"";"
                    startupscript &= n & ".action = ""JPRINT.aspx?subdisp=true"";"
                    startupscript &= n & ".submit();"
                End With
                Page.ClientScript.RegisterStartupScript(Me.GetType(), "startup", startupscript, True)
                Page.ClientScript.RegisterStartupScript(Me.GetType(), "timer", "exec_timer();", True)
                Exit Sub
            End If
        Else
            Dim sessvalue As String = ""
            ' A result left by an earlier print is shown once; blanking it stops a later postback
            ' from repeating it.
            If Not Session("Result") Is Nothing Then
                sessvalue = Session("Result")
                Session("Result") = ""
            End If
            If sessvalue <> "" Then
                Dim result() As String = sessvalue.Split(",")
                ' Splitting on commas gives label, code and text. Fewer than three parts gives the
                ' generic failure message; an empty result, for example, splits to one blank item.
                ' Code 0 means the third part is a URL to redirect to, and any other code shows
                ' that part as text. A comma inside the text cuts it off at that comma.
                If result.Length < 3 Then
                    JMsgBox2(result(0), "印刷処理に失敗しました。")
                ElseIf result(1) = "0" Then
                    Response.Redirect(result(2))
                Else
                    JMsgBox2(result(0), result(2))
                End If

            End If

            Dim para As String = ""
            If Not Session("Para") Is Nothing Then
                para = Session("Para")
                ' Clearing Para makes the print run once; a later postback finds it blank and only
                ' re-registers the timer script.
                Session("Para") = ""
            End If

            If para <> "" Then
                ' The data source name defaults to kokuho unless the session names another.
                gdsn = "kokuho"
                If Not Session("DSN") Is Nothing Then
                    gdsn = Session("DSN")
                End If

                ' This is resolved on the request thread because HttpContext.Current is not
                ' available inside Task.Run.
                pr1.gCurrentDir = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

                Dim sResult As String = ""
                Dim sTask As Task = Task.Run(Sub()
                                                 sResult = Print_Main(para)
                                             End Sub)
                Try
                    ' The request thread blocks until the job ends. If the job throws, sResult
                    ' stays empty and the checks below also report the generic failure.
                    sTask.Wait()
                Catch ex As System.Exception
                    JMsgBox2("一括印刷処理", ex.Message)
                End Try
                Session("Result") = sResult
                Dim result() As String = sResult.Split(",")
                If result.Length < 3 Then
                    JMsgBox2(result(0), "印刷処理に失敗しました。")
                ElseIf result(1) = "0" Then
                    Response.Redirect(result(2))
                Else
                    JMsgBox2(result(0), result(2))
                End If

            End If
            Page.ClientScript.RegisterStartupScript(Me.GetType(), "timer", "exec_timer();", True)
        End If

    End Sub

    Private Function Print_Main(ByVal pPara As String) As String
        ' An unmatched pPara leaves the empty string, which Page_Load reports as a failure.
        Print_Main = ""
        With pr1
            .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            .gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ


            .gdiv = gdiv

            .gikbn1 = gikbn1
            .gikbn2 = gikbn2
            .gikbn3 = gikbn3

            .gskbn1 = gskbn1
            .gskbn2 = gskbn2
            .gskbn3 = gskbn3

            .gdsn = gdsn
        End With

        pt.gdsn = gdsn
        ' Each case puts the job's label in front of the routine's result. For example, if PrintJ
        ' returns 0,a.pdf, Page_Load redirects to a.pdf.
        Select Case pPara
            Case "J"
                Print_Main = "実績報告一括印刷," & PrintJ()
            Case "JB"
                Print_Main = "実績年報Ｂ," & PrintJB()
            Case "J1"
                Print_Main = "様式第１," & PrintJ1()
            Case "JJ"
                Print_Main = "実績報告一括印刷（事前提出）," & PrintJJ()
            Case "JH"
                Print_Main = "実績報告一括印刷（本提出）," & PrintJH()
            Case "ERR1"
                Print_Main = "エラー印刷," & PrintER1()
            Case "ERR2"
                Print_Main = "エラー印刷," & PrintER2()
        End Select

    End Function
End Class
