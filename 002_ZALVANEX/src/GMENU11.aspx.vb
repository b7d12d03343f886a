' Drives a monthly report menu page. On each request it rebuilds shared parameters from a one-shot
' cookie or from session, and applies the year and month chosen in two drop-downs. For that month
' it shows which report sheets have data, how far the work has progressed, whether a memo exists
' and whether the month was reported. Page_Load loads the parameters, applies the selected month,
' then calls Prs_有無Set, Prs_状況Set, Prs_メモ有無 and Prs_ボタンCtrl in that order, because the button
' logic reads the flag arrays the first two fill. Four modes (処理1 to 処理4) decide whether a sheet
' button redirects to an input screen, prints through a popup or opens a formula PDF, and each
' click handler saves the mode and selection into session before rewriting the session parameters
' with Prs_ParamSet. An optional lock read from a second database limits the page to printing.
Option Explicit On

Imports System.Data.Odbc
Imports System.Drawing
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
''' <summary>
''' A new instance of this page serves each request, so every field below starts from its default
''' value; anything that must survive between requests is carried through Session, the klparam
''' cookie or control view state.
''' </summary>
Public Class GMENU11
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' User id taken from the cookie or session parameters; it goes into log lines, print log
    ''' entries and the lock query in SysLock_Get.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Used as TCD in every query and master lookup, and shown as two digits in the TCD box.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Used as HCD. Its value against the range constants below decides which sheets apply: for
    ''' example, 150 lies in both 1–887 and 1–299, so sheets A to C and (before the cutover month)
    ''' E/F are offered, while 450 gets only A to C.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Target month. SetNengetsuFromNengetsuList overwrites it with the drop-down selection on
    ''' every request, and every table query filters on it.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' First day of the year derived from the target month by Prs_ParamSet, and passed as the year
    ''' argument of each print log entry.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer

    '5/22/2024)他システム参照用のパラメータ（デフォルトパス、サーバ名、県名、表示区分）を追加
    Dim gklpara As String = ""
    Dim gken As String = ""
    ''' <summary>
    ''' A value of "1" makes the HCD box editable on first load; any other value leaves it read-only
    ''' with a pale yellow background.
    ''' </summary>
    Dim ggap As String = ""
    ''' <summary>
    ''' Not empty and not "0" shows the correction-history and memo buttons and, from a cutover
    ''' month on, makes データ入出力 pass gikbn2 = 1.
    ''' </summary>
    Dim gopt1 As String = ""
    ''' <summary>
    ''' A value of "1" hides the report-status label.
    ''' </summary>
    Dim gopt2 As String = ""
    ''' <summary>
    ''' A value of "1" or "2" makes Page_Load run SysLock_Get; otherwise gLock stays 0 for the
    ''' request.
    ''' </summary>
    Dim gopt3 As String = ""
    ''' <summary>
    ''' 1 when the target month is locked. Prs_ボタンCtrl then allows only print-style enabling and
    ''' hides 特殊チェック.
    ''' </summary>
    Dim gLock As Integer = 0


    ''' <summary>
    ''' Return-page fields forwarded in the session parameters; handlers that leave this page put
    ''' this page's name in gmenu or gmenu3 and clear the others.
    ''' </summary>
    Dim gmenu As String
    Dim gmenu1 As String
    Dim gmenu2 As String
    Dim gmenu3 As String
    ''' <summary>
    ''' Option flags handed to the next page: gikbn1 is set by EZ input and CSV output, gikbn2 by
    ''' data I/O, and gikbn3 by the E経理 box before printing.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Inclusive start and end of the print period taken from the 開始月 and 終了月 boxes by
    ''' Prs_ParamSet, then walked month by month in Prs_印刷状況set.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂS As Date
    Dim gﾈﾝｹﾞﾂE As Date

    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Presence flags at indexes 1 to 30 mirror columns flg01 to flg30 (index 0 unused). Flags 1 to
    ''' 8 drive the labels, the enabling of buttons and selection boxes, and the batch check URL.
    ''' </summary>
    Dim g有無f(30) As Integer
    ''' <summary>
    ''' Stage flags 1 to 4 set by Prs_状況Set. Stage 2 gates the batch check in 一括処理_Click, and stage
    ''' 3 picks the confirm wording in Prs_ClientCtrl.
    ''' </summary>
    Dim g状況f(10) As Integer


    ''' <summary>
    ''' Shared helper used here for log files, master lookups through Refer, GetWareki year labels
    ''' and print log entries through Log_Put.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Parameter structure shared with other pages through Session("Param"); every handler that
    ''' changes it writes it back before redirecting or opening a window.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

    ''' <summary>
    ''' Used only by 月A_Click, which fills its fields and calls GA0前 before redirecting to the A
    ''' input screen.
    ''' </summary>
    Dim mae As New ClsMaeg

    ''' <summary>
    ''' Creates and updates the presence table and status rows, and records print status for each
    ''' month.
    ''' </summary>
    Dim gan As New GanClass
    ''' <summary>
    ''' Menu state kept in Session("GMENU11"). MenuF is a structure, so the session holds a boxed
    ''' copy, and each change to Mn has to be stored again to take effect.
    ''' </summary>
    Dim Mn As MenuF

    ''' <summary>
    ''' 処理F holds the last mode (1 to 4), 再設F asks the next load to restore the mode and the boxes,
    ''' and 選択F(1..10) mirrors SEL_001 to SEL_010. 県計F, 複保F and 継続F are only given initial values on
    ''' this page.
    ''' </summary>
    Private Structure MenuF
        Dim 処理F As Integer
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String
        Dim 再設F As Integer
        Dim 選択F() As Integer
    End Structure
    '''データ抽出設定用定数
    Const StHcd全 As Integer = 1        '//抽出対象保険者コードFrom（全国国保連合会用）
    ''' <summary>
    ''' EdHcd全 is also passed to gan.GS印1 as the upper code bound whenever print status is recorded.
    ''' </summary>
    Const EdHcd全 As Integer = 887      '//抽出対象保険者コードTo（全国国保連合会用）
    Const StHcd市 As Integer = 1        '//抽出対象保険者コードFrom（市町）
    ''' <summary>
    ''' Codes 1 to 299 are the only ones offered the E and F sheets, and only for target months
    ''' before the cutover month.
    ''' </summary>
    Const EdHcd市 As Integer = 299      '//抽出対象保険者コードTo（市町）実データはここまで
    ''' <summary>
    ''' Codes of 300 and above make 別添1 visible, and Prs_有無Set blanks their E/F presence labels.
    ''' </summary>
    Const StHcd組 As Integer = 300      '//抽出対象保険者コードFrom（国保組合：県庁）
    Const EdHcd組 As Integer = 887      '//抽出対象保険者コードTo（国保組合）

    '月年計算用
    Dim dtNen As Date
    ''' <summary>
    ''' Working values for the year list: sNen is next year, eNen the fixed earliest year, gNen the
    ''' target year, and dtNen steps down one year per item.
    ''' </summary>
    Dim dtNenG As Date
    Dim sNen As Integer = 0
    Dim eNen As Integer = 0
    Dim gNen As Integer = 0

    '用紙設定用変数
    Dim Psel As ClsCommon.PriSel_Struct

    ''' <summary>
    ''' Number of selection boxes SEL_001 to SEL_010, and the upper bound of every selection loop
    ''' and array. Page_Load also requires at least this many cookie fields.
    ''' </summary>
    Const 選択数 As Integer = 10
    '''<summary>

    ''' ページロード処理
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' ThreadAbortException is caught on its own because Response.Redirect(url) ends the
        ' response by throwing it; that is the normal path after a redirect and must not be logged
        ' as an error.
        Try
            'klparamクッキー取得
            If Not Request.Cookies("klparam") Is Nothing Then
                ' The klparam cookie is used once. Its comma-separated fields fill the parameters,
                ' and it is expired straight away, so later postbacks depend on the session copy.
                Dim s As String = Request.Cookies("klparam").Value
                Dim prm() As String = s.Split(",")
                ' With fewer than 選択数 fields, nothing is stored; if the session holds no
                ' parameters either, the request is treated as a timeout below.
                If prm.Length >= 選択数 Then
                    Dim SysDb As Integer = 0
                    ' Field 0 must be non-empty. Fields 1 to 5 are converted implicitly to numbers
                    ' and dates, so a malformed value throws into the general handler at the end
                    ' of Page_Load.
                    If prm(0) <> Nothing Then
                        guserid = prm(0)
                        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = prm(1)
                        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = prm(2)
                        gﾈﾝｹﾞﾂ = prm(3)
                        gﾈﾝﾄﾞ = prm(4)
                        gdiv = prm(5)
                        gken = prm(6)
                        ggap = prm(7)
                        ' Field 8 becomes the numeric part of the data source name stored in
                        ' Session("DSN").
                        SysDb = CInt(prm(8))
                        gopt1 = prm(9)
                        gopt2 = prm(10)
                        gopt3 = prm(12)
                    End If
                    ' Setting a past expiry on the response cookie makes the browser drop it, so a
                    ' reload cannot replay the same parameters.
                    Response.Cookies("klparam").Value = Nothing
                    Response.Cookies("klparam").Expires = DateTime.Now.AddDays(-1)

                    ' The raw cookie string is kept in pm.gklpara so that 終了_Click can hand it
                    ' back to the main menu unchanged.
                    pm.gklpara = s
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
                    pm.gopt1 = gopt1
                    pm.gopt2 = gopt2
                    pm.gopt3 = gopt3
                    ' A fresh entry from the cookie always starts with the option flags at 0 and
                    ' the string options empty.
                    pm.gikbn1 = 0
                    pm.gikbn2 = 0
                    pm.gikbn3 = 0
                    pm.gskbn1 = ""
                    pm.gskbn2 = ""
                    pm.gskbn3 = ""

                    Session("Param") = pm
                    ' The number is padded to three digits; for example, 5 becomes kl005.
                    Session("DSN") = "kl" & SysDb.ToString("d3")

                End If

            End If

            ' No parameters from either the cookie or the session count as an expired session.
            If Session("Param") Is Nothing Then
                'ﾀｲﾑｵｰﾊﾞｰ
                Dim wIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim wBrow As String = Request.Browser.Browser & Request.Browser.Version
                Dim USER As String = guserid
                If Not Session("USERID") Is Nothing Then
                    USER = Session("USERID")
                End If
                Dim wLogDate As String = "USERIP=" & wIP & _
                                     " BROWSER=" & wBrow & _
                                     " SSID=" & Session.SessionID & _
                                     " USER=" & USER
                ' The caller's address, browser, session id and user are logged before the
                ' redirect to the login page, which aborts the rest of this request.
                cm.LogWrite(wLogDate & " GMENU11_timeout")
                Response.Redirect("../KLKYO/login.aspx?mode=timeout")
            Else
                pm = Session("Param")
            End If
            ' Fields are reloaded from the session copy on every request, because the page object
            ' and its fields do not survive between requests.
            gklpara = pm.gklpara
            guserid = pm.guserid
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
            gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
            gdiv = pm.gdiv
            gken = pm.gken
            ggap = pm.ggap
            gopt1 = pm.gopt1
            gopt2 = pm.gopt2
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

            ' Controls keep their items and settings in view state on postbacks, so the lists and
            ' read-only settings are built only on the first request.
            If IsPostBack = False Then

                NENDO.ReadOnly = True
                NENDO.Visible = False
                TCD.ReadOnly = True
                TNM.ReadOnly = True
                If ggap = "1" Then
                    HCD.ReadOnly = False
                    HCD.BackColor = Color.White
                Else
                    HCD.ReadOnly = True
                    HCD.BackColor = Color.FromArgb(255, 255, 192)
                End If
                HNM.ReadOnly = True
                '//年月計算START------
                sNen = Integer.Parse(Now.ToString("yyyy")) + 1  '// 西暦
                eNen = Integer.Parse(DateTime.Parse("2015/01/01").ToString("yyyy"))  '// 西暦
                gNen = Integer.Parse(gﾈﾝｹﾞﾂ.ToString("yyyy"))    '// 西暦
                dtNen = DateTime.Parse(sNen.ToString() + "/01/01")
                dtNenG = DateTime.Parse(gNen.ToString() + "/01/01")

                NenGetsuY.Items.Clear()
                ' Runs sNen − eNen + 1 times, newest year first. For a current year Y the regular
                ' items cover Y+1 down to the fixed earliest year, and one extra item is added
                ' below.
                For i As Integer = 0 To sNen - eNen
                    ' For the year equal to this fixed date, a second item is inserted before the
                    ' regular one. Its label comes from cm.GetWareki of a mid-year date string,
                    ' and both items carry the same value, so only their text differs.
                    If dtNen = CDate("2019/01/01") Then
                        NenGetsuY.Items.Add(New ListItem(cm.GetWareki("20190501") + " 年", dtNen.ToString()))
                    End If

                    NenGetsuY.Items.Add(New ListItem(cm.GetWareki(dtNen) + " 年", dtNen.ToString()))
                    If dtNen = dtNenG Then
                        '現年月を初期表示
                        If gﾈﾝｹﾞﾂ >= CDate("2019/05/01") Then
                            NenGetsuY.SelectedIndex = i
                        Else
                            NenGetsuY.SelectedIndex = i + 1
                        End If

                    End If
                    ' Moves dtNen back one year for the next item.
                    dtNen = dtNen.AddYears(-1)
                Next
                NenGetsuM.Items.Clear()

                ' Month items carry the values 1 to 12, without zero padding, which
                ' SetNengetsuFromNengetsuList relies on when it builds a date.
                For i As Integer = 0 To 12 - 1 Step 1
                    NenGetsuM.Items.Add(New ListItem((i + 1).ToString() + " 月", (i + 1).ToString()))
                Next

                ' Zero-based index of the month; for example, a target month of 07 selects index
                ' 6.
                Dim iMM As Integer = Integer.Parse(gﾈﾝｹﾞﾂ.ToString("MM"))
                NenGetsuM.SelectedIndex = iMM - 1

                ' Every change posts back. Page_Load then applies the new month, and the change
                ' handlers run Gengou_Sel afterwards.
                NenGetsuY.AutoPostBack = True
                NenGetsuM.AutoPostBack = True
                ' Sets the period boxes, or adjusts the selection for the duplicated year, before
                ' the first render.
                Gengou_Sel()


                ' TCD is shown with two digits and HCD with three (7 becomes 007); the names come
                ' from the master tables through cm.Refer.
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


                '共済組合--'2019.9.30_2020.2.20
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd全 Then
                    別添1.Visible = True
                Else
                    別添1.Visible = False
                End If
                '2023/11/20
                Label67.Visible = False
                月70般.Visible = False
                月報基礎.Visible = False
                '月設定
                開始月.ReadOnly = True
                終了月.ReadOnly = True
                開始月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
                終了月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
                開始月.Attributes.Add("onfocus", "this.select();")
                終了月.Attributes.Add("onfocus", "this.select();")

                'Not Postback
                Dim oDb1 As OdbcDbIf = New OdbcDbIf
                ' On each first load, SYSTEM is set to 1 in 運用環境. The UPDATE has no WHERE clause,
                ' so it applies to every row of that table.
                oDb1.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
                oDb1.ExecuteSql("UPDATE 運用環境 SET SYSTEM = 1;", -1)
                oDb1.Disconnect()

            End If
            'Postback
            If Not SetNengetsuFromNengetsuList() Then
                ' SetNengetsuFromNengetsuList runs on first load and on every postback, after the
                ' lists exist, so the drop-down selection always overrides the month in the
                ' parameters. This alert appears when the selection could not be applied, and
                ' gﾈﾝｹﾞﾂ keeps its earlier value.
                JMsgBox(String.Format("{0}_{1}", "GMENU11", System.Reflection.MethodBase.GetCurrentMethod.Name), "選択した対象年月の適用に失敗しました。")
            End If

            ' First visit in this session: the page starts in mode 1 with no saved selections.
            If Session("GMENU11") Is Nothing Then
                Mn.処理F = 1
                Mn.県計F = 0
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0
                ' ReDim Preserve grows 選択F by one element per pass, ending with indexes 0 to 10;
                ' index 0 is never used.
                For i As Integer = 1 To 選択数
                    ReDim Preserve Mn.選択F(i)
                    Mn.選択F(i) = 0
                Next
                Session("GMENU11") = Mn
            Else
                Mn = Session("GMENU11")
                ' 再設F is set by Prs_処理Ctrl when the user left in mode 1 or 2. On the way back, the
                ' saved mode and the ticked boxes are put back before the buttons are computed.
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

                    For ii As Integer = 1 To 選択数
                        If Mn.選択F(ii) = 1 Then
                            ' The box name is built from the padded index; for example, ii = 3
                            ' looks up SEL_003.
                            Dim selN As CheckBox = Me.Page.FindControl("SEL_" + ii.ToString("000"))
                            selN.Checked = True
                        End If
                    Next

                End If
                ' 再設F is cleared straight away so that the restore happens only once per return.
                Mn.再設F = 0
                Session("GMENU11") = Mn
            End If

            'ロックの確認--２－３）画面のコントロール-------------------------
            If gopt3 = "1" Or gopt3 = "2" Then
                ' The lock is read only when gopt3 asks for it, and before Prs_ボタンCtrl, which uses
                ' gLock.
                gLock = SysLock_Get()
            End If

            '月ボタンの有無設定
            Prs_有無Set()

            '月ステータスの設定
            Prs_状況Set()
            'メモの有無
            Prs_メモ有無()
            'ボタンコントロール
            Prs_ボタンCtrl()

        Catch ex As Threading.ThreadAbortException
            'ignore
        Catch ex As Exception
            ' The user in the log line falls back from guserid to the session USERID when guserid
            ' is empty; the exception message is then also shown as an alert.
            Dim wIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim wBrow As String = Request.Browser.Browser & Request.Browser.Version
            Dim USER As String = guserid
            If USER = "" Then
                If Not Session("USERID") Is Nothing Then
                    USER = Session("USERID")
                End If
            End If
            Dim wLogDate As String = "USERIP=" & wIP & _
                " BROWSER=" & wBrow & _
                " SSID=" & Session.SessionID & _
                " USER=" & USER
            cm.LogWrite(wLogDate & " GMENU11_Page_Load  " & ex.Source & ":" & ex.TargetSite.ToString() & ":" & ex.Message)
            JMsgBox("GMENU11_Page_Load", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the browser-side confirm prompts. The ten sheet buttons and the batch button are
    ''' cleared first; then mode 2 asks before a batch check, and mode 3 asks before printing, with
    ''' wording chosen by whether any box is ticked and whether stage 3 is reached. Returning false
    ''' from confirm cancels the postback. This method reads g状況f, so Prs_状況Set must have run first.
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

        If 処理2.Checked = True Then
            一括処理.OnClientClick = "return confirm('一括チェック処理を行いますか？');"
        End If
        If 処理3.Checked Then
            If SelStatus() Then
                ' Stage 3 not yet reached switches to the prompt that warns the check step is
                ' unfinished.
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


    '''<summary>
    '''月報有無ファイルの設定
    '''</summary>

    Private Sub Prs_有無Set()

        ' The presence table for the month is first created and then updated through gan. If
        ' either step fails, the method stops before the query, so g有無f and the labels keep
        ' whatever they held before.
        Dim oCn As OdbcDbIf = New OdbcDbIf
        Dim oDR As OdbcDataReader = Nothing
        Dim Sql As String = ""
        '//月報有無ファイル作成[gchk_nen]
        If Not gan.GAN作成(0, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) Then
            JMsgBox("月報有無ファイル", "作成に失敗しました。")
            Exit Sub
        End If

        '//月報有無ファイル更新[gchk_nen]
        If Not gan.GAN更新(0, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) Then
            JMsgBox("月報有無ファイル", "更新に失敗しました。")
            Exit Sub
        End If


        ' Filters on month, TCD, HCD and div 1; only the first returned row is read.
        Sql = "Select"
        Sql += " *"
        Sql += " From 月年有無表"
        Sql += " Where tuki ='" & gﾈﾝｹﾞﾂ & "'"
        Sql += "   And tcd =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Sql += "   And hcd =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Sql += "   And div =1"
        Sql += ";"

        ' All 31 flags are cleared first, so a missing row leaves every flag at 0 for the button
        ' logic.
        For i As Integer = 0 To 30
            g有無f(i) = 0
        Next

        Try
            oCn.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            oDR = oCn.ExecuteSql2(Sql, -1)
            If oDR.HasRows Then
                oDR.Read()
                ' Each flgNN column maps to g有無f(NN); for example, flg05 = 1 marks the E sheet as
                ' present and later enables 月E and SEL_008 in print mode.
                g有無f(1) = oDR("flg01")
                g有無f(2) = oDR("flg02")
                g有無f(3) = oDR("flg03")
                g有無f(4) = oDR("flg04")
                g有無f(5) = oDR("flg05")
                g有無f(6) = oDR("flg06")
                g有無f(7) = oDR("flg07")
                g有無f(8) = oDR("flg08")
                g有無f(9) = oDR("flg09")
                g有無f(10) = oDR("flg10")
                g有無f(11) = oDR("flg11")
                g有無f(12) = oDR("flg12")
                g有無f(13) = oDR("flg13")
                g有無f(14) = oDR("flg14")
                g有無f(15) = oDR("flg15")
                g有無f(16) = oDR("flg16")
                g有無f(17) = oDR("flg17")
                g有無f(18) = oDR("flg18")
                g有無f(19) = oDR("flg19")
                g有無f(20) = oDR("flg20")
                g有無f(21) = oDR("flg21")
                g有無f(22) = oDR("flg22")
                g有無f(23) = oDR("flg23")
                g有無f(24) = oDR("flg24")
                g有無f(25) = oDR("flg25")
                g有無f(26) = oDR("flg26")
                g有無f(27) = oDR("flg27")
                g有無f(28) = oDR("flg28")
                g有無f(29) = oDR("flg29")
                g有無f(30) = oDR("flg30")
                '被保険者台帳(Ａ方式)　無
                If g有無f(1) = 1 Then
                    有無A.Text = "有"
                    有無A.ForeColor = Color.Blue
                Else
                    有無A.Text = "無"
                    有無A.ForeColor = Color.Red
                End If
                '直接処理分給付認定ファイル
                If g有無f(2) = 1 Then
                    有無B.Text = "有"
                    有無B.ForeColor = Color.Blue
                Else
                    有無B.Text = "無"
                    有無B.ForeColor = Color.Red
                End If
                '未納整理分給付認定ファイル
                If g有無f(3) = 1 Then
                    有無C1.Text = "有"                      '月報Ｃ表（１）
                    有無C2.Text = "有"                      '月報Ｃ表（２）
                    有無C3.Text = "有"                      '月報Ｃ表（３）
                    有無C1.ForeColor = Color.Blue
                    有無C2.ForeColor = Color.Blue
                    有無C3.ForeColor = Color.Blue
                Else
                    有無C1.Text = "無"
                    有無C2.Text = "無"
                    有無C3.Text = "無"
                    有無C1.ForeColor = Color.Red
                    有無C2.ForeColor = Color.Red
                    有無C3.ForeColor = Color.Red
                End If
                'E表
                If g有無f(5) = 1 Then
                    有無E.Text = "有"
                    有無E.ForeColor = Color.Blue
                Else
                    有無E.Text = "無"
                    有無E.ForeColor = Color.Red
                End If
                'F表
                If g有無f(6) = 1 Then
                    有無F1.Text = "有"
                    有無F2.Text = "有"
                    有無F1.ForeColor = Color.Blue
                    有無F2.ForeColor = Color.Blue
                Else
                    有無F1.Text = "無"
                    有無F2.Text = "無"
                    有無F1.ForeColor = Color.Red
                    有無F2.ForeColor = Color.Red
                End If

                '//２－５）特殊な値の設定(４月５月を特別処理する)------ |> "04", "05"
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    '償還払化への移行に関して(Ｂ表・Ｅ表)で、Ｚ表になる状態を反映する
                    'Ｂ表Ｚ表
                    If g有無f(7) = 1 Then
                        有無BZ.Text = "有"
                        有無BZ.ForeColor = Color.Blue
                    Else
                        有無BZ.Text = "無"
                        有無BZ.ForeColor = Color.Red
                    End If

                    'Ｅ表Ｚ表
                    If g有無f(8) = 1 Then
                        有無EZ.Text = "有"
                        有無EZ.ForeColor = Color.Blue
                    Else
                        有無EZ.Text = "無"
                        有無EZ.ForeColor = Color.Red
                    End If
                End If
            Else
                有無A.Text = "無"
                有無B.Text = "無"
                有無C1.Text = "無"                      '月報Ｃ表（１）
                有無C2.Text = "無"                      '月報Ｃ表（２）
                有無C3.Text = "無"                      '月報Ｃ表（３）
                有無E.Text = "無"
                有無F1.Text = "無"
                有無F2.Text = "無"
                有無BZ.Text = "無"
                有無EZ.Text = "無"
                有無A.ForeColor = Color.Red
                有無B.ForeColor = Color.Red
                有無C1.ForeColor = Color.Red
                有無C2.ForeColor = Color.Red
                有無C3.ForeColor = Color.Red
                有無E.ForeColor = Color.Red
                有無F1.ForeColor = Color.Red
                有無F2.ForeColor = Color.Red
                有無BZ.ForeColor = Color.Red
                有無EZ.ForeColor = Color.Red
            End If

            ' Outside months 04 and 05, the BZ and EZ labels are blanked, overriding the 無 that
            ' the no-row branch set.
            If gﾈﾝｹﾞﾂ.ToString("MM") <> "04" And gﾈﾝｹﾞﾂ.ToString("MM") <> "05" Then
                有無BZ.Text = ""
                有無EZ.Text = ""
            End If

            ' For codes 300 to 888, the E, F and EZ labels are blanked whatever the flags say.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 888 Then
                有無E.Text = ""
                有無F1.Text = ""
                有無F2.Text = ""
                有無EZ.Text = ""

            End If

            oCn.Disconnect()
            ' On the normal path the connection is closed here; after an exception only the
            ' Finally block runs, and it disposes the connection.
            oDR.Dispose()

        Catch ex As Exception
            JMsgBox("有無Set", ex.Message)
        Finally
            oCn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the month's status row (div 'G') and paints the four stage boxes and three arrows. The
    ''' first flag set, in the order 完了f, ﾌﾛｯﾋﾟｨf, ﾁｪｯｸf, 画面f, decides the picture, so a row with
    ''' both 完了f and ﾁｪｯｸf set counts as all four stages. Sky blue with blue text marks the present
    ''' stage (both of the first two in the ﾁｪｯｸf case, joined by "OR"), pale yellow with maroon
    ''' text marks passed stages, and green text marks stages still ahead. Filled arrows lie between
    ''' reached stages and hollow arrows lead to pending ones.
    ''' </summary>
    Private Sub Prs_状況Set()

        Dim oCn As OdbcDbIf = New OdbcDbIf
        Dim oDR As OdbcDataReader = Nothing

        Dim Sql As String = ""

        ' ReadF is true only between connecting and the normal disconnect, so Finally disconnects
        ' only when the Try body did not get there.
        Dim ReadF As Boolean = False

        Sql = "Select"
        Sql += " *"
        Sql += " From 状況f"
        Sql += " Where tuki ='" & gﾈﾝｹﾞﾂ & "'"
        Sql += "   And tcd =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Sql += "   And hcd =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Sql += "   And div ='G'"
        Sql += ";"

        ' Clears stages 0 to 10, so the flags stay 0 if the query throws.
        For i As Integer = 0 To 選択数
            g状況f(i) = 0
        Next

        Try
            oCn.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            ReadF = True
            oDR = oCn.ExecuteSql2(Sql, -1)
            If oDR.HasRows Then
                oDR.Read()

                ' Check and print times are shown as a GetWareki year label followed by the month,
                ' day and stored time; a value that is not a date leaves the label empty.
                If IsDate(oDR("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(oDR("ﾁｪｯｸ日付"), "yyyyMMdd").ToString()) + "年" + Format(oDR("ﾁｪｯｸ日付"), "M月d日 ") + oDR("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If
                If IsDate(oDR("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(oDR("印刷日付"), "yyyyMMdd").ToString()) + "年" + Format(oDR("印刷日付"), "M月d日 ") + oDR("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If
                ' A stored report date wins. Otherwise 県報告状態 looks in the log table for a
                ' successful report entry for this month.
                If IsDate(oDR("報告日付")) Then
                    lbl報告.Text = "報告済 " + Format(oDR("報告日付"), "yyyy/MM/dd ")
                    lbl報告.Style("color") = "#000000"
                Else
                    '--県報告状態
                    Call 県報告状態()

                End If
                If oDR("完了f") = 1 Then
                    状況1.BackColor = Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Color.FromArgb(135, 206, 235)
                    状況1.ForeColor = Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Color.FromArgb(128, 0, 0)
                    状況4.ForeColor = Color.FromArgb(0, 0, 255)

                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = Color.FromArgb(128, 0, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▼"

                    ' Completed: all four stages are reached, so the print prompts use the plain
                    ' wording.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 1

                ElseIf oDR("ﾌﾛｯﾋﾟｨf") = 1 Then
                    状況1.BackColor = Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(135, 206, 235)
                    状況4.BackColor = Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Color.FromArgb(0, 0, 255)
                    状況4.ForeColor = Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(128, 0, 0)
                    矢3.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    矢3.Text = "▽"

                    ' Stage 4 stays 0 here.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                    g状況f(4) = 0
                ElseIf oDR("ﾁｪｯｸf") = 1 Then
                    状況1.BackColor = Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Color.FromArgb(135, 206, 235)
                    状況3.BackColor = Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Color.FromArgb(0, 0, 255)
                    状況3.ForeColor = Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "OR"
                    矢2.Text = "▽"
                    矢3.Text = "▽"

                    ' Stage 3 stays 0, so the print confirms warn that the check step is
                    ' unfinished.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                    g状況f(4) = 0
                ElseIf oDR("画面f") = 1 Or oDR("画面f") = 0 Then
                    状況1.BackColor = Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(255, 237, 169)
                    状況4.BackColor = Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = Color.FromArgb(0, 128, 0)
                    状況4.ForeColor = Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢3.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(0, 128, 0)
                    矢2.ForeColor = Color.FromArgb(0, 128, 0)
                    矢3.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "▽"
                    矢2.Text = "▽"
                    矢3.Text = "▽"

                    ' Only stage 1 is reached; a batch check from 一括処理_Click is refused until
                    ' stage 2.
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                    g状況f(4) = 0
                End If

            Else

                ' No status row exists yet, so one is created and pre-processed through gan, then
                ' shown as stage 1. A failure exits early, and Finally still disconnects because
                ' ReadF is true.
                If gan.GS作(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0) = False Then
                    JMsgBox("状況ファイル", "作成に失敗しました。")
                    Exit Sub
                End If

                If gan.GS前(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0) = False Then
                    JMsgBox("状況ファイル", "前処理更新に失敗しました。")
                    Exit Sub
                End If

                状況1.BackColor = Color.FromArgb(135, 206, 235)
                状況2.BackColor = Color.FromArgb(255, 237, 169)
                状況3.BackColor = Color.FromArgb(255, 237, 169)
                状況4.BackColor = Color.FromArgb(255, 237, 169)
                状況1.ForeColor = Color.FromArgb(0, 0, 255)
                状況2.ForeColor = Color.FromArgb(0, 128, 0)
                状況3.ForeColor = Color.FromArgb(0, 128, 0)
                状況4.ForeColor = Color.FromArgb(0, 128, 0)

                矢1.BackColor = Color.FromArgb(255, 237, 169)
                矢2.BackColor = Color.FromArgb(255, 237, 169)
                矢3.BackColor = Color.FromArgb(255, 237, 169)
                矢1.ForeColor = Color.FromArgb(0, 128, 0)
                矢2.ForeColor = Color.FromArgb(0, 128, 0)
                矢3.ForeColor = Color.FromArgb(0, 128, 0)
                矢1.Text = "▽"
                矢2.Text = "▽"
                矢3.Text = "▽"

                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
                g状況f(4) = 0
            End If

            oCn.Disconnect()
            ReadF = False
            ' The reader is disposed after the disconnect on the normal path; Finally repeats both
            ' steps only when ReadF is still true.
            oDR.Dispose()

        Catch ex As Exception
            JMsgBox("状況Set", ex.Message)
        Finally
            If ReadF = True Then
                oCn.Disconnect()
                If oDR IsNot Nothing Then oDR.Dispose()
            End If
            oCn.Dispose()
        End Try
    End Sub
    '''<summary>
    '''メモの有無状態表示
    '''</summary>
    Private Sub Prs_メモ有無()

        ' Shows the memo button in blue with a 有 suffix when the month's memo row (div 1) holds
        ' non-blank text. A missing row, a null column or text made only of spaces all give the
        ' plain black caption.
        Dim oCn As OdbcDbIf = New OdbcDbIf
        Dim oDR As OdbcDataReader = Nothing
        Dim Sql As String = ""
        Dim ReadF As Boolean = False

        Sql = "Select"
        Sql += " *"
        Sql += " From memo"
        Sql += " Where tuki ='" & gﾈﾝｹﾞﾂ & "'"
        Sql += "   And tcd =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Sql += "   And hcd =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Sql += "   And div = 1"
        Sql += ";"

        Try
            oCn.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            ReadF = True
            oDR = oCn.ExecuteSql2(Sql, -1)
            If oDR.HasRows Then
                oDR.Read()
                ' The null check comes first because trimming a DBNull value would throw.
                If IsDBNull(oDR("moji")) Then
                    メモ.ForeColor = Color.Black
                    メモ.Text = "メモ"
                ElseIf Len(Trim(oDR("moji"))) = 0 Then
                    メモ.ForeColor = Color.Black
                    メモ.Text = "メモ"
                Else
                    メモ.ForeColor = Color.Blue
                    メモ.Text = "メモ　有"
                End If
            Else
                メモ.ForeColor = Color.Black
                メモ.Text = "メモ"
            End If
            oCn.Disconnect()
            ReadF = False
            oDR.Dispose()

        Catch ex As Exception
            JMsgBox("Prs_メモ有無", ex.Message)
        Finally
            If ReadF = True Then
                oCn.Disconnect()
                If oDR IsNot Nothing Then oDR.Dispose()
            End If
            oCn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current mode and the ten selection boxes into Mn and the session, before a click
    ''' handler may redirect away. 再設F is set only for modes 1 and 2, the modes whose handlers leave
    ''' the page, so only those are restored on return. For example, with 処理3 and SEL_004 ticked,
    ''' the result is 処理F = 3, 再設F = 0 and 選択F(4) = 1.
    ''' </summary>
    Private Sub Prs_処理Ctrl()

        If 処理1.Checked Or 処理2.Checked Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If
        If 処理1.Checked Then
            Mn.処理F = 1
        End If
        If 処理2.Checked Then
            Mn.処理F = 2
        End If
        If 処理3.Checked Then
            Mn.処理F = 3
        End If
        If 処理4.Checked Then
            Mn.処理F = 4
        End If

        For ii As Integer = 1 To 選択数
            Dim selN As CheckBox = Me.Page.FindControl("SEL_" + ii.ToString("000"))
            ReDim Preserve Mn.選択F(ii)
            ' 選択F stores 1 for a ticked box and 0 otherwise, matching what Page_Load checks when
            ' restoring.
            Mn.選択F(ii) = IIf(selN.Checked, 1, 0)
        Next
        Session("GMENU11") = Mn
    End Sub

    ''' <summary>
    ''' Enables the sheet buttons, the selection boxes, the general-print and batch buttons and the
    ''' period boxes, and shows the presence labels; it is the mirror image of Prs_ボタンCtrlOff.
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
        ' E経理 switches between the states with the sheet buttons; in print mode its tick also
        ' decides whether EZ can be printed.
        E経理.Enabled = True
        For ii = 1 To 選択数
            Dim selN As CheckBox = Me.Page.FindControl("SEL_" + ii.ToString("000"))
            selN.Enabled = True
        Next

        '2023/11/20
        月C般.Enabled = True
        月F般.Enabled = True
        月70般.Enabled = True

        一括処理.Enabled = True

        月A.ForeColor = Color.Black
        月B.ForeColor = Color.Black
        月C1.ForeColor = Color.Black
        月C2.ForeColor = Color.Black
        月C3.ForeColor = Color.Black
        月E.ForeColor = Color.Black
        月F1.ForeColor = Color.Black
        月F2.ForeColor = Color.Black
        月BZ.ForeColor = Color.Black
        月EZ.ForeColor = Color.Black
        E経理.ForeColor = Color.Black
        月C般.ForeColor = Color.Navy
        月F般.ForeColor = Color.Navy
        月70般.ForeColor = Color.Blue
        一括処理.ForeColor = Color.Navy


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
        開始月.BackColor = Color.White
        終了月.BackColor = Color.White


    End Sub
    ''' <summary>
    ''' Puts the page into its most restricted state: buttons grey and disabled, presence labels
    ''' hidden, period boxes read-only with a yellow background. Selection boxes lose their ticks
    ''' unless mode 3 is active, so leaving print mode clears any selection.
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
        For ii = 1 To 選択数
            Dim selN As CheckBox = Me.Page.FindControl("SEL_" + ii.ToString("000"))
            selN.Enabled = False
            ' In mode 3 the ticks survive the reset, and Prs_ボタンCtrl later unticks only the boxes
            ' it leaves disabled.
            If 処理3.Checked = False Then
                selN.Checked = False
            End If
        Next

        '2023/11/20
        月C般.Enabled = False
        月F般.Enabled = False
        月70般.Enabled = False

        一括処理.Enabled = False

        月A.ForeColor = Color.Gray
        月B.ForeColor = Color.Gray
        月C1.ForeColor = Color.Gray
        月C2.ForeColor = Color.Gray
        月C3.ForeColor = Color.Gray
        月E.ForeColor = Color.Gray
        月F1.ForeColor = Color.Gray
        月F2.ForeColor = Color.Gray
        月BZ.ForeColor = Color.Gray
        月EZ.ForeColor = Color.Gray
        E経理.ForeColor = Color.Gray
        月C般.ForeColor = Color.Gray
        月F般.ForeColor = Color.Gray
        月70般.ForeColor = Color.Gray
        一括処理.ForeColor = Color.Gray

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
        開始月.BackColor = Color.FromArgb(255, 255, 192)
        終了月.BackColor = Color.FromArgb(255, 255, 192)
    End Sub
    ''' <summary>
    ''' Recomputes every enabled and visible state from nothing. It switches everything off, sets
    ''' the confirm prompts, then turns on only what the current mode, code range, target month and
    ''' lock allow. It runs from Page_Load and again from the mode, E経理 and HCD handlers, so the
    ''' result never depends on the previous request's state.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()

        Prs_ボタンCtrlOff()
        ' The confirm prompts are set right after the reset, using this request's selection boxes
        ' and stage flags.
        Prs_ClientCtrl()
        ' An emptied HCD box is refilled from the current code, and its name is looked up again.
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' Codes 1 to 887 show presence for A, B and C1 to C3; BZ is shown only in months 04 and
        ' 05.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd市 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            '被保険者台帳(Ａ方式)
            有無A.Visible = True
            有無B.Visible = True
            有無C1.Visible = True
            有無C2.Visible = True
            有無C3.Visible = True
            If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                有無BZ.Visible = True
            End If
        End If

        ' E and F apply only to codes 1 to 299 and to target months before the cutover month.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd市 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 And gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
            有無E.Visible = True
            有無F1.Visible = True
            有無F2.Visible = True
            If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                有無EZ.Visible = True
            End If
        End If

        '処理 1-1)受付状態
        If 処理1.Checked And gLock = 0 Then
            '処理 1-1-1）
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd市 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                月A.Enabled = True
                月A.ForeColor = Color.Black
                月B.Enabled = True
                月B.ForeColor = Color.Black
                月C1.Enabled = True
                月C1.ForeColor = Color.Black
                月C2.Enabled = True
                月C2.ForeColor = Color.Black
                月C3.Enabled = True
                月C3.ForeColor = Color.Black
                ' The BZ input button is offered only in months 04 and 05.
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    月BZ.Enabled = True
                    月BZ.ForeColor = Color.Black
                End If
            End If
            ' The E and F input buttons follow the same code and month limits as their presence
            ' labels.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd市 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 And gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                月E.Enabled = True
                月E.ForeColor = Color.Black
                月F1.Enabled = True
                月F1.ForeColor = Color.Black
                月F2.Enabled = True
                月F2.ForeColor = Color.Black
                If gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05" Then
                    月EZ.Enabled = True
                    月EZ.ForeColor = Color.Black
                End If
            End If
        End If

        '処理 1-2)印刷状態
        If 処理3.Checked Or 処理1.Checked And gLock = 1 Then
            ' Because And binds more tightly than Or, this block runs for mode 3, or for mode 1
            ' when locked. A sheet button and its selection box are enabled only when its presence
            ' flag is 1.
            If g有無f(1) = 1 Then
                月A.Enabled = True
                月A.ForeColor = Color.Black
                ' Box numbers match the PriSelSet index each sheet handler uses: 001 A, 002 BZ,
                ' 003 B, 004 to 006 C1 to C3, 007 EZ, 008 E, 009 and 010 F1 and F2.
                SEL_001.Enabled = True
            End If

            If g有無f(2) = 1 Then
                月B.Enabled = True
                月B.ForeColor = Color.Black
                SEL_003.Enabled = True
            End If
            If g有無f(3) = 1 Then
                月C1.Enabled = True
                月C1.ForeColor = Color.Black
                SEL_004.Enabled = True
                月C2.Enabled = True
                月C2.ForeColor = Color.Black
                SEL_005.Enabled = True
                月C3.Enabled = True
                月C3.ForeColor = Color.Black
                SEL_006.Enabled = True
                月C般.Enabled = True
                月C般.ForeColor = Color.Navy
            End If
            If g有無f(5) = 1 Then
                月E.Enabled = True
                月E.ForeColor = Color.Black
                SEL_008.Enabled = True
            End If
            If g有無f(6) = 1 Then
                月F1.Enabled = True
                月F1.ForeColor = Color.Black
                SEL_009.Enabled = True
                月F2.Enabled = True
                月F2.ForeColor = Color.Black
                SEL_010.Enabled = True
                月F般.Enabled = True
                月F般.ForeColor = Color.Navy
            End If
            If g有無f(7) = 1 Then
                月BZ.Enabled = True
                月BZ.ForeColor = Color.Black
                SEL_002.Enabled = True
            End If
            ' EZ needs both its presence flag and a ticked E経理 box.
            If g有無f(8) = 1 And E経理.Checked Then
                月EZ.Enabled = True
                月EZ.ForeColor = Color.Black
                SEL_007.Enabled = True
            End If
            ' E経理 itself is offered only under the same code and month limits as the E sheet.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd市 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 And gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                E経理.Enabled = True
                E経理.ForeColor = Color.Black
            End If
            ' Boxes left disabled are unticked, so a selection print never includes a sheet that
            ' has no data.
            For ii = 1 To 選択数
                Dim selN As CheckBox = Me.Page.FindControl("SEL_" + ii.ToString("000"))
                If selN.Enabled = False Then
                    selN.Checked = False
                End If
            Next
            開始月.ReadOnly = False
            終了月.ReadOnly = False
            開始月.BackColor = Color.White
            終了月.BackColor = Color.White
        End If

        '処理 2)計算式表示
        If 処理4.Checked Then
            月A.Enabled = True
            月A.ForeColor = Color.Black
            月B.Enabled = True
            月B.ForeColor = Color.Black
            月C1.Enabled = True
            月C1.ForeColor = Color.Black
            月C2.Enabled = True
            月C2.ForeColor = Color.Black
            月C3.Enabled = True
            月C3.ForeColor = Color.Black
            ' Formula display offers A to C in every month, and E and F only before the cutover
            ' month.
            If gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                月E.Enabled = True
                月E.ForeColor = Color.Black
                月F1.Enabled = True
                月F1.ForeColor = Color.Black
                月F2.Enabled = True
                月F2.ForeColor = Color.Black
            End If
        End If

        '処理 共通
        If 処理2.Checked And gLock = 0 Or 処理3.Checked Then
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy
        End If

        ' When locked, the special check button is hidden.
        If gLock = 1 Then
            特殊チェック.Visible = False
        Else
            特殊チェック.Visible = True
        End If
        '処理 ヘルプ機能---------------------------------------------------------
        If gopt1 <> "0" And gopt1 <> "" And gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
            訂正報履歴.Visible = True
            メモ.Visible = True
        Else
            訂正報履歴.Visible = False
            メモ.Visible = False
        End If
        ' A gopt2 value of "1" hides the report label that Prs_状況Set filled.
        If gopt2 = "1" Then
            lbl報告.Visible = False
        Else
            lbl報告.Visible = True
        End If
        ' The batch button reads 選択処理 while any box is ticked and 一括処理 otherwise, matching the
        ' print path 一括処理_Click takes.
        If SelStatus() Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub
    ''' <summary>
    ''' A change of mode recomputes the button states for the newly selected mode.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(sender As Object, e As EventArgs) Handles 処理1.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理2_CheckedChanged(sender As Object, e As EventArgs) Handles 処理2.CheckedChanged
        Prs_ボタンCtrl()

    End Sub

    Protected Sub 処理3_CheckedChanged(sender As Object, e As EventArgs) Handles 処理3.CheckedChanged
        Prs_ボタンCtrl()

    End Sub

    Protected Sub 処理4_CheckedChanged(sender As Object, e As EventArgs) Handles 処理4.CheckedChanged
        Prs_ボタンCtrl()

    End Sub

    ''' <summary>
    ''' Recomputes the buttons because E経理 decides whether EZ can be printed.
    ''' </summary>
    Protected Sub E経理_CheckedChanged(sender As Object, e As EventArgs) Handles E経理.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Runs after Page_Load, which already read presence and status for the old code. The new code
    ''' is stored in the session parameters, and those steps are repeated for it.
    ''' </summary>
    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged

        ' Non-numeric input falls back to the current code. For example, typing 7 stores 7 and
        ' redisplays 007.
        If Not IsNumeric(HCD.Text) Then HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        Session("Param") = pm
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        '月有無設定
        Prs_有無Set()
        '月ステータスの設定
        Prs_状況Set()
        'ボタンコントロール
        Prs_ボタンCtrl()

    End Sub

#Region "各月の処理"

    ''' <summary>
    ''' Prepares the session parameters for leaving the page or printing. It sets the year start
    ''' according to the sheet type, resets the navigation and option fields, checks the period
    ''' boxes, then copies the result back into the page fields so the rest of the handler sees it.
    ''' </summary>
    Private Sub Prs_ParamSet(ByVal w様式 As String)
        ' The sheet code picks the month from which the year start moves to the current year: A,
        ' B, E and the batch call ("") move it from month 04, C and F from month 06, and BZ and EZ
        ' always use the previous year.
        Select Case w様式
            Case "A", "B", "E", ""
                '前年月度追加
                Select Case pm.gﾈﾝｹﾞﾂ.ToString("MM")
                    Case "01", "02", "03"
                        '1から3月分
                        pm.gﾈﾝﾄﾞ = CDate(CDbl(Left(pm.gﾈﾝｹﾞﾂ, 4)) - 1 & "/01/01")
                    Case "04", "05", "06", "07", "08", "09", "10", "11", "12"
                        '4月～12月
                        pm.gﾈﾝﾄﾞ = CDate(Left(pm.gﾈﾝｹﾞﾂ, 4) & "/01/01")
                End Select
            ' For C and F, months 01 to 05 still count toward the previous year; a May target
            ' gives January 1 of the previous year.
            Case "C", "F"
                Select Case pm.gﾈﾝｹﾞﾂ.ToString("MM")
                    Case "01", "02", "03", "04", "05"
                        '1から5月分
                        pm.gﾈﾝﾄﾞ = CDate(CDbl(Left(pm.gﾈﾝｹﾞﾂ, 4)) - 1 & "/01/01")
                    Case "06", "07", "08", "09", "10", "11", "12"
                        '6月～12月
                        pm.gﾈﾝﾄﾞ = CDate(Left(pm.gﾈﾝｹﾞﾂ, 4) & "/01/01")
                End Select

            Case "BZ", "EZ"
                pm.gﾈﾝﾄﾞ = CDate(CDbl(Left(pm.gﾈﾝｹﾞﾂ, 4)) - 1 & "/01/01")
        End Select

        ' gdiv is always 0 when leaving from this menu.
        pm.gdiv = 0

        ' Tells the next page to return here; the numbered return fields are cleared.
        pm.gmenu = "GMENU11.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""

        pm.gikbn1 = 0
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = ""
        pm.gskbn2 = ""
        pm.gskbn3 = ""

        '一括用期間の設定
        If Not IsDate(開始月.Text + "/01") Then
            開始月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
        End If
        ' Text that does not form a date once "/01" is appended is replaced by the target month.
        If Not IsDate(終了月.Text + "/01") Then
            終了月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")

        End If
        ' An end earlier than the start is pulled up to the start. For example, start month 07 and
        ' end month 05 of the same year become 07 to 07.
        If DateTime.Parse(開始月.Text + "/01") > DateTime.Parse(終了月.Text + "/01") Then
            終了月.Text = 開始月.Text
        End If

        pm.gﾈﾝｹﾞﾂS = DateTime.Parse(開始月.Text + "/01")
        pm.gﾈﾝｹﾞﾂE = DateTime.Parse(終了月.Text + "/01")

        ' Saved before the fields are refreshed, so the next page reads the same values this
        ' handler uses.
        Session("Param") = pm

        ' Page fields are refreshed from pm, so later code in the same handler works with the
        ' recomputed year start and period.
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
    ''' 印刷時に対象となる保険者の印刷状態を更新する
    ''' </summary>
    ''' <param name="LOG動作"></param>
    ''' <remarks></remarks>
    Private Sub Prs_印刷状況set(ByVal LOG動作 As String)
        ' Steps one month at a time from gﾈﾝｹﾞﾂS to gﾈﾝｹﾞﾂE inclusive, so a three-month period
        ' makes three status updates and three log entries. EdHcd全 is passed as the code bound,
        ' and gﾈﾝﾄﾞ as the log year.
        Dim i As Date = gﾈﾝｹﾞﾂS
        Do While i <= gﾈﾝｹﾞﾂE
            gan.GS印1(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, 0, 1, EdHcd全)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, i, HNM.Text, "事業月報", LOG動作, "")
            ' DateAdd with "M" keeps the first day of each month, since the period dates are built
            ' as day 01.
            i = DateAdd("M", 1, i)
        Loop
    End Sub

    ''' <summary>
    ''' 月Aボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 月A_Click(sender As Object, e As EventArgs) Handles 月A.Click

        ' Mode and selection are saved first so the menu can restore them if this handler
        ' redirects. Prs_ParamSet then fixes the year start and period that the input screen or
        ' print page will read.
        Prs_処理Ctrl()
        Prs_ParamSet("A")
        If 処理1.Checked = True Then
            ' mae receives the prepared parameters and runs GA0前(0) before the A input screen
            ' opens.
            mae.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            mae.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            mae.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            mae.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            mae.gdiv = gdiv
            ' The input screen is chosen by comparing the target month with two cutover months,
            ' newest first.
            mae.GA0前(0)
            '// 2023/10/31
            If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                Response.Redirect("GA0画71.aspx")
            ElseIf gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                Response.Redirect("GA0画61.aspx")
            Else
                Response.Redirect("GA0画5.aspx")
            End If
        End If
        If 処理3.Checked = True Then
            ' Only sheet 1 is marked in the print selection. The window opens when the browser
            ' runs the registered script after this response, while the status below is recorded
            ' now, on the server.
            Call PriSelSet(1)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ａ表印刷")
            Call Prs_印刷状況set("印刷処理　Ａ表")
            ' Status is re-read so the stage boxes show the print just recorded.
            Prs_状況Set()
        End If
        ' Formula PDFs follow the same cutover months as the input screens.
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
    ''' Same sequence as 月A for the BZ sheet. Codes 1 to 299 choose among four input screens by
    ''' cutover months, other codes choose between two, and targets before the earliest cutover use
    ''' the oldest screen. This handler has no formula branch.
    ''' </summary>
    Protected Sub 月BZ_Click(sender As Object, e As EventArgs) Handles 月BZ.Click
        Prs_処理Ctrl()

        Prs_ParamSet("BZ")
        If 処理1.Checked = True Then
            If gﾈﾝｹﾞﾂ >= CDate("2019/04/01") Then
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd市 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                    If gﾈﾝｹﾞﾂ >= CDate("2027/04/01") Then
                        Response.Redirect("GB0画111.aspx")
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2024/01/01") Then
                        Response.Redirect("GB0画101.aspx")
                        '//修正20220411_運用対応
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2023/04/01") Then
                        Response.Redirect("GB0画91.aspx")
                    Else
                        Response.Redirect("GB0画81.aspx")
                    End If
                Else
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
        If 処理3.Checked = True Then
            ' BZ prints as selection index 2, matching SEL_002.
            Call PriSelSet(2)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｂ表印刷")
            Call Prs_印刷状況set("印刷処理　Ｂ表")
            Prs_状況Set()
        End If
    End Sub

    ''' <summary>
    ''' The B sheet follows the same pattern as BZ, with its own cutover months, and it adds formula
    ''' PDFs chosen the same way as the input screens.
    ''' </summary>
    Protected Sub 月B_Click(sender As Object, e As EventArgs) Handles 月B.Click
        Prs_処理Ctrl()

        Prs_ParamSet("B")
        If 処理1.Checked = True Then
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd市 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                    If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                        Response.Redirect("GB0画111.aspx")
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2024/01/01") Then
                        Response.Redirect("GB0画101.aspx")
                        '//修正20220411_運用対応
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2022/04/01") Then
                        Response.Redirect("GB0画91.aspx")
                    Else
                        Response.Redirect("GB0画81.aspx")
                    End If
                Else
                    'Mod 2025/09/04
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
            ' B prints as selection index 3, matching SEL_003.
            Call PriSelSet(3)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｂ表印刷")
            Call Prs_印刷状況set("印刷処理　Ｂ表")
            Prs_状況Set()
        End If
        If 処理4.Checked = True Then
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd市 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                    If gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                        Call Window_Open("PDF/GB0画111.pdf", "計算式表示")
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2024/01/01") Then
                        Call Window_Open("PDF/GB0画101.pdf", "計算式表示")
                        '//修正20220411_運用対応
                    ElseIf gﾈﾝｹﾞﾂ >= CDate("2022/04/01") Then
                        Call Window_Open("PDF/GB0画91.pdf", "計算式表示")
                    Else
                        Call Window_Open("PDF/GB0画81.pdf", "計算式表示")
                    End If
                Else
                    '//'2023/01/01追加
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
    ''' C1 has a single input screen and formula PDF whatever the month; printing marks selection
    ''' index 4.
    ''' </summary>
    Protected Sub 月C1_Click(sender As Object, e As EventArgs) Handles 月C1.Click
        Prs_処理Ctrl()

        Prs_ParamSet("C")
        If 処理1.Checked = True Then
            Response.Redirect("GC0画61.aspx")
        End If
        If 処理3.Checked = True Then
            Call PriSelSet(4)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｃ表（１）印刷")
            Call Prs_印刷状況set("印刷処理　Ｃ表（１）")
            Prs_状況Set()
        End If
        If 処理4.Checked Then
            Call Window_Open("PDF/GC0画61.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' C2 works like C1 with its own screen; printing marks selection index 5.
    ''' </summary>
    Protected Sub 月C2_Click(sender As Object, e As EventArgs) Handles 月C2.Click
        Prs_処理Ctrl()

        Prs_ParamSet("C")
        If 処理1.Checked = True Then
            Response.Redirect("GC0画52.aspx")
        End If
        If 処理3.Checked = True Then
            Call PriSelSet(5)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｃ表（２）印刷")
            Call Prs_印刷状況set("印刷処理　Ｃ表（２）")
            Prs_状況Set()
        End If
        If 処理4.Checked Then
            Call Window_Open("PDF/GC0画52.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' C3 works like C1 with its own screen; printing marks selection index 6.
    ''' </summary>
    Protected Sub 月C3_Click(sender As Object, e As EventArgs) Handles 月C3.Click
        Prs_処理Ctrl()

        Prs_ParamSet("C")
        If 処理1.Checked = True Then
            Response.Redirect("GC0画53.aspx")
        End If
        If 処理3.Checked = True Then
            Call PriSelSet(6)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｃ表（３）印刷")
            Call Prs_印刷状況set("印刷処理　Ｃ表（３）")
            Prs_状況Set()
        End If
        If 処理4.Checked Then
            Call Window_Open("PDF/GC0画53.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' EZ input shares the E input screen and is told apart by gikbn1 = 2. The parameters must be
    ''' stored again because Prs_ParamSet already saved pm without it.
    ''' </summary>
    Protected Sub 月EZ_Click(sender As Object, e As EventArgs) Handles 月EZ.Click
        Prs_処理Ctrl()

        Prs_ParamSet("EZ")

        If 処理1.Checked = True Then
            pm.gikbn1 = 2
            Session("Param") = pm
            '//修正20220411_運用対応
            If gﾈﾝｹﾞﾂ >= CDate("2019/04/01") Then
                Response.Redirect("GE0画6.aspx")
            Else
                Response.Redirect("GE0画5.aspx")
            End If
        End If
        ' The E経理 tick travels as gikbn3 so the print page can see it; EZ prints as selection
        ' index 7.
        If 処理3.Checked = True Then
            '//経理課のチックの状態を保持させる
            If E経理.Checked Then
                pm.gikbn3 = 1
            Else
                pm.gikbn3 = 0
            End If
            Session("Param") = pm

            Call PriSelSet(7)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｅ表印刷")
            Call Prs_印刷状況set("印刷処理　Ｅ表")
            Prs_状況Set()

        End If
    End Sub

    ''' <summary>
    ''' The E sheet chooses between two input screens and PDFs by one cutover month; printing
    ''' carries the E経理 tick in gikbn3 and marks selection index 8.
    ''' </summary>
    Protected Sub 月E_Click(sender As Object, e As EventArgs) Handles 月E.Click
        Prs_処理Ctrl()
        Prs_ParamSet("E")
        If 処理1.Checked = True Then
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                Response.Redirect("GE0画6.aspx")
            Else
                Response.Redirect("GE0画5.aspx")
            End If
        End If
        If 処理3.Checked = True Then
            '//経理課のチックの状態を保持させる
            If E経理.Checked Then
                pm.gikbn3 = 1
            Else
                pm.gikbn3 = 0
            End If
            Session("Param") = pm

            Call PriSelSet(8)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｅ表印刷")
            Call Prs_印刷状況set("印刷処理　Ｅ表")
            Prs_状況Set()
        End If

        If 処理4.Checked Then
            If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                Call Window_Open("PDF/GE0画6.pdf", "計算式表示")
            Else
                Call Window_Open("PDF/GE0画5.pdf", "計算式表示")
            End If

        End If
    End Sub

    ''' <summary>
    ''' F1 has a single input screen and PDF; printing marks selection index 9.
    ''' </summary>
    Protected Sub 月F1_Click(sender As Object, e As EventArgs) Handles 月F1.Click
        Prs_処理Ctrl()

        Prs_ParamSet("F")
        If 処理1.Checked = True Then
            Response.Redirect("GF0画61.aspx")
        End If
        If 処理3.Checked = True Then
            Call PriSelSet(9)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｆ表（１）印刷")
            Call Prs_印刷状況set("印刷処理　Ｆ表（１）")
            Prs_状況Set()
        End If
        If 処理4.Checked = True Then
            Call Window_Open("PDF/GF0画61.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' F2 has a single input screen and PDF; printing marks selection index 10.
    ''' </summary>
    Protected Sub 月F2_Click(sender As Object, e As EventArgs) Handles 月F2.Click
        Prs_処理Ctrl()

        Prs_ParamSet("F")
        If 処理1.Checked = True Then
            Response.Redirect("GF0画52.aspx")
        End If
        If 処理3.Checked = True Then
            Call PriSelSet(10)
            Call Window_Open("GPRINT.aspx?P=G", "月報Ｆ表（２）印刷")
            Call Prs_印刷状況set("印刷処理　Ｆ表（２）")
            Prs_状況Set()
        End If
        If 処理4.Checked = True Then
            Call Window_Open("PDF/GF0画52.pdf", "計算式表示")
        End If
    End Sub

    '20203/11_20
    Protected Sub 月C般_Click(sender As Object, e As EventArgs) Handles 月C般.Click
        ' The general-part prints open directly, without updating the print selection or recording
        ' status.
        Call Window_Open("GPRINT.aspx?P=CIP", "月報Ｃ表一般分印刷")
    End Sub
    Protected Sub 月F般_Click(sender As Object, e As EventArgs) Handles 月F般.Click
        Call Window_Open("GPRINT.aspx?P=FIP", "月報Ｆ表一般分印刷")
    End Sub
    ''' <summary>
    ''' This button only shows an alert and does nothing else.
    ''' </summary>
    Protected Sub 月70般_Click(sender As Object, e As EventArgs) Handles 月70般.Click
        '★７０歳以上一般分２割負担者一覧の処理
        Call JMsgBox("70歳以上一般分２割負担者", "まだ動作しません。")

    End Sub
    '7/21追加
    Protected Sub 別添1_Click(sender As Object, e As EventArgs) Handles 別添1.Click
        ' Only gmenu3 names this page, so the next page returns here through that field. Redirect
        ' with False lets this request finish normally instead of ending the response.
        pm.gmenu = ""
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = "GMENU11.aspx"
        Session("Param") = pm
        Response.Redirect("B1MENU11.aspx", False)
    End Sub
#End Region

    Protected Sub メモ_Click(sender As Object, e As EventArgs) Handles メモ.Click
        ' Opens the memo page in a popup; the memo caption here refreshes only on the next load.
        Call Window_Open("月報メモ.aspx", "メモ")
    End Sub
    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click
        Call Window_Open("PDF/HELP_KG1.pdf", "ヘルプ")
    End Sub

    ''' <summary>
    ''' Data I/O returns through gmenu. gikbn2 becomes 1 only for target months from the cutover on
    ''' when gopt1 is set and not "0".
    ''' </summary>
    Protected Sub データ入出力_Click(sender As Object, e As EventArgs) Handles データ入出力.Click
        pm.gmenu = "GMENU11.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        If gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
            If pm.gopt1 = "0" Or pm.gopt1 = "" Then
                pm.gikbn2 = 0
            Else
                pm.gikbn2 = 1

            End If
        Else
            pm.gikbn2 = 0
        End If
        Session("Param") = pm
        Response.Redirect("GFDMENU1.aspx")

    End Sub

    Protected Sub 訂正報履歴_Click(sender As Object, e As EventArgs) Handles 訂正報履歴.Click
        pm.gmenu = "GMENU11.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        ' Leaves for the correction history with this page as the return target and all other
        ' return fields cleared.
        Response.Redirect("H_訂正報一覧.aspx")
    End Sub

    Protected Sub 特殊チェック_Click(sender As Object, e As EventArgs) Handles 特殊チェック.Click
        pm.gmenu = ""
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = "GMENU11.aspx"
        Session("Param") = pm
        ' Same return set-up as 別添1; the redirect lets the request complete instead of ending the
        ' response.
        Response.Redirect("GCHK4.aspx", False)
        Exit Sub
    End Sub

    Protected Sub 進行状況確認_Click(sender As Object, e As EventArgs) Handles 進行状況確認.Click
        Window_Open("進行状況G2.aspx", "印刷画面")
    End Sub

    Protected Sub CSV出力_Click(sender As Object, e As EventArgs) Handles CSV出力.Click
        ' gikbn1 = 1 marks a CSV request from this menu; gmenu1 to gmenu3 are left as they were.
        pm.gmenu = "GMENU11.aspx"
        pm.gikbn1 = 1
        Session("Param") = pm
        Response.Redirect("CSV選択画面.aspx")
    End Sub

    ''' <summary>
    ''' 一括処理ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click

        ' Mode and selection are saved first; in mode 2 the refusal branch below overrides the
        ' saved mode.
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            ' Stage 2 not reached means input is unfinished. The message names the last input
            ' sheet for the code's range (F2 for codes 1 to 299 before the cutover, C3 otherwise),
            ' and the page switches back to mode 1 with restoring off.
            If g状況f(2) = 0 Then

                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd市 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 And gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then
                    JMsgBox("入力処理が終了していません！", "「月報Ｆ表（２）」の入力処理を行って下さい。")
                Else
                    JMsgBox("入力処理が終了していません！", "「月報Ｃ表（３）」の入力処理を行って下さい。")
                End If

                処理1.Checked = True
                処理2.Checked = False
                Mn.処理F = 1
                Mn.再設F = 0
                Session("GMENU11") = Mn
                ' Buttons are recomputed right away so the page renders in mode 1 after the
                ' refusal.
                Prs_ボタンCtrl()

                Exit Sub
            Else
                '//経理課のチックの状態を保持させる
                Prs_ParamSet("")
                ' Prs_ParamSet("") uses the A/B/E year-start rule; the E経理 tick is carried in
                ' gikbn3 as for single prints.
                If E経理.Checked Then
                    pm.gikbn3 = 1
                Else
                    pm.gikbn3 = 0
                End If
                Session("Param") = pm

                'チェックボタン（一括処理抽出）
                Dim wGCHECK As String = ""
                ' Presence flags 1 to 8 travel in the query string; for example, flags
                ' 1,1,0,0,1,1,0,0 give GCHECK.aspx?P=G1,1,1,0,0,1,1,0,0.
                wGCHECK += "GCHECK.aspx?P=G1"
                wGCHECK += "," + g有無f(1).ToString
                wGCHECK += "," + g有無f(2).ToString
                wGCHECK += "," + g有無f(3).ToString
                wGCHECK += "," + g有無f(4).ToString
                wGCHECK += "," + g有無f(5).ToString
                wGCHECK += "," + g有無f(6).ToString
                wGCHECK += "," + g有無f(7).ToString
                wGCHECK += "," + g有無f(8).ToString
                ' One log entry is written for the batch check, using the target month as both
                ' month arguments.
                cm.Log_Put(guserid, gﾈﾝｹﾞﾂ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "チェック処理（一括）", "")
                Response.Redirect(wGCHECK)
            End If
        End If

        If 処理3.Checked Then
            Prs_ParamSet("")
            '//経理課のチックの状態を保持させる
            If E経理.Checked Then
                pm.gikbn3 = 1
            Else
                pm.gikbn3 = 0
            End If
            Session("Param") = pm

            ' Any ticked box turns the batch into a selection print (999 copies the ticks);
            ' otherwise all ten sheets are marked (0).
            If SelStatus() Then
                Call PriSelSet(999)
                Call Prs_印刷状況set("印刷処理（選択）")
            Else
                Call PriSelSet(0)
                Call Prs_印刷状況set("印刷処理（一括）")
            End If
            ' Status for every month in the period is recorded before the window opens, and
            ' re-read so the page shows it.
            Call Window_Open("GPRINT.aspx?P=G", "一括印刷")
            Prs_状況Set()

        End If
    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click

        ' The original cookie string is handed back with a one-day expiry so the main menu
        ' receives the same parameters. Redirect with False lets this request finish normally.
        Response.Cookies("klparam").Value = gklpara
        Response.Cookies("klparam").Expires = DateTime.Now.AddDays(1)
        Response.Redirect("../KLKYO/KLMENU.aspx", False)
    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a named 900×750 window once the response
    ''' loads. The script key is an empty string for every call, and ScriptManager emits a given
    ''' type and key only once per response.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ScriptManager.RegisterStartupScript(Me, Me.[GetType](), "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Backslashes are escaped, and line breaks and both quote kinds are removed, so the body
        ' fits inside the single-quoted JavaScript string. The title is inserted unescaped, and
        ' the titles passed in this class contain no quotes.
        pMsg2 = pMsg2.Replace("\", "\\").Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The title doubles as the script key, so two alerts with the same title in one response
        ' show only the first.
        ScriptManager.RegisterStartupScript(Me, Me.[GetType](), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub

    ''' <summary>
    ''' Rebuilds the target month from the two drop-downs and, when it differs, stores it in the
    ''' fields and the session. On failure it restores the previous month, logs the error and
    ''' returns False.
    ''' </summary>
    Private Function SetNengetsuFromNengetsuList() As Boolean
        SetNengetsuFromNengetsuList = False
        Dim tmpNenGetsu As Date = gﾈﾝｹﾞﾂ
        ' The year is the first four characters of the selected item's value (the DateTime string
        ' stored when the list was built), and the month is the month item's value; year Y with
        ' month 7 becomes Y/7/01. This conversion sits outside the Try, so a failure here reaches
        ' Page_Load's handler instead of returning False.
        Dim selNenGetsu As Date = NenGetsuY.Items.Item(NenGetsuY.SelectedIndex).Value.Substring(0, 4) + "/" + NenGetsuM.Items.Item(NenGetsuM.SelectedIndex).Value + "/01"
        Try
            ' The session is written only when the month actually changes.
            If Not gﾈﾝｹﾞﾂ.Equals(selNenGetsu) Then
                gﾈﾝｹﾞﾂ = selNenGetsu
                pm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                Session("Param") = pm
            End If
            SetNengetsuFromNengetsuList = True
        Catch ex As Exception
            ' The earlier month is put back, so the rest of Page_Load keeps working with a valid
            ' target month.
            gﾈﾝｹﾞﾂ = tmpNenGetsu
            Dim wIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim wBrow As String = Request.Browser.Browser & Request.Browser.Version
            Dim USER As String = guserid
            If USER = "" Then
                If Not Session("USERID") Is Nothing Then
                    USER = Session("USERID")
                End If
            End If
            Dim wLOG As String = String.Format("USERIP={0} BROWSER={1} SSID={2} USER={3} {4}  {5}:{6}:{7}", _
                                               wIP, wBrow, Session.SessionID, USER, System.Reflection.MethodBase.GetCurrentMethod.Name, _
                                               ex.Source, ex.TargetSite.ToString, ex.Message)
            cm.LogWrite(wLOG)
        End Try
        Return SetNengetsuFromNengetsuList
    End Function

    ''' <summary>
    ''' Sets the report label from the log table. It starts at red 未報告 and turns black with the date
    ''' of the most recent successful report entry for the target month. Returns True when the query
    ''' completed and False after an error.
    ''' </summary>
    Private Function 県報告状態() As Boolean

        Dim oCn As OdbcDbIf = New OdbcDbIf
        Dim ReadF As Boolean = False

        Dim Sql As String = ""

        Dim dr As OdbcDataReader = Nothing
        Dim 日付 As String = ""
        県報告状態 = False
        Try
            ' The default is shown before connecting, so a failed query still leaves 未報告.
            lbl報告.Text = "未報告"
            lbl報告.Style("color") = "#FF0000"

            oCn.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            ReadF = True

            Sql = ""
            Sql &= "SELECT 日付 FROM log情報"
            Sql &= " WHERE 業務     = '事業月報'"
            Sql &= "   AND TUKI     = '" & gﾈﾝｹﾞﾂ & "'"
            Sql &= "   AND 動作内容 = '都道府県への報告（成功）'"
            ' Newest entry first; only the first row is read.
            Sql &= " ORDER BY 日付 DESC"

            dr = oCn.ExecuteSql2(Sql, -1)

            If dr.HasRows Then
                dr.Read()
                日付 = dr("日付")
            End If
            ' 日付 stays empty when no entry matched, which keeps the red 未報告 label.
            If 日付 <> "" Then
                lbl報告.Text = "報告済 " & Date.Parse(日付).ToString("yyyy/MM/dd")
                lbl報告.Style("color") = "#000000"
            End If

            dr.Dispose()
            県報告状態 = True

        Catch ex As Exception
            JMsgBox("県報告状態 ", ex.Message)
            Exit Function
        Finally
            ' The connection is closed only when it was opened.
            If ReadF = True Then
                oCn.Disconnect()
                oCn.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Handles the one year that has two list items. For that year, depending on whether the chosen
    ''' month is past 4 and which of the two label texts is selected, it moves the selection one
    ''' item down the list; in every other case it resets the period boxes to the target month.
    ''' Page_Load runs before the change handlers that call this, so a moved selection reaches
    ''' gﾈﾝｹﾞﾂ on the next postback.
    ''' </summary>
    Private Sub Gengou_Sel()

        ' The year is read from the first four characters of the item's value, the same way
        ' SetNengetsuFromNengetsuList reads it.
        If NenGetsuY.Items.Item(NenGetsuY.SelectedIndex).Value.Substring(0, 4) = "2019" Then
            If CDbl(NenGetsuM.Items.Item(NenGetsuM.SelectedIndex).Value) > 4 Then
                If NenGetsuY.Items.Item(NenGetsuY.SelectedIndex).Text.IndexOf("平成") >= 0 Then
                    NenGetsuY.SelectedIndex = NenGetsuY.SelectedIndex + 1
                Else
                    開始月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
                    終了月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
                End If
            Else

                If NenGetsuY.Items.Item(NenGetsuY.SelectedIndex).Text.IndexOf("令和") >= 0 Then
                    NenGetsuY.SelectedIndex = NenGetsuY.SelectedIndex + 1
                Else
                    開始月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
                    終了月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
                End If
            End If
        Else
            開始月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
            終了月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
        End If
    End Sub

    ''' <summary>
    ''' A month change posts back; Page_Load has already applied the new month, and this adjusts the
    ''' year selection and period boxes afterwards.
    ''' </summary>
    Protected Sub NenGetsuM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NenGetsuM.SelectedIndexChanged
        Call Gengou_Sel()
    End Sub

    ''' <summary>
    ''' A year change posts back and goes through the same adjustment as a month change.
    ''' </summary>
    Protected Sub NenGetsuY_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NenGetsuY.SelectedIndexChanged
        Call Gengou_Sel()

    End Sub
    'No.11
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles _
            SEL_001.CheckedChanged,
            SEL_002.CheckedChanged,
            SEL_003.CheckedChanged,
            SEL_004.CheckedChanged,
            SEL_005.CheckedChanged,
            SEL_006.CheckedChanged,
            SEL_007.CheckedChanged,
            SEL_008.CheckedChanged,
            SEL_009.CheckedChanged,
            SEL_010.CheckedChanged

        ' Keeps the batch button's caption in step with the ticked boxes, the same way Prs_ボタンCtrl
        ' sets it.
        If SelStatus() Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub
    ''' <summary>
    ''' True as soon as any of SEL_001 to SEL_010 is ticked; the loop stops at the first ticked box.
    ''' </summary>
    Private Function SelStatus() As Boolean
        '選択状態
        SelStatus = False
        For ii = 1 To 選択数
            Dim selN As CheckBox = Me.Page.FindControl("SEL_" + ii.ToString("000"))
            If selN.Checked Then
                SelStatus = True
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Builds the print selection and stores it in Session("PriSel") for the print page. A value of
    ''' 0 marks all ten sheets, 999 copies the ticked boxes, and any other value marks just that
    ''' index; for example, 4 gives Sel(4) = 1 and the rest 0. Sel(0) is never set.
    ''' </summary>
    Private Sub PriSelSet(ByVal wSel As Integer)

        If wSel = 0 Then
            For ii As Integer = 1 To 選択数
                ' The array grows one element per pass; the upper bound ends at 選択数.
                ReDim Preserve Psel.Sel(ii)
                Psel.Sel(ii) = 1
            Next
        Else
            If wSel = 999 Then
                For ii As Integer = 1 To 選択数
                    ReDim Preserve Psel.Sel(ii)
                    Dim selN As CheckBox = Me.Page.FindControl("SEL_" + ii.ToString("000"))
                    If selN.Checked Then
                        Psel.Sel(ii) = 1
                    Else
                        Psel.Sel(ii) = 0
                    End If
                Next
            Else

                For ii As Integer = 1 To 選択数
                    ReDim Preserve Psel.Sel(ii)
                    If ii = wSel Then
                        Psel.Sel(ii) = 1
                    Else
                        Psel.Sel(ii) = 0
                    End If
                Next
            End If
        End If
        Session("PriSel") = Psel
    End Sub

    ''' <summary>
    ''' Returns 1 when this user's lock row for the current TCD holds a lock month on or after the
    ''' target month, else 0, and also stores the result in pm.gLock and the session. The HCD comes
    ''' from the user's own KLUSER row, not from the page's current code. Any exception returns 1,
    ''' so a failed lookup locks the page.
    ''' </summary>
    Protected Function SysLock_Get() As Integer
        '強制ロック処理-------発生しない事を信じる
        Dim sDB As OdbcDbIf = New OdbcDbIf
        Dim oDR As OdbcDataReader = Nothing
        Dim SLCd As String = ""
        Dim LOKymm As String = ""
        Dim rValue As Integer = 0

        pm.gLock = 0
        Try
            ' The lock table is read from a separate database through ConnectKyo.
            sDB.ConnectKyo("klkyo", "kokuho", "DB_PASSWORD", -1)
            SLCd = ""
            SLCd += " select"
            SLCd += " ZALVANEX_YM"
            SLCd += " from KLSYSLOCK"
            SLCd += " where ZALVANEX = 1"
            SLCd += "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Single quotes in the user id are doubled so the id stays inside the SQL string
            ' literal.
            SLCd += "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            SLCd += ";"

            oDR = sDB.ExecuteSql2(SLCd, -1)

            If oDR.HasRows Then
                oDR.Read()
                If Not IsDBNull(oDR("ZALVANEX_YM")) Then
                    ' The lock month is stored as a year-month string, and "/01" turns it into a
                    ' date; a null or unparsable value counts as unlocked.
                    LOKymm = oDR("ZALVANEX_YM") & "/01"
                Else
                    LOKymm = ""
                End If
                If Not IsDate(LOKymm) Then
                    rValue = 0
                    pm.gLock = 0
                ElseIf Date.Parse(LOKymm) >= gﾈﾝｹﾞﾂ Then
                    rValue = 1
                    pm.gLock = 1
                Else
                    rValue = 0
                    pm.gLock = 0
                End If
            Else
                rValue = 0
                pm.gLock = 0
            End If
            Session("Param") = pm

        Catch ex As Exception
            ' On error the result is forced to locked, and the alert shows the message.
            rValue = 1
            pm.gLock = 1
            Session("Param") = pm
            Call JMsgBox("SysLock_Get", ex.Message)
        Finally
            If oDR IsNot Nothing Then oDR.Dispose()
            sDB.Dispose()
            sDB.Disconnect()
        End Try
        Return rValue
    End Function

End Class
