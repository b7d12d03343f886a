' Runs the load step of a menu page: it rebuilds login parameters from the comma-separated
' "klparam" cookie into the session Param_Struct, sends the user to the login page on timeout when
' no session parameters exist, then copies the session values into the page-wide g-variables. On
' first load it fills the read-only header fields and sets 運用環境.SYSTEM to 2. Menu selections kept
' in Session("JMENU3") are restored when 再設F is 1. It derives gJizen from 基礎率 lookups, runs the
' Prs_ routines, and shows any message passed in the query string.
Imports System.Web.HttpContext
Imports System.ComponentModel
Imports Microsoft.Reporting.WebForms
Imports System.Int64
Imports System.Web.UI.WebControls

Partial Public Class JMENU3
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            Dim aryparam() As String
            Dim klpara As String

            ' ｸｯｷｰにﾛｸﾞｲﾝ情報が保存されているかを確認し、パラメｰﾀを再設定する
            If Request.Cookies("klparam") IsNot Nothing Then
                klpara = Request.Cookies("klparam").Value
                aryparam = klpara.Split(",")
                ' Needs at least 9 fields; the optional gopt3 at index 12 is read only when there
                ' are 13 or more.
                If aryparam.Length >= 9 Then
                    Dim bf As Integer = 0
                    ' An empty first field skips parsing, but the current g-values are still
                    ' copied into pm and stored in the session below.
                    If aryparam(0) <> Nothing Then
                        guserid = aryparam(0)
                        ' A malformed numeric or date field makes CInt or CDate throw, which
                        ' reaches the general Catch at the end of the method, where it is logged
                        ' and reported.
                        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = CInt(aryparam(1))
                        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(aryparam(2))
                        gﾈﾝｹﾞﾂ = CDate(aryparam(3))
                        gﾈﾝﾄﾞ = CDate(aryparam(4))
                        gdiv = CInt(aryparam(5))

                        gken = aryparam(6)
                        ggap = aryparam(7)
                        bf = CInt(aryparam(8))
                        If aryparam.Length > 12 Then gopt3 = aryparam(12)
                    End If

                    pm.gklpara = klpara
                    pm.guserid = guserid
                    pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    pm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                    pm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    pm.gdiv = gdiv
                    pm.gmenu = gmenu
                    pm.gmenu1 = gmenu1
                    pm.gmenu2 = gmenu2
                    pm.gmenu3 = gmenu3
                    pm.gken = gken

                    pm.ggap = ggap
                    pm.gopt3 = gopt3
                    pm.gikbn1 = 0
                    pm.gikbn2 = 0
                    pm.gikbn3 = 0
                    pm.gskbn1 = ""
                    pm.gskbn2 = ""
                    pm.gskbn3 = ""

                    Session("Param") = pm
                    ' The DSN name is "kl" plus the ninth field padded to three digits, e.g. bf =
                    ' 7 gives "kl007".
                    Session("DSN") = "kl" & bf.ToString("d3")
                End If
            End If

            ' ｾｯｼｮﾝ情報が存在しない場合は、ログイン画面へ
            If Session("Param") Is Nothing Then
                Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim browser As String = Request.Browser.Browser & Request.Browser.Version
                Dim wkuser As String = guserid
                If Session("USERID") IsNot Nothing Then
                    wkuser = CStr(Session("USERID"))
                End If

                ' The user shown in the log falls back from guserid to Session("USERID") when that
                ' session value exists.
                Dim sMsg As String = "USERIP=" & ip & " BROWSER=" & browser & " SSID=" & Session.SessionID & " USER=" & wkuser

                cm.LogWrite(sMsg + " JMENU3_timeout")
                ' Redirect ends the response by raising ThreadAbortException, which the first
                ' Catch swallows, so nothing after this runs.
                Response.Redirect("../KLKYO/login.aspx?mode=timeout")
            Else
                pm = CType(Session("Param"), ClsCommon.Param_Struct)
            End If

            ' Reloads every g-variable from the session, so later code sees the same values
            ' whether or not a cookie arrived with this request.
            gklpara = pm.gklpara
            guserid = pm.guserid
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
            gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
            gdiv = pm.gdiv
            gken = pm.gken
            ggap = pm.ggap
            gopt3 = pm.gopt3
            gmenu = pm.gmenu
            gmenu1 = pm.gmenu1
            gmenu2 = pm.gmenu2
            gmenu3 = pm.gmenu3
            gikbn1 = pm.gikbn1
            gikbn2 = pm.gikbn2
            gikbn3 = pm.gikbn3
            gskbn1 = pm.gskbn1
            gskbn2 = pm.gskbn2
            gskbn3 = pm.gskbn3

            If IsPostBack = False Then
                NENDO.ReadOnly = True
                TCD.ReadOnly = True
                TNM.ReadOnly = True

                ' For a gﾈﾝﾄﾞ of 2019/01/01, adding 5 months gives 2019/06/01, and the
                ' Japanese-era year of that date is shown instead.
                If gﾈﾝﾄﾞ = CDate("2019/01/01") Then
                    '10連休特別対応
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
                End If

                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                ' TCD is formatted to two digits before the lookup, e.g. 3 becomes "03", giving
                ' the condition "TCD = 03".
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

                状況1.ReadOnly = True
                状況2.ReadOnly = True
                状況3.ReadOnly = True
                状況4.ReadOnly = True
                状況5.ReadOnly = True

                矢1.ReadOnly = True
                矢2.ReadOnly = True
                矢3.ReadOnly = True
                矢4.ReadOnly = True

                Dim connect As New OdbcDbIf
                connect.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                ' Runs on the initial GET only, not on postbacks.
                connect.ExecuteSql("UPDATE 運用環境 SET SYSTEM = 2;", -1)
                connect.Disconnect()
            End If

            ' The first visit in a session creates default menu state; 選択F grows to indices
            ' 0..選択数, with 1..選択数 zeroed and index 0 left unused.
            If Session("JMENU3") Is Nothing Then
                Mn.処理F = 1
                Mn.県計F = 1
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0

                For i As Integer = 1 To 選択数
                    ReDim Preserve Mn.選択F(i)
                    Mn.選択F(i) = 0
                Next
                Session("JMENU3") = Mn

            Else
                Mn = CType(Session("JMENU3"), ClsCommon.MenuF)

                ' Checks are restored only when 再設F is 1; each set 選択F(i) checks control "SEL_"
                ' plus i in three digits, e.g. i = 7 gives SEL_007. A missing control raises an
                ' exception, which the Catch below handles.
                If Mn.再設F = 1 Then
                    Select Case Mn.処理F
                        Case 1
                            処理1.Checked = True
                            処理2.Checked = False
                            処理3.Checked = False
                            処理4.Checked = False
                            処理5.Checked = False
                        Case 2
                            処理1.Checked = False
                            処理2.Checked = True
                            処理3.Checked = False
                            処理4.Checked = False
                            処理5.Checked = False
                        Case 3
                            処理1.Checked = False
                            処理2.Checked = False
                            処理3.Checked = True
                            処理4.Checked = False
                            処理5.Checked = False
                        Case 4
                            処理1.Checked = False
                            処理2.Checked = False
                            処理3.Checked = False
                            処理4.Checked = True
                            処理5.Checked = False
                        Case 5
                            処理1.Checked = False
                            処理2.Checked = False
                            処理3.Checked = False
                            処理4.Checked = False
                            処理5.Checked = True
                    End Select

                    For i As Integer = 1 To 選択数
                        If Mn.選択F(i) = 1 Then
                            DirectCast(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True
                        End If
                    Next
                End If
                ' Clears the restore flag and writes Mn back, so later requests do not reapply the
                ' saved checks.
                Mn.再設F = 0
                Session("JMENU3") = Mn
            End If

            ' gLock is fetched only when gopt3 is "1" or "2"; otherwise it keeps whatever value it
            ' already held.
            If gopt3 = "1" Or gopt3 = "2" Then
                gLock = SysLock_Get()
            End If

            ' gJizen becomes 1 when the 区分コード 9 lookup returns 0, or else when the 区分コード 13 lookup
            ' returns 0. It becomes 2 only when both lookups are nonzero. gﾈﾝﾄﾞ is put into the
            ' condition in its default string form.
            Dim wk_whr As String = ""
            wk_whr = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
            If cm.Refer2("基礎率", "率", wk_whr, "") = 0 Then
                gJizen = 1
            Else
                wk_whr = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13"
                If cm.Refer2("基礎率", "率", wk_whr, "") = 0 Then
                    gJizen = 1
                Else
                    gJizen = 2
                End If
            End If

            If gJizen = 2 Then
                業務内容.Text = "本　　　　　提　　　　　出"
            Else
                業務内容.Text = "事　　　前　　　提　　　出"
            End If
            業務内容.Enabled = False

            ' These run on every request, including postbacks, after gJizen and gLock have been
            ' set.
            Prs_有無Set()
            Prs_状況Set()
            Prs_ボタンCtrl()

            Dim msg As String = ""
            If Request.QueryString("msg") IsNot Nothing Then
                msg = Request.QueryString("msg").ToString()
            End If
            ' The message is "first,second". For example, "A,B" calls JMsgBox2("A", "B"), while
            ' "A" alone passes an empty second argument.
            If msg <> "" Then
                Dim aryMsg As String()
                aryMsg = Split(msg, ",")

                JMsgBox2(aryMsg(0), If(aryMsg.Length > 1, aryMsg(1), ""))

            End If

        Catch ex As Threading.ThreadAbortException
            Exit Sub
        Catch ex As Exception
            ' Any other failure is logged with client address, browser and user, then passed to
            ' JMsgBox together with the method name.
            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            Dim wkuser As String = guserid

            If wkuser = "" Then
                If Session("USERID") IsNot Nothing Then
                    wkuser = CStr(Session("USERID"))
                End If
            End If
            cm.LogWrite("USERIP=" & ip & " BROWSER=" & browser & " USER=" & wkuser & " JMENU3_Page_Load  " & ex.Source & ":" & ex.Message)
            JMsgBox("JMENU3_Page_Load", ex.Message)
        End Try
    End Sub

End Class
