' Runs a menu page for one prefecture, insurer code and fiscal year. From it the user displays,
' checks, prints or exports to CSV four report forms, or opens their formula PDFs. Page_Load takes
' its parameters from the klparam cookie on entry, or else from the session Param structure. It
' then refreshes, in a fixed order, the per-form data-existence flags (Prs_有無Set), the progress
' state read from 状況F (Prs_状況Set) and the enabled state of the buttons (Prs_ボタンCtrl). Menu choices
' live in Session "B2MENU71" (Mn), so the selected mode and the 複保 setting can be restored after a
' redirect. CSV export takes two steps: a form button fills hidden fields, and Button3_Click later
' builds the file under WorkPath and streams it back once 処理 comes in as ダウンロード.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class B2MENU71
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are per-request copies of the session Param values. Page_Load refills them on
    ''' every request, so a change made in a handler lasts past that request only when it is also
    ''' written to pm and stored back in Session("Param").
    ''' </summary>
    Dim guserid As String           'ユーザーID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer     '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer         '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date          '年月(西暦)
    Dim gﾈﾝﾄﾞ As Date           '年度(西暦)
    Dim gdiv As Integer             '処理ステイタス
    ''' <summary>
    ''' Holds the raw klparam cookie string. 終了_Click writes it back into the cookie, so the parent
    ''' menu receives the same parameters it sent.
    ''' </summary>
    Dim gklpara As String = ""      'パラメタ数
    Dim gken As String = ""         '政府県 ：KENPO
    Dim ggap As String = ""         '年度内 ：NENKAN
    Dim gopt1 As String = ""
    Dim gopt3 As String = ""
    ''' <summary>
    ''' Set only through SysLock_Get, and only when gopt3 is "1" or "2". When it is 1, 処理1 shows
    ''' existing data without the BET前/BET期 creation calls, and 処理2 no longer enables 一括処理.
    ''' </summary>
    Dim gLock As Integer = 0        'データ作成済ロック 0:無 1:有
    Dim gmenu As String             'メニューパラメータ
    Dim gmenu1 As String
    Dim gmenu2 As String
    Dim gmenu3 As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Holds 0/1 flags indexed by form. Index 1 is set when JISKT02 has rows for the year,
    ''' prefecture and insurer, and index 2 when JISKT22 does. Prs_ボタンCtrlFk forces indexes 1 to 99
    ''' to 1, so in 複保 mode every form counts as present.
    ''' </summary>
    Dim g有無f1(99) As Integer
    ''' <summary>
    ''' Holds progress flags taken from the 状況F row. Index 2 is 1 when the row has 完了f or ﾁｪｯｸf set.
    ''' It decides the wording of the print confirmation and whether 一括処理 may start a check.
    ''' </summary>
    Dim g状況f(10) As Integer

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct
    Dim mae As New ClsMaeb
    Dim ban As New ClsBan
    ''' <summary>
    ''' Mn is the ClsCommon.MenuF value kept in Session("B2MENU71"). It carries the selected mode,
    ''' the 複保 flag and the four per-form selection flags across redirects.
    ''' </summary>
    Dim Mn As New ClsCommon.MenuF

    Dim csvDate1 As Date
    Dim csvDate2 As Date
    ''' <summary>
    ''' HCD ranges. The 組 range, 300 to 887, is passed to every data creation, print and status
    ''' call. In single-insurer mode the buttons unlock only when the current HCD lies inside it.
    ''' GetTopHcd searches above EdHcd市, which is 299.
    ''' </summary>
    Private Const StHcd全 As Integer = 1
    Private Const EdHcd全 As Integer = 887
    Private Const StHcd市 As Integer = 1
    Private Const EdHcd市 As Integer = 299
    Private Const StHcd組 As Integer = 300
    Private Const EdHcd組 As Integer = 887
    ''' <summary>
    ''' Filled by PriSelSet and stored as Session("PriSel") just before a print window is opened.
    ''' </summary>
    Dim Psel As New ClsCommon.PriSel_Struct
    ''' <summary>
    ''' Must match the number of SEL_nnn checkboxes, because the loops build the names SEL_001 to
    ''' SEL_004 and cast the FindControl result without a null check.
    ''' </summary>
    Private Const 選択数 As Integer = 4

    ''' <summary>
    ''' Has the same field layout as ClsCommon.MenuF, but Mn and the session item are declared as
    ''' ClsCommon.MenuF rather than this structure.
    ''' </summary>
    Private Structure MenuF
        Dim 処理F As Integer
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String
        Dim 再設F As Integer
        Dim 選択F() As Integer
    End Structure
    ''' <summary>
    ''' Order matters here. Parameters come first (from the cookie, otherwise the session), then the
    ''' copy into the globals, then first-render setup, then the restore of Mn, then the lock. The
    ''' three Prs_ calls run last because Prs_ボタンCtrl reads the flags the other two fill.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim para1 As String = ""
        Dim pPara() As String

        ' The cookie is consumed once. A value with at least 8 comma-separated fields seeds a
        ' fresh Param. A shorter value is ignored and left in place, and the existing session copy
        ' is used instead.
        If Not Request.Cookies("klparam") Is Nothing Then
            para1 = Request.Cookies("klparam").Value                        'パラメタ文字列取得
            pPara = para1.Split(",")

            If pPara.Length >= 8 Then
                ' A blank first field leaves the globals at their defaults. The cookie is still
                ' expired and pm is still stored, carrying those defaults.
                If pPara(0) = Nothing Then

                Else
                    guserid = pPara(0)
                    ' CInt and CDate throw on a field that is not numeric or not a date. No
                    ' handler surrounds this code, so a malformed cookie fails the request.
                    gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = CInt(pPara(1))
                    gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(pPara(2))
                    gﾈﾝｹﾞﾂ = CDate(pPara(3))
                    gﾈﾝﾄﾞ = CDate(pPara(4))
                    gdiv = CInt(pPara(5))
                    gken = pPara(6)
                    ggap = pPara(7)
                    ' gopt3 is read only when the cookie has at least 13 fields. Otherwise it
                    ' stays "", and no lock is then looked up.
                    If pPara.Length > 12 Then gopt3 = pPara(12)
                End If
                '
                Response.Cookies("klparam").Value = Nothing
                Response.Cookies("klparam").Expires = System.DateTime.Now.AddDays(-1)
                '
                pm.gklpara = para1
                pm.guserid = guserid
                pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pm.gdiv = gdiv
                ' The gmenu fields are still unset at this point, so the new Param carries empty
                ' menu values. The gikbn and gskbn fields are reset explicitly.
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
                Session.Item("Param") = pm
            End If
        End If

        ''---------------------------------------------------------------------------
        '' Sessionのタイムアウトを判定
        ''---------------------------------------------------------------------------
        If Session.Item("Param") Is Nothing Then
            Dim ipAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim browserName As String = Request.Browser.Browser & Request.Browser.Version
            Dim userId As String = guserid

            ' A user ID stored in the session replaces guserid, which is unset unless the cookie
            ' held one.
            If (Session.Item("USERID") IsNot Nothing) Then
                userId = CType(Session.Item("USERID"), String)
            End If

            Dim LogstrBuilder As String
            LogstrBuilder = "USERIP=" & ipAddress &
                            " BROWSER=" & browserName &
                            " SSID=" & Session.SessionID &
                            " USER=" & userId
            cm.LogWrite(LogstrBuilder & " B2MENU71_timeout")

            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session.Item("Param"), ClsCommon.Param_Struct)
        End If
        '
        gklpara = pm.gklpara
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' An HCD of 0 means no insurer has been chosen yet. GetTopHcd returns the lowest HCD above
        ' 299 for the prefecture, or -1 when none is found or the query fails.
        If pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = GetTopHcd()
        End If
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

        If Not IsPostBack Then

            TCD.ReadOnly = True
            TNM.ReadOnly = True
            ' ggap "1" makes HCD editable. Any other value leaves it read-only with a yellow
            ' background. Prs_ボタンCtrl later toggles Enabled, which is a separate property.
            If ggap = "1" Then
                HCD.ReadOnly = False
                HCD.BackColor = Drawing.Color.White
            Else
                HCD.ReadOnly = True
                HCD.BackColor = Drawing.Color.FromArgb(255, 255, 192)
            End If

            HNM.ReadOnly = True
            ' Only a fiscal year stored as 2019/01/01 is shown five months later: DateAdd gives
            ' 2019/06/01, and that date goes to GetWareki. Every other year is formatted from
            ' gﾈﾝﾄﾞ as it is.
            If gﾈﾝﾄﾞ = CDate("2019/01/01") Then
                NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
            Else
                NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            End If
            ' The prefecture code is zero-padded to two digits, for example 1 becomes "01". That
            ' text is then placed unquoted in the Refer condition "TCD = 01".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")

            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' The insurer code is padded to three digits, for example 5 becomes "005". The padded
            ' text is used in the name lookup and shown in the box.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")


            状況1.ReadOnly = True
            状況2.ReadOnly = True
            状況3.ReadOnly = True
            矢1.ReadOnly = True
            矢2.ReadOnly = True

            開始月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月分"
            終了月.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月"
            開始月.ReadOnly = True
            終了月.ReadOnly = True
            複保.Visible = True
            複数保険者設定.Visible = True

            ' Runs on every first render and sets 運用環境.SYSTEM to 2. No error handler surrounds it,
            ' so a connection or SQL failure aborts the page load.
            Dim cn As New OdbcDbIf
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            cn.ExecuteSql("UPDATE 運用環境 SET SYSTEM = 2;", -1)
            cn.Disconnect()
        End If

        ' With no saved menu, Mn starts at mode 1 with all flags 0. 選択F grows one slot at a time
        ' to indexes 0 to 4, and only 1 to 4 are used.
        If Session.Item("B2MENU71") Is Nothing Then
            Mn.処理F = 1
            Mn.県計F = 0
            Mn.複保F = 0
            Mn.継続F = ""
            Mn.再設F = 0
            For i As Integer = 1 To 選択数
                ReDim Preserve Mn.選択F(i)
                Mn.選択F(i) = 0
            Next

            Session.Item("B2MENU71") = Mn
        Else
            Mn = CType(Session.Item("B2MENU71"), ClsCommon.MenuF)
            ' 再設F is 1 only when the last handler asked for a restore: Prs_処理Ctrl in mode 1 or 2,
            ' or 複数保険者設定_Click. The radio buttons are then rebuilt from 処理F.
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
                If Mn.複保F = 1 Then
                    複保.Checked = True
                Else
                    複保.Checked = False
                End If
                ' Restores only ticked selections. A box already checked stays checked even when
                ' 選択F holds 0.
                For i As Integer = 1 To 選択数
                    If Mn.選択F(i) = 1 Then
                        CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True
                    End If
                Next

            End If

            ' Clearing 再設F and saving again makes the restore happen once, not on every later
            ' postback.
            Mn.再設F = 0
            Session.Item("B2MENU71") = Mn
        End If
        ''データ作成済の場合は事後補正のみ可
        If gopt3 = "1" Or gopt3 = "2" Then
            ' Any other gopt3 value leaves gLock at 0, so the data-creation steps and mode 2 stay
            ' available.
            gLock = SysLock_Get()
        End If

        ' Prs_有無Set fills g有無f1 and Prs_状況Set fills g状況f. Prs_ボタンCtrl reads both, so it has to run
        ' after them.
        Prs_有無Set()
        Prs_状況Set()
        Prs_ボタンCtrl()

    End Sub

    ''' <summary>
    ''' Clears all five confirm scripts and then sets only those for the current mode. Prs_ボタンCtrl
    ''' calls it right after switching everything off, so a mode change never leaves an old prompt
    ''' behind.
    ''' </summary>
    Private Sub Prs_ClientCtrl()
        別02.OnClientClick = ""
        別02021.OnClientClick = ""
        別02022.OnClientClick = ""
        別02023.OnClientClick = ""
        一括処理.OnClientClick = ""

        If 処理2.Checked = True Then
            一括処理.OnClientClick = "return confirm('一括チェック処理を行いますか？');"
        End If
        ' Print mode picks one of four prompts. Whether any SEL box is checked chooses between
        ' selective and bulk. g状況f(2) adds a warning when the check step is not complete.
        If 処理3.Checked = True Then
            If SelStatus() = True Then
                If g状況f(2) = 1 Then
                    一括処理.OnClientClick = "return confirm('選択印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが選択印刷処理を行いますか？');"
                End If
            Else
                If g状況f(2) = 1 Then
                    一括処理.OnClientClick = "return confirm('一括印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが一括印刷処理を行いますか？');"
                End If
            End If

        End If
        ' In CSV mode each form button asks before its hidden fields are filled for export.
        If 処理4.Checked = True Then
            別02.OnClientClick = "return confirm('「別添２」のＣＳＶ出力を行いますか？');"
            別02021.OnClientClick = "return confirm('「別添２－２（１）」のＣＳＶ出力を行いますか？');"
            別02022.OnClientClick = "return confirm('「別添２－２（２）」のＣＳＶ出力を行いますか？');"
            別02023.OnClientClick = "return confirm('「別添２－２（３）」のＣＳＶ出力を行いますか？');"
        End If
    End Sub

    ''' <summary>
    ''' Copies the on-screen choices into Mn and Session("B2MENU71"), and prepares pm for the next
    ''' page. Every form button, 一括処理 and 複数保険者設定 call it before acting.
    ''' </summary>
    Private Sub Prs_処理Ctrl()

        ' Only modes 1 and 2 request a restore, since those handlers redirect away. The next
        ' Page_Load then reselects the mode from Mn.
        If 処理1.Checked = True Or 処理2.Checked = True Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If
        ' The tests run in order, so if several radios were checked the highest-numbered one
        ' decides 処理F.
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
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        For i As Integer = 1 To 選択数
            ReDim Preserve Mn.選択F(i)
            ' 選択F is rebuilt from the four SEL checkboxes as 1 or 0. For example, with only
            ' SEL_003 ticked, indexes 1 to 4 become 0, 0, 1, 0.
            Mn.選択F(i) = IIf(CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True, 1, 0)
        Next

        Session.Item("B2MENU71") = Mn

        ''一括印刷の場合　且つ　複保　の場合は台帳にも適用する
        If 処理3.Checked = True And 複保.Checked = True Then
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If
        pm.gmenu = "B2MENU71.aspx"
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = ""
        pm.gskbn2 = ""
        pm.gskbn3 = ""

        ' The existence flags travel in pm, so later pages receive which of JISKT02 and JISKT22
        ' had rows.
        pm.gB2 = g有無f1(1)
        pm.gB22 = g有無f1(2)

        Session.Item("Param") = pm     '' パラメータ受け渡し 七十一頁情報 75歳以上
    End Sub
    Private Sub Prs_有無Set()
        Dim Db_pp As New OdbcDbIf

        Dim i As Integer
        ' All 100 flags are cleared first, so a flag left over from a previous insurer cannot
        ' survive an HCD change.
        For i = 0 To 99
            g有無f1(i) = 0
        Next

        '
        Try
            ''
            If Exist(1, "JISKT02", "HCD", "NENDO ='" & gﾈﾝﾄﾞ & "'" & " And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = True Then
                ' Exist with pKbn 1 returns True when the query returns any row. gﾈﾝﾄﾞ is
                ' concatenated inside quotes using its default string conversion.
                g有無f1(1) = 1
            End If

            If Exist(1, "JISKT22", "HCD", "NENDO ='" & gﾈﾝﾄﾞ & "'" & " And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = True Then
                g有無f1(2) = 1
            End If

            If g有無f1(1) = 1 Then
                有無B02.Text = "有"
                有無B02.ForeColor = Drawing.Color.Blue
            Else
                有無B02.Text = "無"
                有無B02.ForeColor = Drawing.Color.Red
            End If

            ' The three 2-2 forms share the JISKT22 flag, so their labels always show the same 有
            ' or 無.
            If g有無f1(2) = 1 Then
                有無B02021.Text = "有"
                有無B02021.ForeColor = Drawing.Color.Blue
                有無B02022.Text = "有"
                有無B02022.ForeColor = Drawing.Color.Blue
                有無B02023.Text = "有"
                有無B02023.ForeColor = Drawing.Color.Blue
            Else
                有無B02021.Text = "無"
                有無B02021.ForeColor = Drawing.Color.Red
                有無B02022.Text = "無"
                有無B02022.ForeColor = Drawing.Color.Red
                有無B02023.Text = "無"
                有無B02023.ForeColor = Drawing.Color.Red
            End If

        Catch ex As Exception
            ' Exist rethrows query errors with an "Exist " prefix. They surface here as an alert,
            ' and flags set before the failure keep their values.
            JMsgBox("有無Set", ex.Message)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Reads the single 状況F row with DIV 'S' for the year, prefecture and insurer. It colours the
    ''' three stage boxes and arrows and sets g状況f. 完了f takes precedence over ﾁｪｯｸf, and ﾁｪｯｸf over
    ''' 画面f.
    ''' </summary>
    Private Sub Prs_状況Set()

        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim mySQL As String = ""

        Dim cn As New OdbcDbIf
        Dim IsOpen As Boolean = False

        mySQL = "Select"
        mySQL = mySQL & " *"
        mySQL = mySQL & " From 状況F"
        mySQL = mySQL & " Where NENDO =" & "'" & gﾈﾝﾄﾞ & "'"
        mySQL = mySQL & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        mySQL = mySQL & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        mySQL = mySQL & "   And DIV =" & "'" & "S" & "'"
        mySQL = mySQL & ";"


        For i As Integer = 0 To 10
            g状況f(i) = 0
        Next i
        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            IsOpen = True
            rs = cn.ExecuteSql2(mySQL, -1)
            ' Only the first row is read, even if the query returns several.
            If rs.HasRows Then
                rs.Read()

                ' The date is shown as the GetWareki text of its yyyyMMdd form, then "年", then the
                ' month and day as "M月d日 ", then the stored time text.
                If IsDate(rs("ﾁｪｯｸ日付")) = True Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(rs("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & "年" & Format(rs("ﾁｪｯｸ日付"), "M月d日 ") & rs("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If

                If IsDate(rs("印刷日付")) = True Then
                    印刷日時.Text = cm.GetWareki(Format(rs("印刷日付"), "yyyyMMdd").ToString) & "年" & Format(rs("印刷日付"), "M月d日 ") & rs("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If

                ' A completed row turns on all three flags. A row with only ﾁｪｯｸf gives 1,1,0, and
                ' a row with 画面f of 0 or 1 gives 1,0,0.
                If rs("完了f") = 1 Then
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
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                ElseIf rs("ﾁｪｯｸf") = 1 Then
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
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                ElseIf rs("画面f") = 1 Or rs("画面f") = 0 Then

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
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0

                End If
            Else
                ' When no row exists, ban.JT2作 is asked to create one. If it fails, an alert is
                ' shown and the method exits; Finally still runs and disconnects, because IsOpen
                ' is True.
                If ban.JT2作(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組) = True Then
                Else
                    JMsgBox("状況ファイル", "作成に失敗しました。")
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
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
            End If

            ' On the normal path the code disconnects and clears IsOpen, so Finally does not
            ' disconnect a second time. The reader is disposed here, and cn is disposed in
            ' Finally.
            cn.Disconnect()
            IsOpen = False
            rs.Dispose()
        Catch ex As Exception
            ' On an error the alert shows the message. Flags set before the failure stay set, and
            ' Finally closes the connection if it is still open.
            JMsgBox("状況Set", ex.Message)
        Finally
            If IsOpen = True Then
                cn.Disconnect()
                If rs IsNot Nothing Then
                    rs.Dispose()
                End If
            End If
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Switches on every form button, 一括処理, the month fields and all four SEL boxes. It is the
    ''' mirror image of Prs_ボタンCtrlOff.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()

        別02.Enabled = True
        別02.ForeColor = Drawing.Color.Black
        有無B02.Visible = True
        別02021.Enabled = True
        別02021.ForeColor = Drawing.Color.Black
        有無B02021.Visible = True
        別02022.Enabled = True
        別02022.ForeColor = Drawing.Color.Black
        有無B02022.Visible = True
        別02023.Enabled = True
        別02023.ForeColor = Drawing.Color.Black
        有無B02023.Visible = True

        一括処理.Enabled = True
        一括処理.ForeColor = Drawing.Color.Navy

        開始月.ReadOnly = False
        終了月.ReadOnly = False
        開始月.BackColor = Drawing.Color.White
        終了月.BackColor = Drawing.Color.White

        For Each No As Integer In {1, 2, 3, 4}
            CType(Page.FindControl("SEL_" & No.ToString("000")), CheckBox).Enabled = True
        Next

    End Sub
    ''' <summary>
    ''' Sets the baseline for Prs_ボタンCtrl: everything disabled and the existence labels hidden. SEL
    ''' checks are cleared unless print mode is selected, so selections survive only while printing.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()
        別02.Enabled = False
        別02.ForeColor = Drawing.Color.Gray
        有無B02.Visible = False
        別02021.Enabled = False
        別02021.ForeColor = Drawing.Color.Gray
        有無B02021.Visible = False
        別02022.Enabled = False
        別02022.ForeColor = Drawing.Color.Gray
        有無B02022.Visible = False
        別02023.Enabled = False
        別02023.ForeColor = Drawing.Color.Gray
        有無B02023.Visible = False

        一括処理.Enabled = False
        一括処理.ForeColor = Drawing.Color.Gray

        開始月.ReadOnly = True
        終了月.ReadOnly = True
        開始月.BackColor = Drawing.Color.FromArgb(255, 255, 192)
        終了月.BackColor = Drawing.Color.FromArgb(255, 255, 192)
        For Each No As Integer In {1, 2, 3, 4}
            CType(Page.FindControl("SEL_" & No.ToString("000")), CheckBox).Enabled = False
            If 処理3.Checked = False Then
                CType(Page.FindControl("SEL_" & No.ToString("000")), CheckBox).Checked = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Starts from all-off and then enables a subset. In single-insurer mode, with HCD in the 組
    ''' range, modes 1 (unlocked) and 5 enable all four form buttons. Modes 3 and 4, and mode 1 when
    ''' locked, enable only forms whose data exists. Page_Load, every mode or 複保 change and HCD
    ''' changes all call it.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        Prs_ボタンCtrlOff()
        Prs_ClientCtrl()

        ' A blank HCD, for example after leaving 複保 mode, which clears it, is refilled from the
        ' current insurer code, and its name is looked up again.
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' 複保 mode follows its own rules and skips every single-insurer check below.
        If 複保.Checked = True Then
            Prs_ボタンCtrlFk()
            Exit Sub
        End If

        ' Enabled is set here. The ReadOnly state chosen on first render from ggap still applies.
        HCD.Enabled = True
        HCD.BackColor = Drawing.Color.White
        複数保険者設定.Enabled = False
        複数保険者設定.ForeColor = Drawing.Color.Gray

        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' The existence labels show only when HCD lies in the 組 range. For example, 305 shows them
        ' and 120 keeps them hidden, since Prs_ボタンCtrlOff has just hidden them.
        If 複保.Checked = False And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd組) Then
            有無B02.Visible = True
            有無B02021.Visible = True
            有無B02022.Visible = True
            有無B02023.Visible = True
        End If

        ''組合特定　のため開始月　終了月　は設定不要
        ''目次コントロール
        If ((処理1.Checked = True And gLock = 0) Or 処理5.Checked = True) AndAlso (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd組) Then
            別02.Enabled = True
            別02.ForeColor = Drawing.Color.Black
            別02021.Enabled = True
            別02021.ForeColor = Drawing.Color.Black
            別02022.Enabled = True
            別02022.ForeColor = Drawing.Color.Black
            別02023.Enabled = True
            別02023.ForeColor = Drawing.Color.Black
        End If
        ' Only forms whose data exists are enabled, and SEL boxes only in print mode. For example,
        ' with g有無f1(1)=1 and g有無f1(2)=0 in mode 3, 別02 and SEL_001 are enabled while SEL_002 to
        ' SEL_004 stay disabled.
        If 処理3.Checked = True Or 処理4.Checked = True Or (処理1.Checked = True And gLock = 1) Then

            If g有無f1(1) = 1 Then
                別02.Enabled = True
                別02.ForeColor = Drawing.Color.Black
                If 処理3.Checked = True Then
                    SEL_001.Enabled = True
                End If
            End If
            If g有無f1(2) = 1 Then
                別02021.Enabled = True
                別02021.ForeColor = Drawing.Color.Black
                If 処理3.Checked = True Then
                    SEL_002.Enabled = True
                End If
                別02022.Enabled = True
                別02022.ForeColor = Drawing.Color.Black
                If 処理3.Checked = True Then
                    SEL_003.Enabled = True
                End If
                別02023.Enabled = True
                別02023.ForeColor = Drawing.Color.Black
                If 処理3.Checked = True Then
                    SEL_004.Enabled = True
                End If
            End If

            ' A disabled box is unchecked, so SelStatus and PriSelSet(999) cannot pick up a form
            ' that cannot be printed.
            For Each No As Integer In {1, 2, 3, 4}
                If CType(Page.FindControl("SEL_" & No.ToString("000")), CheckBox).Enabled = False Then
                    CType(Page.FindControl("SEL_" & No.ToString("000")), CheckBox).Checked = False
                End If
            Next
        End If
        ' 一括処理 works in check mode (when unlocked) or print mode, and only for an HCD in the 組
        ' range.
        If ((処理2.Checked = True And gLock = 0) Or 処理3.Checked = True) And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd組) Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If
        ' The button label follows SelStatus: "選択処理" when any SEL box is ticked, otherwise "一括処理".
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub
    ''' <summary>
    ''' In 複保 mode the single HCD is cleared and locked, the name shows 複数保険者処理, and the status
    ''' dates are blanked. All existence flags are forced to 1, so modes 3, 4 and 5 enable every
    ''' form. Mode 1 enables none, and 一括処理 is not limited by the HCD range.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()
        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Drawing.Color.Green

        HCD.Enabled = False
        HCD.BackColor = Drawing.Color.FromArgb(255, 255, 192)
        HCD.Text = ""
        HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        For i As Integer = 1 To 99
            g有無f1(i) = 1
        Next

        If 処理3.Checked = True Or 処理4.Checked = True Or 処理5.Checked = True Then

            If g有無f1(1) = 1 Then
                別02.Enabled = True
                別02.ForeColor = Drawing.Color.Black
                If 処理3.Checked Then
                    SEL_001.Enabled = True
                End If
            End If
            If g有無f1(2) = 1 Then
                別02021.Enabled = True
                別02021.ForeColor = Drawing.Color.Black
                If 処理3.Checked Then
                    SEL_002.Enabled = True
                End If
                別02022.Enabled = True
                別02022.ForeColor = Drawing.Color.Black
                If 処理3.Checked Then
                    SEL_003.Enabled = True
                End If
                別02023.Enabled = True
                別02023.ForeColor = Drawing.Color.Black
                If 処理3.Checked Then
                    SEL_004.Enabled = True
                End If
            End If

        End If
        If (処理2.Checked = True And gLock = 0) Or 処理3.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If
    End Sub

    ''' <summary>
    ''' Page_Load has already run Prs_ボタンCtrl with the posted state. The change event runs it again,
    ''' and the five mode handlers and 複保 behave the same way.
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

    Protected Sub 処理5_CheckedChanged(sender As Object, e As EventArgs) Handles 処理5.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 複保_CheckedChanged(sender As Object, e As EventArgs) Handles 複保.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' A non-numeric entry reverts to the current code. A numeric one is stored in pm and the
    ''' session, then re-padded; for example "7" becomes "007". The insurer name, existence flags,
    ''' status and buttons are then recomputed in the same order as Page_Load.
    ''' </summary>
    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged

        If Not IsNumeric(HCD.Text) Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        End If
        ' IsNumeric also accepts forms such as "1e2", which CInt turns into 100, and "12.5", which
        ' CInt rounds to 12.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        Session.Item("Param") = pm
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

        Prs_有無Set()
        Prs_状況Set()
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Prs_処理Ctrl runs first, so the mode and selections are saved before any redirect or print.
    ''' The blocks below then act on whichever mode is checked.
    ''' </summary>
    Protected Sub 別02_Click(sender As Object, e As EventArgs) Handles 別02.Click
        Prs_処理Ctrl()

        If 処理1.Checked = True Then            '表示処理

            ' Data for JISKT02 is built with BET前 and then BET期 only while no lock is set. When
            ' locked, the display shows the data that already exists.
            If gLock = 0 Then
                ''表示前にデータ作成処理
                mae.Open()
                mae.BET前("JISKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET期("JISKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.Close()
            End If

            ' A fiscal year on or after 2025/01/01 opens JT02画7, and an earlier one opens JT02画6.
            ' The redirect ends the request, so the later mode blocks are skipped.
            If gﾈﾝﾄﾞ >= CDate("2025/01/01") Then
                Response.Redirect("JT02画7.aspx")
            Else
                Response.Redirect("JT02画6.aspx")
            End If

        End If
        If 処理3.Checked Then               '印刷処理
            ' Marks only form 1 for printing. The print window opens through a startup script
            ' after this response, and JT2印 and the log call run first.
            PriSelSet(1)        '0:一括　選択1～4:単一選択
            Window_Open("BPRINT.aspx?P=S", "別添２印刷")
            ban.JT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "印刷処理　別添２（実績報告）", "")
            ' Re-reads 状況F so the stage boxes show the state after printing.
            Prs_状況Set()

        End If
        If 処理4.Checked Then               'ＣＳＶ処理

            ' Only fills hidden fields with the form code "JB2" and the file name. The file itself
            ' is produced when Button3_Click later receives 処理 as 出力処理.
            CSVFILE_NAME_SET(Mn.複保F, "JB2", "別添２（実績報告）", "実別2.csv")
            ''CSV出力処理


        End If
        If 処理5.Checked Then               '計算式

            ' Formula mode opens this form's PDF in a new window.
            Window_Open("PDF/JT02画6.pdf", "計算式表示")

        End If

    End Sub

    ''' <summary>
    ''' The three 2-2 forms share one data build: BET前 for JISKT22 and JISKT222 to JISKT225, then
    ''' BET期 for JISKT22. Each button then redirects to its own page.
    ''' </summary>
    Protected Sub 別02021_Click(sender As Object, e As EventArgs) Handles 別02021.Click
        Prs_処理Ctrl()

        If 処理1.Checked = True Then            '表示処理

            If gLock = 0 Then
                ''表示前にデータ作成処理
                mae.Open()
                mae.BET前("JISKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("JISKT222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("JISKT223", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("JISKT224", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("JISKT225", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET期("JISKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.Close()
            End If
            Response.Redirect("JT022画61.aspx")

        End If
        If 処理3.Checked Then               '印刷処理
            ' Selection index 2 matches SEL_002, the checkbox for this form.
            PriSelSet(2)        '0:一括　選択1～4:単一選択
            Window_Open("BPRINT.aspx?P=S", "別添２－２（１）印刷")
            ban.JT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "印刷処理　別添２－２（１）（実績報告）", "")
            Prs_状況Set()

        End If
        If 処理4.Checked Then               'ＣＳＶ処理
            ' The form code "JB221" selects JB02021CV in CSV出力処理.
            CSVFILE_NAME_SET(Mn.複保F, "JB221", "別添２－２（１）（実績報告）", "実別2-2(1).csv")
            ''CSV出力処理

        End If
        If 処理5.Checked Then               '計算式

            Window_Open("PDF/JT022画61.pdf", "計算式表示")

        End If

    End Sub

    ''' <summary>
    ''' Follows the same pattern as 別02021_Click. It uses print index 3, form code "JB222" and page
    ''' JT022画62.
    ''' </summary>
    Protected Sub 別02022_Click(sender As Object, e As EventArgs) Handles 別02022.Click
        Prs_処理Ctrl()

        If 処理1.Checked = True Then            '表示処理

            If gLock = 0 Then
                ''表示前にデータ作成処理
                mae.Open()
                mae.BET前("JISKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("JISKT222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("JISKT223", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("JISKT224", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("JISKT225", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET期("JISKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.Close()
            End If

            Response.Redirect("JT022画62.aspx")

        End If
        If 処理3.Checked Then               '印刷処理
            ' Selection index 3 matches SEL_003.
            PriSelSet(3)        '0:一括　選択1～4:単一選択
            Window_Open("BPRINT.aspx?P=S", "別添２－２（２）印刷")
            ban.JT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "印刷処理　別添２－２（２）（実績報告）", "")
            Prs_状況Set()

        End If
        If 処理4.Checked Then               'ＣＳＶ処理

            CSVFILE_NAME_SET(Mn.複保F, "JB222", "別添２－２（２）（実績報告）", "実別2-2(2).csv")
            ''CSV出力処理

        End If
        If 処理5.Checked Then               '計算式

            Window_Open("PDF/JT022画62.pdf", "計算式表示")

        End If

    End Sub


    ''' <summary>
    ''' Follows the same pattern with print index 4, form code "JB223" and page JT022画63.
    ''' </summary>
    Protected Sub 別02023_Click(sender As Object, e As EventArgs) Handles 別02023.Click
        Prs_処理Ctrl()

        If 処理1.Checked = True Then            '表示処理

            If gLock = 0 Then
                ''表示前にデータ作成処理
                mae.Open()
                mae.BET前("JISKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("JISKT222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("JISKT223", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("JISKT224", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("JISKT225", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET期("JISKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.Close()
            End If
            Response.Redirect("JT022画63.aspx")

        End If
        If 処理3.Checked Then               '印刷処理
            ' Selection index 4 matches SEL_004.
            PriSelSet(4)        '0:一括　選択1～4:単一選択
            Window_Open("BPRINT.aspx?P=S", "別添２－２（３）印刷")
            ban.JT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "印刷処理　別添２－２（３）（実績報告）", "")
            Prs_状況Set()


        End If
        If 処理4.Checked Then               'ＣＳＶ処理

            CSVFILE_NAME_SET(Mn.複保F, "JB223", "別添２－２（３）（実績報告）", "実別2-2(3).csv")
            ''CSV出力処理

        End If
        If 処理5.Checked Then               '計算式

            Window_Open("PDF/JT022画63.pdf", "計算式表示")

        End If

    End Sub
    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click

        ' Opens the help PDF in a separate window through Window_Open.
        Window_Open("PDF/HELP_KB22J.pdf", "ヘルプ")

    End Sub

    Protected Sub 進行状況確認_Click(sender As Object, e As EventArgs) Handles 進行状況確認.Click
        ' Opens the progress page in a separate window.
        Window_Open("進行状況BJ.aspx", "印刷画面")
    End Sub

    '複保の場合はメニュー設定画面に行き保険者コードを指定する。
    Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click
        ' Saves the current choices, then sets 再設F to 1 again. Prs_処理Ctrl clears it outside modes
        ' 1 and 2, and setting it here lets the page restore the mode and the 複保 tick after
        ' 複数選択.aspx.
        Prs_処理Ctrl()

        pm.gmenu = "B2MENU71.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session.Item("Param") = pm
        Mn.再設F = 1
        Session.Item("B2MENU71") = Mn
        Response.Redirect("複数選択.aspx")
    End Sub


    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click

        Dim wFk As Integer = 0

        ' wFk passes the 複保 state to the check page as 0 or 1.
        If 複保.Checked = True Then
            wFk = 1
        End If

        If 処理2.Checked = True Then
            ' A bulk check needs g状況f(2)=1. The alert and exit happen before Prs_処理Ctrl, so a
            ' refused attempt leaves the saved menu unchanged.
            If g状況f(2) = 0 Then
                JMsgBox("入力処理が終了していません！", "「別添２－２（３）」の入力処理を行って下さい。")
                Exit Sub
            End If
        End If

        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            Dim mySeq As String
            mySeq = ""
            ' The check page gets the existence flags and the 複保 flag after the path. In 複保 mode
            ' both flags are 1, giving "BCHECK.aspx?P=S2,1,1,1".
            mySeq = mySeq & "BCHECK.aspx?P=S2"
            mySeq = mySeq & "," & g有無f1(1).ToString
            mySeq = mySeq & "," & g有無f1(2).ToString

            mySeq = mySeq & "," & wFk.ToString
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "別添２（実績報告）チェック処理（一括）", "")
            Response.Redirect(mySeq)
        End If
        If 処理3.Checked Then
            ' If any SEL box is ticked, only the ticked forms print (999). Otherwise all four
            ' print (0). The log text records which case ran.
            If SelStatus() = True Then
                PriSelSet(999)        '999:チェックされた様式
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "別添２（実績報告）印刷処理（選択）", "")
            Else
                PriSelSet(0)        '0:一括　選択1～4:単一選択
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "別添２（実績報告）印刷処理（一括）", "")
            End If
            Window_Open("BPRINT.aspx?P=S", "一括印刷")

            ' Runs JT2印 for the same year, prefecture, insurer and 複保 flag as the single-form
            ' prints, then refreshes the status display.
            ban.JT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            Prs_状況Set()

        End If
    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        ' Puts the original parameter string back into klparam with a one-day expiry, so
        ' B2MENU.aspx can read it. Passing False to Redirect lets the request finish without
        ' aborting the thread.
        Response.Cookies("klparam").Value = gklpara
        Response.Cookies("klparam").Expires = System.DateTime.Now.AddDays(1)
        Response.Redirect("B2MENU.aspx", False)

    End Sub

    ''' <summary>
    ''' Queues a window.open call that runs when the response loads. Every call uses the same empty
    ''' key and type, and ScriptManager keeps one script per key and type, so only one window opens
    ''' per request.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")

        Dim sb As New System.Text.StringBuilder
        sb.Append("window.open('")
        sb.Append(pName)
        sb.Append("','")
        sb.Append(pTitle)
        sb.Append("','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');")

        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", sb.ToString, True)
    End Sub
    ''' <summary>
    ''' Builds a JavaScript alert. Quotes and line breaks are stripped from the second text only.
    ''' The first text is also the script key, so alerts with different titles can all show in one
    ''' response.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        Dim sb As New System.Text.StringBuilder
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        sb.Append("alert('")
        sb.Append(pMsg1)
        sb.Append("\n")
        sb.Append(pMsg2)
        sb.Append("');")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, sb.ToString, True)

    End Sub

    ''' <summary>
    ''' 保険者マスタから都道府県の最初の何れかの保険者コードを取得する
    ''' </summary>
    ''' <returns></returns>
    Private Function GetTopHcd() As Integer
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim mySQL As String = ""
        Dim cn1 As New OdbcDbIf
        Dim IsOpen As Boolean = False
        ' Keeps -1 when no row is found or the query fails, and Page_Load stores that value as the
        ' insurer code. For example, a prefecture whose codes run from 1 to 310 gets 300.
        Dim RtnCode As Integer = -1
        Dim Msg As String = String.Empty
        Dim Title As String = String.Empty

        mySQL = ""
        ' Sorting by HCD with Offset 0 Limit 1 returns the lowest code above EdHcd市 for the
        ' prefecture.
        mySQL = String.Format("Select HCD, HNM From 保険者マスタ Where TCD = {0} And HCD > {1} Order by HCD Offset 0 Limit 1;", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, EdHcd市)

        Try
            cn1.Connect("kokuho", "kokuho", "kokuho", -1)
            IsOpen = True
            rs = cn1.ExecuteSql2(mySQL, -1)

            If rs.HasRows Then
                rs.Read()
                RtnCode = CInt(rs("HCD"))
            Else
                ''対象データがありません” 終了とする。
                Title = String.Format("{0}_{1}", "B2MENU71", System.Reflection.MethodBase.GetCurrentMethod().Name)
                Msg = String.Format("指定した条件で保険者マスタからレコードを取得できませんでした。 [都道府県番号:{0}]", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                cm.LogWrite(String.Format("{0}  {1}", Title, Msg))
                JMsgBox(Title, Msg)
            End If
        Catch ex As Exception
            LogWrite("B2MENU71", System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Title = String.Format("{0}_{1}", "B2MENU71", System.Reflection.MethodBase.GetCurrentMethod().Name)
            JMsgBox(Title, ex.Message)
        Finally
            ' Disconnects only when the connection was opened. Both objects are disposed either
            ' way.
            If IsOpen = True Then
                cn1.Disconnect()
            End If
            cn1.Dispose()
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        Return RtnCode
    End Function
    ''' <summary>
    ''' Writes a line such as "USERIP=… BROWSER=… SSID=… USER=… B2MENU71_GetTopHcd  source:
    ''' message". Session USERID replaces the user only when guserid is an empty string.
    ''' </summary>
    Private Sub LogWrite(ClassName As String, FunctionName As String, ex As Exception)
        Dim ipAddress As String = HttpContext.Current.Request.UserHostAddress
        Dim browserName As String = Request.Browser.Browser & Request.Browser.Version
        Dim sessionId As String = String.Empty
        Dim userId As String = guserid
        Dim logFormat As String = "USERIP={0} BROWSER={1} SSID={2} USER={3} {4}_{5}  {6}: {7}"

        If String.Empty.Equals(userId) AndAlso Session.Item("USERID") IsNot Nothing Then
            userId = CType(Session.Item("USERID"), String)
        End If
        If Session IsNot Nothing Then
            sessionId = Session.SessionID
        End If
        cm.LogWrite(String.Format(logFormat, ipAddress, browserName, sessionId, userId, ClassName, FunctionName, ex.Source, ex.Message))
    End Sub


    ''' <summary>
    ''' Loads the hidden fields read by CSV出力処理 and the client: the user, menu, year, codes and
    ''' insurer name, plus the form code, CSV file name and display name. It sets 処理 to "出力処理".
    ''' </summary>
    Private Function CSVFILE_NAME_SET(複数様式 As String, SET表識別 As String, 様式名 As String, ファイル名 As String) As Boolean
        Dim Db_pp As New OdbcDbIf

        Dim wExistDB1 As Boolean = False
        Dim fn1 As String = ""
        Dim wName As String = ""

        CSVFILE_NAME_SET = False

        ' Only the values fixed at this point go to the client, and the later Button3 postback
        ' uses CSV and 様式 from these fields.
        userid.Value = guserid
        menu.Value = gmenu
        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")


        Try
            wExistDB1 = True

            wName = 様式名
            fn1 = ファイル名
            様式.Value = SET表識別
            CSV.Value = fn1
            様式名称.Value = wName
            処理.Value = "出力処理"

        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSVFILE_NAME_SET = False
        Finally
        End Try

    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' A single handler covers two phases. A posted 処理 of ダウンロード streams the file prepared on
        ' an earlier postback, and 出力処理 builds a new file.
        If 処理.Value = "ダウンロード" Then

            処理.Value = ""
            Dim strWNAME As String = DWNAME.Value
            Dim strWPATH As String = DWPATH.Value

            Try
                ' The posted download fields are cleared before use, so a repeated post cannot
                ' resend the same path.
                DWNAME.Value = ""
                DWPATH.Value = ""

                ' The file is sent only when the posted path matches the one stored for this
                ' session and resolves inside WorkPath. Otherwise nothing is written and the page
                ' renders normally.
                If String.Equals(strWPATH, CType(Session.Item("B2MENU71_DWPATH"), String)) AndAlso IsInWorkPath(strWPATH) Then
                    With System.Web.HttpContext.Current.Response
                        .Clear()
                        .Buffer = True
                        .ContentType = "application/octet-stream"
                        '保存するファイルは日本語エンコード
                        .ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                        .AddHeader(
                                "content-disposition",
                                "attachment; filename=" & System.Web.HttpUtility.UrlEncode(strWNAME)
                            )
                        .TransmitFile(strWPATH)
                        .Flush()
                        ' SuppressContent stops the page markup from being appended after the file
                        ' bytes.
                        .SuppressContent = True
                    End With
                End If

            Catch ex As Exception
                ' On a failure the partial response is discarded and the page renders as HTML with
                ' the error placed in the message fields.
                With System.Web.HttpContext.Current.Response
                    .ClearHeaders()
                    .ClearContent()
                    .ContentType = "text/html"
                End With
                MSG_STR.Value = ex.Message
                MSG_KBN.Value = "1"
            End Try

        End If

        ' After a download 処理 has already been cleared, so this branch does not run in the same
        ' request.
        If 処理.Value = "出力処理" Then
            処理.Value = ""

            Call CSV出力処理(Mn.複保F, 様式名称.Value)

            実行中.Hide()
        Else
            処理.Value = ""
        End If

    End Sub

    ''' <summary>
    ''' Writes the chosen form to a fresh folder under WorkPath. The folder name has the form
    ''' OUT_{tcd}{hcd}_yyyyMMdd_HHmmssfff; for example, tcd 13 and hcd 305 give OUT_13305_… .
    ''' </summary>
    Private Function CSV出力処理(複数保険者 As Integer, 様式名 As String) As Boolean
        Dim nd As String = ""
        Dim tcd As String = ""
        Dim hcd As String = ""
        Dim myExcel As New ClsCsvB2
        Dim wExistDB1 As Boolean = False
        Dim dbCommitFg As Boolean = False

        CSV出力処理 = False

        nd = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        tcd = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        hcd = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        Dim WORK_DIR As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' The millisecond suffix keeps two exports by the same insurer in one second in separate
        ' folders.
        Dim WORK_DIR1 As String = "OUT_" & tcd & hcd & "_" & System.DateTime.Now.ToString("yyyyMMdd") & "_" & System.DateTime.Now.ToString("HHmmss") & System.DateTime.Now.Millisecond.ToString("000")

        Try

            myExcel.dbj.Connect("kokuho", "kokuho", "kokuho", -1)
            wExistDB1 = True


            System.IO.Directory.CreateDirectory(WORK_DIR & "\" & WORK_DIR1)

            ' A CSV name that resolves outside WorkPath, for example one starting with "..\",
            ' makes the method throw. The catch block then logs the failure.
            If Not IsInWorkPath(WORK_DIR & "\" & WORK_DIR1 & "\" & CSV.Value) Then
                Throw New ArgumentException(CSV.Value)
            End If

            ' BETCNT is reset, so a count still at 0 after the writer call means no rows were
            ' output. An unknown form code also leaves it at 0.
            myExcel.BETCNT = 0
            Select Case 様式.Value
                Case "JB2"
                    Call myExcel.JB02CV2(複数保険者, WORK_DIR & "\" & WORK_DIR1 & "\" & CSV.Value, nd, tcd, hcd)
                Case "JB221"
                    Call myExcel.JB02021CV(複数保険者, WORK_DIR & "\" & WORK_DIR1 & "\" & CSV.Value, nd, tcd, hcd)
                Case "JB222"
                    Call myExcel.JB02022CV(複数保険者, WORK_DIR & "\" & WORK_DIR1 & "\" & CSV.Value, nd, tcd, hcd)
                Case "JB223"
                    Call myExcel.JB02023CV(複数保険者, WORK_DIR & "\" & WORK_DIR1 & "\" & CSV.Value, nd, tcd, hcd)
            End Select

            ' With nothing to export, the user gets the no-data message, and Finally still
            ' disconnects.
            If myExcel.BETCNT = 0 Then

                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                CSV出力処理 = False
                Exit Function
            End If

            ' On success the path is stored both in the hidden field and in the session. Setting
            ' 処理 to ダウンロード lets the next Button3 postback pass the match test.
            DWNAME.Value = CSV.Value
            DWPATH.Value = WORK_DIR & "\" & WORK_DIR1 & "\" & CSV.Value
            Session.Item("B2MENU71_DWPATH") = DWPATH.Value
            処理.Value = "ダウンロード"

            cm.Log_Put(userid.Value, nd, nd, HNM.Text, "組合特定", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")

            CSV出力処理 = True
        Catch ex As Exception

            cm.Log_Put(userid.Value, nd, nd, HNM.Text, "組合特定", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If dbCommitFg = True Then
                dbCommitFg = False
                myExcel.dbj.RollbackTransaction()
            End If
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSV出力処理 = False
        Finally
            ' Disconnects only when Connect succeeded, whether the method succeeded, found no data
            ' or threw.
            If wExistDB1 = True Then
                myExcel.dbj.Disconnect()
            End If
        End Try
        Return CSV出力処理
    End Function

    Private Function IsInWorkPath(pPath As String) As Boolean
        ' Both paths are normalized with GetFullPath, and the base ends in "\". So a sibling
        ' folder such as "…\work2\x" does not count as inside "…\work\".
        Dim fullBase As String = System.IO.Path.GetFullPath(System.Configuration.ConfigurationManager.AppSettings("WorkPath") & "\")
        Dim fullPath As String = System.IO.Path.GetFullPath(pPath)
        Return fullPath.StartsWith(fullBase, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' With pKbn 1 it returns True when the query yields any row. Any other pKbn inverts that, so
    ''' pKbn 2 with no rows returns True. Connect sits outside Try, so a connection error propagates
    ''' without the "Exist " prefix.
    ''' </summary>
    Public Function Exist(pKbn As Integer, pTable As String, pData As String, Optional pCond As String = "") As Boolean
        Dim cnn As New OdbcDbIf
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim mySQL As String = ""

        mySQL = "SELECT " & pData & " FROM " & pTable
        If pCond <> "" Then
            mySQL = mySQL & " WHERE " & pCond
        End If
        mySQL = mySQL & ";"

        Exist = False
        cnn.Connect("kokuho", "kokuho", "kokuho", -1)
        Try
            rs = cnn.ExecuteSql2(mySQL, -1)
            If rs.HasRows Then
                If pKbn = 1 Then
                    Exist = True
                Else
                    Exist = False
                End If
            Else
                If pKbn = 1 Then
                    Exist = False
                Else
                    Exist = True
                End If
            End If
            rs.Dispose()
        Catch ex As Exception
            ' Query errors are rethrown with an "Exist " prefix, and Finally still disconnects and
            ' disposes the connection.
            Throw New Exception("Exist " & ex.Message, ex)
        Finally
            cnn.Disconnect()
            cnn.Dispose()
        End Try
    End Function

    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles SEL_001.CheckedChanged, SEL_002.CheckedChanged, SEL_003.CheckedChanged, SEL_004.CheckedChanged
        ' Only the 一括処理 label follows the boxes here. Which boxes are enabled and checked is
        ' settled in Prs_ボタンCtrl.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub

    ''' <summary>
    ''' 選択1から選択4の内一つでもチェックがあればTrueを返す
    ''' </summary>
    ''' <returns></returns>
    Private Function SelStatus() As Boolean
        Dim RtnCode As Boolean = False

        ' Stops at the first checked box. The result is False only when all four are clear.
        For i As Integer = 1 To 4
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then
                RtnCode = True
                Exit For
            End If
        Next

        Return RtnCode
    End Function

    Private Sub PriSelSet(wSel As Integer)

        ' Sel uses indexes 1 to 4, one per form, and index 0 is never set. wSel 0 marks all four
        ' and 999 copies the checkboxes. Any other value marks only that index, so 3 gives 0, 0,
        ' 1, 0 and 5 marks none.
        If wSel = 0 Then    ''一括
            For GN As Integer = 1 To 4
                ReDim Preserve Psel.Sel(GN)
                Psel.Sel(GN) = 1
            Next
        ElseIf wSel = 999 Then    ''一括(チェック)
            For GN As Integer = 1 To 4
                ReDim Preserve Psel.Sel(GN)
                If CType(Page.FindControl("SEL_" & GN.ToString("000")), CheckBox).Checked = True Then
                    Psel.Sel(GN) = 1
                Else
                    Psel.Sel(GN) = 0
                End If
            Next
        Else
            For GN As Integer = 1 To 4
                ReDim Preserve Psel.Sel(GN)
                If wSel = GN Then
                    Psel.Sel(GN) = 1
                Else
                    Psel.Sel(GN) = 0
                End If
            Next
        End If
        ' Each call replaces the whole Psel in the session, so the selection always comes from the
        ' most recent print request.
        Session.Item("PriSel") = Psel

    End Sub

    Protected Function SysLock_Get() As Integer
        Dim Db_pp As New OdbcDbIf
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim mySQL As String = ""
        Dim wYM1 As String = ""

        ' Starts at 0, so an empty result, an unparsable year or a caught exception all leave the
        ' page unlocked unless 1 was already assigned.
        SysLock_Get = 0
        pm.gLock = 0

        Try
            Db_pp.ConnectKyo("klkyo", "kokuho", "kokuho", -1)

            mySQL = ""
            mySQL = mySQL & " select"
            mySQL = mySQL & " TALBETRA_YM"
            mySQL = mySQL & " from KLSYSLOCK"
            mySQL = mySQL & " where TALBETRA = 1"
            mySQL = mySQL & "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Doubling apostrophes keeps a quote inside the user ID from ending the SQL literal.
            ' The lock row is matched by prefecture and by the HCD recorded for the user in
            ' KLUSER.
            mySQL = mySQL & "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            mySQL = mySQL & ";"
            rs = Db_pp.ExecuteSql2(mySQL, -1)

            If rs.HasRows Then
                rs.Read()

                If Not IsDBNull(rs("TALBETRA_YM")) Then
                    ' TALBETRA_YM is completed to January 1 of that value, so a stored year Y
                    ' becomes "Y/01/01".
                    wYM1 = rs("TALBETRA_YM") & "/01/01"
                Else
                    wYM1 = ""
                End If
                If Not IsDate(wYM1) Then
                    SysLock_Get = 0
                    pm.gLock = 0
                Else
                    ' The lock applies when that date is on or after gﾈﾝﾄﾞ. Otherwise both the
                    ' result and pm.gLock are 0.
                    If Date.Parse(wYM1) >= gﾈﾝﾄﾞ Then
                        SysLock_Get = 1
                        pm.gLock = 1
                    Else
                        SysLock_Get = 0
                        pm.gLock = 0
                    End If
                End If
            Else

                SysLock_Get = 0
                pm.gLock = 0
            End If

            ' pm, including gLock, is saved back to the session, so other pages see the same lock
            ' state.
            Session.Item("Param") = pm     '' パラメータ受け渡し 五十八頁情報 75歳以上

        Catch ex As Exception
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
            ' The reader, the connection and the Db_pp object are released whether or not the
            ' query succeeded.
            Db_pp.Disconnect()
            Db_pp.Dispose()
        End Try
    End Function

End Class
