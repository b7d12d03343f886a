' Drives a monthly-report menu page: it takes launch parameters from a one-shot cookie or from the
' session, lets the user pick a target year and month and a 保険者番号, and shows which report forms
' have data (有無) and how far processing has progressed (状況). Session("Param") holds the shared
' parameter struct pm, Session("GMENU21") holds the menu choices in Mn, and Session("PriSel")
' holds the print selection. Each request runs Prs_有無Set, then Prs_状況Set, then Prs_ボタンCtrl,
' because the button logic reads the g有無f and g状況f arrays those two fill. Each report button then
' redirects to an entry page, opens a print window or opens a PDF, depending on which of 処理1 to
' 処理4 is checked.
Imports Microsoft.VisualBasic.Information
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System.Web.HttpContext
Imports System.Reflection
Public Class GMENU21
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Filled from cookie item 0 or from pm.guserid; it goes into every log line and into the
    ''' KLUSER subquery in SysLock_Get, where single quotes are doubled.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' Both numbers are concatenated unquoted into SQL where clauses and cm.Refer conditions. The
    ''' 保険者番号 is also compared against the StHcd/EdHcd ranges to decide which rows and buttons
    ''' appear.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Target month for every query and cutoff comparison; SetNengetsuFromNengetsuList replaces it
    ''' on each request with day 1 of the month picked in the dropdowns.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As DateTime
    Private gﾈﾝﾄﾞ As DateTime
    Private gdiv As Integer
    Private gklpara As String = ""
    Private gken As String = ""
    Private ggap As String = ""
    Private gopt1 As String = ""
    Private gopt3 As String = ""
    ''' <summary>
    ''' Stays 0 unless gopt3 is "1" or "2", in which case SysLock_Get sets it to 0 or 1; a value of
    ''' 1 switches 処理1 to data-only buttons and hides 特殊チェック.
    ''' </summary>
    Private gLock As Integer = 0
    Private gmenu As String
    Private gmenu1 As String
    Private gmenu2 As String
    Private gmenu3 As String
    ''' <summary>
    ''' Copied to and from pm. Prs_ParamSet resets all of them to 0 or "", and individual click
    ''' handlers then set gikbn1 or gikbn3 before opening the next page.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' Print period bounds, set by Prs_ParamSet from the 開始月 and 終了月 boxes; Prs_印刷状況set walks month
    ''' by month from S to E inclusive.
    ''' </summary>
    Private gﾈﾝｹﾞﾂS As DateTime
    Private gﾈﾝｹﾞﾂE As DateTime
    Private gchkkey As String
    Private gupdchk(8) As String
    ''' <summary>
    ''' Index 1 to 30 mirror columns flg01 to flg30, where 1 means data present; index 0 is only
    ''' cleared. Prs_ボタンCtrl and the chkkey built in 一括処理_Click read indices 1 to 8.
    ''' </summary>
    Private g有無f(30) As Integer
    ''' <summary>
    ''' Indices 1 to 3 record the stage reached (input, check, print) as 0 or 1. 一括処理_Click reads
    ''' index 2 and Prs_ClientCtrl reads index 3.
    ''' </summary>
    Private g状況f(10) As Integer

    ''' <summary>
    ''' pm is changed in place and then written back with Session.Add, which replaces the stored
    ''' value under the same key, so later pages see each change only after that call.
    ''' </summary>
    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct
    Private mae As New ClsMaeg
    Private gan As New GanClass

    ''' <summary>
    ''' Keeps the 処理 radio choice, the 複保 flag and the SEL checkboxes across a round trip to another
    ''' page. When 再設F is 1, the next Page_Load restores them once.
    ''' </summary>
    Private Mn As MenuF
    Private Structure MenuF
        Public 処理F As Integer
        Public 県計F As Integer
        Public 複保F As Integer
        Public 継続F As String
        Public 再設F As Integer
        ''' <summary>
        ''' Used from index 1 to 選択数 to match SEL_001 to SEL_010; index 0 exists after ReDim but is
        ''' never read.
        ''' </summary>
        Public 選択F() As Integer
    End Structure

    '//////////////////////////////////////////////////////////
    '// 定数宣言

    '// 保険者番号(可変)
    Private Const StHcd全 As Integer = 1
    ''' <summary>
    ''' 保険者番号 ranges: 1 to 887 for the whole set, 1 to 299 for the 市 group and 300 to 887 for the 組
    ''' group. Prs_有無Set uses 888 instead of EdHcd組 as its upper bound.
    ''' </summary>
    Private Const EdHcd全 As Integer = 887
    Private Const StHcd市 As Integer = 1
    Private Const EdHcd市 As Integer = 299
    Private Const StHcd組 As Integer = 300
    Private Const EdHcd組 As Integer = 887

    '日付
    Private dtNen As DateTime
    ''' <summary>
    ''' Working values for building the year dropdown on first load only; they are not kept between
    ''' requests.
    ''' </summary>
    Private dtNenG As DateTime
    Private sNen As Integer = 0
    Private eNen As Integer = 0
    Private gNen As Integer = 0

    '// 選択数
    Private Psel As ClsCommon.PriSel_Struct

    ''' <summary>
    ''' Count of the SEL_nnn checkboxes. It is also used directly as index 10 in g有無f(選択数) and in
    ''' PriSelSet(選択数) for 月F2.
    ''' </summary>
    Private Const 選択数 As Integer = 10


    ''' <summary>
    ''' Ordering inside this handler matters: cookie to session, session to fields, first-load
    ''' controls, month sync, menu restore, lock check, then the flag and button refresh, each step
    ''' reading what the earlier ones stored.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '//////////////////////////////////////////////////////////
        '// KLWEBLAUNCHからのパラメータセット
        If Request.Cookies("klparam") Is Nothing = True Then
        Else
            ' The cookie holds comma-separated values. At least 8 items are required; item 9
            ' (gopt1) and item 12 (gopt3) are optional, and items 8, 10 and 11 are not read here.
            Dim klparam As String = Request.Cookies("klparam").Value
            Dim items() As String = klparam.Split(",")
            If items.Length >= 8 Then
                ' In VB, comparing a String with = Nothing is also true for "", so an empty first
                ' item leaves the fields at their defaults while the cookie is still cleared and
                ' Param still written.
                If items(0) = Nothing Then
                Else
                    guserid = items(0)
                    ' CType on these strings throws when an item is not a number or date, and the
                    ' exception leaves Page_Load before the session is written.
                    gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = CType(items(1), Integer)
                    gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CType(items(2), Integer)
                    gﾈﾝｹﾞﾂ = CType(items(3), DateTime)
                    gﾈﾝﾄﾞ = CType(items(4), DateTime)
                    gdiv = CType(items(5), Integer)
                    gken = items(6)
                    ggap = items(7)
                    ' Example: a cookie with 10 items sets gopt1 from item 9 and leaves gopt3 as
                    ' ""; gopt3 is then not "1" or "2", so SysLock_Get is skipped later.
                    gopt1 = If(items.Length > 9, items(9), "")
                    gopt3 = If(items.Length > 12, items(12), "")
                End If
                'cookieのクリア
                Response.Cookies("klparam").Value = Nothing
                ' Expiring the cookie makes later postbacks take values from Session("Param"); if
                ' the cookie stayed, each load would overwrite pm and lose a changed HCD or month.
                Response.Cookies("klparam").Expires = DateTime.Now.AddDays(-1)
                '// 引き継ぎデータセット
                pm.gklpara = klparam
                pm.guserid = guserid
                pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pm.gdiv = gdiv
                ' gmenu to gmenu3 have not been assigned in this request yet, so pm receives
                ' Nothing for them here.
                pm.gmenu = gmenu
                pm.gmenu1 = gmenu1
                pm.gmenu2 = gmenu2
                pm.gmenu3 = gmenu3

                pm.gken = gken
                pm.ggap = ggap
                pm.gopt1 = gopt1
                pm.gopt3 = gopt3


                ' The launch resets all 区分 values, so values left by an earlier page are not
                ' carried into this menu.
                pm.gikbn1 = 0
                pm.gikbn2 = 0
                pm.gikbn3 = 0
                pm.gskbn1 = ""
                pm.gskbn2 = ""
                pm.gskbn3 = ""
                Call Session.Add("Param", pm)
            End If
        End If

        ' Without Param (expired session and no cookie) the request is logged with address,
        ' browser, session id and user, then sent to the login page. Response.Redirect ends the
        ' request, so the code below does not run.
        If Session("Param") Is Nothing _
            Then

            '//////////////////////////////////////////////////////////
            '// ログタイムアウト
            Dim hname As String = Current.Request.UserHostAddress()
            Dim bsname As String = Request.Browser.Browser + Request.Browser.Version
            Dim userid As String = guserid
            If Session("USERID") IsNot Nothing Then
                ' A user id stored by login under "USERID" takes precedence over guserid, which
                ' may still be Nothing when no cookie was read.
                userid = CType(Session("USERID"), String)
            End If
            Dim USERIP As String = "USERIP=" & hname _
                & " BROWSER=" & bsname _
                & " SSID=" & Session.SessionID _
                & " USER=" & userid
            Call cm.LogWrite(USERIP & " GMENU21_timeout")
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Normal path: pm is restored from the session and becomes the source for all fields
            ' below.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        gklpara = pm.gklpara
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' 保険者番号 values 0, 777, 888 and 999 are replaced with the lowest HCD above 0 for the
        ' prefecture. If GetTopHcd finds nothing or fails, -1 is stored instead.
        If pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 _
            Or pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 777 _
            Or pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 _
            Or pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = GetTopHcd()
            Call Session.Add("Param", pm)
        End If
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gken = pm.gken
        ggap = pm.ggap
        gopt1 = pm.gopt1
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
        '*************************************************
        '*処理名:  Page_Load
        '*機能:  起動時処理
        '*2015/11/24
        '*2019/05/01    元号対応 
        '*************************************************
        If IsPostBack = False Then

            ' Control setup runs only on the first GET; on postbacks the controls keep their view
            ' state and the user's edits.
            NENDO.ReadOnly = True
            NENDO.Visible = False
            TCD.ReadOnly = True
            TNM.ReadOnly = True
            HCD.ReadOnly = False
            HNM.ReadOnly = True

            ' The year list runs from next calendar year down to the fixed start year in eNen.
            ' gNen is the year of the current target month, used to choose the initially selected
            ' item.
            sNen = Int32.Parse(Now.ToString("yyyy")) + 1
            eNen = Int32.Parse(DateTime.Parse("2015/01/01").ToString("yyyy"))
            gNen = Int32.Parse(gﾈﾝｹﾞﾂ.ToString("yyyy"))
            ' Item values are dtNen.ToString in the server culture; SetNengetsuFromNengetsuList
            ' later takes the first four characters as the year, so a year-first date format is
            ' assumed.
            dtNen = DateTime.Parse(sNen.ToString + "/01/01")
            dtNenG = DateTime.Parse(gNen.ToString + "/01/01")
            NenGetsuY.Items.Clear()
            For i As Integer = 0 To sNen - eNen
                ' For the era-change year named in this literal, two items are added with the same
                ' value: first one labelled from cm.GetWareki of a later day in that year, then
                ' the normal January label. Gengou_Sel later chooses between them.
                If dtNen = "2019/01/01" Then
                    NenGetsuY.Items.Add(New ListItem(cm.GetWareki("20190501") + " 年", dtNen.ToString))
                End If
                NenGetsuY.Items.Add(New ListItem(cm.GetWareki(dtNen) + " 年", dtNen.ToString))
                ' Item positions equal i before the doubled year and i+1 from it on. So a target
                ' in that year after the switch uses i (the extra item); earlier targets and older
                ' years use i+1; later years match i directly.
                If dtNen = dtNenG Then
                    If gﾈﾝｹﾞﾂ >= CDate("2019/05/01") Then
                        NenGetsuY.SelectedIndex = i
                    Else
                        NenGetsuY.SelectedIndex = i + 1
                    End If
                End If
                dtNen = dtNen.AddYears(-1)
            Next

            NenGetsuM.Items.Clear()
            ' Month items show "1 月" to "12 月" with values "1" to "12", without zero padding.
            For i As Integer = 0 To 11 Step 1
                NenGetsuM.Items.Add(New ListItem((CStr(i + 1)) + " 月", CStr(i + 1)))
            Next i
            Dim mNen As Integer = Int32.Parse(gﾈﾝｹﾞﾂ.ToString("MM"))
            ' Example: a target month of 07 gives mNen 7 and index 6, the item with value "7".
            NenGetsuM.SelectedIndex = mNen - 1
            '2019/05/01 ADD
            Gengou_Sel()

            ' AutoPostBack lets a list change post back at once. Page_Load runs before the
            ' SelectedIndexChanged handler, so SetNengetsuFromNengetsuList has already applied the
            ' new month when Gengou_Sel runs.
            NenGetsuY.AutoPostBack = True
            NenGetsuM.AutoPostBack = True

            ' Two-digit padding, for example 7 becomes "07". The text is also placed unquoted into
            ' the condition string passed to cm.Refer.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            ' Three-digit padding, for example 5 becomes "005"; the same text goes into the
            ' cm.Refer condition together with TCD.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            状況1.ReadOnly = True
            状況2.ReadOnly = True
            状況3.ReadOnly = True
            矢1.ReadOnly = True
            矢2.ReadOnly = True

            ' The period boxes start at the target month and are read-only until a mode that
            ' prints enables them. onfocus selects their whole text for easy replacement.
            Label60.Visible = False
            月70般.Visible = False
            開始月.ReadOnly = True
            終了月.ReadOnly = True
            開始月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
            終了月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
            開始月.Attributes.Add("onfocus", "this.select();")
            終了月.Attributes.Add("onfocus", "this.select();")
        End If

        ' Runs on every request, including postbacks, so gﾈﾝｹﾞﾂ and Session("Param") always match
        ' the dropdowns before any query below.
        If SetNengetsuFromNengetsuList() = False Then
            JMsgBox(String.Format("{0}_{1}", GetType(GMENU21).Name, MethodInfo.GetCurrentMethod().Name), "選択した対象年月の適用に失敗しました。")
        End If
        '★2015/10/30
        ' @@@@@@@@@@@@@@@
        If Session("GMENU21") Is Nothing Then
            ' First visit in this session: default mode 1, no 複保, no SEL ticks, and no restore
            ' pending.
            Mn.処理F = 1
            Mn.県計F = 0
            Mn.複保F = 0
            Mn.継続F = ""
            Mn.再設F = 0
            For i As Integer = 1 To 選択数
                ' ReDim Preserve inside the loop grows the array one slot at a time, ending with
                ' indices 0 to 選択数.
                ReDim Preserve Mn.選択F(i)
                Mn.選択F(i) = 0
            Next

            Call Session.Add("GMENU21", Mn)
        Else
            Mn = CType(Session("GMENU21"), MenuF)
            ' A restore runs only when a handler set 再設F before leaving the page. SEL boxes are
            ' only ticked here, never cleared, and 再設F is reset below so the restore happens once.
            If Mn.再設F = 1 Then
                Select Case Mn.処理F
                    Case 1
                        処理1.Checked = True
                        処理2.Checked = False
                        処理3.Checked = False
                        処理4.Checked = False
                    Case 2
                        処理1.Checked = False
                        処理2.Checked = True
                        処理3.Checked = False
                        処理4.Checked = False
                    Case 3
                        処理1.Checked = False
                        処理2.Checked = False
                        処理3.Checked = True
                        処理4.Checked = False
                    Case 4
                        処理1.Checked = False
                        処理2.Checked = False
                        処理3.Checked = False
                        処理4.Checked = True
                End Select
                ' 複保 is restored together with the radios, so Prs_ボタンCtrl below takes the
                ' multi-insurer branch again.
                If Mn.複保F = 1 Then
                    複保.Checked = True
                Else
                    複保.Checked = False
                End If
                For i As Integer = 1 To 選択数
                    If Mn.選択F(i) = 1 Then
                        ' Controls are found by the names SEL_001 to SEL_010; a missing control
                        ' makes the CType result Nothing and the property access throw.
                        CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True
                    End If
                Next
            End If
            ' Cleared and stored on every load, so a back-navigation later does not restore stale
            ' choices again.
            Mn.再設F = 0
            Call Session.Add("GMENU21", Mn)
        End If
        ' @@@@@@@@@@@@@@@
        '--------------------------------
        ' 　更新処理中等のロック
        '　　0:　更新可能
        '　　1:　更新中
        '＊＊＊注意事項
        ' klsyslockの中のklgetを1にしないとgslockの赤処理はしないように
        ' しないと赤処理中にログインする可能性がある！
        '--------------------------------
        If gopt3 = "1" _
    Or gopt3 = "2" Then
            ' Only these two gopt3 values query the system lock; any other value keeps gLock at
            ' its initial 0.
            gLock = SysLock_Get()
        End If
        ' Order is required: Prs_ボタンCtrl enables buttons from g有無f, and its Prs_ClientCtrl call
        ' chooses confirm texts from g状況f(3).
        Call Prs_有無Set()
        Call Prs_状況Set()
        Call Prs_ボタンCtrl()

    End Sub

    ''' <summary>
    ''' Every month button loses its client confirm; only 一括処理 gets one, and only in modes 2 and 3.
    ''' A "return confirm(...)" cancels the postback when the user declines.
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

        ' Mode 2 always asks before the bulk check.
        If 処理2.Checked = True Then
            一括処理.OnClientClick = "return confirm('一括チェック処理を行いますか？');"
        End If
        If 処理3.Checked = True Then
            ' Example: mode 3, SEL_004 ticked and g状況f(3) = 0 gives the "チェック処理まで完了していませんが選択印刷処理"
            ' prompt; with no ticks it names 一括印刷 instead.
            If SelStatus() = True Then
                If g状況f(3) = 1 Then
                    一括処理.OnClientClick = "return confirm('選択印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが選択印刷処理を行いますか？');"
                End If
            Else
                If g状況f(3) = 1 Then
                    一括処理.OnClientClick = "return confirm('一括印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが一括印刷処理を行いますか？');"
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Three gan preparation calls run first, in this order, and the first False shows an alert and
    ''' stops; then one row of 月年有無表 (div 1) sets g有無f and the 有無 labels.
    ''' </summary>
    Private Sub Prs_有無Set()
        Dim dbDataReader As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim OdbcDb As New OdbcDbIf
        If gan.GAN作成ALL(0, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = False Then
            JMsgBox("全保険者月報有無ファイル", "作成に失敗しました。")
            Exit Sub
        End If
        ' GAN作成 follows GAN作成ALL and precedes GAN更新; each is tried only after the previous one
        ' returned True.
        If gan.GAN作成(0, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = False Then
            JMsgBox("月報有無ファイル", "作成に失敗しました。")
            Exit Sub
        End If
        If gan.GAN更新(0, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = False Then
            JMsgBox("月報有無ファイル", "更新に失敗しました。")
            Exit Sub
        End If

        sqlstr = "Select"
        sqlstr = sqlstr & " *"
        sqlstr = sqlstr & " From 月年有無表"
        ' gﾈﾝｹﾞﾂ is turned into text by implicit conversion in the server culture and quoted; tcd
        ' and hcd go in as bare numbers.
        sqlstr = sqlstr & " Where tuki ='" & gﾈﾝｹﾞﾂ & "'"
        sqlstr = sqlstr & "   And tcd =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sqlstr = sqlstr & "   And hcd =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        sqlstr = sqlstr & "   And div =1"
        sqlstr = sqlstr & ";"
        Dim i As Integer = 0
        ' Clearing all flags first means that without a row, or after an exception, every flag
        ' reads 0 and Prs_ボタンCtrl enables nothing that depends on data.
        For i = 0 To 30
            g有無f(i) = 0
        Next
        Try
            ' Connection failures and query errors land in the Catch below and show an alert
            ' titled 有無Set.
            OdbcDb.Connect("kokuho", "kokuho", "kokuho", -1)  'データベースに接続
            'クエリーを実行する
            dbDataReader = OdbcDb.ExecuteSql2(sqlstr, -1)
            ' Only the first row is read, even if the where clause matches several.
            If dbDataReader.HasRows Then
                dbDataReader.Read()
                g有無f(1) = CType(dbDataReader("flg01"), Integer)
                g有無f(2) = CType(dbDataReader("flg02"), Integer)
                g有無f(3) = CType(dbDataReader("flg03"), Integer)
                g有無f(4) = CType(dbDataReader("flg04"), Integer)
                g有無f(5) = CType(dbDataReader("flg05"), Integer)
                g有無f(6) = CType(dbDataReader("flg06"), Integer)
                g有無f(7) = CType(dbDataReader("flg07"), Integer)
                g有無f(8) = CType(dbDataReader("flg08"), Integer)
                g有無f(9) = CType(dbDataReader("flg09"), Integer)
                ' 選択数 is 10, so this slot takes flg10 like its neighbours.
                g有無f(選択数) = CType(dbDataReader("flg10"), Integer)
                g有無f(11) = CType(dbDataReader("flg11"), Integer)
                g有無f(12) = CType(dbDataReader("flg12"), Integer)
                g有無f(13) = CType(dbDataReader("flg13"), Integer)
                g有無f(14) = CType(dbDataReader("flg14"), Integer)
                g有無f(15) = CType(dbDataReader("flg15"), Integer)
                g有無f(16) = CType(dbDataReader("flg16"), Integer)
                g有無f(17) = CType(dbDataReader("flg17"), Integer)
                g有無f(18) = CType(dbDataReader("flg18"), Integer)
                g有無f(19) = CType(dbDataReader("flg19"), Integer)
                g有無f(20) = CType(dbDataReader("flg20"), Integer)
                g有無f(21) = CType(dbDataReader("flg21"), Integer)
                g有無f(22) = CType(dbDataReader("flg22"), Integer)
                g有無f(23) = CType(dbDataReader("flg23"), Integer)
                g有無f(24) = CType(dbDataReader("flg24"), Integer)
                g有無f(25) = CType(dbDataReader("flg25"), Integer)
                g有無f(26) = CType(dbDataReader("flg26"), Integer)
                g有無f(27) = CType(dbDataReader("flg27"), Integer)
                g有無f(28) = CType(dbDataReader("flg28"), Integer)
                g有無f(29) = CType(dbDataReader("flg29"), Integer)
                g有無f(30) = CType(dbDataReader("flg30"), Integer)

                ' Each shown flag maps to label text and colour: 1 gives "有" in blue, anything
                ' else "無" in red. Flag 3 covers C1 to C3, flag 6 covers F1 and F2, and flag 4 has
                ' no label.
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
                ' BZ and EZ labels are refreshed from the row only for months 04 and 05.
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


            ' For all other months, the BZ and EZ texts are blanked whether or not a row was
            ' found.
            If gﾈﾝｹﾞﾂ.ToString("MM") <> "04" _
                And gﾈﾝｹﾞﾂ.ToString("MM") <> "05" Then
                有無BZ.Text = ""
                有無EZ.Text = ""
            End If

            ' Example: hcd 350 is inside 300 to 888, so the E, F and EZ labels go blank; hcd 120
            ' keeps them.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 _
                And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 888 Then
                有無E.Text = ""
                有無F1.Text = ""
                有無F2.Text = ""
                有無EZ.Text = ""
            End If

            '切断
            OdbcDb.Disconnect()
            ' Disconnect and the reader dispose run only on the success path; Finally below only
            ' disposes OdbcDb.
            dbDataReader.Dispose()
        Catch ex As Exception
            JMsgBox("有無Set", ex.Message)
        Finally
            OdbcDb.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' GS作ALL runs first, then one 状況f row (div 'G') decides the stage display. With no row, GS作
    ''' and GS前 create and pre-update it, and the first stage is shown.
    ''' </summary>
    Private Sub Prs_状況Set()
        Dim dbDataReader As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim OdbcDb As New OdbcDbIf
        Dim dbconf As Boolean = False

        If gan.GS作ALL(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0) = False Then
            JMsgBox("全保険者状況ファイル", "作成に失敗しました。")
            Exit Sub
        End If
        sqlstr = "Select"
        sqlstr = sqlstr & " *"
        sqlstr = sqlstr & " From 状況f"
        sqlstr = sqlstr & " Where tuki ='" & gﾈﾝｹﾞﾂ & "'"
        sqlstr = sqlstr & "   And tcd =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sqlstr = sqlstr & "   And hcd =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        sqlstr = sqlstr & "   And div ='G'"
        sqlstr = sqlstr & ";"

        ' Indices 0 to 10 are cleared, so a failure before a stage is chosen leaves every stage at
        ' 0.
        Dim i As Integer = 0
        For i = 0 To 選択数
            g状況f(i) = 0
        Next
        Try
            OdbcDb.Connect("kokuho", "kokuho", "kokuho", -1)  'データベースに接続
            ' dbconf marks an open connection, so Finally disconnects only when the Try did not
            ' get as far as its own Disconnect.
            dbconf = True

            'クエリーを実行する
            dbDataReader = OdbcDb.ExecuteSql2(sqlstr, -1)
            If dbDataReader.HasRows Then
                dbDataReader.Read()
                ' IsDate guards DBNull and bad values. The text joins cm.GetWareki of the yyyyMMdd
                ' form, "年", the month and day, and the raw time column.
                If IsDate(dbDataReader("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(dbDataReader("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & _
                                "年" & Format(dbDataReader("ﾁｪｯｸ日付"), "M月d日 ") & _
                                dbDataReader("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If
                If IsDate(dbDataReader("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(dbDataReader("印刷日付"), "yyyyMMdd").ToString) & _
                                "年" & Format(dbDataReader("印刷日付"), "M月d日 ") & _
                                dbDataReader("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If
                ' Precedence: 完了f or ﾌﾛｯﾋﾟｨf equal to 1 marks all three stages done; otherwise
                ' ﾁｪｯｸf marks two; otherwise a 画面f of 0 or 1 marks one. Any other 画面f leaves
                ' colours unchanged and all stages 0.
                If dbDataReader("完了f") = 1 Or dbDataReader("ﾌﾛｯﾋﾟｨf") = 1 Then
                    状況1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Drawing.Color.FromArgb(135, 206, 235)

                    状況1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Drawing.Color.FromArgb(0, 0, 255)

                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    ' These flags feed Prs_ClientCtrl (index 3) and 一括処理_Click (index 2) later in
                    ' the same request.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                ElseIf dbDataReader("ﾁｪｯｸf") = 1 Then
                    状況1.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                    状況1.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢1.Text = "OR"
                    矢2.Text = "▽"
                    ' Check done but not printed: stage 3 stays 0, so a print from 一括処理 asks the
                    ' "not complete" variant of the confirm.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                ElseIf dbDataReader("画面f") = 1 _
                        Or dbDataReader("画面f") = 0 Then
                    状況1.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                    状況1.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                    矢1.Text = "▽"
                    矢2.Text = "▽"
                    ' Only the input stage counts as reached here, so 処理2 in 一括処理_Click still
                    ' sends the user back to input.
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                End If
            Else
                ' With no row for this month, the row is created and pre-updated first; a failure
                ' of either call stops the method after an alert, leaving the stage display
                ' untouched.
                If gan.GS作(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0) = False Then
                    JMsgBox("状況ファイル", "作成に失敗しました。")
                    Exit Sub
                End If
                If gan.GS前(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0) = False Then
                    JMsgBox("状況ファイル", "前処理更新に失敗しました。")
                    Exit Sub
                End If
                状況1.BackColor = Drawing.Color.FromArgb(135, 206, 235)
                状況2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                状況3.BackColor = Drawing.Color.FromArgb(255, 237, 169)

                状況1.ForeColor = Drawing.Color.FromArgb(0, 0, 255)
                状況2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                状況3.ForeColor = Drawing.Color.FromArgb(0, 128, 0)

                矢1.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                矢2.BackColor = Drawing.Color.FromArgb(255, 237, 169)
                矢1.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                矢2.ForeColor = Drawing.Color.FromArgb(0, 128, 0)
                矢1.Text = "▽"
                矢2.Text = "▽"
                ' Same display as the 画面f branch, since a newly created row has only reached
                ' input.
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
            End If

            '切断
            OdbcDb.Disconnect()
            ' Cleared before the reader dispose, so an exception there does not make Finally
            ' disconnect a second time.
            dbconf = False
            dbDataReader.Dispose()
        Catch ex As Exception
            JMsgBox("状況Set", ex.Message)
        Finally
            ' After an exception inside the Try, the connection is closed here and the reader
            ' disposed if it was created.
            If dbconf = True Then
                OdbcDb.Disconnect()
                If dbDataReader IsNot Nothing Then
                    dbDataReader.Dispose()
                End If
            End If
            OdbcDb.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the on-screen choices into Mn and the session before any redirect. 再設F becomes 1 only
    ''' for modes 1 and 2, so only those are restored when this page is loaded again.
    ''' </summary>
    Private Sub Prs_処理Ctrl()
        If 処理1.Checked = True Or 処理2.Checked = True Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If
        ' The checks run in order, so if more than one radio were checked, the highest-numbered
        ' one decides 処理F.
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
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        ' Each SEL checkbox becomes 1 or 0 at the same index, for the restore in Page_Load.
        For i As Integer = 1 To 選択数
            ReDim Preserve Mn.選択F(i)
            Mn.選択F(i) = IIf(CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True, 1, 0)
        Next

        Call Session.Add("GMENU21", Mn)

    End Sub
    ''' <summary>
    ''' Sets the 区分 only when 複保 is checked, and never resets it; callers run Prs_ParamSet first,
    ''' which clears gikbn1 to 0.
    ''' </summary>
    Private Sub Prs_複保Para()
        If 複保.Checked = True Then
            gikbn1 = 1
            pm.gikbn1 = 1
            Call Session.Add("Param", pm)
        End If
    End Sub

    ''' <summary>
    ''' Enables every button, checkbox and period box at once; per-button confirm texts stay with
    ''' Prs_ClientCtrl.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()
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

        ' E経理 and the SEL boxes are enabled together with the report buttons.
        E経理.Enabled = True
        For i As Integer = 1 To 選択数
            CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = True
        Next

        月C般.Enabled = True
        月F般.Enabled = True
        月70般.Enabled = True
        一括処理.Enabled = True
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
        月70般.ForeColor = Drawing.Color.Blue
        一括処理.ForeColor = Drawing.Color.Navy

        '        OnClientClickはPrs_ClientCtrl にて個別制御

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

        開始月.ReadOnly = False
        終了月.ReadOnly = False
        開始月.BackColor = Drawing.Color.White
        終了月.BackColor = Drawing.Color.White

    End Sub
    ''' <summary>
    ''' Baseline for Prs_ボタンCtrl: everything disabled and grey, 有無 labels hidden, period boxes
    ''' read-only with a pale yellow background.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()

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
        For i As Integer = 1 To 選択数
            CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False
            ' SEL ticks survive only in mode 3, so a selection is not carried into modes where it
            ' has no use.
            If 処理3.Checked = False Then
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
            End If
        Next

        月C般.Enabled = False
        月F般.Enabled = False
        月70般.Enabled = False
        一括処理.Enabled = False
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
        月70般.ForeColor = Drawing.Color.Gray
        一括処理.ForeColor = Drawing.Color.Gray

        '        OnClientClickはPrs_ClientCtrl にて個別制御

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

        開始月.ReadOnly = True
        終了月.ReadOnly = True
        開始月.BackColor = Drawing.Color.FromArgb(&HFF, &HFF, &HC0)
        終了月.BackColor = Drawing.Color.FromArgb(&HFF, &HFF, &HC0)
    End Sub
    ''' <summary>
    ''' Rebuilds the whole menu state on each call from the radios, 複保, gLock, the target month, the
    ''' 保険者番号 ranges and g有無f.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()


        ' Off must run first because every later step only turns controls on. Prs_ClientCtrl then
        ' sets confirms from the radios already posted.
        Call Prs_ボタンCtrlOff()
        Call Prs_ClientCtrl()

        If 複保.Checked = True Then
            ' 複保 mode has its own rules and skips the single-insurer logic entirely.
            Call Prs_ボタンCtrlFk()
            Exit Sub
        End If
        ' A single insurer can be typed in, and 複数保険者設定 is only usable in 複保 mode.
        HCD.Enabled = True
        HCD.BackColor = Drawing.Color.White
        複数保険者設定.Enabled = False
        複数保険者設定.ForeColor = Drawing.Color.Gray
        ' HCD is empty after leaving 複保 mode, because Prs_ボタンCtrlFk cleared it, so it is refilled
        ' from the current number.
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' A, B and C labels show for 1 to 887; the BZ label only for months 04 and 05.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd全 _
            And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd全 Then
            有無A.Visible = True
            有無B.Visible = True
            有無C1.Visible = True
            有無C2.Visible = True
            有無C3.Visible = True
            If gﾈﾝｹﾞﾂ.ToString("MM") = "04" _
            Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                有無BZ.Visible = True
            End If
        End If
        ' E and F rows need the 市 range and a month before the cutoff in the CDate literal.
        ' Example: hcd 120 before the cutoff shows them, hcd 450 does not.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd市 _
            And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 _
            And gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
            有無E.Visible = True
            有無F1.Visible = True
            有無F2.Visible = True
            If gﾈﾝｹﾞﾂ.ToString("MM") = "04" _
                Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                有無EZ.Visible = True
            End If
        End If

        ' Unlocked input mode enables buttons by range and month alone, without looking at g有無f.
        If 処理1.Checked = True _
            And gLock = 0 Then
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd全 _
                And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd全 Then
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
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" _
                Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    月BZ.Enabled = True
                    月BZ.ForeColor = Drawing.Color.Black
                End If
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd市 _
                And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 _
                And gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                月E.Enabled = True
                月E.ForeColor = Drawing.Color.Black
                月F1.Enabled = True
                月F1.ForeColor = Drawing.Color.Black
                月F2.Enabled = True
                月F2.ForeColor = Drawing.Color.Black
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" _
                    Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    月EZ.Enabled = True
                    月EZ.ForeColor = Drawing.Color.Black
                End If
            End If
        End If
        ' And binds tighter than Or, so this reads 処理3 Or (処理1 And locked). A locked 処理1 behaves
        ' like print mode: only forms with data get buttons.
        If 処理3.Checked = True _
            Or 処理1.Checked = True And gLock = 1 Then
            ' Each flag enables its button and the SEL box whose number matches the PriSelSet
            ' argument of that button: A→1, BZ→2, B→3, C1 to C3→4 to 6, EZ→7, E→8, F1/F2→9/10.
            If g有無f(1) = 1 Then
                月A.Enabled = True
                月A.ForeColor = Drawing.Color.Black
                SEL_001.Enabled = True
            End If
            If g有無f(2) = 1 Then
                月B.Enabled = True
                月B.ForeColor = Drawing.Color.Black
                SEL_003.Enabled = True
            End If
            If g有無f(3) = 1 Then
                月C1.Enabled = True
                月C1.ForeColor = Drawing.Color.Black
                SEL_004.Enabled = True
                月C2.Enabled = True
                月C2.ForeColor = Drawing.Color.Black
                SEL_005.Enabled = True
                月C3.Enabled = True
                月C3.ForeColor = Drawing.Color.Black
                SEL_006.Enabled = True
                月C般.Enabled = True
                月C般.ForeColor = Drawing.Color.Navy
            End If
            If g有無f(5) = 1 Then
                月E.Enabled = True
                月E.ForeColor = Drawing.Color.Black
                SEL_008.Enabled = True
            End If
            If g有無f(6) = 1 Then
                月F1.Enabled = True
                月F1.ForeColor = Drawing.Color.Black
                SEL_009.Enabled = True
                月F2.Enabled = True
                月F2.ForeColor = Drawing.Color.Black
                SEL_010.Enabled = True
                月F般.Enabled = True
                月F般.ForeColor = Drawing.Color.Navy
            End If
            If g有無f(7) = 1 Then
                月BZ.Enabled = True
                月BZ.ForeColor = Drawing.Color.Black
                SEL_002.Enabled = True
            End If
            ' EZ also needs E経理 checked, so ticking E経理 posts back and this method runs again.
            If g有無f(8) = 1 And E経理.Checked = True Then
                月EZ.Enabled = True
                月EZ.ForeColor = Drawing.Color.Black
                SEL_007.Enabled = True
            End If
            ' E経理 itself is only offered for the 市 range before the cutoff.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd市 _
                And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 _
                And gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                E経理.Enabled = True
                E経理.ForeColor = Drawing.Color.Black
            End If
            ' Ticks on boxes that stayed disabled are dropped, so SelStatus and PriSelSet(999) see
            ' only usable selections.
            For i As Integer = 1 To 選択数
                If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False Then
                    CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                End If
            Next
            開始月.ReadOnly = False
            終了月.ReadOnly = False
            開始月.BackColor = Drawing.Color.White
            終了月.BackColor = Drawing.Color.White
        End If
        ' Formula display (mode 4) ignores data and lock; only the E and F buttons depend on the
        ' cutoff.
        If 処理4.Checked = True Then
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

        ' Read as (処理2 And unlocked) Or 処理3: a locked bulk check stays disabled, while printing is
        ' always allowed.
        If 処理2.Checked = True And gLock = 0 _
            Or 処理3.Checked Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If

        ' 特殊チェック is shown only while the lock is off.
        If gLock = 1 Then
            特殊チェック.Visible = False
        Else
            特殊チェック.Visible = True
        End If

        ' The button label follows the SEL ticks, matching the choice 一括処理_Click makes between
        ' PriSelSet(999) and PriSelSet(0).
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub
    ''' <summary>
    ''' Multi-insurer mode: HCD is cleared and locked, and every g有無f flag is forced to 1, so the
    ''' chkkey in 一括処理_Click sends 1 for every form.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()

        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Drawing.Color.Green
        HCD.Enabled = False
        HCD.BackColor = Drawing.Color.FromArgb(&HFF, &HFF, &HC0)
        HCD.Text = ""
        HNM.Text = "複数保険者処理"

        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        ' Covers indices 1 to 30; index 0 keeps the value set earlier.
        For i As Integer = 1 To 30
            g有無f(i) = 1
        Next

        ' Printing enables A, B and C without checking data. E, F, E経理 and the April/May BZ and EZ
        ' buttons are only enabled before the cutoff.
        If 処理3.Checked = True Then
            月A.Enabled = True
            月A.ForeColor = Drawing.Color.Black
            SEL_001.Enabled = True
            月B.Enabled = True
            月B.ForeColor = Drawing.Color.Black
            SEL_003.Enabled = True
            月C1.Enabled = True
            月C1.ForeColor = Drawing.Color.Black
            SEL_004.Enabled = True
            月C2.Enabled = True
            月C2.ForeColor = Drawing.Color.Black
            SEL_005.Enabled = True
            月C3.Enabled = True
            月C3.ForeColor = Drawing.Color.Black
            SEL_006.Enabled = True
            If gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                月E.Enabled = True
                月E.ForeColor = Drawing.Color.Black
                SEL_008.Enabled = True
                月F1.Enabled = True
                月F1.ForeColor = Drawing.Color.Black
                SEL_009.Enabled = True
                月F2.Enabled = True
                月F2.ForeColor = Drawing.Color.Black
                SEL_010.Enabled = True
                ' In this mode BZ and EZ sit inside the cutoff branch, so after the cutoff they
                ' stay disabled even in April and May.
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" _
                Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    月BZ.Enabled = True
                    月BZ.ForeColor = Drawing.Color.Black
                    SEL_002.Enabled = True

                    月EZ.Enabled = True
                    月EZ.ForeColor = Drawing.Color.Black
                    SEL_007.Enabled = True
                End If

                E経理.Enabled = True
                E経理.ForeColor = Drawing.Color.Black
            End If

            開始月.ReadOnly = False
            終了月.ReadOnly = False
            開始月.BackColor = Drawing.Color.White
            終了月.BackColor = Drawing.Color.White

        End If

        ' Formula display needs no data: A to C always, E and F only before the cutoff.
        If 処理4.Checked = True Then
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

        ' Same rule as the single-insurer branch: (処理2 And unlocked) Or 処理3.
        If 処理2.Checked = True And gLock = 0 _
            Or 処理3.Checked Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy

        End If

        ' Same lock rule for 特殊チェック as in Prs_ボタンCtrl.
        If gLock = 1 Then
            特殊チェック.Visible = False
        Else
            特殊チェック.Visible = True
        End If

        ' Same label rule as in Prs_ボタンCtrl.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub
    ''' <summary>
    ''' Radio and checkbox changes only rebuild the button state; Page_Load has already refreshed
    ''' the flags and lock from the posted values.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理1.CheckedChanged
        Call Prs_ボタンCtrl()

    End Sub
    Protected Sub 処理2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理2.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理3.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理4.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    Protected Sub E経理_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles E経理.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    Protected Sub 複保_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 複保.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    '************************************************
    '処理名: 　HCD_TextChanged
    '作成日:  2012/08/17
    '************************************************
    Protected Sub HCD_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles HCD.TextChanged
        ' Non-numeric input falls back to the current number. IsNumeric also accepts decimals,
        ' which CInt rounds, so "1.5" becomes 2 and is shown as "002".
        If IsNumeric(HCD.Text) = False Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        End If
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        ' The new number is written to pm and the session at once, so later requests and pages use
        ' it.
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        Call Session.Add("Param", pm)

        ' Example: "12" becomes "012", and the name is looked up again for that number within the
        ' prefecture.
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

        ' Flags, status and buttons all depend on the insurer, so they are recomputed in the same
        ' order as in Page_Load.
        Call Prs_有無Set()
        Call Prs_状況Set()
        Call Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Derives pm.gﾈﾝﾄﾞ from the form type and the target month, resets the menu and 区分 fields,
    ''' fixes the print period, stores pm, and copies it back to the page fields.
    ''' </summary>
    Private Sub Prs_ParamSet(ByVal w様式 As String)

        '請求年月
        Select Case w様式
            Case "A", "B", "E", ""
                ' A, B, E and "" use a year that turns in April: months 01 to 03 map to January 1
                ' of the previous year. Example: month 02 of year Y gives (Y-1)/01/01.
                Select Case pm.gﾈﾝｹﾞﾂ.ToString("MM")
                    Case "01" To "03"
                        ' Left of a Date converts it to text in the server culture, so the first
                        ' four characters are the year only for year-first formats.
                        pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                    Case "04" To "12"
                        pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) & "/01/01"
                End Select
            Case "C", "F"
                ' C and F turn in June instead: month 05 of year Y gives (Y-1)/01/01, month 06
                ' gives Y/01/01. Two-digit strings compare correctly in these ranges.
                Select Case pm.gﾈﾝｹﾞﾂ.ToString("MM")
                    Case "01" To "05"
                        pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                    Case "06" To "12"
                        pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) & "/01/01"
                End Select
            Case "BZ", "EZ"
                ' BZ and EZ always take the previous year, whatever the month.
                pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
        End Select

        pm.gdiv = 0
        ' Sets this page as the return target for the next page and clears the other menu links
        ' and 区分.
        pm.gmenu = "GMENU21.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        pm.gikbn1 = 0
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = ""
        pm.gskbn2 = ""
        pm.gskbn3 = ""

        ' A box that does not parse as a date after "/01" is appended gets the target month back.
        If Not IsDate(開始月.Text & "/01") Then
            開始月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
        End If
        If Not IsDate(終了月.Text & "/01") Then
            終了月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
        End If
        ' Text comparison: with zero-padded yyyy/MM values, a start later than the end moves the
        ' end up to the start.
        If 開始月.Text > 終了月.Text Then
            終了月.Text = 開始月.Text
        End If
        ' Both bounds are first days of months, which Prs_印刷状況set relies on when it steps by
        ' month.
        pm.gﾈﾝｹﾞﾂS = DateTime.Parse(開始月.Text & "/01")
        pm.gﾈﾝｹﾞﾂE = DateTime.Parse(終了月.Text & "/01")
        Call Session.Add("Param", pm)

        ' Later steps in the same click handler read the fields, not pm, so the fields are
        ' refreshed here.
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
    ''' Calls gan.GS印2 and writes one log entry for each month from gﾈﾝｹﾞﾂS to gﾈﾝｹﾞﾂE inclusive.
    ''' Example: S in month 1 and E in month 3 gives three calls; S after E gives none.
    ''' </summary>
    Private Sub Prs_印刷状況set(ByVal LOG動作 As String)
        Dim wDate As DateTime
        wDate = gﾈﾝｹﾞﾂS


        While wDate <= gﾈﾝｹﾞﾂE
            ' The last two arguments are the fixed range 1 and 887, the same values as StHcd全 and
            ' EdHcd全.
            gan.GS印2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, wDate, gikbn1, 1, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, wDate, HNM.Text, "事業月報", LOG動作, "")
            ' DateAdd by one month keeps day 1, so the loop reaches E exactly.
            wDate = DateAdd("M", 1, wDate)
        End While


        Exit Sub

    End Sub

    '2015/10/30
    Protected Sub 月A_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月A.Click
        ' All report buttons follow this pattern: store menu choices, set parameters for the form,
        ' then act by mode. A redirect in mode 1 ends the request, so later blocks do not run
        ' after it.
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("A")
        If 処理1.Checked = True Then
            ' mae receives the current parameters before GA0前(0) runs, ahead of the redirect to
            ' the entry page.
            With mae
                .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                .gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                .gdiv = gdiv
                .GA0前(0)
            End With

            ' The entry page is chosen by which cutoff the target month has reached, newest first.
            If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                Response.Redirect("GA0画71.aspx")
            ElseIf gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                Response.Redirect("GA0画61.aspx")
            Else
                Response.Redirect("GA0画5.aspx")
            End If
        End If
        ' Print flow: 区分, a selection for SEL 1, a print window registered for the browser, a
        ' status update per month, then the 状況 display is refreshed.
        If 処理3.Checked = True Then
            Call Prs_複保Para()
            Call PriSelSet(1)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ａ表印刷")
            Call Prs_印刷状況set("印刷処理　Ａ表")
            Call Prs_状況Set()
        End If
        ' Mode 4 opens the formula PDF matching the entry page chosen for the same month.
        If 処理4.Checked = True Then
            If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                Call Window_Open("PDF/GA0画71.pdf", "計算式表示")
            ElseIf gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                Call Window_Open("PDF/GA0画61.pdf", "計算式表示")
            Else
                Call Window_Open("PDF/GA0画5.pdf", "計算式表示")
            End If
        End If
    End Sub
    ''' <summary>
    ''' BZ takes the previous year in Prs_ParamSet. The target page depends on the month cutoffs and
    ''' on whether hcd lies in 1 to 299.
    ''' </summary>
    Protected Sub 月BZ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月BZ.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("BZ")
        If 処理1.Checked = True Then
            If gﾈﾝｹﾞﾂ >= CDate("2019/04/01") Then
                ' Inside that range there are four page versions by cutoff; outside it there are
                ' two.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 _
                    And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
                    If gﾈﾝｹﾞﾂ >= "2027/04/01" Then
                        Response.Redirect("GB0画111.aspx")
                    ElseIf gﾈﾝｹﾞﾂ >= "2024/01/01" Then
                        Response.Redirect("GB0画101.aspx")
                    ElseIf gﾈﾝｹﾞﾂ >= "2023/04/01" Then
                        Response.Redirect("GB0画91.aspx")
                    Else
                        Response.Redirect("GB0画81.aspx")
                    End If
                Else
                    If gﾈﾝｹﾞﾂ >= "2027/04/01" Then
                        Response.Redirect("GB0画92.aspx")
                    Else
                        Response.Redirect("GB0画82.aspx")
                    End If
                End If
            Else
                Response.Redirect("GB0画7.aspx")
            End If
        End If
        ' BZ prints with selection 2, matching SEL_002.
        If 処理3.Checked = True Then
            Call Prs_複保Para()
            Call PriSelSet(2)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｂ表印刷")
            Call Prs_印刷状況set("印刷処理　Ｂ表")
            Call Prs_状況Set()
        End If
    End Sub
    ''' <summary>
    ''' B follows the same cutoff ladder as BZ, but with its own cutoff literals, and prints with
    ''' selection 3.
    ''' </summary>
    Protected Sub 月B_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月B.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("B")
        If 処理1.Checked = True Then
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 _
                    And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
                    If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                        Response.Redirect("GB0画111.aspx")
                    ElseIf gﾈﾝｹﾞﾂ >= "2024/01/01" Then
                        Response.Redirect("GB0画101.aspx")
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2022/04/01") Then
                        Response.Redirect("GB0画91.aspx")
                    Else
                        Response.Redirect("GB0画81.aspx")
                    End If
                Else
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
        If 処理3.Checked = True Then
            Call Prs_複保Para()
            Call PriSelSet(3)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｂ表印刷")
            Call Prs_印刷状況set("印刷処理　Ｂ表")
            Call Prs_状況Set()
        End If
        ' The formula PDFs follow the same hcd range and cutoffs as the mode 1 redirect above.
        If 処理4.Checked = True Then
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 _
                    And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
                    If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                        Call Window_Open("PDF/GB0画111.pdf", "計算式表示")
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2024/01/01") Then
                        Call Window_Open("PDF/GB0画101.pdf", "計算式表示")
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2022/04/01") Then
                        Call Window_Open("PDF/GB0画91.pdf", "計算式表示")
                    Else
                        Call Window_Open("PDF/GB0画81.pdf", "計算式表示")
                    End If
                Else
                    If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                        Call Window_Open("PDF/GB0画92.pdf", "計算式表示")
                    Else
                        Call Window_Open("PDF/GB0画82.pdf", "計算式表示")
                    End If
                End If
            Else
                Call Window_Open("PDF/GB0画7.pdf", "計算式表示")
            End If
        End If
    End Sub
    ''' <summary>
    ''' C1, C2 and C3 each have a single entry page and PDF, and print with selections 4, 5 and 6.
    ''' </summary>
    Protected Sub 月C1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月C1.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("C")
        If 処理1.Checked = True Then
            Response.Redirect("GC0画61.aspx")
        End If
        If 処理3.Checked = True Then
            Call Prs_複保Para()
            Call PriSelSet(4)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｃ表（１）印刷")
            Call Prs_印刷状況set("印刷処理　Ｃ表（１）")
            Call Prs_状況Set()
        End If
        If 処理4.Checked = True Then
            Call Window_Open("PDF/GC0画61.pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as 月C1_Click with its own page, print title and selection 5.
    ''' </summary>
    Protected Sub 月C2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月C2.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("C")
        If 処理1.Checked = True Then
            Response.Redirect("GC0画52.aspx")
        End If
        If 処理3.Checked = True Then
            Call Prs_複保Para()
            Call PriSelSet(5)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｃ表（２）印刷")
            Call Prs_印刷状況set("印刷処理　Ｃ表（２）")
            Call Prs_状況Set()
        End If
        If 処理4.Checked = True Then
            Call Window_Open("PDF/GC0画52.pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as 月C1_Click with its own page, print title and selection 6.
    ''' </summary>
    Protected Sub 月C3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月C3.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("C")
        If 処理1.Checked = True Then
            Response.Redirect("GC0画53.aspx")
        End If
        If 処理3.Checked = True Then
            Call Prs_複保Para()
            Call PriSelSet(6)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｃ表（３）印刷")
            Call Prs_印刷状況set("印刷処理　Ｃ表（３）")
            Call Prs_状況Set()
        End If
        If 処理4.Checked = True Then
            Call Window_Open("PDF/GC0画53.pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' EZ passes gikbn1 = 2 to the entry page. Prs_ParamSet has just reset it to 0, so this value
    ''' is what the next page receives.
    ''' </summary>
    Protected Sub 月EZ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月EZ.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("EZ")
        If 処理1.Checked = True Then
            pm.gikbn1 = 2
            Call Session.Add("Param", pm)
            If gﾈﾝｹﾞﾂ >= CDate("2019/04/01") Then
                Response.Redirect("GE0画6.aspx")
            Else
                Response.Redirect("GE0画5.aspx")
            End If
        End If
        If 処理3.Checked = True Then
            Call Prs_複保Para()
            ' Printing passes E経理 through gikbn3, 1 when checked and 0 otherwise, and stores it
            ' before the selection.
            If E経理.Checked = True Then
                pm.gikbn3 = 1
            Else
                pm.gikbn3 = 0
            End If
            Call Session.Add("Param", pm)
            Call PriSelSet(7)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｅ表印刷")
            Call Prs_印刷状況set("印刷処理　Ｅ表")
            Call Prs_状況Set()
        End If
    End Sub
    ''' <summary>
    ''' E uses a different cutoff from EZ for the choice of entry page, and prints with selection 8.
    ''' </summary>
    Protected Sub 月E_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月E.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("E")
        If 処理1.Checked = True Then
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                Response.Redirect("GE0画6.aspx")
            Else
                Response.Redirect("GE0画5.aspx")
            End If
        End If
        If 処理3.Checked = True Then
            Call Prs_複保Para()
            If E経理.Checked = True Then
                pm.gikbn3 = 1
            Else
                pm.gikbn3 = 0
            End If
            Call Session.Add("Param", pm)
            Call PriSelSet(8)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｅ表印刷")
            Call Prs_印刷状況set("印刷処理　Ｅ表")
            Call Prs_状況Set()
        End If
        If 処理4.Checked = True Then
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                Call Window_Open("PDF/GE0画6.pdf", "計算式表示")
            Else
                Call Window_Open("PDF/GE0画5.pdf", "計算式表示")
            End If

        End If
    End Sub
    ''' <summary>
    ''' F1 and F2 have fixed pages and print with selections 9 and 10.
    ''' </summary>
    Protected Sub 月F1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月F1.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("F")
        If 処理1.Checked = True Then
            Response.Redirect("GF0画61.aspx")
        End If
        If 処理3.Checked = True Then
            Call Prs_複保Para()
            Call PriSelSet(9)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｆ表（１）印刷")
            Call Prs_印刷状況set("印刷処理　Ｆ表（１）")
            Call Prs_状況Set()
        End If
        If 処理4.Checked = True Then
            Call Window_Open("PDF/GF0画61.pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as 月F1_Click with its own page and PDF; 選択数 here stands for selection 10.
    ''' </summary>
    Protected Sub 月F2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月F2.Click
        Call Prs_処理Ctrl()
        Call Prs_ParamSet("F")
        If 処理1.Checked = True Then
            Response.Redirect("GF0画52.aspx")
        End If
        If 処理3.Checked = True Then
            Call Prs_複保Para()
            Call PriSelSet(選択数)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｆ表（２）印刷")
            Call Prs_印刷状況set("印刷処理　Ｆ表（２）")
            Call Prs_状況Set()
        End If
        If 処理4.Checked = True Then
            Call Window_Open("PDF/GF0画52.pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' The 一般分 prints open a window directly, without storing parameters or a selection first.
    ''' </summary>
    Protected Sub 月C般_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月C般.Click
        Call Window_Open("GPRINT.aspx?P=CIP", "月報Ｃ表一般分印刷")
    End Sub
    Protected Sub 月F般_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月F般.Click
        Call Window_Open("GPRINT.aspx?P=FIP", "月報Ｆ表一般分印刷")
    End Sub
    ''' <summary>
    ''' Only shows a message.
    ''' </summary>
    Protected Sub 月70般_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月70般.Click
        Call JMsgBox("70歳以上一般分２割負担者", "まだ動作しません。")
    End Sub

    Protected Sub ヘルプ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ヘルプ.Click
        Call Window_Open("PDF/HELP_KG1.pdf", "ヘルプ")
    End Sub
    ''' <summary>
    ''' Sets this page as the return target and clears gikbn2 before leaving for the data menu.
    ''' </summary>
    Protected Sub データ入出力_Click(ByVal sender As Object, ByVal e As EventArgs) Handles データ入出力.Click
        pm.gmenu = "GMENU21.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        pm.gikbn2 = 0
        Call Session.Add("Param", pm)
        Response.Redirect("GFDMENU1.aspx")
    End Sub
    ''' <summary>
    ''' Here the return target goes into gmenu3, with gmenu cleared, before GCHK4.aspx.
    ''' </summary>
    Protected Sub 特殊チェック_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 特殊チェック.Click
        pm.gmenu = ""
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = "GMENU21.aspx"
        Call Session.Add("Param", pm)
        Response.Redirect("GCHK4.aspx")
    End Sub
    Protected Sub 進行状況確認_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 進行状況確認.Click
        Call Window_Open("進行状況G3.aspx", "印刷画面")
    End Sub
    ''' <summary>
    ''' 再設F is forced to 1 even in modes 3 and 4, so returning from the multi-insurer selection
    ''' restores the radios and SEL ticks.
    ''' </summary>
    Protected Sub 複数保険者設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 複数保険者設定.Click
        Call Prs_処理Ctrl()

        pm.gmenu = "GMENU21.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Call Session.Add("Param", pm)
        Mn.再設F = 1
        Call Session.Add("GMENU21", Mn)
        Response.Redirect("複数選択.aspx")
    End Sub
    ''' <summary>
    ''' Stores menu choices and passes gikbn1 = 1 to the CSV page.
    ''' </summary>
    Protected Sub CSV出力_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CSV出力.Click
        Call Prs_処理Ctrl()
        pm.gmenu = "GMENU21.aspx"
        pm.gikbn1 = 1
        Call Session.Add("Param", pm)

        Response.Redirect("CSV選択画面.aspx")
    End Sub
    ''' <summary>
    ''' Mode 2 runs the bulk check or sends the user back to input; mode 3 prints all forms or the
    ''' ticked ones, with 複保 carried in w複保.
    ''' </summary>
    Protected Sub 一括処理_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 一括処理.Click
        Call Prs_処理Ctrl()

        Dim w複保 As Integer
        If 複保.Checked = True Then
            w複保 = 1
        Else
            w複保 = 0
        End If
        If 処理2.Checked = True Then
            ' Without the check stage and not in 複保 mode, the alert names the last input form (F2
            ' for the 市 range before the cutoff, otherwise C3), and the page switches to mode 1.
            If g状況f(2) = 0 And w複保 = 0 Then
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd市 _
                    And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 _
                    And gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                    JMsgBox("入力処理が終了していません！", "「月報Ｆ表（２）」の入力処理を行って下さい。")
                Else
                    JMsgBox("入力処理が終了していません！", "「月報Ｃ表（３）」の入力処理を行って下さい。")
                End If
                処理1.Checked = True
                処理2.Checked = False
                Mn.処理F = 1
                ' 再設F 0 keeps this forced switch from being restored on a later load; the buttons
                ' are rebuilt for mode 1 at once.
                Mn.再設F = 0
                Call Session.Add("GMENU21", Mn)
                Call Prs_ボタンCtrl()
                Exit Sub
            Else
                Dim chkkey As String = ""
                ' The query value joins flags 1 to 8 and 複保 with commas. Example:
                ' "GCHECK.aspx?P=G2,1,1,1,0,1,1,0,0,0" for a single insurer with A, B, C, E and F
                ' data.
                chkkey = chkkey & "GCHECK.aspx?P=G2"
                chkkey = chkkey & "," & g有無f(1).ToString
                chkkey = chkkey & "," & g有無f(2).ToString
                chkkey = chkkey & "," & g有無f(3).ToString
                chkkey = chkkey & "," & g有無f(4).ToString
                chkkey = chkkey & "," & g有無f(5).ToString
                chkkey = chkkey & "," & g有無f(6).ToString
                chkkey = chkkey & "," & g有無f(7).ToString
                chkkey = chkkey & "," & g有無f(8).ToString
                chkkey = chkkey & "," & w複保.ToString
                Call cm.Log_Put(guserid, gﾈﾝｹﾞﾂ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "チェック処理（一括）", "")
                Response.Redirect(chkkey)
            End If
        End If
        If 処理3.Checked = True Then
            ' "" selects the April-based year in Prs_ParamSet, and it also resets gikbn3 before
            ' E経理 sets it again.
            Call Prs_ParamSet("")
            If E経理.Checked = True Then
                pm.gikbn3 = 1
            Else
                pm.gikbn3 = 0
            End If
            Call Session.Add("Param", pm)

            Call Prs_複保Para()

            ' Ticks choose PriSelSet(999), which mirrors the checkboxes; no ticks choose 0,
            ' meaning all forms. The log text tells the two apart.
            If SelStatus() = True Then
                Call PriSelSet(999)
                Call Prs_印刷状況set("印刷処理（選択）")
            Else
                Call PriSelSet(0)
                Call Prs_印刷状況set("印刷処理（一括）")
            End If
            ' The window only opens in the browser after this response, so the status updates
            ' above are already stored by then.
            Call Window_Open("GPRINT.aspx?P=G", "一括印刷")

            Call Prs_状況Set()
        End If

    End Sub
    Protected Sub 終了_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 終了.Click

        ' Passing False does not end the request at once, so the rest of the page lifecycle still
        ' runs before the browser follows the redirect.
        Response.Redirect("GMENU31.aspx", False)
    End Sub
    '************************************************
    '処理名:  Window_Open
    '機能:  window_open
    '2015/11/24
    '2019/05/01    元号対応
    '************************************************
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Registers the open call as startup script under an empty key. ScriptManager keeps one
        ' script per type and key, so a second call in the same request is dropped.
        Call ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & pName & "','" & _
                                                 pTitle & _
                             "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
        Exit Sub

    End Sub

    '************************************************
    '処理名:  JMsgBox
    '機能:  JMsgBox
    '2015/11/24
    '2019/05/01    元号対応
    '************************************************
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Line breaks and quotes are removed from the second text so it cannot end the JavaScript
        ' string literal early.
        pMsg2 = pMsg2.Replace(vbCr, "")
        pMsg2 = pMsg2.Replace(vbLf, "")
        pMsg2 = pMsg2.Replace("'", "")
        pMsg2 = pMsg2.Replace("""", "")
        ' The title doubles as the script key, so two alerts with the same title in one request
        ' show only once. The VB text "\n" becomes a line break inside the JavaScript string.
        Call ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)


    End Sub

    ''' <summary>
    ''' 起動年月から選択画面の年月リストのインデックス指定の対象年月に変更する
    ''' </summary>
    ''' <returns>
    ''' [True]対象年月を適用した場合
    ''' [False]適用に失敗した場合</returns>
    ''' <remarks>
    ''' 2015/11/26
    ''' </remarks>
    Private Function SetNengetsuFromNengetsuList() As Boolean
        ' Returns True when the target month was applied or was already equal, and False after an
        ' exception, which is logged while gﾈﾝｹﾞﾂ is put back.
        Dim ret As Boolean
        Dim beforNengetsu As DateTime
        Dim targetNengetu As DateTime

        Dim dspYear As String
        Dim dspMonth As String

        ret = False

        beforNengetsu = gﾈﾝｹﾞﾂ
        ' The year is the first four characters of the year item value, the month is the month
        ' item value. Example: year value starting with YYYY and month "7" give
        ' CDate("YYYY/7/01").
        dspYear = NenGetsuY.Items(NenGetsuY.SelectedIndex).Value.Substring(0, 4)
        dspMonth = NenGetsuM.Items(NenGetsuM.SelectedIndex).Value
        targetNengetu = CDate(dspYear & "/" & dspMonth & "/01")

        Try

            ' Equals compares the full DateTime, so a cookie value with a time part counts as
            ' different and is replaced by the first of the month.
            If (Not (gﾈﾝｹﾞﾂ.Equals(targetNengetu))) Then
                gﾈﾝｹﾞﾂ = targetNengetu
                pm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                Call Session.Add("Param", pm)
            End If

            ret = True

        Catch ex As Exception
            '前の値に戻す
            gﾈﾝｹﾞﾂ = beforNengetsu

            '例外発生（ログ出力）
            Dim hname As String = Current.Request.UserHostAddress()
            Dim bsname As String = Request.Browser.Browser + Request.Browser.Version
            Dim userid As String = guserid
            If userid = "" _
        AndAlso Session("USERID") IsNot Nothing Then
                userid = CType(Session("USERID"), String)
            End If
            ' The log line adds the method name, the exception source, the target site and the
            ' message to the usual address, browser, session and user fields.
            Dim USERIP As String = String.Format("USERIP={0} BROWSER={1} SSID={2} USER={3} {4}  {5}:{6}:{7}", hname, bsname, Session.SessionID, userid, MethodInfo.GetCurrentMethod().Name, ex.Source, ex.TargetSite.ToString, ex.Message)

            Call cm.LogWrite(USERIP)
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' 保険者マスタの最上段保険者番号取得
    ''' </summary>
    Private Function GetTopHcd() As Integer
        ' Returns the lowest HCD above 0 for the prefecture, or -1 when there is no such row or
        ' the query fails; both cases log and show an alert.
        Dim ret As Integer
        Dim OdbcDb As OdbcDbIf
        Dim sql As String
        Dim dr As OdbcDataReader = Nothing
        Dim dbconf As Boolean
        Dim tmpMsgTitle As String = String.Empty
        Dim tmpMsgInfo As String = String.Empty
        ret = -1
        dbconf = False
        OdbcDb = New OdbcDbIf

        ' The prefecture number goes into the SQL as a bare number; ordering by HCD with a limit
        ' of one picks the smallest.
        sql = String.Format("Select HCD, HNM From 保険者マスタ Where TCD = {0} And HCD > 0 Order by HCD Offset 0 Limit 1;", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        Try
            OdbcDb.Connect("kokuho", "kokuho", "kokuho", -1)  'データベースに接続
            dbconf = True


            'クエリーを実行する
            dr = OdbcDb.ExecuteSql2(sql, -1)
            If dr.HasRows Then
                dr.Read()
                ret = CInt(dr("HCD"))
            Else
                tmpMsgTitle = String.Format("{0}_{1}", GetType(GMENU21).Name, MethodInfo.GetCurrentMethod().Name)
                tmpMsgInfo = String.Format("指定した条件で保険者マスタからレコードを取得できませんでした。 [都道府県番号:{0}]", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                Call cm.LogWrite(String.Format("{0}  {1}", tmpMsgTitle, tmpMsgInfo))
                Call JMsgBox(tmpMsgTitle, tmpMsgInfo)
            End If
        Catch ex As Exception
            ' This is the page's own three-argument LogWrite, which adds class and method names to
            ' the line, not cm.LogWrite.
            Call LogWrite(GetType(GMENU21).Name, MethodInfo.GetCurrentMethod().Name, ex)
            tmpMsgTitle = String.Format("{0}_{1}", GetType(GMENU21).Name, MethodInfo.GetCurrentMethod().Name)
            Call JMsgBox(tmpMsgTitle, ex.Message)
        Finally
            ' The connection is closed only if Connect succeeded, and the reader is disposed last.
            If dbconf = True Then
                OdbcDb.Disconnect()
            End If
            OdbcDb.Dispose()
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' ログ書き出し
    ''' </summary>
    Private Sub LogWrite(ByVal ClassName As String, ByVal FunctionName As String, ByVal ex As Exception)
        ' Builds the same address, browser, session and user prefix as the other log lines, then
        ' adds class, method, source and message.
        Dim hname As String = Current.Request.UserHostAddress()
        Dim bsname As String = Request.Browser.Browser & Request.Browser.Version
        Dim strSessionID As String = String.Empty
        Dim userid As String = guserid
        Dim strLogFormat As String = "USERIP={0} BROWSER={1} SSID={2} USER={3} {4}_{5}  {6}: {7}"
        ' The session user is used only when guserid is exactly "", since String.Empty.Equals
        ' returns False for Nothing.
        If String.Empty.Equals(userid) AndAlso Session("USERID") IsNot Nothing Then
            userid = CStr(Session("USERID"))
        End If
        If Session IsNot Nothing Then
            strSessionID = Session.SessionID
        End If
        Call cm.LogWrite(String.Format(strLogFormat, hname, bsname, strSessionID, userid, ClassName, FunctionName, ex.Source, ex.Message))
    End Sub

    ''' <summary>
    ''' 起動年月の変更
    ''' </summary>
    Private Sub Gengou_Sel()
        '2019/05/01 ADD
        If NenGetsuY.Items(NenGetsuY.SelectedIndex).Value.Substring(0, 4) = "2019" Then
            ' Only in the era-change year: months after 4 move off an item labelled 平成 to the one
            ' above it, and months up to 4 move off a 令和 item to the one below. Both items share
            ' one value, so gﾈﾝｹﾞﾂ is unchanged.
            If NenGetsuM.Items(NenGetsuM.SelectedIndex).Value > 4 Then
                If NenGetsuY.Items(NenGetsuY.SelectedIndex).Text.IndexOf("平成") >= 0 Then
                    NenGetsuY.SelectedIndex -= 1
                End If
            Else
                If NenGetsuY.Items(NenGetsuY.SelectedIndex).Text.IndexOf("令和") >= 0 Then
                    NenGetsuY.SelectedIndex += 1
                End If
            End If
        End If
        開始月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
        終了月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
    End Sub

    ''' <summary>
    ''' 選択年月（月）の変更時の処理
    ''' </summary>
    Protected Sub NenGetsuM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NenGetsuM.SelectedIndexChanged
        ' Runs after Page_Load has already applied the new month, so only the year item and the
        ' period boxes change here.
        Gengou_Sel()
    End Sub

    ''' <summary>
    ''' 選択年月（年）の変更時の動作
    ''' </summary>
    Protected Sub NenGetsuY_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NenGetsuY.SelectedIndexChanged
        ' Same as the month handler: the year change itself was applied in Page_Load.
        Gengou_Sel()
    End Sub

    ''' <summary>
    ''' Keeps the 一括処理 label in step with the ticks without a full button rebuild.
    ''' </summary>
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles SEL_001.CheckedChanged, SEL_002.CheckedChanged,
                                                                             SEL_003.CheckedChanged, SEL_004.CheckedChanged,
                                                                             SEL_005.CheckedChanged, SEL_006.CheckedChanged,
                                                                             SEL_007.CheckedChanged, SEL_008.CheckedChanged,
                                                                             SEL_009.CheckedChanged, SEL_010.CheckedChanged
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub

    ''' <summary>
    ''' True as soon as any of SEL_001 to SEL_010 is ticked; disabled boxes were unticked by
    ''' Prs_ボタンCtrl and do not count.
    ''' </summary>
    Private Function SelStatus() As Boolean
        Dim ret As Boolean
        ret = False

        For i As Integer = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked Then
                ret = True
                Exit For
            End If
        Next

        Return ret
    End Function

    ''' <summary>
    ''' 選択畫面印刷
    ''' </summary>
    ''' <param name="wSel">0:全選択 999:チェック状態に従う それ以外:指定番号のみ</param>
    Private Sub PriSelSet(ByVal wSel As Integer)

        ' 0 selects every form, 999 copies the ticks, and any other value selects only that index;
        ' for example, 4 gives Sel(4) = 1 and the rest 0. Values outside 1 to 10 select nothing.
        If wSel = 0 Then
            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1
            Next
        ElseIf wSel = 999 Then
            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked Then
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
        ' The selection is stored in the session under "PriSel" before the print window is
        ' registered.
        Call Session.Add("PriSel", Psel)

    End Sub

    ''' <summary>
    ''' Returns 1 when a KLSYSLOCK row (ZALVANEX = 1) for the prefecture and the user's HCD holds a
    ''' year-month at or after the target month, and 0 otherwise. The result is also stored in
    ''' pm.gLock.
    ''' </summary>
    Protected Function SysLock_Get() As Integer
        Dim ret As Integer
        Dim OdbcDb As New OdbcDbIf
        Dim dbDataReader As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim wdt As String = ""
        ret = 0
        pm.gLock = 0
        Try
            OdbcDb.ConnectKyo("klkyo", "kokuho", "kokuho", -1)  'データベースに接続
            'クエリーを実行する
            sqlstr = ""
            sqlstr = sqlstr & " select"
            sqlstr = sqlstr & " ZALVANEX_YM"
            sqlstr = sqlstr & " from KLSYSLOCK"
            sqlstr = sqlstr & " where ZALVANEX = 1"
            sqlstr = sqlstr & "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' The user id is quoted with single quotes doubled, and the subquery takes the user's
            ' HCD from KLUSER.
            sqlstr = sqlstr & "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            sqlstr = sqlstr & ";"

            dbDataReader = OdbcDb.ExecuteSql2(sqlstr, -1)
            If dbDataReader.HasRows Then
                dbDataReader.Read()
                If IsDBNull(dbDataReader("ZALVANEX_YM")) = False Then
                    ' The stored year-month gets "/01" appended. Example: "YYYY/05" becomes
                    ' "YYYY/05/01", which locks targets up to month 05 of that year.
                    wdt = dbDataReader("ZALVANEX_YM") & "/01"
                Else
                    wdt = ""
                End If
                If Not IsDate(wdt) Then
                    ret = 0
                    pm.gLock = 0
                Else
                    If DateTime.Parse(wdt) >= gﾈﾝｹﾞﾂ Then
                        ret = 1
                        pm.gLock = 1
                    Else
                        ret = 0
                        pm.gLock = 0
                    End If
                End If
            Else
                ret = 0
                pm.gLock = 0
            End If
            ' Saving pm here lets other pages read the lock state from the session.
            Call Session.Add("Param", pm)


        Catch ex As Exception

        Finally
            ' Exceptions are caught without logging, and ret is returned as it stands, normally 0.
            ' The reader and connection are released here either way.
            If dbDataReader IsNot Nothing Then dbDataReader.Dispose()
            OdbcDb.Dispose()
            OdbcDb.Disconnect()

        End Try
        Return ret

    End Function

End Class
