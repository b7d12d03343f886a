''' <summary>
''' Runs a batch check in the background and keeps the page polling until it finishes. Page_Load
''' restores the session parameters on every request. The first Timer1 tick names a per-user result
''' file, keeps it in view state and starts Task_Run, which hands the query parameters to
''' Check_Main. Check_Main passes them to CheckHB or CheckJB, and these write progress, completion
''' or error lines to that file through cm2. Each tick reads the file back and updates the label,
''' redirects to the next page on completion, or calls Err_Rtn.
''' </summary>
Public Class BCHECK
    Inherits System.Web.UI.Page

    Dim guserid As String               'ユーザＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer      '取得先登録番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer         '団体登録記号番号
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer               '介護１号保険者
    Dim gikbn2 As Integer               '介護２号保険者
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String               'ﾁｪｯｸ済ｷｰ
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim cm2 As New ClsCommon2
    Dim pm As New ClsCommon.Param_Struct
    Dim pdfpath() As String
    Dim cnt As Integer = 0
    ''' <summary>
    ''' Run flags for the checks, indexed 1 to 99, where 1 means run; only entries 1 and 2 are read.
    ''' An unset entry is Nothing, which never equals 1.
    ''' </summary>
    Dim g有無f1(99)

    ''' <summary>
    ''' Runs on every timer postback too, so the fields are refilled from the session before a tick
    ''' uses them. A missing session redirects to login, which ends the response.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  '取得先登録番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ     '団体登録記号番号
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
        ' The timer starts at 1000 ms, so only the first tick sees that value. Switching to 10000
        ' makes later ticks skip this block and only poll, so the check starts once per page.
        If Timer1.Interval = 1000 Then
            Timer1.Interval = 10000

            ' The name is unique per user and start time down to milliseconds. It is kept in the
            ' page's view state so later ticks of this page read the same file.
            Dim pResultFile As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath") + "\" + guserid + DateTime.Now.ToString("yyyyMMddHHmmssfff") + ".tmp"
            ViewState("ResultFile") = pResultFile
            Dim wDB As String = "kokuho"
            If Not Session("DSN") Is Nothing Then
                wDB = CStr(Session("DSN"))
            End If

            Dim wPara As String = Page.Request.QueryString.Get("P")
            ' Err_Rtn redirects and ends the request, so an empty P never reaches the split.
            If wPara = "" Then
                Err_Rtn("一括チェック処理,別添２一括チェック処理エラー", "パラメータエラー")
            End If
            Dim bsck_para As String() = wPara.Split(",")
            ' Example: P = "K1,1,0,0" splits into four parts, which ReDim Preserve grows to six.
            ' Slots 4 and 5 then take the database name and the result file. Extra parts beyond
            ' six are dropped.
            ReDim Preserve bsck_para(5)
            bsck_para(4) = wDB
            bsck_para(5) = pResultFile
            ' The task is not awaited, so the tick returns at once while the check runs on a pool
            ' thread.
            Dim t1 = Task.Run(Sub() Task_Run(bsck_para))
            If bsck_para(0) = "K1" Or bsck_para(0) = "K2" Then
                lbMess2.Text = "処理状況：1 / 4"
            ElseIf bsck_para(0) = "S1" Or bsck_para(0) = "S2" Then
                lbMess2.Text = "処理状況：1 / 4"
            Else
                lbMess2.Text = "処理状況：開始"
            End If
        End If

        ' Each tick is a separate postback, so the file name set on the first tick is read back
        ' from view state.
        Dim pResultFile1 As String = ViewState("ResultFile")
        Dim wStr As String = cm2.TaskRead(pResultFile1)
        ' An empty read means nothing has been written yet, and the page simply waits for the next
        ' tick.
        If wStr = "" Then
        Else
            Dim sp() As String = wStr.Split(",")
            If sp.Length < 2 Then
                Err_Rtn("一括チェック処理,別添２一括チェック処理エラー", wStr)
            End If
            Select Case sp(0)
                Case "0"
                    ' Example:
                    ' "0,一括チェック処理,B2MENU11.aspx,HJERR様.aspx,HCD選択.aspx,HJERR様.aspx,BSCK1.aspx,K,,"
                    ' sets gmenu to B2MENU11.aspx, gskbn1 to "K" and gskbn2 to "", then redirects
                    ' to HJERR様.aspx.
                    pm.gmenu = sp(2)
                    pm.gmenu1 = sp(4)
                    pm.gmenu2 = sp(5)
                    pm.gmenu3 = sp(6)
                    pm.gskbn1 = sp(7)
                    pm.gskbn2 = sp(8)
                    Session("Param") = pm
                    Response.Redirect(sp(3))

                Case "M"
                    ' Val turns a non-numeric field into 0.
                    lbMess2.Text = "処理状況：" & Val(sp(1)) & " / " & Val(sp(2))
                Case "9"
                    Err_Rtn("一括チェック処理,別添２一括チェック処理エラー", sp(1))
                Case Else
            End Select
        End If

    End Sub

    Private Sub Task_Run(ByVal pPara() As String)
        Dim tskStr As String = ""
        ' Blocks the pool thread until Check_Main finishes.
        Dim t1 = Task.Run(Sub() tskStr = Check_Main(pPara))
        t1.Wait()
    End Sub

    Private Sub Err_Rtn(ByVal pMsg As String, Optional ByVal pErr As String = "")
        ' Logging happens only when an error detail is given, but the redirect to the gmenu page
        ' with pMsg always happens.
        If pErr <> "" Then
            Dim ipaddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            Dim wUser As String = guserid
            ' Falls back to the session user when the parameter struct carried none.
            If wUser = "" AndAlso Not Session("USERID") Is Nothing Then
                wUser = CStr(Session("USERID"))
            End If
            cm.LogWrite("USERIP=" & ipaddress & " BROWSER=" & browser & " USER=" & wUser & "  " & pMsg.Replace(",", "  ") & ":" & pErr)
        End If

        Response.Redirect(gmenu & "?msg=" & pMsg)

    End Sub
    Private Function Check_Main(ByVal pPara() As String) As String
        Dim pRet As String = "9,パラメーターエラー"
        ' Any other type code writes nothing to the result file, so the page keeps polling.
        Select Case pPara(0)
            Case "K1", "K2"
                CheckHB(pPara)
            Case "S1", "S2"
                CheckJB(pPara)
            Case Else

        End Select
        Return pRet
    End Function

    ''' <summary>
    ''' Opens a ClsCheck on the database named in slot 4 and runs the selected checks. It reports
    ''' progress to slot 5 as "M,step,4" and finishes with a "0,..." line naming the next pages, or
    ''' "9,message" on any exception.
    ''' </summary>
    Private Function CheckHB(ByVal pPara() As String) As String

        Dim cls As New ClsCheck
        Dim wDB As String = pPara(4)
        cls.gBack = True
        Dim strMsg As String = "ok"

        Dim gid As Integer = 4
        Dim gcnt As Integer = 0
        Dim g111 As Integer = 0
        Dim openFlg As Boolean = False
        Try
            '一括の時は全部まわすと決めた状況下に置いてる
            If pPara(3) = "1" Then
                g111 = 1
                For ii = 1 To 99
                    g有無f1(ii) = 1
                Next
            Else
                ' These compare a string with an integer: "1" matches, and a non-numeric value
                ' throws and ends up in the Catch as a "9," line.
                If pPara(1) = 1 Then g有無f1(1) = 1
                If pPara(2) = 1 Then g有無f1(2) = 1
            End If

            cls.Open(wDB)
            ' Set only after Open succeeds, so Finally closes only a connection that was opened.
            openFlg = True
            gcnt = gcnt + 1
            ' Example: a full run writes steps 1 to 4 of 4; with only flag 1 set, it writes 1, 2,
            ' 3 and never shows 4 / 4 before the completion line.
            cm2.TaskWrite("M," & gcnt.ToString & "," & gid.ToString, pPara(5))

            cls.HJERRW削()
            cls.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            cls.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            cls.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            '1:HT01 1
            '保険者番号
            If g有無f1(1) = 1 Then
                gcnt = gcnt + 1
                cm2.TaskWrite("M," & gcnt.ToString & "," & gid.ToString, pPara(5))

                ' Each check is bracketed: clear the work errors, run the check, then call HJERR作
                ' with that check's number.
                cls.HJERRW削2()
                cls.HT02CHK4(g111)
                cls.HJERR作(8)
            End If

            '5:HT02 3	被保険者情報テーブル
            '基本情報チェック(被保険者記号・被保険者番号)
            If g有無f1(2) = 1 Then
                gcnt = gcnt + 1
                cm2.TaskWrite("M," & gcnt.ToString & "," & gid.ToString, pPara(5))

                cls.HJERRW削2()
                cls.HT022CHK2(g111)
                cls.HJERR作(25)
            End If

            gcnt = gcnt + 1
            cm2.TaskWrite("M," & gcnt.ToString & "," & gid.ToString, pPara(5))

            cls.ERRCD削()

            Dim wStr As String = "0,一括チェック処理,"
            If pPara(0) = "K1" Then
                wStr = wStr & "B2MENU11.aspx,"
            Else
                wStr = wStr & "B2MENU21.aspx,"
            End If
            ' The fields after the menu become the redirect target and gmenu1 to gskbn2. A
            ' selective run goes to HJERR様.aspx with an empty gskbn2, and a full run goes to
            ' HCD選択.aspx with "F".
            If g111 = 0 Then
                wStr = wStr & "HJERR様.aspx,HCD選択.aspx,HJERR様.aspx,BSCK1.aspx,K,,"
            Else
                wStr = wStr & "HCD選択.aspx,HCD選択.aspx,HJERR様.aspx,BSCK2.aspx,K,F,"
            End If
            cm2.TaskWrite(wStr, pPara(5))

        Catch ex As Exception
            strMsg = "ng"
            cm2.TaskWrite("9," & ex.Message, pPara(5))
        Finally
            If openFlg = True Then cls.Close()
        End Try

        Return strMsg

    End Function

    ''' <summary>
    ''' Follows the same sequence and result-line layout as CheckHB. Flag 2 here runs two bracketed
    ''' checks, and the menu pages and kind code "S" differ.
    ''' </summary>
    Private Function CheckJB(ByVal pPara() As String) As String

        Dim cls As New ClsCheck
        Dim wDB As String = pPara(4)
        cls.gBack = True
        Dim strMsg As String = "ok"

        Dim gid As Integer = 4
        Dim gcnt As Integer = 0
        Dim g111 As Integer = 0
        Dim openFlg As Boolean = False
        Try
            '一括の時は全部まわすと決めた状況下に置いてる
            If pPara(3) = "1" Then
                g111 = 1
                For ii = 1 To 99
                    g有無f1(ii) = 1
                Next
            Else
                If pPara(1) = 1 Then g有無f1(1) = 1
                If pPara(2) = 1 Then g有無f1(2) = 1
            End If

            cls.Open(wDB)
            openFlg = True
            gcnt = gcnt + 1
            cm2.TaskWrite("M," & gcnt.ToString & "," & gid.ToString, pPara(5))

            cls.HJERRW削()
            cls.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            cls.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            cls.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            '1:JT01 1
            '保険者番号
            If g有無f1(1) = 1 Then
                gcnt = gcnt + 1
                cm2.TaskWrite("M," & gcnt.ToString & "," & gid.ToString, pPara(5))

                cls.HJERRW削2()
                cls.JT02CHK3(g111)
                cls.HJERR作(6)
            End If


            '5:JT02 3
            '基本情報チェック(被保険者記号・被保険者番号)
            If g有無f1(2) = 1 Then
                gcnt = gcnt + 1
                cm2.TaskWrite("M," & gcnt.ToString & "," & gid.ToString, pPara(5))

                cls.HJERRW削2()
                cls.JT22CHK41(g111)
                cls.HJERR作(35)
                cls.HJERRW削2()
                cls.JT22CHK43(g111)
                cls.HJERR作(28)
            End If
            gcnt = gcnt + 1
            cm2.TaskWrite("M," & gcnt.ToString & "," & gid.ToString, pPara(5))

            cls.ERRCD削()


            Dim wStr As String = "0,一括チェック処理,"
            If pPara(0) = "S1" Then
                wStr = wStr & "B2MENU61.aspx,"
            Else
                wStr = wStr & "B2MENU71.aspx,"
            End If
            If g111 = 0 Then
                wStr = wStr & "HJERR様.aspx,HCD選択.aspx,HJERR様.aspx,BSCK1.aspx,S,,"
            Else
                wStr = wStr & "HCD選択.aspx,HCD選択.aspx,HJERR様.aspx,BSCK2.aspx,S,F,"
            End If
            cm2.TaskWrite(wStr, pPara(5))
        Catch ex As Exception
            strMsg = "ng"
            cm2.TaskWrite("9," & ex.Message, pPara(5))
        Finally
            If openFlg = True Then cls.Close()
        End Try

        Return strMsg

    End Function

    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' A random five-digit key lets several windows be registered in one request, since a
        ' repeated key would be dropped.
        Dim r As New System.Random
        Dim key As Integer = r.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), _
                          "Key" + key.ToString("00000"), _
                          "<script type='text/javascript'>" & _
                          "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & _
                          "</script>")
    End Sub
    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and quotes are removed so the text cannot close the JavaScript string
        ' literal.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        Dim msg As String = "alert('" + pMsg1 + "\n" + pMsg2 + "');window.close();"

        ' The fixed key "Error" means only the first alert registered in a request is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Error", msg, True)

    End Sub
End Class
