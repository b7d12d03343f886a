' Sets up a page on each load. On entry it reads a comma-separated "klparam" cookie into the
' page's g-prefixed fields, stores them in pm under Session("Param") along with a DSN name, and
' then deletes the cookie. Later requests restore those fields from Session, or log the request
' and redirect to the login page when the session is gone. The first load fills the read-only
' header boxes and runs an UPDATE on the kokuho database. Every load keeps the radio and checkbox
' state in Mn under Session("JMENU1"), checks 基礎率 for the current gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ range, runs the
' Prs_ routines and shows any message passed in the query string.
Imports System
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Math
Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    '   parameter ﾊﾟﾗﾒｰﾀｰ

    '***              Page_Load                    ***
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            Dim wDsn As String
            Dim wMsg As String

            If Request.Cookies("klparam") IsNot Nothing Then 'get parameter
                Dim gklpara_w As String = Request.Cookies("klparam").Value
                ' The cookie is positional: index 0 is the user, 1 to 7 fill the g fields in
                ' order, and 8 is the number used for the DSN name.
                Dim param() As String = gklpara_w.Split(",") '　20180814
                ' With fewer than nine parts the cookie is ignored and not cleared, so the values
                ' must already be in Session.
                If param.Length >= 9 Then

                    Dim mst As Integer = 0
                    ' In VB a string compared with Nothing is compared with "", so an empty first
                    ' part skips the field copy, but pm is still filled from the current fields.
                    If param(0) <> Nothing Then
                        guserid = param(0)
                        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = param(1)
                        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = param(2)
                        gﾈﾝｹﾞﾂ = param(3)
                        gﾈﾝﾄﾞ = param(4)
                        gdiv = param(5)
                        gken = param(6)
                        ggap = param(7)
                        mst = param(8)
                        ' Index 10 is read only when there are at least 11 parts, and index 12
                        ' only when there are at least 13.
                        If param.Length > 10 Then gopt2 = param(10)
                        If param.Length > 12 Then gopt3 = param(12)
                    End If
                    '   clear parameter
                    Response.Cookies("klparam").Value = Nothing
                    ' An expiry date in the past makes the browser drop the cookie, so the next
                    ' request takes its values from Session instead.
                    Response.Cookies("klparam").Expires = DateTime.Now.AddDays(-1)

                    ' pm keeps the raw cookie text, while gmenu to gmenu3 are carried over from
                    ' the current fields rather than from the cookie. The gikbn and gskbn values
                    ' are reset on every new entry.
                    pm.gklpara = gklpara_w '***20100401
                    pm.guserid = guserid '***20100401
                    pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '***20100401
                    pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ '***20100401
                    pm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ '***20100401
                    pm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ '***20100401
                    pm.gdiv = gdiv '***20100401
                    pm.gmenu = gmenu
                    pm.gmenu1 = gmenu1 '***20140616
                    pm.gmenu2 = gmenu2 '***20140616
                    pm.gmenu3 = gmenu3
                    pm.gken = gken '***20100401
                    pm.ggap = ggap '***20120124
                    pm.gopt2 = gopt2 '***20140616
                    pm.gopt3 = gopt3 '***20140616
                    pm.gikbn1 = 0
                    pm.gikbn2 = 0
                    pm.gikbn3 = 0
                    pm.gskbn1 = ""
                    pm.gskbn2 = ""
                    pm.gskbn3 = ""
                    Session("Param") = pm
                    ' "d3" pads the number to three digits, so 7 in the ninth cookie part gives
                    ' "kl007".
                    wDsn = "kl" + mst.ToString("d3")
                    Session("DSN") = wDsn
                End If
            End If
            ' This branch is reached when no usable cookie arrived and the session has expired.
            If Session("Param") Is Nothing Then  ' Sessionのタイムオーバー

                Dim wuserip As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim wBROWSER As String = Request.Browser.Browser + Request.Browser.Version
                Dim wuser As String = guserid
                ' When a USERID is stored in Session, it replaces guserid in the log line.
                If Session("USERID") IsNot Nothing Then wuser = CStr(Session("USERID"))
                Dim msg As String = "USERIP=" + wuserip + " BROWSER=" + wBROWSER
                msg += " SSID=" + Session.SessionID
                msg += " USER=" + wuser
                cm.LogWrite(msg + " JMENU1_timeout")

                ' Response.Redirect ends the request by throwing ThreadAbortException. The first
                ' Catch swallows it, so nothing below runs on a timeout.
                Response.Redirect("../KLKYO/login.aspx?mode=timeout")

            Else
                pm = Session("Param") '***20100401
            End If

            pt.gdsn = CStr(Session("DSN"))

            ' Every request reloads the fields from the Session copy, so postbacks see the values
            ' from the cookie that started the session.
            gklpara = pm.gklpara '***20100401
            guserid = pm.guserid '***20100401
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '***20100401
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ '***20100401
            gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ '***20100401
            gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ '***20100401
            gdiv = pm.gdiv '***20100401
            gken = pm.gken '***20100401
            ggap = pm.ggap '***20120123
            gopt2 = pm.gopt2 '***20160317
            gopt3 = pm.gopt3 '***20160317
            gmenu = pm.gmenu
            gmenu1 = pm.gmenu1 '***20140616
            gmenu2 = pm.gmenu2 '***20140616
            gmenu3 = pm.gmenu3 '***20140616
            gikbn1 = pm.gikbn1 '***20100401
            gikbn2 = pm.gikbn2 '***20100401
            gikbn3 = pm.gikbn3 '***20100401
            gskbn1 = pm.gskbn1 '***20100401
            gskbn2 = pm.gskbn2 '***20100401
            gskbn3 = pm.gskbn3 '***20100401

            ' Everything from here to the database update runs only on the first load, not on
            ' postbacks.
            If IsPostBack = False Then
                NENDO.ReadOnly = True
                TCD.ReadOnly = True
                TNM.ReadOnly = True
                ' 組合代の表示処理 20161107
                If ggap = "1" Then
                    ' A ggap of "1" makes HCD editable with a white background. Any other value
                    ' locks it with the pale yellow background.
                    HCD.ReadOnly = False
                    HCD.BackColor = Drawing.Color.White
                Else
                    HCD.ReadOnly = True
                    HCD.BackColor = Drawing.Color.FromArgb(255, 255, 192) '未接続時のｺﾝﾄﾛｰﾙ背景色
                End If
                HNM.ReadOnly = True

                ' For this one date value, cm.GetWareki is given the date moved five months
                ' forward. Every other value is converted as it stands.
                If gﾈﾝﾄﾞ = "2019/01/01" Then
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
                End If
                ' The padded codes are used both for display and in the lookup conditions, so a
                ' value of 5 is shown as "05" and 12 as "012".
                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")
                状況1.ReadOnly = True
                状況2.ReadOnly = True
                状況3.ReadOnly = True
                状況4.ReadOnly = True
                矢1.ReadOnly = True
                矢2.ReadOnly = True
                矢3.ReadOnly = True

                複保.Visible = False
                複数保険者設定.Visible = False
                転記元確認.Visible = False
                集計チェック.Visible = False

                ' The connection is opened, used for one statement and closed within this block.
                ' The -1 arguments are passed as they stand.
                Dim ODBCDBOBJ As New OdbcDbIf
                ODBCDBOBJ.Connect("kokuho", "kokuho", "kokuho", -1)
                Dim SQL As String = "UPDATE 運用環境 SET SYSTEM = 1;" '***20100610
                ODBCDBOBJ.ExecuteSql(SQL, -1) '***20120322
                ODBCDBOBJ.Disconnect()
            End If

            ' On the first visit, Mn starts with 処理F = 2 and every 選択F entry from 1 to 選択数 set to
            ' 0. ReDim Preserve grows the array by one slot on each pass.
            If Session("JMENU1") Is Nothing Then '***20100603
                Mn.処理F = 2
                Mn.県計F = 0
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0
                For i = 1 To 選択数
                    ReDim Preserve Mn.選択F(i)
                    Mn.選択F(i) = 0
                Next
                Session("JMENU1") = Mn
            Else
                Mn = Session("JMENU1")
                ' When 再設F is 1, the radio buttons and checkboxes are restored from Mn. 再設F is
                ' then reset to 0, so the restore happens only once.
                If Mn.再設F = 1 Then
                    Select Case Mn.処理F
                        Case 1
                            処理1.Checked = True
                            処理2.Checked = False
                            処理3.Checked = False
                            処理4.Checked = False
                            処理5.Checked = False
                            処理6.Checked = False
                        Case 2
                            処理1.Checked = False
                            処理2.Checked = True
                            処理3.Checked = False
                            処理4.Checked = False
                            処理5.Checked = False
                            処理6.Checked = False
                        Case 3
                            処理1.Checked = False
                            処理2.Checked = False
                            処理3.Checked = True
                            処理4.Checked = False
                            処理5.Checked = False
                            処理6.Checked = False
                        Case 4
                            処理1.Checked = False
                            処理2.Checked = False
                            処理3.Checked = False
                            処理4.Checked = True
                            処理5.Checked = False
                            処理6.Checked = False
                        Case 5
                            処理1.Checked = False
                            処理2.Checked = False
                            処理3.Checked = False
                            処理4.Checked = False
                            処理5.Checked = True
                            処理6.Checked = False
                        Case 6
                            処理1.Checked = False
                            処理2.Checked = False
                            処理3.Checked = False
                            処理4.Checked = False
                            処理5.Checked = False
                            処理6.Checked = True
                    End Select
                    If Mn.複保F = 1 Then
                        複保.Checked = True
                    Else
                        複保.Checked = False
                    End If

                    For i = 1 To 選択数
                        ' Checkbox IDs are built from the index padded to three digits, so i = 5
                        ' looks up "SEL_005". This loop only sets boxes to checked and never
                        ' clears them.
                        Dim wSEL As CheckBox = Me.Page.FindControl("SEL_" + i.ToString("000"))
                        If wSEL IsNot Nothing Then
                            If Mn.選択F(i) = 1 Then
                                wSEL.Checked = True
                            End If
                        End If
                    Next
                End If
                Mn.再設F = 0
                Session("JMENU1") = Mn
            End If

            ' gLock is set only when gopt3 is "1" or "2".
            If gopt3 = "1" Or gopt3 = "2" Then
                '事業所ロック
                gLock = SysLock_Get()
            End If

            Dim inkacnt As String = ""
            ' A number from 1 to EdHcd市 selects 区分コード 9. One from StHcd組 to 887 selects 13, and
            ' this second test wins if both ranges match. Outside both ranges the condition stays
            ' "".
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                inkacnt = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                inkacnt = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13"
            End If
            ' If no 率 value is found, gJizen is set to 1 and 事前MSG is shown.
            If cm.Refer2("基礎率", "率", inkacnt, "") = 0 Then
                gJizen = 1
                事前MSG.Visible = True
            Else
                事前MSG.Visible = False
            End If
            ' These three routines run on every request, including postbacks, after the session
            ' fields and Mn have been restored.
            Prs_有無Set() '***20100401
            Prs_状況Set()
            Prs_ボタンCtrl() '***20160309

            wMsg = ""
            If Request.QueryString("msg") IsNot Nothing Then
                wMsg = Request.QueryString("msg").ToString
            End If
            If wMsg <> "" Then
                Dim aryMsg() As String
                ' The msg value is expected as two comma-separated parts: the first goes to
                ' JMsgBox2 as its first argument and the second as its second.
                aryMsg = Split(wMsg, ",")
                JMsgBox2(aryMsg(0), aryMsg(1))
            End If

        Catch ex As System.Threading.ThreadAbortException
            ' *** スレッド中止例外を無視 ***

        Catch ex As Exception
            ' Any other error is logged with the client address, browser, user, source and
            ' message, and is also shown through JMsgBox.
            Dim wuserip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim wBROWSER As String = Request.Browser.Browser + Request.Browser.Version
            Dim wuser As String = guserid
            ' Unlike the timeout log, Session("USERID") is used here only when guserid is empty.
            If wuser = "" Then
                If Session("USERID") IsNot Nothing Then wuser = CStr(Session("USERID"))
            End If
            ' 2012/10/30 メッセージ出力 start
            cm.LogWrite("USERIP=" + wuserip + " BROWSER=" + wBROWSER + " USER=" + wuser + " JMENU1_Page_Load  " + ex.Source + ":" + ex.Message)
            JMsgBox("JMENU1_Page_Load", ex.Message)
            ' 2012/10/30 メッセージ出力 end
        End Try

    End Sub

End Class
