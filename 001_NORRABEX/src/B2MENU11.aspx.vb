' Runs a menu page that works on one year (gﾈﾝﾄﾞ), one prefecture number and one insurer number.
' Page_Load takes its parameters from the klparam cookie and then erases that cookie, or it reads
' them from Session("Param"); if neither exists it redirects to the timeout login page. The
' checked 処理1–処理6 radio button, gLock and the insurer number range 300–887 decide which form
' buttons, 有無 labels and SEL_ checkboxes Prs_ボタンCtrl enables. Each form button then runs
' aggregation through mae, sum and ban, redirects to an input page, opens a print window, or
' stages a CSV. CSV output takes two postbacks through Button3: the first writes the file and
' records its path in Session, and the second sends that file. Menu state survives redirects in
' Session("B2MENU11").
Imports System.Math
Imports System.Web
Imports System.IO
Imports System.Text
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.ReportingServices
Imports Microsoft.AspNet.FriendlyUrls.FriendlyUrls
Imports System.Threading
Imports System.Drawing
Imports System.Data.Odbc

Public Class B2MENU11
    Inherits System.Web.UI.Page

    '引数
    Private guserid As String     'ユーザーＩＤ
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer  '都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer  '保険者番号
    Private gﾈﾝｹﾞﾂ As Date        '年月
    Private gﾈﾝﾄﾞ As Date        '年度
    Private gdiv As Integer 'RIGHT(KBNBET)
    ''' <summary>
    ''' Raw klparam cookie string, kept in pm.gklpara so that 終了_Click can write the same cookie
    ''' back when leaving the page.
    ''' </summary>
    Private gklpara As String = "" 'KLKYOから取得ｸｯｷｰ　】

    Private gken As String = "" 'KLKYOから取得ｸｯｷｰ　】
    Private ggap As String = "" 'KLKYOから取得ｸｯｷｰ　】

    Private gopt1 As String = "" 'KLKYOから取得ｸｯｷｰ　】
    Private gopt3 As String = "" 'KLKYOから取得ｸｯｷｰ　】

    ''' <summary>
    ''' 1 when SysLock_Get finds a lock row dated on or after gﾈﾝﾄﾞ, otherwise 0. It is only queried
    ''' when gopt3 is "1" or "2", so in every other case it stays 0 and the page behaves as
    ''' unlocked.
    ''' </summary>
    Private gLock As Integer = 0 'KLKYOから取得ｸｯｷｰ　】

    Private gmenu As String
    Private gmenu1 As String
    Private gmenu2 As String
    Private gmenu3 As String
    '戻り
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer

    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    '帳票印刷用
    Private gchkkey As String  'イメージパスのキー
    Private gupdchk() As String = New String(8) {}

    ''' <summary>
    ''' Per-form data-present flags, cleared to 0 by Prs_有無Set. Index 1 is set when HENKT02 has rows
    ''' and index 2 when HENKT22 has rows; the other indexes stay 0 except in Prs_ボタンCtrlFk.
    ''' Prs_処理Ctrl copies indexes 1 and 2 into pm.gB2 and pm.gB22.
    ''' </summary>
    Private g有無f1(99) As Integer
    ''' <summary>
    ''' Stage flags filled by Prs_状況Set from the 状況F row; indexes 1 to 3 are used. Index 2 selects
    ''' the wording of the print confirm and, when 0, blocks the 一括 check run.
    ''' </summary>
    Private g状況f(10) As Integer

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Dim mae As New ClsMaeb
    Dim ban As New ClsBan
    Dim sum As New ClsSum

    ''' <summary>
    ''' Menu selections (radio, 複保, SEL_ ticks, restore flag), carried between requests in
    ''' Session("B2MENU11").
    ''' </summary>
    Dim Mn As New ClsCommon.MenuF
    Dim csvDate1 As Date
    Dim csvDate2 As Date

    '*******************************************************************************
    '     機能: 開始・終了コード設定
    '
    '
    '     備考:
    '*******************************************************************************
    Const StHcd全 = 1
    ''' <summary>
    ''' The whole, 市 and 組 ranges are declared here, but only StHcd組/EdHcd組 (300–887) are passed to
    ''' the mae, ban and sum calls in this page. The literal 300–887 checks in Prs_ボタンCtrl use the
    ''' same bounds.
    ''' </summary>
    Const EdHcd全 = 887

    Const StHcd市 = 1
    Const EdHcd市 = 299

    Const StHcd組 = 300
    Const EdHcd組 = 887

    ''' <summary>
    ''' Print selection filled by PriSelSet and stored in Session("PriSel").
    ''' </summary>
    Dim Psel As New ClsCommon.PriSel_Struct
    ''' <summary>
    ''' Number of selection checkboxes, which are found by name as SEL_001 to SEL_004. 選択F and
    ''' Psel.Sel are ReDim'd up to this bound, so their index 0 is never used.
    ''' </summary>
    Const 選択数 = 4
    '******************************************************************************
    '     機能:　Ｐａｇｅ＿Ｌｏａｄ
    '     引数:　
    '     戻値:　
    '
    '     備考:
    '******************************************************************************
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Parameters come from the cookie on the first arrival and from Session after that. All
        ' the g fields are then reloaded from pm, so both paths end with the same field values
        ' before any UI work starts.
        Dim i As Integer = 0
        'パラメータ判定
        If Request.Cookies("klparam") IsNot Nothing Then
            Dim cookie As String = Request.Cookies("klparam").Value
            Dim param() As String = cookie.Split(",")
            ' A cookie with fewer than 8 comma-separated fields is ignored entirely and Session is
            ' used instead. Field 12 is read only when there are at least 13 fields; for example,
            ' a cookie of 13 fields yields gopt3 = param(12), while 12 fields leave gopt3 at "".
            If param.Length >= 8 Then
                ' A VB string compared with Nothing treats Nothing as empty, so an empty user id
                ' skips the field assignments. The cookie is still erased and pm is still stored,
                ' with the fields at their defaults.
                If param(0) <> Nothing Then

                    guserid = param(0)
                    ' CInt and the implicit Date conversions below throw on non-numeric or
                    ' non-date text, and nothing in Page_Load catches that.
                    gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = CInt(param(1))
                    gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(param(2))
                    gﾈﾝｹﾞﾂ = param(3)
                    gﾈﾝﾄﾞ = param(4)
                    gdiv = CInt(param(5))
                    gken = param(6)
                    ggap = param(7)
                    If param.Length > 12 Then gopt3 = param(12)

                End If
                'cookie消す
                HttpContext.Current.Response.Cookies("klparam").Value = Nothing
                HttpContext.Current.Response.Cookies("klparam").Expires = DateTime.Now.AddDays(-1)

                pm.gklpara = cookie

                pm.guserid = guserid
                pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pm.gdiv = gdiv

                ' gmenu to gmenu3 have not been assigned yet on this path, so a fresh cookie
                ' leaves pm's menu fields at Nothing.
                pm.gmenu = gmenu
                pm.gmenu1 = gmenu1
                pm.gmenu2 = gmenu2
                pm.gmenu3 = gmenu3

                pm.gken = gken
                pm.ggap = ggap
                pm.gopt3 = gopt3

                '戻り
                pm.gikbn1 = 0 '改検索引数区分
                pm.gikbn2 = 0 '改検索引数区分
                pm.gikbn3 = 0 '改検索引数区分

                pm.gskbn1 = "" '検索一覧選択番号
                pm.gskbn2 = "" '検索一覧選択番号
                pm.gskbn3 = "" '検索一覧選択番号

                HttpContext.Current.Session("Param") = pm
            End If
        End If

        ' With no stored parameters the request is logged with IP, browser, session id and user.
        ' Response.Redirect with the default endResponse ends the request, so nothing below it
        ' runs.
        If Session("Param") Is Nothing Then
            Dim IP As String = HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser & Request.Browser.Version
            Dim uid As String = guserid
            ' The logged user prefers Session("USERID") over the cookie user id when both exist.
            If Session("USERID") IsNot Nothing Then uid = Session("USERID")
            Dim msg As String = "USERIP=" & IP & " BROWSER=" & Browser & " SSID=" & Session.SessionID & " USER=" & uid
            cm.LogWrite(msg & " B2MENU11_timeout")
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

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

        If Not IsPostBack Then

            TCD.ReadOnly = True
            TNM.ReadOnly = True
            ' ggap "1" makes the insurer code editable (white); any other value keeps it read-only
            ' with the pale yellow used for locked fields.
            If ggap = "1" Then
                HCD.ReadOnly = False
                HCD.BackColor = Color.White
            Else
                HCD.ReadOnly = True
                HCD.BackColor = Color.FromArgb(255, 255, 192)
            End If

            HNM.ReadOnly = True
            ' Date-to-string comparison: when gﾈﾝﾄﾞ equals that literal, the label is built from
            ' the date five months later (DateAdd "M", 5), so a January value is formatted as June
            ' of the same year before cm.GetWareki.
            If gﾈﾝﾄﾞ = "2019/01/01" Then
                NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度" 'ｸｯｷｰから取得
            Else
                NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" 'ｸｯｷｰから取得
            End If
            ' Codes are zero-padded for display, and the same text goes into the cm.Refer
            ' conditions. For example, prefecture 7 and insurer 5 give "07" and "005", so the
            ' condition reads "HCD = 005 and TCD = 07".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            Dim wTNM As String = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            TNM.Text = wTNM
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            Dim wHNM As String = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            HNM.Text = wHNM

            状況1.ReadOnly = True
            状況2.ReadOnly = True
            状況3.ReadOnly = True
            矢1.ReadOnly = True
            矢2.ReadOnly = True

            開始月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月分" 'ｸｯｷｰから取得
            ' The end-month label follows the same five-month shift rule as NENDO above; the
            ' start-month label always uses gﾈﾝﾄﾞ unshifted.
            If gﾈﾝﾄﾞ = "2019/01/01" Then
                終了月.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年10月分" 'ｸｯｷｰから取得
            Else
                終了月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年10月分" 'ｸｯｷｰから取得
            End If
            開始月.ReadOnly = True
            終了月.ReadOnly = True

            複保.Visible = False
            複数保険者設定.Visible = False

            Dim dbj As New OdbcDbIf
            Dim strSQL As String

            ' Runs on every non-postback load and sets SYSTEM = 1 on every row of 運用環境, because
            ' the UPDATE has no WHERE clause.
            dbj.Connect("kokuho", "kokuho", "kokuho", -1)
            strSQL = "UPDATE 運用環境 SET SYSTEM = 1;"
            dbj.ExecuteSql(strSQL, -1)
            dbj.Disconnect()
        End If

        ' On the first visit in this session the defaults are 処理F = 1 and all four 選択F ticks at 0.
        ' ReDim Preserve grows the array one slot per pass, up to upper bound 4.
        If Session("B2MENU11") Is Nothing Then
            Mn.処理F = 1
            Mn.県計F = 0
            Mn.複保F = 0
            Mn.継続F = ""
            Mn.再設F = 0
            For i = 1 To 選択数
                ReDim Preserve Mn.選択F(i)
                Mn.選択F(i) = 0
            Next
            Session("B2MENU11") = Mn
        Else
            Mn = Session("B2MENU11")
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
                ' Each SEL_00n control must exist on the page; FindControl returning Nothing would
                ' make chk.Checked throw.
                For i = 1 To 選択数
                    If Mn.選択F(i) = 1 Then
                        Dim SEL_ As String = "SEL_" & i.ToString("000")
                        Dim chk As CheckBox = DirectCast(Page.FindControl(SEL_), CheckBox)
                        chk.Checked = True
                    End If
                Next

            End If
            Mn.再設F = 0
            Session("B2MENU11") = Mn
        End If

        ' Only these two option values query the lock table; every other value keeps gLock at 0.
        If gopt3 = "1" Or gopt3 = "2" Then
            gLock = SysLock_Get()
        End If

        ' The order matters. Prs_有無Set fills g有無f1 and Prs_状況Set fills g状況f, and Prs_ボタンCtrl
        ' (through Prs_ClientCtrl) reads both when deciding the enabled buttons and the confirm
        ' texts.
        Call Prs_有無Set()
        Call Prs_状況Set()

        Call Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' Every prompt is reset to "" first, so switching the process radio removes a stale confirm. A
    ''' client confirm that returns false stops the postback of that button.
    ''' </summary>
    Private Sub Prs_ClientCtrl()
        'メッセージセット
        別02.OnClientClick = ""
        別02021.OnClientClick = ""
        別02022.OnClientClick = ""
        別02023.OnClientClick = ""
        一括処理.OnClientClick = ""

        If 処理1.Checked Then
            別02.OnClientClick = "return confirm('「別添２」の集計処理を行いますか？');"
            別02021.OnClientClick = "return confirm('「別添２－２（１・２・３）」の集計処理を行いますか？');"
            一括処理.OnClientClick = "return confirm('一括集計処理を行いますか？');"
        End If
        If 処理3.Checked Then
            一括処理.OnClientClick = "return confirm('一括チェック処理を行いますか？');"
        End If
        ' The print wording depends on two things: whether any SEL_ box is ticked (選択 versus 一括),
        ' and whether g状況f(2) shows the check stage done. When g状況f(2) is not 1, the prompt warns
        ' that checking is incomplete.
        If 処理4.Checked Then
            If SelStatus() Then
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
        If 処理5.Checked Then
            別02.OnClientClick = "return confirm('「別添２」のＣＳＶ出力を行いますか？');"
            別02021.OnClientClick = "return confirm('「別添２－２（１）」のＣＳＶ出力を行いますか？');"
            別02022.OnClientClick = "return confirm('「別添２－２（２）」のＣＳＶ出力を行いますか？');"
            別02023.OnClientClick = "return confirm('「別添２－２（３）」のＣＳＶ出力を行いますか？');"

        End If
    End Sub
    ''' <summary>
    ''' Captures the current radio, 複保 and SEL_ ticks into Mn and the return arguments into pm, and
    ''' saves both to Session. Every button handler calls it before it may redirect, so the next
    ''' page and the return trip see the selections.
    ''' </summary>
    Private Sub Prs_処理Ctrl()
        '検索ボタン押下時にセット

        If 処理2.Checked Or 処理3.Checked Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If

        '処理ラジオボタン
        If 処理1.Checked Then Mn.処理F = 1
        If 処理2.Checked Then Mn.処理F = 2
        If 処理3.Checked Then Mn.処理F = 3
        If 処理4.Checked Then Mn.処理F = 4
        If 処理5.Checked Then Mn.処理F = 5
        If 処理6.Checked Then Mn.処理F = 6

        '複保
        If 複保.Checked Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        Dim i As Integer = 0
        For i = 1 To 選択数
            ReDim Preserve Mn.選択F(i)
            Dim SEL_ As String = "SEL_" & i.ToString("000")
            Dim chk As CheckBox = DirectCast(Page.FindControl(SEL_), CheckBox)
            ' IIf returns Object, which is converted back to Integer 1 or 0 for storage.
            Mn.選択F(i) = IIf(chk.Checked = True, 1, 0)
        Next

        Session("B2MENU11") = Mn


        '--------------------------------------------------------------------------------

        If 処理4.Checked And 複保.Checked Then
            ' gikbn1 = 1 tells the next screen that printing runs over multiple insurers; every
            ' other combination sends 0.
            pm.gikbn1 = 1 '改検索引数区分
        Else
            pm.gikbn1 = 0 '改検索引数区分
        End If


        pm.gmenu = "B2MENU11.aspx"
        pm.gikbn2 = 0 '改検索引数区分
        pm.gikbn3 = 0 '改検索引数区分

        pm.gskbn1 = "" '検索一覧選択番号
        pm.gskbn2 = "" '検索一覧選択番号
        pm.gskbn3 = "" '検索一覧選択番号


        ' Data presence for the two forms travels to later pages through pm.
        pm.gB2 = g有無f1(1)
        pm.gB22 = g有無f1(2)

        Session("Param") = pm
    End Sub
    Private Sub Prs_有無Set()

        '別添２
        Dim dbj As New OdbcDbIf
        Dim rdm As OdbcDataReader = Nothing
        Dim i As Integer
        '有無初期化
        For i = 0 To 99
            g有無f1(i) = 0
        Next

        Try
            ' Exist with kind 1 is True when any row matches. NENDO is compared as a quoted string
            ' built from gﾈﾝﾄﾞ's default Date-to-string conversion, while TCD and HCD are compared
            ' as plain numbers.
            If Exist(1, "HENKT02", "HCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = True Then g有無f1(1) = 1
            If Exist(1, "HENKT22", "HCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = True Then g有無f1(2) = 1

            If g有無f1(1) = 1 Then
                有無B02.Text = "有"
                有無B02.ForeColor = Color.Blue
            Else
                有無B02.Text = "無"
                有無B02.ForeColor = Color.Red
            End If

            ' A single HENKT22 presence flag drives all three 別添２－２ labels together.
            If g有無f1(2) = 1 Then
                有無B02021.Text = "有"
                有無B02021.ForeColor = Color.Blue
                有無B02022.Text = "有"
                有無B02022.ForeColor = Color.Blue
                有無B02023.Text = "有"
                有無B02023.ForeColor = Color.Blue
            Else
                有無B02021.Text = "無"
                有無B02021.ForeColor = Color.Red
                有無B02022.Text = "無"
                有無B02022.ForeColor = Color.Red
                有無B02023.Text = "無"
                有無B02023.ForeColor = Color.Red
            End If

            Exit Sub

        Catch ex As Exception
            ' Exist rethrows its errors with an "Exist " prefix. They end here as an alert, and
            ' the flags keep whatever was set before the failure.
            Call JMsgBox("有無Set", ex.Message)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Reads the first 状況F row for this year, prefecture, insurer and DIV 'K' and turns its flags
    ''' into the colours of the three-stage display, the ▼/▽/OR arrows and g状況f. When no row exists,
    ''' one is created through ban.HT2作 and the display shows the input stage only.
    ''' </summary>
    Private Sub Prs_状況Set()

        '状況ファイルを読んで状況表示

        Dim rsv As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        Dim dbj As New OdbcDbIf
        Dim reccnt As Integer
        Dim firstflg As Boolean = False

        '状況ファイル

        strSQL = "Select"
        strSQL = strSQL & " *"
        strSQL = strSQL & " From 状況F"
        strSQL = strSQL & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL = strSQL & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        strSQL = strSQL & "   And DIV ='K'"
        strSQL = strSQL & ";"

        Dim i As Integer
        '有無初期化
        For i = 0 To 10
            g状況f(i) = 0
        Next

        Try
            '状況読込

            dbj.Connect("kokuho", "kokuho", "kokuho", -1)
            ' firstflg marks the connection as open. The normal path clears it after
            ' disconnecting, so Finally disconnects only when an exception left the connection
            ' open.
            firstflg = True

            rsv = dbj.ExecuteSql2(strSQL, -1)
            '状況ファイル

            If rsv.HasRows = True Then
                rsv.Read()
                If IsDate(rsv("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = (cm.GetWareki(Format(rsv("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & "年" & Format(rsv("ﾁｪｯｸ日付"), "M月d日 ")) & rsv("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If

                If IsDate(rsv("印刷日付")) Then
                    印刷日時.Text = (cm.GetWareki(Format(rsv("印刷日付"), "yyyyMMdd").ToString) & "年" & Format(rsv("印刷日付"), "M月d日 ")) & rsv("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If
                ' Priority runs 完了f, then ﾁｪｯｸf, then 画面f. 完了f = 1 sets stages 1–3; ﾁｪｯｸf = 1 sets
                ' stages 1–2; 画面f of 0 or 1 sets stage 1 only. Any other 画面f value leaves all g状況f
                ' at 0 and the colours as they were.
                If rsv("完了f") = 1 Then '印刷まで済
                    状況1.BackColor = Color.FromArgb(255, 237, 169)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(135, 206, 235)
                    状況1.ForeColor = Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = Color.FromArgb(0, 0, 255)

                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = Color.FromArgb(128, 0, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                Else
                    'チェックFあるが印刷F無　）
                    If rsv("ﾁｪｯｸf") = 1 Then  'チェックまで済み（印刷まだ）
                        状況1.BackColor = Color.FromArgb(135, 206, 235)
                        状況2.BackColor = Color.FromArgb(135, 206, 235)
                        状況3.BackColor = Color.FromArgb(255, 237, 169)
                        状況1.ForeColor = Color.FromArgb(0, 0, 255)
                        状況2.ForeColor = Color.FromArgb(0, 0, 255)
                        状況3.ForeColor = Color.FromArgb(0, 128, 0)

                        矢1.BackColor = Color.FromArgb(255, 237, 169)
                        矢2.BackColor = Color.FromArgb(255, 237, 169)
                        矢1.ForeColor = Color.FromArgb(128, 0, 0)
                        矢2.ForeColor = Color.FromArgb(0, 128, 0)
                        矢1.Text = "OR"
                        矢2.Text = "▽"
                        g状況f(1) = 1
                        g状況f(2) = 1
                        g状況f(3) = 0
                    Else
                        'チェックＦも印刷Ｆもまだ
                        If rsv("画面f") = 1 Or rsv("画面f") = 0 Then  '入力まで(印刷まだ）　'0の場合も？
                            状況1.BackColor = Color.FromArgb(135, 206, 235)
                            状況2.BackColor = Color.FromArgb(255, 237, 169)
                            状況3.BackColor = Color.FromArgb(255, 237, 169)
                            状況1.ForeColor = Color.FromArgb(0, 0, 255)
                            状況2.ForeColor = Color.FromArgb(0, 128, 0)
                            状況3.ForeColor = Color.FromArgb(0, 128, 0)

                            矢1.BackColor = Color.FromArgb(255, 237, 169)
                            矢2.BackColor = Color.FromArgb(255, 237, 169)
                            矢1.ForeColor = Color.FromArgb(0, 128, 0)
                            矢2.ForeColor = Color.FromArgb(0, 128, 0)
                            矢1.Text = "▽"
                            矢2.Text = "▽"
                            g状況f(1) = 1
                            g状況f(2) = 0
                            g状況f(3) = 0
                        End If
                    End If
                End If
            Else
                '状況ファイルがなかったばあい作成
                If ban.HT2作(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組) <> True Then
                    Call JMsgBox("状況ファイル", "作成に失敗しました。")
                    Exit Sub
                Else
                    状況1.BackColor = Color.FromArgb(135, 206, 235)
                    状況2.BackColor = Color.FromArgb(255, 237, 169)
                    状況3.BackColor = Color.FromArgb(255, 237, 169)
                    状況1.ForeColor = Color.FromArgb(0, 0, 255)
                    状況2.ForeColor = Color.FromArgb(0, 128, 0)
                    状況3.ForeColor = Color.FromArgb(0, 128, 0)

                    矢1.BackColor = Color.FromArgb(255, 237, 169)
                    矢2.BackColor = Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = Color.FromArgb(0, 128, 0)
                    矢2.ForeColor = Color.FromArgb(0, 128, 0)
                    矢1.Text = "▽"
                    矢2.Text = "▽"
                    ' A newly created status row is shown the same way as the 画面f branch: input
                    ' stage active, check and print pending.
                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0
                End If
            End If

            dbj.Disconnect()
            firstflg = False

            rsv.Dispose()


            Exit Sub


        Catch ex As Exception
            Call JMsgBox("状況Set", ex.Message)
        Finally
            If firstflg = True Then
                dbj.Disconnect()
                If rsv IsNot Nothing Then rsv.Dispose()
            End If
            dbj.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Enables every form button, 有無 label, month field and SEL_ checkbox at once; it is the
    ''' opposite of Prs_ボタンCtrlOff.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()
        '別添２
        別02.Enabled = True
        別02.ForeColor = Color.Black
        有無B02.Visible = True
        '別添２の２
        別02021.Enabled = True
        別02021.ForeColor = Color.Black
        有無B02021.Visible = True
        別02022.Enabled = True
        別02022.ForeColor = Color.Black
        有無B02022.Visible = True
        別02023.Enabled = True
        別02023.ForeColor = Color.Black
        有無B02023.Visible = True

        一括処理.Enabled = True
        一括処理.ForeColor = Color.Navy

        開始月.ReadOnly = False
        終了月.ReadOnly = False
        開始月.BackColor = Color.White
        終了月.BackColor = Color.White

        For i = 1 To 選択数
            Dim SEL_ As String = "SEL_" & i.ToString("000")
            Dim chk As CheckBox = DirectCast(Page.FindControl(SEL_), CheckBox)
            chk.Enabled = True
        Next

    End Sub

    ''' <summary>
    ''' Baseline for Prs_ボタンCtrl: everything is disabled and grey, and the rules there re-enable
    ''' only what the current mode allows.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()
        '別添２
        別02.Enabled = False
        別02.ForeColor = Color.Gray
        有無B02.Visible = False
        '別添２の２

        別02021.Enabled = False
        別02021.ForeColor = Color.Gray
        有無B02021.Visible = False
        別02022.Enabled = False
        別02022.ForeColor = Color.Gray
        有無B02022.Visible = False
        別02023.Enabled = False
        別02023.ForeColor = Color.Gray
        有無B02023.Visible = False

        一括処理.Enabled = False
        一括処理.ForeColor = Color.Gray

        開始月.ReadOnly = True
        終了月.ReadOnly = True
        開始月.BackColor = Color.FromArgb(255, 255, 192)
        終了月.BackColor = Color.FromArgb(255, 255, 192)

        '選択
        For i = 1 To 選択数
            Dim SEL_ As String = "SEL_" & i.ToString("000")
            Dim chk As CheckBox = DirectCast(Page.FindControl(SEL_), CheckBox)
            chk.Enabled = False
            ' Ticks are cleared only when the print mode is not selected, so print selections
            ' survive a rebuild while 処理4 stays chosen.
            If 処理4.Checked = False Then
                chk.Checked = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the button state from scratch on every call: disable everything, set the confirm
    ''' prompts, then re-enable by mode. The mode rules are 処理1 aggregate, 処理2 input, 処理3 check, 処理4
    ''' print, 処理5 CSV and 処理6 formula PDF. gLock and the insurer range then gate each rule.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()

        Prs_ボタンCtrlOff()

        Prs_ClientCtrl()

        ' An emptied insurer code box is refilled from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and the name is looked up
        ' again.
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            Dim wHNM As String = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
            HNM.Text = wHNM
        End If

        '組合のみ表示
        If 複保.Checked = False Then
            ' The 有無 labels hidden by Prs_ボタンCtrlOff are shown again only for insurer numbers
            ' 300–887 when 複保 is unticked.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 300 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                '--新処理済でも再処理有りだから押せるようにしている↓
                '別添のチェック及び新規の保険者の場合新規作成のため非表示
                有無B02.Visible = True
                有無B02021.Visible = True
                有無B02022.Visible = True
                有無B02023.Visible = True
            End If
        End If

        'メニュー別制御
        If 処理1.Checked And gLock = 0 Then
            ' Aggregation is offered only while unlocked and only for 300–887. It covers 別02 and
            ' 別02021; the 別02022/別02023 handlers have no 処理1 branch.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 300 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                '--新処理済でも再処理有りだから押せるようにしている↓
                '別添のチェック及び新規の保険者の場合新規作成のため非表示
                別02.Enabled = True
                別02.ForeColor = Color.Black
                別02021.Enabled = True
                別02021.ForeColor = Color.Black
            End If
        End If

        ' The formula display (処理6) ignores the lock; input (処理2) needs gLock = 0.
        If (処理2.Checked And gLock = 0) Or 処理6.Checked Then
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 300 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                '--新処理済でも再処理有りだから押せるようにしている↓
                '別添のチェック及び新規の保険者の場合新規作成のため非表示
                別02.Enabled = True
                別02.ForeColor = Color.Black
                別02021.Enabled = True
                別02021.ForeColor = Color.Black
                別02022.Enabled = True
                別02022.ForeColor = Color.Black
                別02023.Enabled = True
                別02023.ForeColor = Color.Black
            End If
        End If


        ' Print, CSV and locked input enable a form button only where g有無f1 shows data for it. In
        ' print mode its SEL_ box is enabled too. For example, with HENKT22 empty, 別02021 to
        ' 別02023 and SEL_002 to SEL_004 stay disabled.
        If 処理4.Checked Or 処理5.Checked Or (処理2.Checked And gLock = 1) Then
            If g有無f1(1) = 1 Then
                別02.Enabled = True
                別02.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_001.Enabled = True
                End If
            End If
            If g有無f1(2) = 1 Then
                別02021.Enabled = True
                別02021.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_002.Enabled = True
                End If

                別02022.Enabled = True
                別02022.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_003.Enabled = True
                End If

                別02023.Enabled = True
                別02023.ForeColor = Color.Black

                If 処理4.Checked Then
                    SEL_004.Enabled = True
                End If

            End If

            ' Any SEL_ box left disabled is unticked, so SelStatus and PriSelSet(999) never count
            ' a form that cannot be printed.
            For i = 1 To 選択数
                Dim SEL_ As String = "SEL_" & i.ToString("000")
                Dim chk As CheckBox = DirectCast(Page.FindControl(SEL_), CheckBox)
                If chk.Enabled = False Then
                    chk.Checked = False
                End If
            Next

        End If

        ' The batch button serves aggregate or check while unlocked, and print at any time, always
        ' only for insurer numbers 300–887.
        If (処理1.Checked And gLock = 0) Or (処理3.Checked And gLock = 0) Or 処理4.Checked Then
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 300 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                一括処理.Enabled = True
                一括処理.ForeColor = Color.Navy
            End If
        End If

        ' The caption follows the ticks: any ticked SEL_ box turns the batch run into a
        ' selected-forms run.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub
    ''' <summary>
    ''' Sets up the multiple-insurer view: the insurer code is cleared and disabled, the dates are
    ''' blanked and every g有無f1 slot is set to 1. After that loop the data checks below are always
    ''' true, so only the radio mode decides which buttons open.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()

        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Color.Green
        HCD.Enabled = False
        HCD.BackColor = Color.FromArgb(255, 255, 192)

        HCD.Text = ""
        HNM.Text = "複数保険者処理"

        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        'B2A保険者に対して複数保険者選択するため全て開き
        For i = 1 To 99
            g有無f1(i) = 1
        Next


        '別添２
        If 処理1.Checked Then
            If g有無f1(1) = 1 Then
                別02.Enabled = True
                別02.ForeColor = Color.Black
            End If
            If g有無f1(2) = 1 Then
                別02021.Enabled = True
                別02021.ForeColor = Color.Black
            End If
        End If

        If 処理4.Checked Or 処理5.Checked Or 処理6.Checked Then
            '別添
            If g有無f1(1) = 1 Then
                別02.Enabled = True
                別02.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_001.Enabled = True
                End If
            End If
            If g有無f1(2) = 1 Then
                別02021.Enabled = True
                別02021.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_002.Enabled = True
                End If

                別02022.Enabled = True
                別02022.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_003.Enabled = True
                End If

                別02023.Enabled = True
                別02023.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_004.Enabled = True
                End If

            End If
        End If

        If 処理1.Checked Or 処理3.Checked Or 処理4.Checked Then
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy
        End If


    End Sub

    ''' <summary>
    ''' Each radio and 複保 change rebuilds the whole button state through the same routine.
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
    Protected Sub 処理5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理5.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理6.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 複保_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 複保.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' Non-numeric input is replaced by the current insurer number. The value is then stored in pm
    ''' and Session and re-padded; for example, "12" becomes 12 and is shown as "012". Presence,
    ''' status and buttons are then recalculated for the new insurer.
    ''' </summary>
    Protected Sub HCD_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles HCD.TextChanged
        If IsNumeric(HCD.Text) = False Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        End If
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text

        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)

        Session("Param") = pm

        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        Dim wHNM As String = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        HNM.Text = wHNM

        Call Prs_有無Set()
        Call Prs_状況Set()
        Call Prs_ボタンCtrl()

    End Sub

    ''' <summary>
    ''' Prs_処理Ctrl runs first so that Session holds the current selections before any branch
    ''' redirects away.
    ''' </summary>
    Protected Sub 別02_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 別02.Click
        Dim i As Integer = 0

        Prs_処理Ctrl()

        If 処理1.Checked Then '集計処理

            ' Aggregation order: the mae preparation runs (BET前 then BET期 on HENKT02, between Open
            ' and Close), then the sum totals with the sum fields set before Open, then ban.HT2画
            ' for the status file. The status display is refreshed after logging.
            mae.Open()
            mae.BET前("HENKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET期("HENKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.Close()

            sum.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            sum.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            sum.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            sum.Open()
            sum.HT02集6(Mn.複保F)

            sum.Close()

            '状況F
            ban.HT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)


            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, _
                          "組合特定", "集計処理　別添２（変更申請）", "")

            Call Prs_状況Set()
            Call JMsgBox("別添２", "集計処理が完了しました。")

        End If
        If 処理2.Checked Then '入力処理
            ' When locked, the preparation step is skipped and the input page opens on the
            ' existing data.
            If gLock = 0 Then
                mae.Open()
                mae.BET前("HENKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET期("HENKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.Close()
            End If

            ' The string literal is converted to a date for the comparison. Years on or after that
            ' threshold open HT02画7.aspx, and earlier years open HT02画6.aspx.
            If CDate(gﾈﾝﾄﾞ) >= "2025/01/01" Then
                Response.Redirect("HT02画7.aspx")
            Else
                Response.Redirect("HT02画6.aspx")
            End If
        End If
        ' PriSelSet(1) marks only this form in Session("PriSel") before the print window is
        ' scripted. The window opens in the browser after this response, while ban.HT2印 and the
        ' status refresh run now.
        If 処理4.Checked Then '印刷処理
            PriSelSet(1)
            Call Window_Open("BPRINT.aspx?P=K", "別添２印刷")

            ban.HT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, _
              "組合特定", "印刷処理　別添２（変更申請）", "")

            Call Prs_状況Set()

        End If
        ' Only the hidden fields are set here; the CSV file is written later in Button3_Click.
        If 処理5.Checked Then 'CSV出力処理
            Call CSVFILE_NAME_SET(Mn.複保F, "HB2", "別添２（変更申請）", "変別2.csv")
        End If
        If 処理6.Checked Then '計算式表示
            Call Window_Open("PDF/HT02画6.pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Same flow as 別02_Click, but preparation covers HENKT22 and its four sub-tables
    ''' (HENKT222–HENKT225) before BET期 on HENKT22. The sum step runs HT022集31 to 集35 in that order.
    ''' </summary>
    Protected Sub 別02021_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 別02021.Click
        Dim i As Integer = 0

        Prs_処理Ctrl()
        If 処理1.Checked Then '集計処理

            mae.Open()
            mae.BET前("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("HENKT222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("HENKT223", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("HENKT224", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("HENKT225", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET期("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.Close()

            sum.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            sum.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            sum.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            sum.Open()
            sum.HT022集31(Mn.複保F)
            sum.HT022集32(Mn.複保F)
            sum.HT022集33(Mn.複保F)
            sum.HT022集34(Mn.複保F)
            sum.HT022集35(Mn.複保F)
            sum.Close()

            '状況F
            ban.HT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)


            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, _
                          "組合特定", "集計処理　別添２－２（変更申請）", "")

            Call Prs_状況Set()
            Call JMsgBox("別添２－２", "集計処理が完了しました。")

        End If
        If 処理2.Checked Then '入力処理
            If gLock = 0 Then
                mae.Open()
                mae.BET前("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT223", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT224", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT225", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET期("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.Close()
            End If

            ' This redirect has no year-based choice, unlike the 別添２ input branch.
            Response.Redirect("HT022画21.aspx")
        End If
        If 処理4.Checked Then '印刷処理
            ' Selection index 2 marks only 別添２－２（１） for printing.
            PriSelSet(2)
            Call Window_Open("BPRINT.aspx?P=K", "別添２－２（１）印刷")

            ban.HT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, _
              "組合特定", "印刷処理　別添２－２（１）（変更申請）", "")

            Call Prs_状況Set()
        End If
        If 処理5.Checked Then 'CSV出力処理
            Call CSVFILE_NAME_SET(Mn.複保F, "HB221", "別添２－２（１）（変更申請）", "変別2-2(1).csv")
        End If
        If 処理6.Checked Then '計算式表示
            Call Window_Open("PDF/HT022画21.pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Handles only input, print, CSV and formula display; 処理1 and 処理3 do nothing here beyond
    ''' Prs_処理Ctrl. Input preparation is the same HENKT22 family as 別02021_Click.
    ''' </summary>
    Protected Sub 別02022_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 別02022.Click
        Dim i As Integer = 0

        Prs_処理Ctrl()
        If 処理2.Checked Then '入力処理
            If gLock = 0 Then
                mae.Open()
                mae.BET前("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT223", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT224", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT225", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET期("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.Close()
            End If

            Response.Redirect("HT022画22.aspx")
        End If
        If 処理4.Checked Then '印刷処理
            ' Selection index 3 marks only 別添２－２（２） for printing.
            PriSelSet(3)
            Call Window_Open("BPRINT.aspx?P=K", "別添２－２（２）印刷")

            ban.HT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, _
              "組合特定", "印刷処理　別添２－２（２）（変更申請）", "")

            Call Prs_状況Set()
        End If
        If 処理5.Checked Then 'CSV出力処理
            Call CSVFILE_NAME_SET(Mn.複保F, "HB222", "別添２－２（２）（変更申請）", "変別2-2(2).csv")
        End If
        If 処理6.Checked Then '計算式表示
            Call Window_Open("PDF/HT022画22.pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Same structure as 別02022_Click, with PriSelSet(4), HT022画23.aspx and the HB223 CSV
    ''' identifier.
    ''' </summary>
    Protected Sub 別02023_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 別02023.Click
        Dim i As Integer = 0

        Prs_処理Ctrl()
        If 処理2.Checked Then '入力処理
            If gLock = 0 Then
                mae.Open()
                mae.BET前("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT223", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT224", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT225", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET期("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.Close()
            End If

            Response.Redirect("HT022画23.aspx")
        End If
        If 処理4.Checked Then '印刷処理
            PriSelSet(4)
            Call Window_Open("BPRINT.aspx?P=K", "別添２－２（３）印刷")

            ban.HT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, _
              "組合特定", "印刷処理　別添２－２（３）（変更申請）", "")

            Call Prs_状況Set()
        End If
        If 処理5.Checked Then 'CSV出力処理
            Call CSVFILE_NAME_SET(Mn.複保F, "HB223", "別添２－２（３）（変更申請）", "変別2-2(3).csv")
        End If
        If 処理6.Checked Then '計算式表示
            Call Window_Open("PDF/HT022画23.pdf", "計算式表示")
        End If

    End Sub

    Protected Sub ヘルプ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ヘルプ.Click
        Call Window_Open("PDF/HELP_KB21.pdf", "ヘルプ")
    End Sub

    ''' <summary>
    ''' Saves the selections, clears gmenu1 to gmenu3 and sets 再設F = 1 so that Page_Load restores
    ''' the radio and ticks when the selection page returns here.
    ''' </summary>
    Protected Sub 複数保険者設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 複数保険者設定.Click

        Prs_処理Ctrl()  '狂ってる場合を考慮

        pm.gmenu = "B2MENU11.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""

        Session("Param") = pm

        Mn.再設F = 1
        Session("B2MENU11") = Mn

        Response.Redirect("複数選択.aspx")

    End Sub

    Protected Sub 一括処理_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 一括処理.Click
        Dim i As Integer = 0
        Dim j As Integer = 0

        Dim hukuhcd As Integer = 0
        If 複保.Checked Then hukuhcd = 1

        ' The check run is refused while g状況f(2) is 0. This test comes before Prs_処理Ctrl, so in
        ' that case Session is not updated.
        If 処理3.Checked And g状況f(2) = 0 Then
            Call JMsgBox("入力処理が終了していません！", "「別添２－２（３）」の入力処理を行って下さい。")
            Exit Sub
        End If
        Prs_処理Ctrl()
        '一括処理
        If 処理1.Checked Then
            ' Batch aggregation is the union of the 別02 and 別02021 aggregation steps. It runs in
            ' one mae session and one sum session, followed by a single status update.
            mae.Open()
            mae.BET前("HENKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET期("HENKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)

            mae.BET前("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("HENKT222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("HENKT223", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("HENKT224", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("HENKT225", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET期("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.Close()

            sum.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            sum.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            sum.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            sum.Open()
            sum.HT02集6(Mn.複保F)
            sum.HT022集31(Mn.複保F)
            sum.HT022集32(Mn.複保F)
            sum.HT022集33(Mn.複保F)
            sum.HT022集34(Mn.複保F)
            sum.HT022集35(Mn.複保F)
            sum.Close()

            '状況F
            ban.HT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, _
                          "組合特定", "別添２（変更申請）集計処理（一括）", "")

            Call Prs_状況Set()
            Call JMsgBox("別添２", "一括集計処理が完了しました。")

        End If
        If 処理3.Checked Then
            Dim Qstr As String = ""

            ' The query string carries the check mode and three flags; for example, both forms
            ' present with 複保 unticked gives "BCHECK.aspx?P=K1,1,1,0".
            Qstr = "BCHECK.aspx?P=K1"
            Qstr = Qstr & "," & g有無f1(1).ToString  '別添２
            Qstr = Qstr & "," & g有無f1(2).ToString  '別添２－２
            Qstr = Qstr & "," & hukuhcd.ToString  '複数保険者

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, _
  "組合特定", "別添２（変更申請）チェック処理（一括）", "")

            Response.Redirect(Qstr)
        End If
        If 処理4.Checked Then

            ' Ticked boxes produce a selected print (PriSelSet(999) copies the ticks); otherwise
            ' PriSelSet(0) marks all four forms.
            If SelStatus() = True Then
                PriSelSet(999)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, _
            "組合特定", "別添２（変更申請）印刷処理（選択）", "")

            Else
                PriSelSet(0)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, _
            "組合特定", "別添２（変更申請）印刷処理（一括）", "")

            End If

            Call Window_Open("BPRINT.aspx?P=K", "一括印刷")
            ban.HT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)

            Call Prs_状況Set()

        End If
    End Sub

    ''' <summary>
    ''' Writes the saved parameter cookie back for one day so the parent menu can read it. Redirect
    ''' with False does not end the request, so the rest of the page lifecycle still runs.
    ''' </summary>
    Protected Sub 終了_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 終了.Click

        HttpContext.Current.Response.Cookies("klparam").Value = gklpara
        HttpContext.Current.Response.Cookies("klparam").Expires = DateTime.Now.AddDays(1)
        Response.Redirect("B2MENU.aspx", False)

    End Sub
    ''' <summary>
    ''' Every call registers under the empty key with the same type, so only the first window
    ''' registered in a request is emitted. pTitle is the window name, so the same title reuses the
    ''' same browser window.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")

        ScriptManager.RegisterStartupScript(DirectCast(Me, Page), Me.GetType(), "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)

    End Sub
    ''' <summary>
    ''' CR, LF and both quote characters are removed from the second text so it cannot end the
    ''' JavaScript string early. The first text is also the registration key, so the same title
    ''' shown twice in one request alerts only once.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ScriptManager.RegisterStartupScript(DirectCast(Me, Page), Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)

    End Sub

    '***CSV ダウンロードといくつかのファンクション*******
    Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, ByVal SET表識別 As String, ByVal 様式名 As String, ByVal ファイル名 As String) As Boolean
        ' Only fills hidden fields that Button3_Click reads on a later postback; no file is
        ' written here. The return value is False on every path, and the callers here ignore it.
        CSVFILE_NAME_SET = False

        Dim foundFlg As Boolean = False

        Dim dbj As New OdbcDbIf

        Dim encSaveName As String = ""
        Dim 出力ファイル名 As String = ""

        CSVFILE_NAME_SET = False
        ' These hidden fields carry the user, menu, year (yyyy/MM/dd), codes and insurer name into
        ' the postback that generates the file.
        userid.Value = guserid
        menu.Value = gmenu
        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

        Try

            foundFlg = True

            '様式名称（導入促進指標に出る）
            出力ファイル名 = ファイル名
            様式名 = 様式名
            様式.Value = SET表識別
            ' Only the bare file name is used later: CSV出力処理 applies Path.GetFileName to it.
            CSV.Value = 出力ファイル名
            様式名称.Value = 様式名
            処理.Value = "出力処理"

            Exit Function

        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSVFILE_NAME_SET = False
        Finally

        End Try

    End Function

    ''' <summary>
    ''' The hidden 処理 field drives a two-step exchange. "出力処理" generates the file and sets "ダウンロード".
    ''' The next postback with "ダウンロード" sends the file. Any other value is simply cleared.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If 処理.Value = "ダウンロード" Then
            処理.Value = ""

            Dim dwName As String = Me.DWNAME.Value
            Dim dwPath As String = Me.DWPATH.Value

            Try
                Me.DWNAME.Value = ""
                Me.DWPATH.Value = ""

                ' The file is sent only when the posted path equals the path that CSV出力処理 stored
                ' in Session and it resolves inside WorkPath. Otherwise Exit Try leaves without
                ' sending anything and without a message.
                If Not String.Equals(dwPath, CType(Session("B2MENU11_DWPATH"), String)) OrElse Not IsUnderWorkPath(dwPath) Then Exit Try

                Dim res As System.Web.HttpResponse = System.Web.HttpContext.Current.Response
                res.Clear()
                res.Buffer = True
                res.ContentType = "application/octet-stream"
                ' The file is sent with the shift_jis response encoding, and the URL-encoded name
                ' keeps non-ASCII file names usable in the header.
                res.ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                res.AddHeader("content-disposition", "attachment; filename=" + System.Web.HttpUtility.UrlEncode(dwName))
                ' TransmitFile streams the file, and SuppressContent stops the page markup being
                ' appended after it.
                res.TransmitFile(dwPath)
                res.Flush()
                res.SuppressContent = True

            Catch ex As Exception
                ' A failure part-way resets the response to HTML so the page can render and show
                ' MSG_STR.
                With System.Web.HttpContext.Current.Response
                    .ClearHeaders()
                    .ClearContent()
                    .ContentType = "text/html"
                End With
                MSG_STR.Value = ex.Message
                MSG_KBN.Value = "1"
            End Try
        End If
        ' After the download branch, 処理 is already "", so this test falls through to the Else
        ' branch.
        If 処理.Value = "出力処理" Then
            処理.Value = ""

            Call CSV出力処理(Mn.複保F, 様式名称.Value)
            実行中.Hide()

        Else
            処理.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Writes the CSV for the form in 様式.Value into a new folder under WorkPath. When rows were
    ''' written, the path is stored for the download postback and the outcome is logged. Returns
    ''' True only after a successful write with at least one row.
    ''' </summary>
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, ByVal 様式名 As String) As Boolean
        CSV出力処理 = False
        Dim 年度 As String = ""
        Dim 都道府県番号 As String = ""
        Dim 保険者番号 As String = ""

        Dim objCsv As New ClsCsvB2

        Dim dbOpen As Boolean = False
        Dim TranStart As Boolean = False

        Dim fn As String = ""


        CSV出力処理 = False

        年度 = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")

        '業務選択画面で選択した都道府県・保険者

        都道府県番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        保険者番号 = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        Dim strWorkPath = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' The folder name is built from the unpadded codes and the current time. For example,
        ' prefecture 13 and insurer 305 give "OUT_13305_" followed by yyyyMMdd, "_", HHmmss and
        ' three-digit milliseconds, which keeps repeated exports apart.
        Dim strTempFPath = "OUT_" + 都道府県番号 + 保険者番号 + "_" + DateTime.Now.ToString("yyyyMMdd") + "_" + DateTime.Now.ToString("HHmmss") + DateTime.Now.Millisecond.ToString("000")
        Dim csvName As String = Path.GetFileName(CSV.Value)
        Try
            objCsv.dbj.Connect("kokuho", "kokuho", "kokuho", -1)
            dbOpen = True
            System.IO.Directory.CreateDirectory(strWorkPath & "\" & strTempFPath)
            ' BETCNT is reset so that a count still at 0 afterwards means no rows were written. An
            ' unrecognised 様式 value also leaves it at 0 and produces the no-data message.
            objCsv.BETCNT = 0
            Select Case 様式.Value

                Case "HB2"

                    Call objCsv.HB02CV2(複数保険者, strWorkPath & "\" & strTempFPath & "\" & csvName, 年度, 都道府県番号, 保険者番号)
                Case "HB221"

                    Call objCsv.HB02021CV(複数保険者, strWorkPath & "\" & strTempFPath & "\" & csvName, 年度, 都道府県番号, 保険者番号)
                Case "HB222"

                    Call objCsv.HB02022CV(複数保険者, strWorkPath & "\" & strTempFPath & "\" & csvName, 年度, 都道府県番号, 保険者番号)
                Case "HB223"

                    Call objCsv.HB02023CV(複数保険者, strWorkPath & "\" & strTempFPath & "\" & csvName, 年度, 都道府県番号, 保険者番号)
            End Select

            If objCsv.BETCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                CSV出力処理 = False
                ' Exit Function inside Try still runs Finally, so the connection is closed on the
                ' no-data path too.
                Exit Function
            Else
                DWNAME.Value = csvName
                DWPATH.Value = strWorkPath & "\" & strTempFPath & "\" & csvName
                ' The exact path is kept in Session; Button3_Click sends a file only when the
                ' posted DWPATH matches it.
                Session("B2MENU11_DWPATH") = DWPATH.Value
                処理.Value = "ダウンロード"
            End If

            cm.Log_Put(userid.Value, 年度, 年度, HNM.Text, _
                "組合特定", "ＣＳＶ出力処理　" + 様式名 + "（正常終了）", "")
            CSV出力処理 = True

        Catch ex As Exception
            cm.Log_Put(userid.Value, 年度, 年度, HNM.Text, _
              "組合特定", "ＣＳＶ出力処理　" + 様式名 + "（失敗）", "")

            If TranStart = True Then
                TranStart = False
                objCsv.dbj.RollbackTransaction()
            End If
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSV出力処理 = False
        Finally
            If dbOpen = True Then
                objCsv.dbj.Disconnect()
            End If
        End Try
        CSV出力処理 = CSV出力処理
    End Function

    ''' <summary>
    ''' Both paths are resolved with GetFullPath, so ".." segments cannot escape. A trailing
    ''' separator is added to the base so that a sibling such as "work2" does not match the base
    ''' "work". The comparison ignores case.
    ''' </summary>
    Private Function IsUnderWorkPath(ByVal pPath As String) As Boolean
        If String.IsNullOrEmpty(pPath) Then Return False
        Dim basePath As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        If basePath Is Nothing Then basePath = ""
        Dim baseFull As String = Path.GetFullPath(basePath.TrimEnd("\"c, "/"c) & "\")
        Dim fullPath As String = Path.GetFullPath(pPath)
        Return fullPath.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' pKbn 1 returns True when the query finds rows, and any other pKbn inverts the answer. A
    ''' connect failure propagates as raised, while query errors are wrapped with an "Exist "
    ''' prefix; the connection is closed in Finally.
    ''' </summary>
    Function Exist(ByVal pKbn As Integer, ByVal pTable As String, ByVal pData As String, Optional ByVal pCond As String = "") As Boolean
        Dim dbj As New OdbcDbIf
        Dim Qstr As String = ""
        Dim rdm As OdbcDataReader

        Exist = False
        ' Builds SQL such as "SELECT HCD FROM HENKT02 WHERE <pCond>;"; the WHERE clause is omitted
        ' when pCond is empty.
        Qstr = "SELECT " & pData & " FROM " & pTable
        If pCond <> "" Then
            Qstr = Qstr & " WHERE " & pCond
        End If
        Qstr = Qstr & ";"

        dbj.Connect("kokuho", "kokuho", "kokuho", -1)

        Try

            rdm = dbj.ExecuteSql2(Qstr, -1)
            If rdm.HasRows = True Then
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

            rdm.Dispose()


        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        Finally
            dbj.Disconnect()
            dbj.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' All four checkboxes share this handler, which only updates the batch button caption.
    ''' </summary>
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles SEL_001.CheckedChanged, SEL_002.CheckedChanged, SEL_003.CheckedChanged, SEL_004.CheckedChanged
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub

    ''' <summary>
    ''' True as soon as any of SEL_001 to SEL_004 is ticked; the loop stops at the first tick.
    ''' </summary>
    Private Function SelStatus() As Boolean
        SelStatus = False
        For i = 1 To 選択数
            Dim SEL_ As String = "SEL_" & i.ToString("000")
            Dim chk As CheckBox = DirectCast(Page.FindControl(SEL_), CheckBox)
            If chk.Checked = True Then
                SelStatus = True
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Three modes: 0 marks all four forms, 999 copies the checkbox ticks, and any other n marks
    ''' only form n. For example, wSel = 3 gives Sel(1..4) = 0,0,1,0. A value above 4 and not 999
    ''' marks nothing.
    ''' </summary>
    Private Sub PriSelSet(ByVal wSel As Integer)

        Dim i As Integer = 0
        If wSel = 0 Then
            For i = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1
            Next
        ElseIf wSel = 999 Then
            For i = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                Dim SEL_ As String = "SEL_" & i.ToString("000")
                Dim chk As CheckBox = DirectCast(Page.FindControl(SEL_), CheckBox)
                If chk.Checked = True Then
                    Psel.Sel(i) = 1
                Else
                    Psel.Sel(i) = 0
                End If
            Next
        Else
            For i = 1 To 選択数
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
    '*****************************************************
    '      機能：処理ロック状況
    '
    '
    '     引数：　無し
    '     戻値：　0:ロック無し 1:ロック中
    '*****************************************************
    Protected Function SysLock_Get() As Integer

        ' Looks in KLSYSLOCK (through the klkyo connection) for a KLHEN = 1 row matching the
        ' prefecture and the HCD of this user's KLUSER row. The user id has its single quotes
        ' doubled before it goes into the SQL text.
        SysLock_Get = 0
        Dim dbj As New OdbcDbIf
        Dim rdm As OdbcDataReader = Nothing
        Dim Qstr As String = ""
        Dim wDate As String = ""
        Dim wLock As String = ""

        SysLock_Get = 0
        pm.gLock = 0
        Try
            dbj.ConnectKyo("klkyo", "kokuho", "kokuho", -1)

            Qstr = ""
            Qstr = Qstr & " select"
            Qstr = Qstr & " KLHEN_YM"
            Qstr = Qstr & " from KLSYSLOCK"
            Qstr = Qstr & " where KLHEN = 1"
            Qstr = Qstr & "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            Qstr = Qstr & "   and HCD = (select HCD from KLUSER where ID = '" & If(guserid, "").Replace("'", "''") & "')"
            Qstr = Qstr & ";"

            rdm = dbj.ExecuteSql2(Qstr, -1)
            If rdm.HasRows Then
                rdm.Read()
                If Not IsDBNull(rdm("KLHEN_YM")) Then
                    ' KLHEN_YM is read as a year: a stored value Y becomes the date Y/01/01. A
                    ' null or unparsable value counts as unlocked.
                    wDate = rdm("KLHEN_YM") & "/01/01"
                Else
                    wDate = ""
                End If

                If IsDate(wDate) = False Then
                    SysLock_Get = 0
                    pm.gLock = 0
                Else
                    ' The lock applies when that date is on or after gﾈﾝﾄﾞ; a lock year earlier
                    ' than the working year leaves the page unlocked.
                    If CDate(Date.Parse(wDate)) >= gﾈﾝﾄﾞ Then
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

            ' pm is saved with gLock so that later pages read the same lock state. Errors are
            ' swallowed in the empty Catch, and the function returns the value set so far, 0
            ' unless the comparison had already run.
            Session("Param") = pm

        Catch ex As Exception
        Finally
            If rdm IsNot Nothing Then rdm.Dispose()
            dbj.Disconnect()
            dbj.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Has the same field names as those Page_Load and Prs_処理Ctrl set on Mn, which is declared as
    ''' ClsCommon.MenuF.
    ''' </summary>
    Private Structure MenuF
        Dim 処理F As Integer
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String
        Dim 再設F As Integer
        Dim 選択F() As Integer
    End Structure

End Class
