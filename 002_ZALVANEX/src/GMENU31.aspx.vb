' Runs a monthly report menu page. On each request it restores the shared parameter block pm from
' the klparam cookie or Session("Param") and applies the year and month picked in NenGetsuY and
' NenGetsuM. It then rebuilds the form-availability flags g有無f and the progress flags g状況f from
' the database, and enables only the buttons that the chosen mode (処理1–処理5) and scope (県計, 市計, 組計,
' 全計) allow. Click handlers either redirect to entry, selection or check pages, or open print and
' PDF windows through startup scripts. A 処理1 click stores a form code in Mn.継続F, and when the page
' loads again that code makes Prs_継続_集計処理 run the aggregation. State carries between requests in
' Session("Param"), Session("GMENU31") and Session("PriSel").
Imports ZALVANEX.ClsCommon

Public Class GMENU31
    Inherits System.Web.UI.Page
    Dim guserid As String
    ''' <summary>
    ''' Prefecture and insurer codes come from the cookie or pm. The insurer code is later replaced
    ''' by 0, 999 or 888, according to the scope radio, in Prs_ボタンCtrl, Prs_印刷Para and the click
    ''' handlers.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' gﾈﾝｹﾞﾂ is the working month, reset on every request from the year and month lists. gﾈﾝﾄﾞ is
    ''' a January 1 date that Prs_ParamSet derives from that month for each form.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gklpara As String = ""
    Dim gken As String = ""
    Dim ggap As String = ""
    Dim gopt1 As String = ""
    Dim gopt3 As String = ""
    ''' <summary>
    ''' Set to 1 only by SysLock_Get, which is called only when gopt3 is "1" or "2". While it is 1,
    ''' no 処理1 form button is enabled, and 一括処理 stays disabled in modes 1 and 3.
    ''' </summary>
    Dim gLock As Integer = 0
    Dim gmenu As String
    Dim gmenu1 As String
    Dim gmenu2 As String
    Dim gmenu3 As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Print range copied from 開始月 and 終了月 by Prs_ParamSet. Prs_印刷状況set walks it one month at a
    ''' time, from the start month to the end month inclusive.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂS As Date
    Dim gﾈﾝｹﾞﾂE As Date

    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Slots 1–30 mirror columns flg01–flg30 of 月年有無表, as read by Prs_有無Set. A value of 1 means the
    ''' form has data. Slots 2 and 7 come from the hcd 999 row and the others from the hcd 0 row. On
    ''' a fresh request every slot starts at 0.
    ''' </summary>
    Dim g有無f(30) As Integer
    ''' <summary>
    ''' Progress flags 1–6, filled by Prs_状況Set. A later stage also sets every earlier one, so after
    ''' ﾁｪｯｸf slots 1–4 are 1. The handlers test slot 2 before mode 1, slot 4 before mode 3, and
    ''' slot 5 for the print confirm text and for データ入出力.
    ''' </summary>
    Dim g状況f(10) As Integer

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Public and kept in Session("Param") between requests. Page_Load rebuilds it from the cookie
    ''' whenever klparam has nine or more fields, so a change made here lasts only if it is written
    ''' back to the session. For the month, it must also go into the cookie, as
    ''' SetNengetsuFromNengetsuList does.
    ''' </summary>
    Public pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    Dim mae As New ClsMaeg
    Dim gan As New GanClass
    ''' <summary>
    ''' Carries the mode and scope radio choices, the SEL checkbox ticks, the pending form code 継続F
    ''' and the restore flag 再設F through Session("GMENU31"). This is what lets the state survive the
    ''' redirect to 報告選択GS.aspx and back.
    ''' </summary>
    Dim Mn As ClsCommon.MenuF = New ClsCommon.MenuF

    ''' <summary>
    ''' Label written into the operation log. Each print branch of a click handler sets it just
    ''' before calling Prs_印刷状況set, which reads it for every logged month.
    ''' </summary>
    Private LogHNM As String
    Private Const StHcd全 As Integer = 1
    Private Const EdHcd全 As Integer = 887
    Private Const StHcd市 As Integer = 1
    Private Const EdHcd市 As Integer = 299
    Private Const StHcd組 As Integer = 300
    Private Const EdHcd組 As Integer = 887
    ''' <summary>
    ''' Used only while building the NenGetsuY list on the first, non-postback load.
    ''' </summary>
    Private dtNen As Date
    Private dtNenG As Date
    Private sNen As Integer = 0
    Private eNen As Integer = 0
    Private gNen As Integer = 0
    '選択印刷用
    Dim Psel As ClsCommon.PriSel_Struct = New ClsCommon.PriSel_Struct
    ''' <summary>
    ''' Count of the SEL_001…SEL_010 checkboxes. It is also the PriSelSet index used for the F(2)
    ''' form, and the upper bound when g状況f is cleared.
    ''' </summary>
    Const 選択数 As Integer = 10

    ''' <summary>
    ''' Runs before any control event handler, so the flags, lock state and button enablement
    ''' computed here are what the handlers see. Handlers that change radios call Prs_ボタンCtrl again
    ''' to match their new state.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Whenever the cookie has at least nine comma-separated fields, it overrides the
            ' session on every request. Para_Set writes the same field order, so field 8 (the
            ' user's hcd from kluser) becomes the DSN suffix: for example, 5 gives "kl005".
            If Not (Request.Cookies("klparam") Is Nothing) Then
                Dim ww As String = Request.Cookies("klparam").Value
                Dim wws As String() = ww.Split(",")
                If wws.Length >= 9 Then
                    Dim wGuide3 As Integer = 0
                    ' An empty first field skips parsing. pm still receives the raw cookie text
                    ' and whatever defaults the page fields hold at that moment.
                    If Not (wws(0) = Nothing) Then
                        guserid = wws(0)
                        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = CInt(wws(1))
                        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(wws(2))
                        gﾈﾝｹﾞﾂ = CDate(wws(3))
                        gﾈﾝﾄﾞ = CDate(wws(4))
                        gdiv = CInt(wws(5))
                        gken = wws(6)
                        ggap = wws(7)
                        wGuide3 = CInt(wws(8))
                        ' Field 12 is the last one Para_Set writes; fields 9–11 are not read back
                        ' here.
                        gopt3 = wws(12)
                    End If
                    pm.gklpara = ww
                    pm.guserid = guserid
                    pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    pm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                    pm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    pm.gdiv = gdiv
                    ' The gmenu fields have not been assigned yet at this point, so pm leaves here
                    ' with them empty. Handlers set pm.gmenu themselves before any redirect.
                    pm.gmenu = gmenu
                    pm.gmenu1 = gmenu1
                    pm.gmenu2 = gmenu2
                    pm.gmenu3 = gmenu3
                    pm.gken = gken  '権限情報
                    pm.ggap = ggap  '端末間の同時使用の制御
                    pm.gopt3 = gopt3
                    pm.gikbn1 = 0
                    pm.gikbn2 = 0
                    pm.gikbn3 = 0
                    pm.gskbn1 = ""
                    pm.gskbn2 = ""
                    pm.gskbn3 = ""
                    ' The DSN name is formatted with three digits, so a field-8 value of 12 gives
                    ' "kl012".
                    Session("Param") = pm
                    Session("DSN") = "kl" & wGuide3.ToString("d3")
                End If
            End If
            '
            If Session("Param") Is Nothing Then
                Dim UserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
                Dim wGUser As String = guserid
                If Not (Session("USERID") Is Nothing) Then wGUser = Session("USERID")
                Dim wSysLogInf As String = _
                    "USERIP=" & UserHostAddress & " " & _
                    "BROWSER=" & Browser & " " & _
                    "SSID=" & Session.SessionID & " " & _
                    "USER=" & wGUser
                cm.LogWrite(wSysLogInf & " " & "GMENU31_timeout")
                ' Redirect ends the request by throwing ThreadAbortException. The empty Catch
                ' below keeps that exception out of the error log, and the runtime rethrows it, so
                ' nothing after this line runs.
                Response.Redirect("../KLKYO/login.aspx?mode=timeout")
            Else
                pm = Session("Param")
            End If
            '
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
            ' Initial view only. Postbacks keep the lists and labels through view state, so this
            ' setup, including the 運用環境 update, does not repeat on clicks.
            If IsPostBack = False Then
                NENDO.ReadOnly = True
                NENDO.Visible = False
                TCD.ReadOnly = True
                TNM.ReadOnly = True
                ' A string plus an integer is numeric addition here, so a clock year Y gives Y+1.
                ' The year list then runs from that year down to 2015.
                sNen = DateAndTime.Now.ToString("yyyy") + 1
                eNen = Date.Parse("2015/01/01").ToString("yyyy")
                gNen = gﾈﾝｹﾞﾂ.ToString("yyyy")
                dtNen = Date.Parse(sNen.ToString() + "/01/01")
                dtNenG = Date.Parse(gNen.ToString() + "/01/01")
                NenGetsuY.Items.Clear()
                ' Adds one item per year from sNen down to eNen. The year 2019 gets two items with
                ' the same value: first the one whose label is built from "20190501", then the one
                ' built from 2019/01/01.
                For i = 0 To sNen - eNen
                    If dtNen = CDate("2019/01/01") Then
                        NenGetsuY.Items.Add(New ListItem(cm.GetWareki("20190501") + " 年", dtNen.ToString))
                    End If
                    NenGetsuY.Items.Add(New ListItem(cm.GetWareki(dtNen) + " 年", dtNen.ToString))
                    If dtNen = dtNenG Then
                        ' Picks between the two 2019 items and allows for the extra item that
                        ' shifts every earlier year. For example, gﾈﾝｹﾞﾂ of 2018/06 matches at
                        ' loop step i, but the extra 2019 item has pushed 2018 to list index i+1.
                        ' For 2019/03 the 2019/01/01 item at i+1 is chosen; for 2019/06 the first
                        ' 2019 item at i is chosen.
                        If gﾈﾝｹﾞﾂ >= CDate("2019/05/01") Then
                            NenGetsuY.SelectedIndex = i
                        Else
                            NenGetsuY.SelectedIndex = i + 1
                        End If
                    End If
                    ' Steps the year down one at a time. If gﾈﾝｹﾞﾂ's year lies outside this range,
                    ' no index is set here.
                    dtNen = dtNen.AddYears(-1)
                Next
                NenGetsuM.Items.Clear()
                For i = 0 To 11
                    NenGetsuM.Items.Add(New ListItem((i + 1).ToString + " 月", (i + 1).ToString))
                Next
                ' MM yields 01–12, so month m selects index m−1; for example, "07" selects index
                ' 6.
                Dim intMM = Integer.Parse(gﾈﾝｹﾞﾂ.ToString("MM"))
                NenGetsuM.SelectedIndex = intMM - 1
                ' Aligns the 2019 entry with the chosen month before the lists start posting back.
                Gengou_Sel()
                ' With AutoPostBack on, a list change posts back. Page_Load then applies the new
                ' month through SetNengetsuFromNengetsuList before the change handler runs.
                NenGetsuY.AutoPostBack = True
                NenGetsuM.AutoPostBack = True
                ' Two-digit display of the prefecture code, for example 5 → "05", which is then
                ' used as the 都道府県ﾏｽﾀ lookup key.
                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
                '状況
                状況1.ReadOnly = True
                状況2.ReadOnly = True
                状況3.ReadOnly = True
                状況4.ReadOnly = True
                状況5.ReadOnly = True
                状況6.ReadOnly = True
                '矢
                矢1.ReadOnly = True
                矢2.ReadOnly = True
                矢3.ReadOnly = True
                矢4.ReadOnly = True
                矢5.ReadOnly = True
                '
                開始月.ReadOnly = True
                終了月.ReadOnly = True
                開始月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
                終了月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
                開始月.Attributes.Add("onfocus", "this.select();")
                終了月.Attributes.Add("onfocus", "this.select();")
                'まずは・・・
                Dim odbc As New OdbcDbIf
                ' Sets 運用環境.SYSTEM to 2 on every initial load of this page, before any flags are
                ' built.
                odbc.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
                odbc.ExecuteSql("UPDATE 運用環境 SET SYSTEM = 2;", -1)
                odbc.Disconnect()
            End If

            '年月の切り換え
            If SetNengetsuFromNengetsuList() = False Then
                ' The title becomes "GMENU31_Page_Load", because GetCurrentMethod is evaluated
                ' inside Page_Load.
                JMsgBox(String.Format("{0}_{1}", "GMENU31", System.Reflection.MethodBase.GetCurrentMethod().Name), "選択した対象年月の適用に失敗しました。")
            End If

            ' First visit in this session: mode 1, scope 1 (県計), nothing selected, no pending
            ' aggregation.
            If Session("GMENU31") Is Nothing Then
                Mn.処理F = 1
                Mn.県計F = 1
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0
                ' ReDim Preserve grows 選択F one slot per pass and ends with slots 0–10. Slot 0 is
                ' never used.
                For i = 1 To 選択数
                    ReDim Preserve Mn.選択F(i)
                    Mn.選択F(i) = 0
                Next
                Session("GMENU31") = Mn
            Else
                ' After the redirect to another page and back, the page arrives as a fresh GET
                ' without view state. Stored choices are pushed back into the controls only when
                ' 再設F says the last click came through Prs_処理Ctrl in mode 1, 2 or 3.
                Mn = Session("GMENU31")
                If Mn.再設F = 1 Then
                    ' 処理F values 1–5 map one-to-one to the 処理1–処理5 radios; any other value leaves
                    ' them as rendered.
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
                    ' 県計F values 1–4 map to 県計, 市計, 組計 and 全計 in that order.
                    Select Case Mn.県計F
                        Case 1
                            県計.Checked = True
                            市計.Checked = False
                            組計.Checked = False
                            全計.Checked = False
                        Case 2
                            県計.Checked = False
                            市計.Checked = True
                            組計.Checked = False
                            全計.Checked = False
                        Case 3
                            県計.Checked = False
                            市計.Checked = False
                            組計.Checked = True
                            全計.Checked = False
                        Case 4
                            県計.Checked = False
                            市計.Checked = False
                            組計.Checked = False
                            全計.Checked = True
                    End Select
                    ' Only ticks are restored; unticked boxes keep their rendered state. For
                    ' example, i = 7 targets SEL_007.
                    For i = 1 To 選択数
                        If Mn.選択F(i) = 1 Then
                            CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Checked = True
                        End If
                    Next
                    ' A pending form code triggers aggregation only in mode 1. For example,
                    ' returning after a 処理1 click on 月B runs Prs_継続_集計処理("B").
                    If Mn.継続F <> "" Then
                        If Mn.処理F = 1 Then
                            Prs_継続_集計処理(Mn.継続F)
                        End If
                    End If
                End If
                ' Cleared so that a later reload or postback neither restores the radios again nor
                ' repeats the aggregation. If the aggregation threw, 継続F keeps its code but is not
                ' acted on until 再設F is set again.
                Mn.再設F = 0
                Session("GMENU31") = Mn
            End If
            '
            If gopt3 = "1" Or gopt3 = "2" Then
                gLock = SysLock_Get()
            End If
            ' Order matters: Prs_ボタンCtrl reads g有無f and g状況f, so both must be filled first.
            Prs_有無Set()
            Prs_状況Set()
            Prs_ボタンCtrl()
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            Dim UserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            ' Uses the cookie user first and falls back to Session("USERID") when that is empty,
            ' then logs the method, exception source and message before alerting.
            Dim wGUser As String = guserid
            If wGUser = "" Then
                If Not (Session("USERID") Is Nothing) Then wGUser = Session("USERID")
            End If
            Dim wSysLogInf As String = _
                "USERIP=" & UserHostAddress & " " & _
                "BROWSER=" & Browser & " " & _
                "SSID=" & Session.SessionID & " " & _
                "USER=" & wGUser
            cm.LogWrite(wSysLogInf & " " & "GMENU31_Page_Load" & "  " & ex.Source & ":" & ex.TargetSite.ToString & ":" & ex.Message)
            JMsgBox("GMENU31_Page_Load", ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears every button's client-side confirm, then attaches one to 一括処理 only. In mode 3 it gets
    ''' a check confirm. In mode 4 it gets a print confirm whose wording depends on whether any SEL
    ''' box is ticked and whether g状況f(5) is 1.
    ''' </summary>
    Private Sub Prs_ClientCtrl()
        月A.OnClientClick = ""
        月B.OnClientClick = ""
        月C1.OnClientClick = ""
        月C2.OnClientClick = ""
        月C3.OnClientClick = ""
        月E.OnClientClick = ""
        月F1.OnClientClick = ""
        月F2.OnClientClick = ""
        月BZ.OnClientClick = ""
        月EZ.OnClientClick = ""
        一括処理.OnClientClick = ""
        If 処理3.Checked = True Then
            一括処理.OnClientClick = "return confirm('一括チェック処理を行いますか？');"
        End If
        If 処理4.Checked = True Then
            ' With any SEL box ticked, the button prints the selection; otherwise it prints
            ' everything.
            If SelStatus() = True Then
                If g状況f(5) = 1 Then
                    一括処理.OnClientClick = "return confirm('選択印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが選択印刷処理を行いますか？');"
                End If
            Else
                If g状況f(5) = 1 Then
                    一括処理.OnClientClick = "return confirm('一括印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが一括印刷処理を行いますか？');"
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Has the builders in gan refresh the presence data, then reads one joined row to fill g有無f
    ''' and colour the 有/無 labels. Page_Load calls it, and so does Prs_継続_集計処理 after aggregating.
    ''' </summary>
    Private Sub Prs_有無Set()
        Dim dbDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim odbc As New OdbcDbIf
        ' The builders run in a fixed order and the first failure stops here with an alert. g有無f
        ' then stays all zero, so Prs_ボタンCtrl enables none of the buttons in modes 2 and 4 that
        ' depend on it.
        If gan.GAN作成ALL(0, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = False Then
            JMsgBox("全保険者月報有無ファイル", "作成に失敗しました。")
            Exit Sub
        End If
        ' Built for hcd 0, 999 and 888, the same codes that the 県計, 市計 and 組計 radios map to.
        If gan.GAN集作(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, 0, gﾈﾝｹﾞﾂ) = False Then
            JMsgBox("月報有無ファイル", "作成に失敗しました。")
            Exit Sub
        End If
        If gan.GAN集作(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, 999, gﾈﾝｹﾞﾂ) = False Then
            JMsgBox("月報有無ファイル", "作成に失敗しました。")
            Exit Sub
        End If
        If gan.GAN集作(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, 888, gﾈﾝｹﾞﾂ) = False Then
            JMsgBox("月報有無ファイル", "作成に失敗しました。")
            Exit Sub
        End If
        sqlstr = "Select"
        sqlstr = sqlstr + " t1.flg01 as t1_flg01"
        sqlstr = sqlstr + ",t1.flg02 as t1_flg02"
        sqlstr = sqlstr + ",t1.flg03 as t1_flg03"
        sqlstr = sqlstr + ",t1.flg04 as t1_flg04"
        sqlstr = sqlstr + ",t1.flg05 as t1_flg05"
        sqlstr = sqlstr + ",t1.flg06 as t1_flg06"
        sqlstr = sqlstr + ",t1.flg07 as t1_flg07"
        sqlstr = sqlstr + ",t1.flg08 as t1_flg08"
        sqlstr = sqlstr + ",t1.flg09 as t1_flg09"
        sqlstr = sqlstr + ",t1.flg10 as t1_flg10"
        sqlstr = sqlstr + ",t1.flg11 as t1_flg11"
        sqlstr = sqlstr + ",t1.flg12 as t1_flg12"
        sqlstr = sqlstr + ",t1.flg13 as t1_flg13"
        sqlstr = sqlstr + ",t1.flg14 as t1_flg14"
        sqlstr = sqlstr + ",t1.flg15 as t1_flg15"
        sqlstr = sqlstr + ",t1.flg16 as t1_flg16"
        sqlstr = sqlstr + ",t1.flg17 as t1_flg17"
        sqlstr = sqlstr + ",t1.flg18 as t1_flg18"
        sqlstr = sqlstr + ",t1.flg19 as t1_flg19"
        sqlstr = sqlstr + ",t1.flg20 as t1_flg20"
        sqlstr = sqlstr + ",t1.flg21 as t1_flg21"
        sqlstr = sqlstr + ",t1.flg22 as t1_flg22"
        sqlstr = sqlstr + ",t1.flg23 as t1_flg23"
        sqlstr = sqlstr + ",t1.flg24 as t1_flg24"
        sqlstr = sqlstr + ",t1.flg25 as t1_flg25"
        sqlstr = sqlstr + ",t1.flg26 as t1_flg26"
        sqlstr = sqlstr + ",t1.flg27 as t1_flg27"
        sqlstr = sqlstr + ",t1.flg28 as t1_flg28"
        sqlstr = sqlstr + ",t1.flg29 as t1_flg29"
        sqlstr = sqlstr + ",t1.flg30 as t1_flg30"
        '
        sqlstr = sqlstr + ",t2.flg02 as t2_flg02"
        sqlstr = sqlstr + ",t2.flg07 as t2_flg07"
        '
        sqlstr = sqlstr + " From 月年有無表 as t1"
        ' t2 is the hcd 999 row for the same month, prefecture and div. Only its flg02 and flg07
        ' are used, so the B and BZ flags follow that row rather than the hcd 0 row.
        sqlstr = sqlstr + " Inner Join 月年有無表 as t2 on t1.tuki = t2.tuki and t1.tcd = t2.tcd and t1.div = t2.div and t2.hcd = 999"
        ' The month is matched through the date's default string form, quoted as text.
        sqlstr = sqlstr + " Where t1.tuki ='" & gﾈﾝｹﾞﾂ & "'"
        sqlstr = sqlstr + "   And t1.tcd =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sqlstr = sqlstr + "   And t1.hcd = 0"
        sqlstr = sqlstr + "   And t1.div =1"
        sqlstr = sqlstr + ";"
        ' Reset before the query, so a missing row leaves every flag at 0.
        For i = 0 To 30
            g有無f(i) = 0
        Next

        Try
            odbc.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            dbDR = odbc.ExecuteSql2(sqlstr, -1)
            ' Only the first row is read. A NULL flag column fails the Integer assignment and
            ' lands in the Catch.
            If dbDR.HasRows = True Then
                dbDR.Read()
                g有無f(1) = dbDR("t1_flg01")
                g有無f(2) = dbDR("t2_flg02")
                g有無f(3) = dbDR("t1_flg03")
                g有無f(4) = dbDR("t1_flg04")
                g有無f(5) = dbDR("t1_flg05")
                g有無f(6) = dbDR("t1_flg06")
                g有無f(7) = dbDR("t2_flg07")
                g有無f(8) = dbDR("t1_flg08")
                g有無f(9) = dbDR("t1_flg09")
                g有無f(10) = dbDR("t1_flg10")
                g有無f(11) = dbDR("t1_flg11")
                g有無f(12) = dbDR("t1_flg12")
                g有無f(13) = dbDR("t1_flg13")
                g有無f(14) = dbDR("t1_flg14")
                g有無f(15) = dbDR("t1_flg15")
                g有無f(16) = dbDR("t1_flg16")
                g有無f(17) = dbDR("t1_flg17")
                g有無f(18) = dbDR("t1_flg18")
                g有無f(19) = dbDR("t1_flg19")
                g有無f(20) = dbDR("t1_flg20")
                g有無f(21) = dbDR("t1_flg21")
                g有無f(22) = dbDR("t1_flg22")
                g有無f(23) = dbDR("t1_flg23")
                g有無f(24) = dbDR("t1_flg24")
                g有無f(25) = dbDR("t1_flg25")
                g有無f(26) = dbDR("t1_flg26")
                g有無f(27) = dbDR("t1_flg27")
                g有無f(28) = dbDR("t1_flg28")
                g有無f(29) = dbDR("t1_flg29")
                g有無f(30) = dbDR("t1_flg30")
                If g有無f(1) = 1 Then
                    有無A.Text = "有"
                    有無A.ForeColor = Drawing.Color.Blue
                Else
                    有無A.Text = "無"
                    有無A.ForeColor = Drawing.Color.Red
                End If
                If g有無f(2) = 1 Then
                    有無B.Text = "有"
                    有無B.ForeColor = Drawing.Color.Blue
                Else
                    有無B.Text = "無"
                    有無B.ForeColor = Drawing.Color.Red
                End If
                If g有無f(3) = 1 Then
                    有無C1.Text = "有"
                    有無C2.Text = "有"
                    有無C3.Text = "有"
                    有無C1.ForeColor = Drawing.Color.Blue
                    有無C2.ForeColor = Drawing.Color.Blue
                    有無C3.ForeColor = Drawing.Color.Blue
                Else
                    有無C1.Text = "無"
                    有無C2.Text = "無"
                    有無C3.Text = "無"
                    有無C1.ForeColor = Drawing.Color.Red
                    有無C2.ForeColor = Drawing.Color.Red
                    有無C3.ForeColor = Drawing.Color.Red
                End If
                If g有無f(5) = 1 Then
                    有無E.Text = "有"
                    有無E.ForeColor = Drawing.Color.Blue
                Else
                    有無E.Text = "無"
                    有無E.ForeColor = Drawing.Color.Red
                End If
                If g有無f(6) = 1 Then
                    有無F1.Text = "有"
                    有無F2.Text = "有"
                    有無F1.ForeColor = Drawing.Color.Blue
                    有無F2.ForeColor = Drawing.Color.Blue
                Else
                    有無F1.Text = "無"
                    有無F2.Text = "無"
                    有無F1.ForeColor = Drawing.Color.Red
                    有無F2.ForeColor = Drawing.Color.Red
                End If
                ' The BZ and EZ labels are only refreshed when the working month is April or May.
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    If g有無f(7) = 1 Then
                        有無BZ.Text = "有"
                        有無BZ.ForeColor = Drawing.Color.Blue
                    Else
                        有無BZ.Text = "無"
                        有無BZ.ForeColor = Drawing.Color.Red
                    End If
                    If g有無f(8) = 1 Then
                        有無EZ.Text = "有"
                        有無EZ.ForeColor = Drawing.Color.Blue
                    Else
                        有無EZ.Text = "無"
                        有無EZ.ForeColor = Drawing.Color.Red
                    End If
                End If
            Else
                有無A.Text = "無"
                有無B.Text = "無"
                有無C1.Text = "無"
                有無C2.Text = "無"
                有無C3.Text = "無"
                有無E.Text = "無"
                有無F1.Text = "無"
                有無F2.Text = "無"
                有無BZ.Text = "無"
                有無EZ.Text = "無"
                有無A.ForeColor = Drawing.Color.Red
                有無B.ForeColor = Drawing.Color.Red
                有無C1.ForeColor = Drawing.Color.Red
                有無C2.ForeColor = Drawing.Color.Red
                有無C3.ForeColor = Drawing.Color.Red
                有無E.ForeColor = Drawing.Color.Red
                有無F1.ForeColor = Drawing.Color.Red
                有無F2.ForeColor = Drawing.Color.Red
                有無BZ.ForeColor = Drawing.Color.Red
                有無EZ.ForeColor = Drawing.Color.Red
            End If
            ' Outside April and May the BZ and EZ labels are blanked, whichever branch ran above.
            If gﾈﾝｹﾞﾂ.ToString("MM") <> "04" And gﾈﾝｹﾞﾂ.ToString("MM") <> "05" Then
                有無BZ.Text = ""
                有無EZ.Text = ""
            End If

            ' Exit Sub inside the Try still runs Finally, so odbc is disposed on both the normal
            ' path and the error path.
            odbc.Disconnect()
            dbDR.Dispose()
            Exit Sub
        Catch ex As Exception
            JMsgBox("有無Set", ex.Message)
        Finally
            odbc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Has the builders in gan refresh the status data, then reads the single 状況県f row (hcd 0, div
    ''' 'G'). It shows the last check and print times and colours the six stage boxes and five
    ''' arrows. It fills g状況f for the furthest stage reached.
    ''' </summary>
    Private Sub Prs_状況Set()
        Dim dbDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim odbc As New OdbcDbIf
        Dim wfl As Boolean = False
        ' Each builder must succeed before the next runs; the first failure alerts and leaves g状況f
        ' all zero.
        If gan.GS作ALL(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0) = False Then
            JMsgBox("全保険者状況ファイル", "作成に失敗しました。")
            Exit Sub
        End If
        If gan.GSK作(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ) = False Then
            JMsgBox("状況ファイル", "作成に失敗しました。")
            Exit Sub
        End If
        If gan.GSK件(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ) = False Then
            JMsgBox("状況ファイル", "件数更新に失敗しました。")
            Exit Sub
        End If
        If gan.GSK更(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ) = False Then
            JMsgBox("状況ファイル", "更新に失敗しました。")
            Exit Sub
        End If
        sqlstr = "Select"
        sqlstr = sqlstr + " *"
        sqlstr = sqlstr + " From 状況県f"
        sqlstr = sqlstr + " Where tuki ='" & gﾈﾝｹﾞﾂ & "'"
        sqlstr = sqlstr + "   And tcd =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sqlstr = sqlstr + "   And hcd = 0"
        sqlstr = sqlstr + "   And div ='G'"
        sqlstr = sqlstr + ";"
        ' Clears slots 0–10, so any path that sets nothing leaves every stage at 0.
        For i = 0 To 選択数
            g状況f(i) = 0
        Next
        Try
            odbc.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            ' Records that a connection is open, so Finally closes it on the early Exit Sub paths.
            wfl = True
            dbDR = odbc.ExecuteSql2(sqlstr, -1)
            If dbDR.HasRows = True Then
                dbDR.Read()
                '状況ファイルの作成時点
                If IsDate(dbDR("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(dbDR("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) + "年" + Format(dbDR("ﾁｪｯｸ日付"), "M月d日 ") + dbDR("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If
                If IsDate(dbDR("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(dbDR("印刷日付"), "yyyyMMdd").ToString) + "年" + Format(dbDR("印刷日付"), "M月d日 ") + dbDR("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If
                '各処理の完了の判断
                '月報完了
                If dbDR("完了f") = 1 Then
                    状況1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況5.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況6.BackColor = Drawing.Color.FromArgb(135, 206, 235)

                    状況1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況4.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況5.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況6.ForeColor = Drawing.Color.FromArgb(0, 0, 255)

                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢5.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                    矢1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢4.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢5.ForeColor = Drawing.Color.FromArgb(128, 0, 0)

                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▼"
                    矢4.Text = "▼"
                    矢5.Text = "▼"

                    ' Final stage: all six flags are 1.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 1
                    g状況f(5) = 1
                    g状況f(6) = 1
                    ' Leaves through Finally. Because wfl is still True there, the connection is
                    ' closed and the reader disposed.
                    Exit Sub
                End If
                'フロッピィ完了
                If dbDR("ﾌﾛｯﾋﾟｨf") = 1 Then
                    状況1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況5.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況6.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                    状況1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況4.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況5.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況6.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢5.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                    矢1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢4.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢5.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▼"
                    矢4.Text = "▼"
                    矢5.Text = "▽"

                    ' ﾌﾛｯﾋﾟｨf stage: flags 1–5 set, flag 6 cleared.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 1
                    g状況f(5) = 1
                    g状況f(6) = 0
                    Exit Sub
                End If
                'チェック完了
                If dbDR("ﾁｪｯｸf") = 1 Then
                    状況1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況4.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況5.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況6.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                    状況1.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況4.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況5.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況6.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢5.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                    矢1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢4.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢5.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "OR"
                    矢4.Text = "▽"
                    矢5.Text = "▽"

                    ' ﾁｪｯｸf stage: flags 1–4 set. This makes g状況f(4) available for the 処理3 check
                    ' in 一括処理_Click.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 1
                    g状況f(5) = 0
                    g状況f(6) = 0
                    Exit Sub
                End If
                If dbDR("集計f") = 1 Then
                    状況1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況5.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況6.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                    状況1.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況2.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況5.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況6.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢5.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                    矢1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢4.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢5.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.Text = "▼"
                    矢2.Text = "▽"
                    矢3.Text = "▽"
                    矢4.Text = "▽"
                    矢5.Text = "▽"

                    ' 集計f stage: flags 1–2 set. Slot 2 is the condition every 処理1 click tests.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                    g状況f(4) = 0
                    g状況f(5) = 0
                    g状況f(6) = 0
                    Exit Sub
                End If
                ' A 保険者f of 0 or 1 both land on the first stage. Any other value sets nothing,
                ' leaving every flag 0.
                If dbDR("保険者f") = 1 Or dbDR("保険者f") = 0 Then
                    状況1.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況5.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況6.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                    状況1.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況5.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況6.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢5.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                    矢1.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢4.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢5.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.Text = "▽"
                    矢2.Text = "▽"
                    矢3.Text = "▽"
                    矢4.Text = "▽"
                    矢5.Text = "▽"

                    ' First stage only: flag 1 is set, which is not enough for any 処理1 click to
                    ' proceed.
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                    g状況f(4) = 0
                    g状況f(5) = 0
                    g状況f(6) = 0
                    Exit Sub
                End If
            Else
                状況1.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                状況4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                状況5.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                状況6.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                状況1.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                状況2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                状況3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                状況4.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                状況5.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                状況6.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                矢3.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                矢4.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                矢5.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                矢1.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                矢2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                矢3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                矢4.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                矢5.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                矢1.Text = "▽"
                矢2.Text = "▽"
                矢3.Text = "▽"
                矢4.Text = "▽"
                矢5.Text = "▽"

                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
                g状況f(4) = 0
                g状況f(5) = 0
                g状況f(6) = 0
            End If
            ' Normal exit: closes the connection and clears wfl, so Finally only disposes the
            ' wrapper.
            odbc.Disconnect()
            wfl = False
            dbDR.Dispose()
            Exit Sub
        Catch ex As Exception
            JMsgBox("状況Set", ex.Message)
        Finally
            ' Reached after an exception or one of the stage Exit Subs while the connection is
            ' still marked open.
            If wfl = True Then
                odbc.Disconnect()
                If dbDR IsNot Nothing Then dbDR.Dispose()
            End If
            odbc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Copies the current radio and checkbox state into Mn and saves it to Session("GMENU31").
    ''' Every form handler and 一括処理 call this first, so the state survives any redirect that
    ''' follows.
    ''' </summary>
    Private Sub Prs_処理Ctrl()
        If 処理1.Checked = True Or 処理2.Checked = True Or 処理3.Checked = True Then
            ' Only modes 1–3 ask Page_Load to restore the radios on return; modes 4 and 5 open
            ' windows and stay on this page.
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If
        If 処理1.Checked = True Then
            Mn.処理F = 1
        End If
        If 処理2.Checked = True Then
            Mn.処理F = 2
        End If
        If 処理3.Checked = True Then
            Mn.処理F = 3
        End If
        If 処理4.Checked = True Then
            Mn.処理F = 4
        End If
        If 処理5.Checked = True Then
            Mn.処理F = 5
        End If
        If 県計.Checked = True Then
            Mn.県計F = 1
        End If
        If 市計.Checked = True Then
            Mn.県計F = 2
        End If
        If 組計.Checked = True Then
            Mn.県計F = 3
        End If
        If 全計.Checked = True Then
            Mn.県計F = 4
        End If
        ' Rebuilds 選択F slot by slot from SEL_001…SEL_010, storing 1 for ticked and 0 for not.
        For i = 1 To 選択数
            ReDim Preserve Mn.選択F(i)
            Mn.選択F(i) = IIf(CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Checked, 1, 0)
        Next
        Session("GMENU31") = Mn
    End Sub
    ''' <summary>
    ''' Counterpart of Prs_ボタンCtrlOff: enables and recolours every control that one disables, shows
    ''' every 有無 label, and makes 開始月 and 終了月 editable.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()
        '
        県計.Enabled = True
        市計.Enabled = True
        組計.Enabled = True
        全計.Enabled = True
        '
        月A.Enabled = True
        月B.Enabled = True
        月C1.Enabled = True
        月C2.Enabled = True
        月C3.Enabled = True
        月E.Enabled = True
        月F1.Enabled = True
        月F2.Enabled = True
        月BZ.Enabled = True
        月EZ.Enabled = True
        E経理.Enabled = True
        For i = 1 To 選択数
            CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Enabled = True
        Next
        月C般.Enabled = True
        月F般.Enabled = True

        一括処理.Enabled = True
        '
        県計.ForeColor = Drawing.Color.Navy
        市計.ForeColor = Drawing.Color.Navy
        組計.ForeColor = Drawing.Color.Navy
        全計.ForeColor = Drawing.Color.Navy
        '
        月A.ForeColor = Drawing.Color.Black
        月B.ForeColor = Drawing.Color.Black
        月C1.ForeColor = Drawing.Color.Black
        月C2.ForeColor = Drawing.Color.Black
        月C3.ForeColor = Drawing.Color.Black
        月E.ForeColor = Drawing.Color.Black
        月F1.ForeColor = Drawing.Color.Black
        月F2.ForeColor = Drawing.Color.Black
        月BZ.ForeColor = Drawing.Color.Black
        月EZ.ForeColor = Drawing.Color.Black
        E経理.ForeColor = Drawing.Color.Black
        月C般.ForeColor = Drawing.Color.Navy
        月F般.ForeColor = Drawing.Color.Navy
        一括処理.ForeColor = Drawing.Color.Navy
        '
        有無A.Visible = True
        有無B.Visible = True
        有無C1.Visible = True
        有無C2.Visible = True
        有無C3.Visible = True
        有無E.Visible = True
        有無F1.Visible = True
        有無F2.Visible = True
        有無BZ.Visible = True
        有無EZ.Visible = True
        '
        開始月.ReadOnly = False
        終了月.ReadOnly = False
        開始月.BackColor = Drawing.Color.White
        終了月.BackColor = Drawing.Color.White
        データ入出力.Enabled = True
        データ入出力.ForeColor = Drawing.Color.Blue
    End Sub
    ''' <summary>
    ''' Baseline state for Prs_ボタンCtrl: every scope radio, form button, print option and 有無 label is
    ''' disabled or hidden, and the month range is made read-only.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()
        '
        県計.Enabled = False
        市計.Enabled = False
        組計.Enabled = False
        全計.Enabled = False
        '
        月A.Enabled = False
        月B.Enabled = False
        月C1.Enabled = False
        月C2.Enabled = False
        月C3.Enabled = False
        月E.Enabled = False
        月F1.Enabled = False
        月F2.Enabled = False
        月BZ.Enabled = False
        月EZ.Enabled = False
        E経理.Enabled = False
        For i = 1 To 選択数
            CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Enabled = False
            ' Ticks survive only in mode 4, the only mode whose print path uses them.
            If 処理4.Checked = False Then
                CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Checked = False
            End If
        Next
        月C般.Enabled = False
        月F般.Enabled = False
        一括処理.Enabled = False
        '
        県計.ForeColor = Drawing.Color.Gray
        市計.ForeColor = Drawing.Color.Gray
        組計.ForeColor = Drawing.Color.Gray
        全計.ForeColor = Drawing.Color.Gray
        '
        月A.ForeColor = Drawing.Color.Gray
        月B.ForeColor = Drawing.Color.Gray
        月C1.ForeColor = Drawing.Color.Gray
        月C2.ForeColor = Drawing.Color.Gray
        月C3.ForeColor = Drawing.Color.Gray
        月E.ForeColor = Drawing.Color.Gray
        月F1.ForeColor = Drawing.Color.Gray
        月F2.ForeColor = Drawing.Color.Gray
        月BZ.ForeColor = Drawing.Color.Gray
        月EZ.ForeColor = Drawing.Color.Gray
        E経理.ForeColor = Drawing.Color.Gray
        月C般.ForeColor = Drawing.Color.Gray
        月F般.ForeColor = Drawing.Color.Gray
        一括処理.ForeColor = Drawing.Color.Gray
        '
        有無A.Visible = False
        有無B.Visible = False
        有無C1.Visible = False
        有無C2.Visible = False
        有無C3.Visible = False
        有無E.Visible = False
        有無F1.Visible = False
        有無F2.Visible = False
        有無BZ.Visible = False
        有無EZ.Visible = False
        '
        開始月.ReadOnly = True
        終了月.ReadOnly = True
        開始月.BackColor = Drawing.Color.FromArgb(255, 255, 192)
        終了月.BackColor = Drawing.Color.FromArgb(255, 255, 192)
        データ入出力.Enabled = False
        データ入出力.ForeColor = Drawing.Color.Gray
    End Sub
    ''' <summary>
    ''' Resets everything to disabled, then enables what the current mode, scope, working month and
    ''' flags allow. It is called from Page_Load and from every radio and E経理 change handler.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        ' Must run first; every branch below only switches controls on.
        Prs_ボタンCtrlOff()
        Prs_ClientCtrl()
        ' Maps scope to the insurer code (県計 and 全計 → 0, 市計 → 999, 組計 → 888) and saves it to the
        ' session for the pages opened next.
        If 県計.Checked = True Or 全計.Checked = True Then
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
        End If
        If 市計.Checked = True Then
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
        End If
        If 組計.Checked = True Then
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
        End If
        Session("Param") = pm
        ' Scope radios are usable only in modes 2, 4 and 5; modes 1 and 3 always work at
        ' prefecture level.
        If 処理2.Checked Or 処理4.Checked Or 処理5.Checked Then
            県計.Enabled = True
            県計.ForeColor = Drawing.Color.Navy
            市計.Enabled = True
            市計.ForeColor = Drawing.Color.Navy
            組計.Enabled = True
            組計.ForeColor = Drawing.Color.Navy
            全計.Enabled = True
            全計.ForeColor = Drawing.Color.Navy
        End If
        ' Mode 1 offers A, B and C1 regardless of flags while unlocked. E and F1 are added for
        ' months before 2026/04, and BZ and EZ only in April or May of those months.
        If 処理1.Checked And gLock = 0 Then
            月A.Enabled = True
            月A.ForeColor = Drawing.Color.Black
            有無A.Visible = True
            月B.Enabled = True
            月B.ForeColor = Drawing.Color.Black
            有無B.Visible = True
            月C1.Enabled = True
            月C1.ForeColor = Drawing.Color.Black
            有無C1.Visible = True
            If gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                月E.Enabled = True
                月E.ForeColor = Drawing.Color.Black
                有無E.Visible = True
                月F1.Enabled = True
                月F1.ForeColor = Drawing.Color.Black
                有無F1.Visible = True
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    月BZ.Enabled = True
                    月BZ.ForeColor = Drawing.Color.Black
                    有無BZ.Visible = True
                    月EZ.Enabled = True
                    月EZ.ForeColor = Drawing.Color.Black
                    有無EZ.Visible = True
                End If
            End If
        End If
        ' Mode 2 opens the entry pages, so each button needs its presence flag to be 1 as well as
        ' a scope that form supports. 全計 enables none of them.
        If 処理2.Checked Then
            If (県計.Checked Or 市計.Checked Or 組計.Checked) Then
                If g有無f(1) = 1 Then
                    月A.Enabled = True
                    月A.ForeColor = Drawing.Color.Black
                    有無A.Visible = True
                End If
            End If
            ' From 2018/04 the B form is offered only for 市計 or 組計; before that, 県計 also
            ' qualifies.
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                If (市計.Checked Or 組計.Checked) Then
                    If g有無f(2) = 1 Then
                        月B.Enabled = True
                        月B.ForeColor = Drawing.Color.Black
                        有無B.Visible = True
                    End If
                End If
            Else
                If (県計.Checked Or 市計.Checked Or 組計.Checked) Then
                    If g有無f(2) = 1 Then
                        月B.Enabled = True
                        月B.ForeColor = Drawing.Color.Black
                        有無B.Visible = True
                    End If
                End If
            End If

            If (市計.Checked Or 組計.Checked) Then
                If g有無f(3) = 1 Then
                    月C1.Enabled = True
                    月C1.ForeColor = Drawing.Color.Black
                    有無C1.Visible = True
                    月C2.Enabled = True
                    月C2.ForeColor = Drawing.Color.Black
                    有無C2.Visible = True
                    月C3.Enabled = True
                    月C3.ForeColor = Drawing.Color.Black
                    有無C3.Visible = True
                End If
            End If
            ' E and F exist only for months before 2026/04 and only for 県計.
            If gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                If (県計.Checked) Then
                    If g有無f(5) = 1 Then
                        月E.Enabled = True
                        月E.ForeColor = Drawing.Color.Black
                        有無E.Visible = True
                    End If
                End If
                If (県計.Checked) Then
                    If g有無f(6) = 1 Then
                        月F1.Enabled = True
                        月F1.ForeColor = Drawing.Color.Black
                        有無F1.Visible = True
                        月F2.Enabled = True
                        月F2.ForeColor = Drawing.Color.Black
                        有無F2.Visible = True
                    End If
                End If
            End If

            ' BZ follows the same pattern as B, with the cut-over at 2019/04.
            If gﾈﾝｹﾞﾂ >= CDate("2019/04/01") Then
                If (市計.Checked Or 組計.Checked) Then
                    If g有無f(7) = 1 Then
                        月BZ.Enabled = True
                        月BZ.ForeColor = Drawing.Color.Black
                        有無BZ.Visible = True
                    End If
                End If
            Else
                If (県計.Checked Or 市計.Checked Or 組計.Checked) Then
                    If g有無f(7) = 1 Then
                        月BZ.Enabled = True
                        月BZ.ForeColor = Drawing.Color.Black
                        有無BZ.Visible = True
                    End If
                End If
            End If

            If gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                If (県計.Checked) Then
                    If g有無f(8) = 1 Then
                        月EZ.Enabled = True
                        月EZ.ForeColor = Drawing.Color.Black
                        有無EZ.Visible = True
                    End If
                End If
            End If

        End If
        ' Mode 4 (print) pairs each form button with its selection box: A→SEL_001, BZ→002, B→003,
        ' C1–C3→004–006, EZ→007, E→008, F1→009, F2→010. These are the same indices the handlers
        ' pass to PriSelSet.
        If 処理4.Checked Then
            ' A prints at any scope once its flag is 1.
            If g有無f(1) = 1 Then
                月A.Enabled = True
                月A.ForeColor = Drawing.Color.Black
                有無A.Visible = True
                SEL_001.Enabled = True
            End If
            '2018.04～
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                If (市計.Checked Or 組計.Checked Or 全計.Checked) Then
                    If g有無f(2) = 1 Then
                        月B.Enabled = True
                        月B.ForeColor = Drawing.Color.Black
                        有無B.Visible = True
                        SEL_003.Enabled = True
                    End If
                End If
            Else
                If g有無f(2) = 1 Then
                    月B.Enabled = True
                    月B.ForeColor = Drawing.Color.Black
                    有無B.Visible = True
                    SEL_003.Enabled = True
                End If
            End If
            If (市計.Checked Or 組計.Checked Or 全計.Checked) Then
                If g有無f(3) = 1 Then
                    月C1.Enabled = True
                    月C1.ForeColor = Drawing.Color.Black
                    有無C1.Visible = True
                    SEL_004.Enabled = True
                    月C2.Enabled = True
                    月C2.ForeColor = Drawing.Color.Black
                    有無C2.Visible = True
                    SEL_005.Enabled = True
                    月C3.Enabled = True
                    月C3.ForeColor = Drawing.Color.Black
                    有無C3.Visible = True
                    SEL_006.Enabled = True

                    ' The C general-section print is offered only for 市計 or 組計, not for 全計.
                    If 市計.Checked Or 組計.Checked Then
                        月C般.Enabled = True
                        月C般.ForeColor = Drawing.Color.Navy
                    End If
                End If
            End If
            If gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                If 県計.Checked Or 全計.Checked Then
                    If g有無f(5) = 1 Then
                        月E.Enabled = True
                        月E.ForeColor = Drawing.Color.Black
                        有無E.Visible = True
                        SEL_008.Enabled = True
                    End If
                    ' E経理 is enabled for 県計 or 全計 even when the E form has no data, because it
                    ' gates the EZ print below.
                    E経理.Enabled = True
                    E経理.ForeColor = Drawing.Color.Black
                End If
                If (県計.Checked Or 全計.Checked) Then
                    If g有無f(6) = 1 Then
                        月F1.Enabled = True
                        月F1.ForeColor = Drawing.Color.Black
                        有無F1.Visible = True
                        SEL_009.Enabled = True
                        月F2.Enabled = True
                        月F2.ForeColor = Drawing.Color.Black
                        有無F2.Visible = True
                        SEL_010.Enabled = True
                        月F般.Enabled = True
                        月F般.ForeColor = Drawing.Color.Navy
                    End If
                End If
            End If

            '2019.04～
            If gﾈﾝｹﾞﾂ >= CDate("2019/04/01") Then
                If (市計.Checked Or 組計.Checked Or 全計.Checked) Then
                    If g有無f(7) = 1 Then
                        月BZ.Enabled = True
                        月BZ.ForeColor = Drawing.Color.Black
                        有無BZ.Visible = True
                        SEL_002.Enabled = True
                    End If
                End If
            Else
                If g有無f(7) = 1 Then
                    月BZ.Enabled = True
                    月BZ.ForeColor = Drawing.Color.Black
                    有無BZ.Visible = True
                    SEL_002.Enabled = True
                End If
            End If
            If gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                ' EZ prints only when E経理 is ticked, in addition to scope and flag.
                If (県計.Checked Or 全計.Checked) And g有無f(8) = 1 And E経理.Checked Then
                    月EZ.Enabled = True
                    月EZ.ForeColor = Drawing.Color.Black
                    有無EZ.Visible = True
                    SEL_007.Enabled = True
                End If
            End If
            ' Untick any box left disabled, so that SelStatus and PriSelSet(999) never count a
            ' selection the current scope cannot print.
            For i = 1 To 選択数
                If CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Enabled = False Then
                    CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Checked = False
                End If
            Next
            開始月.ReadOnly = False
            終了月.ReadOnly = False
            開始月.BackColor = Drawing.Color.White
            終了月.BackColor = Drawing.Color.White
        End If
        ' Mode 5 only opens formula PDFs, so the form buttons are enabled without flag checks.
        If 処理5.Checked Then
            月A.Enabled = True
            月A.ForeColor = Drawing.Color.Black
            月B.Enabled = True
            月B.ForeColor = Drawing.Color.Black
            月C1.Enabled = True
            月C1.ForeColor = Drawing.Color.Black
            月C2.Enabled = True
            月C2.ForeColor = Drawing.Color.Black
            月C3.Enabled = True
            月C3.ForeColor = Drawing.Color.Black
            If gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                月E.Enabled = True
                月E.ForeColor = Drawing.Color.Black
                月F1.Enabled = True
                月F1.ForeColor = Drawing.Color.Black
                月F2.Enabled = True
                月F2.ForeColor = Drawing.Color.Black
            End If
        End If
        ' Batch processing is offered for entry and check while unlocked, and for printing
        ' regardless of the lock.
        If (処理1.Checked And gLock = 0) Or (処理3.Checked And gLock = 0) Or 処理4.Checked Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If
        ' The button caption tells the user whether a click prints the ticked forms or everything.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
        ' データ入出力 opens once the ﾌﾛｯﾋﾟｨf stage has been reached.
        If g状況f(5) = 1 Then
            データ入出力.Enabled = True
            データ入出力.ForeColor = Drawing.Color.Blue
        End If
    End Sub
    ''' <summary>
    ''' Page_Load has already rebuilt the flags; this re-applies enablement for the newly chosen
    ''' mode.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 処理1.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 処理2.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 処理3.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 処理4.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 処理5.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' A scope change also changes the insurer code that Prs_ボタンCtrl stores in the session.
    ''' </summary>
    Protected Sub 県計_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 県計.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    Protected Sub 市計_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 市計.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    Protected Sub 組計_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 組計.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    Protected Sub 全計_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 全計.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' E経理 decides whether EZ can be printed, so enablement must be recomputed.
    ''' </summary>
    Protected Sub E経理_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles E経理.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' Derives pm.gﾈﾝﾄﾞ from the working month for the given form. It resets the menu and class
    ''' fields, validates the print range in 開始月 and 終了月, saves pm, and copies the result into the
    ''' page fields.
    ''' </summary>
    Private Sub Prs_ParamSet(ByVal w様式 As String)
        Select Case w様式
            Case "A", "B", "", "E"
                Select Case pm.gﾈﾝｹﾞﾂ.ToString("MM")
                    ' For A, B, E and the batch call (""), January–March belong to the previous
                    ' year; for example, 2020/02 gives 2019/01/01 and 2020/04 gives 2020/01/01.
                    ' Two-digit month strings compare correctly as text ranges.
                    Case "01" To "03"
                        ' Subtraction binds before &, so "2020" − 1 becomes 2019 and the result is
                        ' "2019/01/01".
                        pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                    Case "04" To "12"
                        pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) & "/01/01"
                End Select
            ' For C and F the boundary is June: 2020/05 gives 2019/01/01 and 2020/06 gives
            ' 2020/01/01.
            Case "C", "F"
                Select Case pm.gﾈﾝｹﾞﾂ.ToString("MM")
                    Case "01" To "05"
                        pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                    Case "06" To "12"
                        pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) & "/01/01"
                End Select
            ' BZ and EZ always use the previous year, so 2020/04 gives 2019/01/01.
            Case "BZ", "EZ"
                pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
        End Select
        pm.gdiv = 0
        pm.gmenu = "GMENU31.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        pm.gikbn1 = 0
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = ""
        pm.gskbn2 = ""
        pm.gskbn3 = ""
        ' An unparsable range month falls back to the working month.
        If IsDate(開始月.Text + "/01") = False Then
            開始月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
        End If
        If IsDate(終了月.Text + "/01") = False Then
            終了月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
        End If
        ' A start after the end collapses the range to the start month: "2020/06" to "2020/03"
        ' becomes "2020/06" to "2020/06". This guarantees that Prs_印刷状況set walks at least one
        ' month.
        If Date.Parse(開始月.Text + "/01") > Date.Parse(終了月.Text + "/01") Then
            終了月.Text = 開始月.Text
        End If
        pm.gﾈﾝｹﾞﾂS = Date.Parse(開始月.Text + "/01")
        pm.gﾈﾝｹﾞﾂE = Date.Parse(終了月.Text + "/01")
        Session("Param") = pm
        ' The page fields are refreshed from pm so the callers' later steps see the derived year
        ' and range.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        gﾈﾝｹﾞﾂS = pm.gﾈﾝｹﾞﾂS
        gﾈﾝｹﾞﾂE = pm.gﾈﾝｹﾞﾂE
    End Sub
    ''' <summary>
    ''' Calls gan.GSK印 and writes one log line for each month from gﾈﾝｹﾞﾂS to gﾈﾝｹﾞﾂE inclusive, so
    ''' a range from 2020/04 to 2020/06 gives three passes. It depends on Prs_ParamSet having run
    ''' first and on LogHNM already being set.
    ''' </summary>
    Private Sub Prs_印刷状況set(ByVal LOG動作 As String)
        Dim wtuki As Date = gﾈﾝｹﾞﾂS

        While wtuki <= gﾈﾝｹﾞﾂE
            Call gan.GSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, wtuki)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, wtuki, LogHNM, "事業月報", LOG動作, "")
            wtuki = DateAdd("M", 1, wtuki)
        End While
    End Sub
    ''' <summary>
    ''' Handles the A form in the current mode. Mode 1 queues aggregation and goes to report
    ''' selection; mode 2 opens the entry page for the month's layout; mode 4 prints; mode 5 shows
    ''' the formula PDF.
    ''' </summary>
    Protected Sub 月A_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月A.Click
        ' Saves the control state first, so Page_Load can restore it after the redirect.
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("A")
        If 処理1.Checked = True Then
            ' Mode 1 requires at least the 集計f stage, that is, g状況f(2) = 1.
            If g状況f(2) = 0 Then
                JMsgBox("事業月報Ａ表", "保険者処理が完了していません。")
                Exit Sub
            End If
            '
            Mn.継続F = "A"
            ' The pending form code must reach the session before the redirect; Page_Load acts on
            ' it when the user comes back.
            Session("GMENU31") = Mn
            pm.gmenu = "GMENU31.aspx"
            pm.gmenu1 = ""
            pm.gmenu2 = ""
            pm.gmenu3 = ""
            Session("Param") = pm
            ' Ends the request, so none of the mode branches below run in mode 1.
            Response.Redirect("報告選択GS.aspx")
        End If
        If 処理2.Checked = True Then
            If 県計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            End If
            If 市計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            End If
            If 組計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            End If
            Session("Param") = pm
            ' The entry page follows the working month: from 2026/04 GA0画72, from 2018/04 GA0画62,
            ' otherwise GA0画5.
            If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                Response.Redirect("GA0画72.aspx")
            ElseIf gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                Response.Redirect("GA0画62.aspx")
                '2018.03まで
            Else
                Response.Redirect("GA0画5.aspx")
            End If
        End If
        ' Exactly one scope radio is expected. Each one sets the log label and passes the form and
        ' scope code to Prs_印刷Para.
        If 処理4.Checked = True Then
            If 県計.Checked = True Then
                LogHNM = TNM.Text
                Call Prs_印刷Para("A", "000")
            End If
            If 市計.Checked = True Then
                LogHNM = "市町村計"
                Call Prs_印刷Para("A", "999")
            End If
            If 組計.Checked = True Then
                LogHNM = "組合計"
                Call Prs_印刷Para("A", "888")
            End If
            If 全計.Checked = True Then
                LogHNM = "全計"
                Call Prs_印刷Para("A", "ALL")
            End If
            ' Index 1 marks only the A form (SEL_001's slot) for the print page.
            Call PriSelSet(1)
            Call Window_Open("GPRINT.aspx?P=GS", "月報Ａ表印刷")
            Call Prs_印刷状況set("印刷処理　Ａ表")
            ' Recomputes the stage display after the print step has been recorded.
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                Call Window_Open("PDF/GA0画71S.pdf", "計算式表示")
            ElseIf gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                Call Window_Open("PDF/GA0画61S.pdf", "計算式表示")
            Else
                Call Window_Open("PDF/GA0画5S.pdf", "計算式表示")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles the BZ form. Its aggregation, entry, print and selection paths mirror 月B_Click, but
    ''' Prs_ParamSet("BZ") always uses the previous year.
    ''' </summary>
    Protected Sub 月BZ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月BZ.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("BZ")
        If 処理1.Checked = True Then
            If g状況f(2) = 0 Then
                JMsgBox("事業月報Ｂ表（前年度）", "保険者処理が完了していません。")
                Exit Sub
            End If
            Mn.継続F = "BZ"
            Session("GMENU31") = Mn
            pm.gmenu = "GMENU31.aspx"
            pm.gmenu1 = ""
            pm.gmenu2 = ""
            pm.gmenu3 = ""
            Session("Param") = pm
            Response.Redirect("報告選択GS.aspx")
        End If
        If 処理2.Checked = True Then
            If 県計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            End If
            If 市計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            End If
            If 組計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            End If
            Session("Param") = pm
            ' Before 2019/04 every scope uses GB0画7. From then on, 市計 picks by month (2027/04,
            ' 2024/01, 2023/04) and 組計 switches at 2027/04; 県計 gets no redirect.
            If gﾈﾝｹﾞﾂ >= CDate("2019/04/01") Then
                If 市計.Checked = True Then
                    If gﾈﾝｹﾞﾂ >= CDate("2027/04/01") Then
                        Response.Redirect("GB0画111.aspx")
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2024/01/01") Then
                        Response.Redirect("GB0画101.aspx")
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2023/04/01") Then
                        Response.Redirect("GB0画91.aspx")
                    Else
                        Response.Redirect("GB0画81.aspx")
                    End If
                End If
                If 組計.Checked = True Then
                    If gﾈﾝｹﾞﾂ >= CDate("2027/04/01") Then
                        Response.Redirect("GB0画92.aspx")
                    Else
                        Response.Redirect("GB0画82.aspx")
                    End If
                End If
            Else
                Response.Redirect("GB0画7.aspx")
            End If
        End If
        If 処理4.Checked = True Then
            If 県計.Checked = True Then
                LogHNM = TNM.Text
                Call Prs_印刷Para("BZ", "000")
            End If
            If 市計.Checked = True Then
                LogHNM = "市町村計"
                Call Prs_印刷Para("BZ", "999")
            End If
            If 組計.Checked = True Then
                LogHNM = "組合計"
                Call Prs_印刷Para("BZ", "888")
            End If
            If 全計.Checked = True Then
                LogHNM = "全計"
                Call Prs_印刷Para("BZ", "ALL")
            End If
            Call PriSelSet(2)
            Call Window_Open("GPRINT.aspx?P=GS", "月報Ｂ表印刷")
            Call Prs_印刷状況set("印刷処理　Ｂ表")
            Call Prs_状況Set()
        End If
    End Sub
    ''' <summary>
    ''' Handles the B form in each mode; mode 5 chooses the formula PDF by working month and scope.
    ''' </summary>
    Protected Sub 月B_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月B.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("B")
        If 処理1.Checked = True Then
            If g状況f(2) = 0 Then
                JMsgBox("事業月報Ｂ表", "保険者処理が完了していません。")
                Exit Sub
            End If
            Mn.継続F = "B"
            Session("GMENU31") = Mn
            pm.gmenu = "GMENU31.aspx"
            pm.gmenu1 = ""
            pm.gmenu2 = ""
            pm.gmenu3 = ""
            Session("Param") = pm
            Response.Redirect("報告選択GS.aspx")
        End If
        If 処理2.Checked = True Then
            If 県計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            End If
            If 市計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            End If
            If 組計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            End If
            Session("Param") = pm
            ' Before 2018/04 every scope uses GB0画7. From then on, 市計 picks by month (2026/04,
            ' 2024/01, 2022/04) and 組計 switches at 2026/04; 県計 gets no redirect.
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                If 市計.Checked = True Then
                    If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                        Response.Redirect("GB0画111.aspx")
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2024/01/01") Then
                        Response.Redirect("GB0画101.aspx")
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2022/04/01") Then
                        Response.Redirect("GB0画91.aspx")
                    Else
                        Response.Redirect("GB0画81.aspx")
                    End If
                End If
                If 組計.Checked = True Then
                    If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                        Response.Redirect("GB0画92.aspx")
                    Else
                        Response.Redirect("GB0画82.aspx")
                    End If
                End If
            Else
                Response.Redirect("GB0画7.aspx")
            End If
        End If
        If 処理4.Checked = True Then
            If 県計.Checked = True Then
                LogHNM = TNM.Text
                Call Prs_印刷Para("B", "000")
            End If
            If 市計.Checked = True Then
                LogHNM = "市町村計"
                Call Prs_印刷Para("B", "999")
            End If
            If 組計.Checked = True Then
                LogHNM = "組合計"
                Call Prs_印刷Para("B", "888")
            End If
            If 全計.Checked = True Then
                LogHNM = "全計"
                Call Prs_印刷Para("B", "ALL")
            End If
            Call PriSelSet(3)
            Call Window_Open("GPRINT.aspx?P=GS", "月報Ｂ表印刷")
            Call Prs_印刷状況set("印刷処理　Ｂ表")
            Call Prs_状況Set()
        End If
        ' From 2018/04, 県計 and 市計 share the municipal PDFs and 組計 has its own; earlier months use
        ' GB0画7S.
        If 処理5.Checked = True Then
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                If 県計.Checked = True Or 市計.Checked = True Then
                    If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                        Call Window_Open("PDF/GB0画111S.pdf", "計算式表示")
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2024/01/01") Then
                        Call Window_Open("PDF/GB0画101S.pdf", "計算式表示")
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2022/04/01") Then
                        Call Window_Open("PDF/GB0画91S.pdf", "計算式表示")
                    Else
                        Call Window_Open("PDF/GB0画81S.pdf", "計算式表示")
                    End If
                End If
                If 組計.Checked = True Then
                    If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                        Call Window_Open("PDF/GB0画92S.pdf", "計算式表示")
                    Else
                        Call Window_Open("PDF/GB0画82S.pdf", "計算式表示")
                    End If
                End If
            Else
                Call Window_Open("PDF/GB0画7S.pdf", "計算式表示")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles C1, which also stands for C2 and C3 in mode 1. Its pending code "C" makes the
    ''' aggregation build all three.
    ''' </summary>
    Protected Sub 月C1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月C1.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("C")
        If 処理1.Checked = True Then
            If g状況f(2) = 0 Then
                JMsgBox("事業月報Ｃ表（１・２・３）", "保険者処理が完了していません。")
                Exit Sub
            End If
            'C1
            Mn.継続F = "C"
            Session("GMENU31") = Mn
            pm.gmenu = "GMENU31.aspx"
            pm.gmenu1 = ""
            pm.gmenu2 = ""
            pm.gmenu3 = ""
            Session("Param") = pm
            Response.Redirect("報告選択GS.aspx")
        End If
        ' Mode 2 only enables C buttons for 市計 or 組計, so no 県計 case is handled here.
        If 処理2.Checked = True Then
            '市町村計
            If 市計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            End If
            If 組計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            End If
            Session("Param") = pm
            Response.Redirect("GC0画61.aspx")
        End If
        If 処理4.Checked = True Then
            If 市計.Checked = True Then
                LogHNM = "市町村計"
                Call Prs_印刷Para("C1", "999")
            End If
            If 組計.Checked = True Then
                LogHNM = "組合計"
                Call Prs_印刷Para("C1", "888")
            End If
            If 全計.Checked = True Then
                LogHNM = "全計"
                Call Prs_印刷Para("C1", "ALL")
            End If
            Call PriSelSet(4)
            Call Window_Open("GPRINT.aspx?P=GS", "月報Ｃ表（１）印刷")
            Call Prs_印刷状況set("印刷処理　Ｃ表（１）")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/GC0画61S.pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Has no mode 1 branch, because Prs_ボタンCtrl never enables 月C2 in that mode.
    ''' </summary>
    Protected Sub 月C2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月C2.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("C")
        If 処理2.Checked = True Then
            '市町村計
            If 市計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            End If
            If 組計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            End If
            Session("Param") = pm
            Response.Redirect("GC0画52.aspx")
        End If
        If 処理4.Checked = True Then
            If 市計.Checked = True Then
                LogHNM = "市町村計"
                Call Prs_印刷Para("C2", "999")
            End If
            If 組計.Checked = True Then
                LogHNM = "組合計"
                Call Prs_印刷Para("C2", "888")
            End If
            If 全計.Checked = True Then
                LogHNM = "全計"
                Call Prs_印刷Para("C2", "ALL")
            End If
            Call PriSelSet(5)
            Call Window_Open("GPRINT.aspx?P=GS", "月報Ｃ表（２）印刷")
            Call Prs_印刷状況set("印刷処理　Ｃ表（２）")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/GC0画52S.pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Mirrors 月C2_Click for the C(3) form and its own entry page and PDF.
    ''' </summary>
    Protected Sub 月C3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月C3.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("C")
        If 処理2.Checked = True Then
            '市町村計
            If 市計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            End If
            If 組計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            End If
            Session("Param") = pm
            Response.Redirect("GC0画53.aspx")
        End If
        If 処理4.Checked = True Then
            If 市計.Checked = True Then
                LogHNM = "市町村計"
                Call Prs_印刷Para("C3", "999")
            End If
            If 組計.Checked = True Then
                LogHNM = "組合計"
                Call Prs_印刷Para("C3", "888")
            End If
            If 全計.Checked = True Then
                LogHNM = "全計"
                Call Prs_印刷Para("C3", "ALL")
            End If
            Call PriSelSet(6)
            Call Window_Open("GPRINT.aspx?P=GS", "月報Ｃ表（３）印刷")
            Call Prs_印刷状況set("印刷処理　Ｃ表（３）")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/GC0画53S.pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handles the EZ form. It shares the E entry pages, but passes pm.gikbn1 = 2 and a
    ''' previous-year gﾈﾝﾄﾞ.
    ''' </summary>
    Protected Sub 月EZ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月EZ.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("EZ")
        If 処理1.Checked = True Then
            If g状況f(2) = 0 Then
                JMsgBox("事業月報Ｅ表（前年度）", "保険者処理が完了していません。")
                Exit Sub
            End If
            Mn.継続F = "EZ"
            Session("GMENU31") = Mn
            pm.gmenu = "GMENU31.aspx"
            pm.gmenu1 = ""
            pm.gmenu2 = ""
            pm.gmenu3 = ""
            Session("Param") = pm
            Response.Redirect("報告選択GS.aspx")
        End If
        If 処理2.Checked = True Then
            If 県計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            End If
            ' This is the only difference in the pm fields passed to the entry page compared with
            ' 月E_Click; Prs_ParamSet reset it to 0 just before.
            pm.gikbn1 = 2
            Session("Param") = pm
            If gﾈﾝｹﾞﾂ >= CDate("2019/04/01") Then
                Response.Redirect("GE0画6.aspx")
            Else
                Response.Redirect("GE0画5.aspx")
            End If
        End If
        If 処理4.Checked = True Then
            If 県計.Checked = True Then
                LogHNM = TNM.Text
                Call Prs_印刷Para("EZ", "000")
            End If
            If 全計.Checked = True Then
                LogHNM = "全計"
                Call Prs_印刷Para("EZ", "ALL")
            End If
            Call PriSelSet(7)
            Call Window_Open("GPRINT.aspx?P=GS", "月報Ｅ表印刷")
            Call Prs_印刷状況set("印刷処理　Ｅ表")
            Call Prs_状況Set()
        End If
    End Sub
    ''' <summary>
    ''' Handles the E form. Its entry page and PDF switch layout at 2018/04, while 月EZ_Click
    ''' switches at 2019/04.
    ''' </summary>
    Protected Sub 月E_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月E.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("E")
        If 処理1.Checked = True Then
            If g状況f(2) = 0 Then
                JMsgBox("事業月報Ｅ表", "保険者処理が完了していません。")
                Exit Sub
            End If
            Mn.継続F = "E"
            Session("GMENU31") = Mn
            pm.gmenu = "GMENU31.aspx"
            pm.gmenu1 = ""
            pm.gmenu2 = ""
            pm.gmenu3 = ""
            Session("Param") = pm
            Response.Redirect("報告選択GS.aspx")
        End If
        If 処理2.Checked = True Then
            If 県計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            End If
            Session("Param") = pm
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                Response.Redirect("GE0画6.aspx")
            Else
                Response.Redirect("GE0画5.aspx")
            End If
        End If
        If 処理4.Checked = True Then
            If 県計.Checked = True Then
                LogHNM = TNM.Text
                Call Prs_印刷Para("E", "000")
            End If
            If 全計.Checked = True Then
                LogHNM = "全計"
                Call Prs_印刷Para("E", "ALL")
            End If
            Call PriSelSet(8)
            Call Window_Open("GPRINT.aspx?P=GS", "月報Ｅ表印刷")
            Call Prs_印刷状況set("印刷処理　Ｅ表")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                Call Window_Open("PDF/GE0画6S.pdf", "計算式表示")
            Else
                Call Window_Open("PDF/GE0画5S.pdf", "計算式表示")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles F1, which also stands for F2 in mode 1. Its pending code "F" makes the aggregation
    ''' build both.
    ''' </summary>
    Protected Sub 月F1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月F1.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("F")
        If 処理1.Checked = True Then
            If g状況f(2) = 0 Then
                JMsgBox("事業月報Ｆ表（１・２）", "保険者処理が完了していません。")
                Exit Sub
            End If
            'F1
            Mn.継続F = "F"
            Session("GMENU31") = Mn
            pm.gmenu = "GMENU31.aspx"
            pm.gmenu1 = ""
            pm.gmenu2 = ""
            pm.gmenu3 = ""
            Session("Param") = pm
            Response.Redirect("報告選択GS.aspx")
        End If
        If 処理2.Checked = True Then
            If 県計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            End If
            Session("Param") = pm
            Response.Redirect("GF0画61.aspx")
        End If
        If 処理4.Checked = True Then
            If 県計.Checked = True Then
                LogHNM = TNM.Text
                Call Prs_印刷Para("F1", "000")
            End If
            If 全計.Checked = True Then
                LogHNM = "全計"
                Call Prs_印刷Para("F1", "ALL")
            End If
            Call PriSelSet(9)
            Call Window_Open("GPRINT.aspx?P=GS", "月報Ｆ表（１）印刷")
            Call Prs_印刷状況set("印刷処理　Ｆ表（１）")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/GF0画61S.pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Has no mode 1 branch, because Prs_ボタンCtrl never enables 月F2 in that mode.
    ''' </summary>
    Protected Sub 月F2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月F2.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("F")
        If 処理2.Checked = True Then
            If 県計.Checked = True Then
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            End If
            Session("Param") = pm
            Response.Redirect("GF0画52.aspx")
        End If
        If 処理4.Checked = True Then
            If 県計.Checked = True Then
                LogHNM = TNM.Text
                Call Prs_印刷Para("F2", "000")
            End If
            If 全計.Checked = True Then
                LogHNM = "全計"
                Call Prs_印刷Para("F2", "ALL")
            End If
            ' 選択数 (10) is the F(2) slot, matching SEL_010.
            Call PriSelSet(選択数)
            Call Window_Open("GPRINT.aspx?P=GS", "月報Ｆ表（２）印刷")
            Call Prs_印刷状況set("印刷処理　Ｆ表（２）")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/GF0画52S.pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Prints the C general section for the current scope without Prs_ParamSet, so pm keeps the
    ''' year and range from earlier in this request.
    ''' </summary>
    Protected Sub 月C般_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月C般.Click
        If 市計.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
        End If
        If 組計.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm
        End If

        Call Window_Open("GPRINT.aspx?P=CIP", "月報Ｃ表一般分印刷")
    End Sub
    ''' <summary>
    ''' Same as 月C般_Click for the F general section, which is only enabled for 県計.
    ''' </summary>
    Protected Sub 月F般_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月F般.Click
        If 県計.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
        End If
        Call Window_Open("GPRINT.aspx?P=FIP", "月報Ｆ表一般分印刷")
    End Sub
    Protected Sub ヘルプ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ヘルプ.Click
        Call Window_Open("PDF/HELP_KG2.pdf", "ヘルプ")
    End Sub
    ''' <summary>
    ''' Records this page as the return target before handing over to the data transfer menu.
    ''' </summary>
    Protected Sub データ入出力_Click(ByVal sender As Object, ByVal e As EventArgs) Handles データ入出力.Click
        pm.gmenu = "GMENU31.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("GFDMENU2.aspx")
    End Sub
    Protected Sub 保険者処理_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 保険者処理.Click
        Response.Redirect("GMENU21.aspx")
    End Sub
    Protected Sub 進行状況確認_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 進行状況確認.Click
        Call Window_Open("進行状況G3.aspx", "印刷画面")
    End Sub
    ''' <summary>
    ''' Runs the chosen mode for every form at once. Mode 1 queues aggregation for all forms, mode 3
    ''' starts the check page, and mode 4 prints all forms or only the ticked ones.
    ''' </summary>
    Protected Sub 一括処理_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 一括処理.Click
        Dim wCheck As New ClsCheck
        ' Saves the control state first so that Page_Load can restore it after the redirect.
        Call Prs_処理Ctrl()
        If 処理1.Checked = True Then
            If g状況f(2) = 0 Then
                JMsgBox("", "保険者処理が完了していません。")
                Exit Sub
            End If
            ' "ALL" makes Prs_継続_集計処理 run every form block that the month allows.
            Mn.継続F = "ALL"
            Session("GMENU31") = Mn
            pm.gmenu = "GMENU31.aspx"
            pm.gmenu1 = ""
            pm.gmenu2 = ""
            pm.gmenu3 = ""
            Session("Param") = pm
            Response.Redirect("報告選択GS.aspx")
        End If
        If 処理3.Checked = True Then
            ' The check needs the ﾁｪｯｸf stage or later. Without it, the page switches back to mode
            ' 1, stores that choice without a restore request, and recomputes the buttons.
            If g状況f(4) = 0 Then
                JMsgBox("入力処理が終了していません！", "入力処理を行って下さい。")
                処理1.Checked = True
                処理3.Checked = False
                Mn.処理F = 1
                Mn.再設F = 0
                Session("GMENU31") = Mn
                Call Prs_ボタンCtrl()
                Exit Sub
            End If
            ' Passes flags 1–8 to the check page as comma-separated values after "P=G3", for
            ' example "GCHECK.aspx?P=G3,1,1,0,0,1,1,0,0".
            Dim wCp As String = ""
            wCp = wCp + "GCHECK.aspx?P=G3"
            wCp = wCp + "," & g有無f(1).ToString
            wCp = wCp + "," & g有無f(2).ToString
            wCp = wCp + "," & g有無f(3).ToString
            wCp = wCp + "," & g有無f(4).ToString
            wCp = wCp + "," & g有無f(5).ToString
            wCp = wCp + "," & g有無f(6).ToString
            wCp = wCp + "," & g有無f(7).ToString
            wCp = wCp + "," & g有無f(8).ToString
            ' Writes one log line for each of the three aggregation levels before leaving.
            Call cm.Log_Put(guserid, gﾈﾝｹﾞﾂ, gﾈﾝｹﾞﾂ, TNM.Text, "事業月報", "チェック処理（一括）", "")
            Call cm.Log_Put(guserid, gﾈﾝｹﾞﾂ, gﾈﾝｹﾞﾂ, "市町村計", "事業月報", "チェック処理（一括）", "")
            Call cm.Log_Put(guserid, gﾈﾝｹﾞﾂ, gﾈﾝｹﾞﾂ, "組合計", "事業月報", "チェック処理（一括）", "")
            Response.Redirect(wCp)
        End If
        If 処理4.Checked = True Then
            ' An empty form code makes Prs_ParamSet use the April-based year rule.
            Call Prs_ParamSet("")
            If 県計.Checked = True Then
                LogHNM = TNM.Text
                Call Prs_印刷Para("ALL", "000")
            End If
            If 市計.Checked = True Then
                LogHNM = "市町村計"
                Call Prs_印刷Para("ALL", "999")
            End If
            If 組計.Checked = True Then
                LogHNM = "組合計"
                Call Prs_印刷Para("ALL", "888")
            End If
            If 全計.Checked = True Then
                LogHNM = "全計"
                Call Prs_印刷Para("ALL", "ALL")
            End If
            ' PriSelSet(999) copies the ticked boxes, while PriSelSet(0) marks every form; the log
            ' label records which one was used.
            If SelStatus() = True Then
                Call PriSelSet(999)
                Call Prs_印刷状況set("印刷処理（選択）")
            Else
                Call PriSelSet(0)
                Call Prs_印刷状況set("印刷処理（一括）")
            End If

            Call Window_Open("GPRINT.aspx?P=GS", "一括印刷")
            Call Prs_状況Set()
        End If
    End Sub
    ''' <summary>
    ''' Aggregates the month for the given form code, or for every form when the code is "ALL". It
    ''' sets the ClsSumm fields and calls its routines once per insurer code 0, 999 and 888.
    ''' Afterwards it clears the pending code, refreshes presence data and calls gan.GSK集. Page_Load
    ''' calls it when the user returns in mode 1.
    ''' </summary>
    Private Sub Prs_継続_集計処理(ByVal w処理 As String)
        Dim c集計 As New ClsSumm
        Try
            c集計.Open()
            If w処理 = "A" Or w処理 = "ALL" Then
                ' Prs_ParamSet runs again inside each block because gﾈﾝﾄﾞ depends on the form. For
                ' gﾈﾝｹﾞﾂ 2020/05, the A block gets 2020/01/01 while the C block gets 2019/01/01.
                Call Prs_ParamSet("A")
                c集計.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                c集計.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                c集計.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                c集計.gdiv = 0
                ' c集計 reads the insurer code field on each call, so the same routine is repeated
                ' after switching it to 0, then 999, then 888.
                c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                c集計.GA0集0()
                c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                c集計.GA0集0()
                c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                c集計.GA0集0()
                LogHNM = TNM.Text
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　Ａ表集計表", "")
                LogHNM = "市町村計"
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　Ａ表集計表", "")
                LogHNM = "組合計"
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　Ａ表集計表", "")
            End If
            If w処理 = "B" Or w処理 = "ALL" Then
                Call Prs_ParamSet("B")
                c集計.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                c集計.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                c集計.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                c集計.gdiv = 0
                c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                c集計.GB0集0()
                c集計.GB0集02()
                c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                c集計.GB0集0()
                ' From 2018/04 the municipal and association levels use GB0集92 and GB0集82; earlier
                ' months reuse GB0集02.
                If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                    c集計.GB0集92()        '２０１８．４～
                Else
                    c集計.GB0集02()        '２０１８．３まで
                End If
                c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                c集計.GB0集0()
                If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                    c集計.GB0集82()        '２０１８．４～
                Else
                    c集計.GB0集02()        '２０１８．３まで
                End If
                ' A prefecture-level B log line is written only for months before 2018/04.
                If gﾈﾝｹﾞﾂ < CDate("2018/04/01") Then
                    LogHNM = TNM.Text
                    Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　Ｂ表集計表", "")
                End If
                LogHNM = "市町村計"
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　Ｂ表集計表", "")
                LogHNM = "組合計"
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　Ｂ表集計表", "")
            End If
            If w処理 = "C" Or w処理 = "ALL" Then
                Call Prs_ParamSet("C")
                c集計.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                c集計.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                c集計.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                c集計.gdiv = 0
                c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                c集計.GC0集0()
                c集計.GC0集02()
                c集計.GC0集03()
                c集計.GC0集04()
                c集計.GC0集05()
                c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                c集計.GC0集0()
                c集計.GC0集02()
                c集計.GC0集03()
                c集計.GC0集04()
                c集計.GC0集05()
                c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                c集計.GC0集0()
                c集計.GC0集02()
                c集計.GC0集03()
                c集計.GC0集04()
                c集計.GC0集05()
                LogHNM = "市町村計"
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　Ｃ表集計表（１・２・３）", "")
                LogHNM = "組合計"
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　Ｃ表集計表（１・２・３）", "")
            End If
            ' E and F are aggregated only for months before 2026/04, and only at insurer code 0.
            If (w処理 = "E" Or w処理 = "ALL") And gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                Call Prs_ParamSet("E")
                c集計.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                c集計.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                c集計.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                c集計.gdiv = 0
                c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                c集計.GE0集0()
                LogHNM = TNM.Text
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　Ｅ表集計表", "")
            End If
            If (w処理 = "F" Or w処理 = "ALL") And gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                Call Prs_ParamSet("F")
                c集計.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                c集計.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                c集計.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                c集計.gdiv = 0
                c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                c集計.GF0集0()
                c集計.GF0集02()
                c集計.GF0集03()      '２０１７，４～
                c集計.GF0集04()      '２０１７，４～
                c集計.GF0集05()      '２０１７，４～
                LogHNM = TNM.Text
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　  Ｆ表集計表（１・２）", "")
            End If
            ' The previous-year forms are aggregated only when the working month is April or May,
            ' with their own cut-over at 2019/04.
            If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                If w処理 = "BZ" Or w処理 = "ALL" Then
                    Call Prs_ParamSet("BZ")
                    c集計.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    c集計.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                    c集計.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    c集計.gdiv = 0
                    c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                    c集計.GB0集0()
                    c集計.GB0集02()
                    c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
                    c集計.GB0集0()
                    If gﾈﾝｹﾞﾂ >= CDate("2019/04/01") Then
                        c集計.GB0集92()        '２０１９．４～
                    Else
                        c集計.GB0集02()        '２０１９．３まで
                    End If
                    c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
                    c集計.GB0集0()
                    If gﾈﾝｹﾞﾂ >= CDate("2019/04/01") Then
                        c集計.GB0集82()        '２０１９．４～
                    Else
                        c集計.GB0集02()        '２０１９．３まで
                    End If
                    If gﾈﾝｹﾞﾂ < CDate("2019/04/01") Then
                        LogHNM = TNM.Text
                        Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　Ｂ表集計表", "")
                    End If
                    LogHNM = "市町村計"
                    Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　Ｂ表集計表", "")
                    LogHNM = "組合計"
                    Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　Ｂ表集計表", "")
                End If
                If (w処理 = "EZ" Or w処理 = "ALL") And gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                    Call Prs_ParamSet("EZ")
                    c集計.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    c集計.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                    c集計.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    c集計.gdiv = 0
                    c集計.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
                    c集計.GE0集0()
                    LogHNM = TNM.Text
                    Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, LogHNM, "事業月報", "集計処理　Ｅ表集計表", "")
                End If
            End If
            ' Clearing the code and saving Mn prevents the aggregation from running again on the
            ' next load.
            Mn.継続F = ""
            Session("GMENU31") = Mn
            ' Refreshes g有無f, because aggregation can change which forms have data.
            Call Prs_有無Set()
            Call gan.GSK集(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
        Catch ex As Exception
            JMsgBox("一括集計処理", ex.Message)
        Finally
            ' Closes c集計 whether or not a routine threw.
            c集計.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the current cookie text back with a one-day expiry. It then redirects without ending
    ''' the request, so no ThreadAbortException is raised.
    ''' </summary>
    Protected Sub 終了_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 終了.Click
        Response.Cookies("klparam").Value = gklpara
        Response.Cookies("klparam").Expires = DateTime.Now.AddDays(1)
        Response.Redirect("../KLKYO/KLMENU.aspx", False)
    End Sub
    ''' <summary>
    ''' Opens a browser window through a startup script. Every call uses the same empty key, so
    ''' within one request only the first registered window script is emitted.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub
    ''' <summary>
    ''' Shows a browser alert with a title line and a message line. The message is escaped for a
    ''' single-quoted JavaScript string: "a'b\c" becomes "ab\\c". The title doubles as the script
    ''' key, so a repeated title in one request shows only once.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace("\", "\\").Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub
    ''' <summary>
    ''' Applies the year and month chosen in the lists to gﾈﾝｹﾞﾂ. Only on a real change does it
    ''' update pm, the session and the cookie. Returns False only when that update throws, and
    ''' Page_Load then shows an alert.
    ''' </summary>
    Private Function SetNengetsuFromNengetsuList() As Boolean
        Dim blnRet As Boolean = False
        Dim reset As Date = gﾈﾝｹﾞﾂ
        ' Evaluated before the Try, so a bad list value reaches Page_Load's handler instead. For
        ' example, a year value beginning "2019" with month "7" gives 2019/7/01.
        Dim dtNengetsuNew As DateTime = CDate(NenGetsuY.Items(NenGetsuY.SelectedIndex).Value.Substring(0, 4) + "/" + NenGetsuM.Items(NenGetsuM.SelectedIndex).Value + "/01")
        Try
            If gﾈﾝｹﾞﾂ.Equals(dtNengetsuNew) = False Then
                gﾈﾝｹﾞﾂ = dtNengetsuNew
                pm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                Session("Param") = pm
                ' The cookie must carry the new month, because Page_Load rebuilds pm from the
                ' cookie on every request; without it, the month would revert on the next
                ' postback.
                Response.Cookies("klparam").Value = Para_Set()
            End If
            blnRet = True
        Catch ex As Exception
            ' Restores the page field to the month it held on entry before logging the failure.
            gﾈﾝｹﾞﾂ = reset

            Dim UserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            Dim wGUser As String = guserid
            If wGUser = "" Then
                If Session("USERID") IsNot Nothing Then
                    wGUser = Session("USERID")
                End If
            End If
            Dim logMessage As String = String.Format("USERIP={0} BROWSER={1} SSID={2} USER={3} {4}  {5}:{6}:{7}", UserHostAddress, Browser, Session.SessionID, wGUser, System.Reflection.MethodBase.GetCurrentMethod().Name, ex.Source, ex.TargetSite.ToString, ex.Message)
            cm.LogWrite(logMessage)
        End Try
        Return blnRet
    End Function
    ''' <summary>
    ''' Keeps the 2019 year entry consistent with the month. Months above 4 move away from an item
    ''' labelled 平成 to the item just above it; months 1–4 move away from an item labelled 令和 to the
    ''' item just below. It then resets the print range to the working month.
    ''' </summary>
    Private Sub Gengou_Sel()
        If NenGetsuY.Items(NenGetsuY.SelectedIndex).Value.Substring(0, 4) = "2019" Then
            ' Month values "1"–"12" compare numerically with 4 here.
            If NenGetsuM.Items(NenGetsuM.SelectedIndex).Value > 4 Then
                If NenGetsuY.Items(NenGetsuY.SelectedIndex).Text.IndexOf("平成") >= 0 Then
                    NenGetsuY.SelectedIndex = NenGetsuY.SelectedIndex - 1
                End If
            Else
                If NenGetsuY.Items(NenGetsuY.SelectedIndex).Text.IndexOf("令和") >= 0 Then
                    NenGetsuY.SelectedIndex = NenGetsuY.SelectedIndex + 1
                End If
            End If
        End If
        開始月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
        終了月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
    End Sub
    ''' <summary>
    ''' By the time this runs, Page_Load has already applied the new month, so the range reset
    ''' inside Gengou_Sel uses it.
    ''' </summary>
    Protected Sub NenGetsuM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NenGetsuM.SelectedIndexChanged
        Call Gengou_Sel()
    End Sub
    Protected Sub NenGetsuY_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NenGetsuY.SelectedIndexChanged
        Call Gengou_Sel()
    End Sub
    ''' <summary>
    ''' Any selection change only updates the batch button's caption between selected and batch
    ''' printing.
    ''' </summary>
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles SEL_001.CheckedChanged, SEL_002.CheckedChanged, SEL_003.CheckedChanged, SEL_004.CheckedChanged, SEL_005.CheckedChanged, SEL_006.CheckedChanged, SEL_007.CheckedChanged, SEL_008.CheckedChanged, SEL_009.CheckedChanged, SEL_010.CheckedChanged
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub
    ''' <summary>
    ''' True as soon as any of SEL_001…SEL_010 is ticked.
    ''' </summary>
    Private Function SelStatus() As Boolean
        Dim blnRet As Boolean = False
        For i As Integer = 1 To 選択数
            If CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Checked Then
                blnRet = True
                Exit For
            End If
        Next
        Return blnRet
    End Function
    ''' <summary>
    ''' Builds print flags 1–10 for the print page. 0 marks every form, 999 copies the ticked boxes,
    ''' and any other value marks only that slot: PriSelSet(3) gives 1 in slot 3 and 0 elsewhere.
    ''' </summary>
    Private Sub PriSelSet(ByVal wSel As Integer)
        If wSel = 0 Then
            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1
            Next
        ElseIf wSel = 999 Then
            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                If CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Checked Then
                    Psel.Sel(i) = 1
                Else
                    Psel.Sel(i) = 0
                End If
            Next
        Else
            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                If i = wSel Then
                    Psel.Sel(i) = 1
                Else
                    Psel.Sel(i) = 0
                End If
            Next
        End If
        Session("PriSel") = Psel
    End Sub
    ''' <summary>
    ''' Stores the form code in gskbn1 and the scope code ("000", "999", "888" or "ALL") in gskbn2.
    ''' It also sets the insurer code from the scope (全計 uses 0, like 県計) and gikbn3 from E経理, then
    ''' saves pm for the print page.
    ''' </summary>
    Private Sub Prs_印刷Para(ByVal wYoshiki As String, ByVal wHcd As String)
        If 県計.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
        End If
        If 市計.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
        End If
        If 組計.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
        End If
        If 全計.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
        End If
        pm.gskbn1 = wYoshiki
        pm.gskbn2 = wHcd
        If E経理.Checked = True Then
            pm.gikbn3 = 1
        Else
            pm.gikbn3 = 0
        End If
        Session("Param") = pm
    End Sub
    ''' <summary>
    ''' Serialises pm into the comma order that Page_Load parses: user, prefecture, insurer, month,
    ''' year, div, ken, gap, the user's hcd from kluser, gopt1, gopt2, gkis and gopt3.
    ''' </summary>
    Private Function Para_Set() As String
        Dim wStr As String
        ' Field 8 is looked up again rather than taken from pm, because Page_Load only turns it
        ' into the DSN name and never stores it back.
        Dim w_hcd = cm.Refer("kluser", "hcd", "id = '" & Replace(pm.guserid, "'", "''") & "'", "klkyo")
        wStr = ""
        wStr = wStr & pm.guserid & "," & pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "," & pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        wStr = wStr & "," & pm.gﾈﾝｹﾞﾂ & "," & pm.gﾈﾝﾄﾞ
        wStr = wStr & "," & pm.gdiv
        wStr = wStr & "," & pm.gken
        wStr = wStr & "," & pm.ggap
        wStr = wStr & "," & w_hcd
        wStr = wStr & "," & pm.gopt1
        wStr = wStr & "," & pm.gopt2
        wStr = wStr & "," & pm.gkis
        wStr = wStr & "," & pm.gopt3
        Return wStr
    End Function

    ''' <summary>
    ''' Looks up the lock month for this prefecture and the user's hcd. It returns 1 when that month
    ''' is on or after the working month, and 0 when no usable month exists. Any exception gives 1.
    ''' The result is also stored in pm.gLock and saved to the session.
    ''' </summary>
    Protected Function SysLock_Get() As Integer
        Dim odbc As New OdbcDbIf
        Dim dbDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim ARdt As String = ""
        Dim wloc As Integer = 0
        pm.gLock = 0
        Try
            odbc.ConnectKyo("klkyo", "kokuho", "<DB_PASSWORD>", -1)
            sqlstr = ""
            sqlstr = sqlstr + " select"
            sqlstr = sqlstr + " ZALVANEX_YM"
            sqlstr = sqlstr + " from KLSYSLOCK"
            sqlstr = sqlstr + " where ZALVANEX = 1"
            sqlstr = sqlstr + "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' The user's hcd comes from KLUSER by id, with quotes doubled inside the literal.
            sqlstr = sqlstr + "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            sqlstr = sqlstr + ";"
            dbDR = odbc.ExecuteSql2(sqlstr, -1)
            If dbDR.HasRows = True Then
                dbDR.Read()
                ' The lock column holds a year and month; "/01" is appended to make a date. NULL
                ' or unparsable text counts as unlocked.
                If IsDBNull(dbDR("ZALVANEX_YM")) = False Then
                    ARdt = dbDR("ZALVANEX_YM") & "/01"
                Else
                    ARdt = ""
                End If
                If IsDate(ARdt) = False Then
                    wloc = 0
                    pm.gLock = 0
                Else
                    ' For example, a lock month of "2020/06" locks working months up to 2020/06/01
                    ' and leaves 2020/07 open.
                    If Date.Parse(ARdt) >= gﾈﾝｹﾞﾂ Then
                        wloc = 1
                        pm.gLock = 1
                    Else
                        wloc = 0
                        pm.gLock = 0
                    End If
                End If
            Else
                wloc = 0
                pm.gLock = 0
            End If
            Session("Param") = pm
        Catch ex As Exception
            ' Treats a failed lookup as locked, so the gated buttons stay off until the lookup
            ' succeeds.
            wloc = 1
            pm.gLock = 1
            Session("Param") = pm
            Call JMsgBox("SysLock_Get", ex.Message)
        Finally
            If dbDR IsNot Nothing Then dbDR.Dispose()
            odbc.Dispose()
            odbc.Disconnect()
        End Try
        Return wloc
    End Function

End Class
