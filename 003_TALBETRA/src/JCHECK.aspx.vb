' Runs a long batch check in the background while the page polls for its progress, then forwards
' the user to the page the check names. The first timer tick builds a per-user, time-stamped work
' file path, validates the P query value, and starts Check_Main on a pool thread without waiting
' for it. Every tick reads that work file through cm2.TaskRead. Depending on what it finds, the
' tick updates the progress label, saves the returned menu values to the session and redirects, or
' reports an error. Err_Rtn logs failures and sends the user back to the gmenu page.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Net.Mail
Imports Microsoft.Reporting.WebForms
Imports System.Configuration


Partial Public Class JCHECK
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents lbMess As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents Timer1 As Global.System.Web.UI.Timer
    Protected WithEvents lbMess2 As Global.System.Web.UI.WebControls.Label

    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim cm2 As New ClsCommon2
    ''' <summary>
    ''' Per-request copy of Session("Param"); on completion the changed values are written back to
    ''' the session before redirecting.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    Dim pdfpath() As String

    Dim cnt As Integer = 0
    Dim g有無f1(99) As Object
    Dim g有無f2(99) As Object
    Dim g有無f3(99) As Object

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Without a session parameter the user is sent to the login page with mode=timeout.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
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

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' An interval of 1000 marks the first tick: this branch starts the check, then sets a
        ' ten-second polling interval.
        If Timer1.Interval = 1000 Then
            Timer1.Interval = 10000  '10秒

            ' ﾜｰｸﾌｧｲﾙを作成
            Dim rFile As String = ConfigurationManager.AppSettings("WorkPath") & "\" & guserid & DateTime.Now.ToString("yyyyMMddHHmmssfff") & ".tmp"
            ' Each postback gets a new page instance, so later ticks read the result file path
            ' back from the page's view state.
            ViewState("ResultFile") = rFile

            ' ﾀｽｸを起動し、チェック処理を行う
            Dim DSN As String = "kokuho"
            ' The connection name defaults to kokuho unless the session holds a DSN.
            If Not Session("DSN") Is Nothing Then
                DSN = CStr(Session("DSN"))
            End If

            Dim pPara As String
            pPara = Page.Request.QueryString.Get("P")
            ' A missing P (Nothing) also equals "" in Visual Basic, so it is caught here; P must
            ' have exactly two comma-separated fields.
            If pPara = "" Then
                Err_Rtn("一括チェック処理,実績報告一括チェック処理エラー", "パラメータエラー")
            End If
            If pPara.Split(","c).Length <> 2 Then
                Err_Rtn("一括チェック処理,実績報告一括チェック処理エラー", "パラメータエラー")
            End If

            ' DSN and the result file are added after the two fields of P, at index 2 and 3. For
            ' example, P="J1,A" gives J1, A, DSN, file.
            pPara = pPara & "," & DSN & "," & rFile
            Dim pParaArray() As String = pPara.Split(","c)
            ' The check runs on a thread-pool thread while the response returns; the page learns
            ' of its progress only by reading the work file on later ticks.
            Task.Run(Sub() Check_Main(pParaArray))

            ' J1 and J2 start at 1 of 490 and J3 at 1 of 10; any other first field is rejected,
            ' and Check_Main runs no check for it.
            If pParaArray(0) = "J1" Or pParaArray(0) = "J2" Then
                lbMess2.Text = "処理状況：1 / 490"
            ElseIf pParaArray(0) = "J3" Then
                lbMess2.Text = "処理状況：1 / 10"
            Else
                lbMess2.Text = "処理状況：開始"
                Err_Rtn("一括チェック処理,実績報告一括チェック処理エラー", "パラメータエラー")
            End If

        End If

        Dim ResultFile As String = CStr(ViewState("ResultFile"))

        Dim TaskRes As String = cm2.TaskRead(ResultFile)  '共通モジュールのTaskReadをコール

        ' An empty result leaves the page unchanged until the next tick.
        If TaskRes <> "" Then
            Dim TaskResArr() As String = TaskRes.Split(","c)
            If TaskResArr.Length < 2 Then
                Err_Rtn("一括チェック処理,月報一括チェック処理エラー", TaskRes)
            End If
            ' The first field is a status code: 0 finished, M progress, 9 error; any other code is
            ' ignored.
            Select Case TaskResArr(0)
                Case "0"
                    'チェック終了
                    pm.gmenu = TaskResArr(2)
                    ' Completion uses fields 2 to 8 (field 3 is the redirect target), so it needs
                    ' at least nine fields.
                    pm.gmenu1 = TaskResArr(4)
                    pm.gmenu2 = TaskResArr(5)
                    pm.gmenu3 = TaskResArr(6)
                    pm.gskbn1 = TaskResArr(7)
                    pm.gskbn2 = TaskResArr(8)
                    Session("Param") = pm
                    Response.Redirect(TaskResArr(3))
                Case "M"
                    ' メッセージ出力
                    lbMess2.Text = "処理状況：" & Val(TaskResArr(1)) & " / " & Val(TaskResArr(2))
                Case "9"
                    'エラー発生
                    Err_Rtn("一括チェック処理,実績報告一括チェック処理エラー", TaskResArr(1))
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Blocks the caller until Check_Main returns; the returned string stays in the local pRes.
    ''' </summary>
    Private Sub Task_Run(ByVal pPara As String())
        Dim pRes As String = ""
        ' 非同期に実行し、終了を待つ.
        Task.Run(Sub()
                     pRes = Check_Main(pPara)
                 End Sub).Wait()

    End Sub

    ''' <summary>
    ''' Always ends by redirecting to gmenu with pMsg as msg; logging happens only when pErr is
    ''' given.
    ''' </summary>
    Private Sub Err_Rtn(ByVal pMsg As String, Optional ByVal pErr As String = "")

        If pErr <> "" Then
            Dim pUserip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim pBrowser As String = Request.Browser.Browser & Request.Browser.Version
            Dim pUserid As String = guserid

            ' If the page fields were not filled, the user id falls back to Session("USERID").
            If pUserid = "" Then
                If Not Session("USERID") Is Nothing Then
                    pUserid = CStr(Session("USERID"))
                End If
            End If

            ' Commas become two spaces so the parts read apart in the log, e.g. "A,B" logs as "A
            ' B".
            Dim pMsg2 As String = pMsg.Replace(",", "  ")
            cm.LogWrite("USERIP=" & pUserip & " BROWSER=" & pBrowser & " USER=" & pUserid & "  " & pMsg2 & ":" & pErr)

        End If

        Response.Redirect(gmenu & "?" & "msg=" & pMsg)

    End Sub

    Private Function Check_Main(ByVal pPara As String()) As String
        Dim cERR_ERR As String = "9,パラメーターエラー"
        ' pPara is the P pair followed by the DSN and the work-file path.
        Select Case pPara(0)
            Case "J1", "J2"
                Check01(pPara)
            Case "J3"
                Check02(pPara)
        End Select
        ' The fixed "9,..." string is returned on every path, whichever check ran.
        Return cERR_ERR

    End Function

End Class
