' Runs a batch check as a background task behind a polling page and moves the user on when it
' ends. Page_Load copies the session parameters into fields. The first timer tick builds a
' status-file path, starts Task_Run with the query-string fields, the DSN and that path, and slows
' the timer. Each later tick reads that file. Check01 writes progress lines "M,step,total", then
' either a success line, whose fields become the next menu settings and redirect target, or
' "9,message". Err_Rtn logs the error and returns to the menu page held in gmenu.
Imports System.Configuration

Public Class BCHECK
    Inherits System.Web.UI.Page
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim cm2 As New ClsCommon2
    Dim pm As ClsCommon.Param_Struct = Nothing
    Private pdfpath As String()
    Dim cnt As Integer = 0

    Private pr1 As New ClsPrint
    ''' <summary>
    ''' Response.Redirect ends the response, so the field copies below only run when a session Param
    ''' exists.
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


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim resultfile, result As String
        ' An interval of 1000 ms marks the first tick. Switching to 10000 ms here means the
        ' background task is started once per page.
        If Timer1.Interval = 1000 Then
            Timer1.Interval = 10000 '処理後の間隔
            Dim para As String()
            ' The name is the user id plus a millisecond timestamp. It is kept in the page's view
            ' state so that every later tick of this page reads the same status file.
            Dim resultfile2 As String = ConfigurationManager.AppSettings("WorkPath") + "\" +
                                        guserid + Date.Now.ToString("yyyyMMddHHmmssfff") + ".tmp"
            ViewState("ResultFile") = resultfile2

            ' The session DSN overrides the "kokuho" default and is handed to Check01 in para(4).
            Dim dsn As String = "kokuho"
            If Not Session("DSN") Is Nothing Then
                dsn = CStr(Session("DSN"))
            End If
            Dim TaskPara As String = Page.Request.QueryString.Get("P")
            If TaskPara = "" Then
                Err_Rtn("一括チェック処理,別添１一括チェック処理エラー", "パラメータエラー")
            End If
            ' P: B,  XLSに設定された Page
            ' D: kokuho1-24
            Dim pfields As String() = TaskPara.Split(","c)
            ReDim para(5)
            ' At most four query fields are kept and missing ones stay Nothing. For example,
            ' P="B,x,1" gives para {"B","x","1",Nothing,dsn,file}, and para(2)="1" selects
            ' correction mode in Check01.
            Array.Copy(pfields, para, Math.Min(pfields.Length, 4))
            para(4) = dsn
            para(5) = resultfile2
            ' The task is not awaited, so the tick returns at once. The status file is the only
            ' way results come back.
            Task.Run(Sub() Task_Run(para))
            If para(0) = "B" Then
                lbMess2.Text = "処理状況：1 / 4"
            Else
                lbMess2.Text = "処理状況：開始"
            End If
        End If

        resultfile = CStr(ViewState("ResultFile"))
        'kekka = 処理状態,エラーID,エラー文，リクエストFORMの生成 , SEQ＋1
        result = cm2.TaskRead(resultfile)
        ' An empty read means the task has written nothing yet, so polling simply continues.
        If result = "" Then
            Exit Sub
        End If
        Dim kekka As String() = result.Split(","c)
        If kekka.Length < 2 Then
            Err_Rtn("一括チェック処理,別添１一括チェック処理エラー", result)
        End If
        Select Case kekka(0)
            ' For Check01's success line, kekka(2)="B1MENU11.aspx" becomes gmenu and kekka(4..6)
            ' become gmenu1..3. kekka(7)="B" and kekka(8)="" become gskbn1 and gskbn2, and the
            ' page redirects to kekka(3)="HTERR様.aspx".
            Case "0" ' 正常終了 
                pm.gmenu = kekka(2)
                pm.gmenu1 = kekka(4)
                pm.gmenu2 = kekka(5)
                pm.gmenu3 = kekka(6)
                pm.gskbn1 = kekka(7)
                pm.gskbn2 = kekka(8)
                Session("Param") = pm
                Response.Redirect(kekka(3))
            Case "M"
                lbMess2.Text = "処理状況：" & Val(kekka(1)) & " / " & Val(kekka(2))
            Case "9"
                Err_Rtn("一括チェック処理,別添１一括チェック処理エラー", kekka(1))
            Case Else 'NOP
        End Select
    End Sub

    Private Sub Task_Run(ByVal pPara() As String)
        Dim result As String = ""
        ' The check's return value is discarded. Outcomes reach the page only through the status
        ' file.
        Dim t1 = Task.Run(Sub() result = Check_Main(pPara))
        t1.Wait()
    End Sub

    ''' <summary>
    ''' Logs only when an error text is given, with commas in pMsg turned into double spaces. It
    ''' always redirects to the menu page with pMsg as msg.
    ''' </summary>
    Private Sub Err_Rtn(pMsg As String, Optional pErr As String = "")
        If pErr <> "" Then
            Dim IP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim brow As String = Request.Browser.Browser + Request.Browser.Version
            Dim wuserid As String = guserid
            ' The background thread's page may lack guserid, so the session USERID is used as a
            ' fallback.
            If wuserid = "" Then
                If Not Session("USERID") Is Nothing Then
                    wuserid = CStr(Session("USERID"))
                End If
            End If
            cm.LogWrite("USERIP=" & IP & " BROWSER=" + brow + " USER=" + wuserid + "  " + pMsg.Replace(",", "  ") + ":" + pErr)
        End If
        Response.Redirect(gmenu + "?msg=" + pMsg)
    End Sub
    Private Function Check_Main(pPara As String()) As String
        Dim Result As String = "9,パラメーターエラー"
        ' "B" is the only task kind. Any other kind writes the parameter error line at once, which
        ' the next tick reports.
        Select Case pPara(0)
            Case "B" : Check01(pPara)
            Case Else
                cm2.TaskWrite(Result, pPara(5))
        End Select
        Return Result
    End Function
    Private Function Check01(pPara As String()) As String

        Dim c1 As New ClsCheckB1
        Dim dsn As String = pPara(4)
        Dim chk As String
        c1.gBack = True
        chk = "ok"
        ' Close is called in Finally only if Open succeeded.
        Dim isOpen As Boolean = False
        ' The total is four steps. Correction mode reports 1/4 through 4/4, while other modes
        ' report 1/4 through 3/4 before the success line.
        Dim cpg As Integer = 4
        Dim spg As Integer = 0
        Try
            c1.Open(dsn)
            isOpen = True
            spg = spg + 1
            cm2.TaskWrite("M" + "," + spg.ToString + "," + cpg.ToString, pPara(5))

            c1.HJERRW削()
            ' Prs_ParamSet recomputes the year start into pm and gﾈﾝﾄﾞ before the values are
            ' copied to c1.
            If pPara(2) = "1" Then ' 訂正モードの時
                spg = spg + 1
                cm2.TaskWrite("M" + "," + spg.ToString + "," + cpg.ToString, pPara(5))
                Prs_ParamSet("B12")
                c1.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                c1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                c1.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                c1.gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
                c1.gdiv = gdiv
                c1.HT012CHK31(0)
                c1.HT012CHK32(0)
                c1.HT012CHK33(0)
            End If
            spg = spg + 1
            cm2.TaskWrite("M" + "," + spg.ToString + "," + cpg.ToString, pPara(5))

            c1.HJERR作(20)

            spg = spg + 1
            cm2.TaskWrite("M" + "," + spg.ToString + "," + cpg.ToString, pPara(5))
            c1.ERRCD削()
            Dim lineC As String = "0,一括チェック処理,"
            lineC = lineC + "B1MENU11.aspx,"
            lineC = lineC + "HTERR様.aspx,HCD選択.aspx,HTERR様.aspx,HTCK1.aspx,B,,"
            cm2.TaskWrite(lineC, pPara(5))
        Catch ex As Exception
            chk = "ng"
            ' The tick splits on commas, so only the message text before its first comma reaches
            ' Err_Rtn as kekka(1).
            cm2.TaskWrite("9" + "," + ex.Message, pPara(5))
        Finally
            If isOpen Then
                c1.Close()
            End If
        End Try
        Return chk
    End Function
    ''' <summary>
    ''' Derives the year start from the month of gﾈﾝｹﾞﾂ, using the first four characters of its
    ''' string form as the year. With "B12", months 01–05 give the previous year's /01/01, and
    ''' months 06–12 give the same year's. "B1" splits at 03/04 instead. Two-digit month strings
    ''' keep the string ranges in order.
    ''' </summary>
    Private Sub Prs_ParamSet(ByVal w様式 As String)
        Dim int As String
        Select Case w様式
            Case "B1"
                int = pm.gﾈﾝｹﾞﾂ.ToString("MM")
                Select Case int
                    Case "01" To "03"
                        pm.gﾈﾝﾄﾞ = Left(CStr(pm.gﾈﾝｹﾞﾂ), 4) - 1 & "/01/01"
                    Case "04" To "12"
                        pm.gﾈﾝﾄﾞ = Left(CStr(pm.gﾈﾝｹﾞﾂ), 4) & "/01/01"
                End Select
            Case "B12"
                int = pm.gﾈﾝｹﾞﾂ.ToString("MM")
                Select Case int
                    Case "01" To "05"
                        pm.gﾈﾝﾄﾞ = Left(CStr(pm.gﾈﾝｹﾞﾂ), 4) - 1 & "/01/01"
                    Case "06" To "12"
                        pm.gﾈﾝﾄﾞ = Left(CStr(pm.gﾈﾝｹﾞﾂ), 4) & "/01/01"
                End Select

        End Select
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                           'チェック（HJERRMST の年度）へ渡す

        ' The ikbn and skbn selections are reset so the check runs unfiltered.
        gikbn1 = 0
        gikbn2 = 0
        gikbn3 = 0
        gskbn1 = ""
        gskbn2 = ""
        gskbn3 = ""
    End Sub
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim rn As New Random()
        ' A random key keeps several window scripts in one response from being dropped as
        ' duplicates of the same type and key.
        Dim key As Integer = rn.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType, "Key" + key.ToString("00000"), "<script type='text/javascript'>window.open('" &
            pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox2(pMsg1 As String, pMsg2 As String)
        ' Both parts are JavaScript-encoded so the message cannot break the JavaScript string
        ' literal.
        Dim msg As String = "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');window.close();"

        ' The fixed key "Error" registers at most one such alert per response. True makes ASP.NET
        ' add the script tags.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Error", msg, True)

        Exit Sub
    End Sub

End Class
