' Runs one menu page for the 別添２ and 別添２－２（１）–（３） forms. The radio buttons 処理1–処理6 choose a mode:
' aggregation, entry screens, check, print, CSV export or formula PDF. The four form buttons and
' 一括処理 then apply that mode. Page_Load takes the user, year, prefecture and insurer from the
' klparam cookie or the Param session entry, then runs Prs_有無Set, Prs_状況Set and Prs_ボタンCtrl in
' that order, because button enabling reads the g有無f1 and g状況f flags the first two fill. Mode and
' checkbox choices are kept in the B2MENU61 session entry so they can be restored after a redirect
' to another page. CSV export happens across Button3 postbacks: one writes the file under the
' WorkPath setting and records its path in session, and a later one streams the file only if the
' posted path matches that record.
Imports System.Configuration
Imports System.Drawing
Imports System.IO
Imports System.Web
Imports System.Text
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports NORRABEX.ClsCommon


Public Class B2MENU61
    Inherits System.Web.UI.Page

    Dim guserid As String                    '// ﾕｰｻﾞID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer          '// 都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer              '// 保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                       '// 現在処理年月
    Dim gﾈﾝﾄﾞ As Date                        '// 現在処理年度
    Dim gdiv As Integer
    Dim gklpara As String = ""
    Dim gken As String = ""
    Dim ggap As String = ""
    Dim gopt1 As String = ""
    Dim gopt3 As String = ""
    ''' <summary>
    ''' Set to 1 by SysLock_Get when the lock year is not before gﾈﾝﾄﾞ. While it is 1, aggregation,
    ''' checking and the mae steps before the entry screens are withheld, and mode 2 only enables
    ''' buttons for forms whose table has rows.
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

    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Existence flags filled by Prs_有無Set. Index 1 is set when JISKT02 has rows for the current
    ''' year, prefecture and insurer, and index 2 when JISKT22 has rows; no other index is set here.
    ''' They gate button enabling, go into pm.gB2 and pm.gB22, and are passed in the BCHECK URL.
    ''' </summary>
    Dim g有無f1(99) As Integer
    ''' <summary>
    ''' Stage flags from Prs_状況Set. Indexes 1, 2 and 3 mark the three stages painted in 状況1–状況3.
    ''' Index 2 decides whether 一括 checking is allowed and which print prompt is shown.
    ''' </summary>
    Dim g状況f(10) As Integer

    Private cm As New ClsCommon
    Private pm As Param_Struct
    Private mae As New ClsMaeb
    Private ban As New ClsBan
    Private sum As New ClsSum
    Private Structure MenuF
        Dim 処理F As Integer
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String
        Dim 再設F As Integer
        Dim 選択F() As Integer
    End Structure

    ''' <summary>
    ''' Page state kept in the B2MENU61 session entry: the selected mode (処理F), the 複保 state,
    ''' per-checkbox flags in 選択F(1..4), and 再設F, which asks the next Page_Load to restore the
    ''' radios and checkboxes once.
    ''' </summary>
    Dim Mn As New ClsCommon.MenuF

    Private csvDate1 As Date    '// 支払年月
    Private csvDate2 As Date    '// 請求年月

    Const StHcd全 As Integer = 1
    Const EdHcd全 As Integer = 887
    Const StHcd市 As Integer = 1
    Const EdHcd市 As Integer = 299
    ''' <summary>
    ''' Insurer numbers 300 to 887 are the only range this page tests. The 有無 labels, the
    ''' aggregation and entry buttons and 一括処理 require gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ inside it; for example 305
    ''' qualifies and 120 does not.
    ''' </summary>
    Const StHcd組 As Integer = 300
    Const EdHcd組 As Integer = 887

    Dim Psel As New PriSel_Struct
    ''' <summary>
    ''' Count of the selection checkboxes SEL_001 to SEL_004. Box n pairs with the nth form button
    ''' (別02, 別02021, 別02022, 別02023), and arrays sized by this count use indexes 1 to 4 with index
    ''' 0 unused.
    ''' </summary>
    Const 選択数 As Integer = 4

    ''' <summary>
    ''' Restores the parameters and initializes the controls on first load. It syncs the mode state
    ''' with session and recomputes the flags and button states on each request, since enabled
    ''' states are derived rather than stored.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' ----------------------------------------------------------------------------------------------------------------------
        '// パラメータよりユーザーＩＤ等を取得
        ' ----------------------------------------------------------------------------------------------------------------------
        Dim splited() As String
        Dim wstr, seigou, ff, gg As String

        ' The cookie is comma separated. Fields 0 to 7 fill guserid, prefecture, insurer,
        ' processing month, fiscal year, gdiv, gken and ggap. Numeric and date fields rely on
        ' implicit conversion from text.
        If Request.Cookies("klparam") IsNot Nothing Then
            wstr = Request.Cookies("klparam").Value
            splited = wstr.Split(","c)
            ' With fewer than eight fields the cookie is ignored, and the page then depends on an
            ' existing Param session entry.
            If (splited.Length >= 8) Then
                If (splited(0) <> Nothing) Then
                    '// 得られたパラメタを退避

                    guserid = splited(0)
                    gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = splited(1)
                    gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = splited(2)
                    gﾈﾝｹﾞﾂ = splited(3)
                    gﾈﾝﾄﾞ = splited(4)
                    gdiv = splited(5)
                    gken = splited(6)
                    ggap = splited(7)
                    ' gopt3 is read only when the cookie has more than twelve fields; Page_Load
                    ' uses it to decide whether SysLock_Get runs.
                    If splited.Length > 12 Then gopt3 = splited(12)

                End If
                ' 消す
                Response.Cookies("klparam").Value = Nothing
                ' Expiring the cookie after reading means postbacks take their parameters from
                ' Session("Param") only. 終了_Click writes the cookie back before returning to
                ' B2MENU.
                Response.Cookies("klparam").Expires = DateTime.Now.AddDays(-1)

                '   最初の呼び出し
                ' パラメータで得られたユーザＩＤをセッションに登録
                pm.gklpara = wstr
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

                ' The 区分 fields are cleared on entry so values left in pm by another screen are
                ' not passed on from here.
                pm.gikbn1 = Nothing
                pm.gikbn2 = Nothing
                pm.gikbn3 = Nothing
                pm.gskbn1 = ""
                pm.gskbn2 = ""
                pm.gskbn3 = ""

                Session("Param") = pm
            End If
        End If

        ' No Param in session means neither the cookie nor an earlier request supplied parameters.
        ' The request is logged with address, browser, session ID and any USERID session value,
        ' then sent to the login page in timeout mode.
        If Session("Param") Is Nothing Then
            Dim USERIP As String = HttpContext.Current.Request.UserHostAddress
            Dim BRAUSER As String = Request.Browser.Browser + Request.Browser.Version

            Dim Uid As String = guserid
            If Session.Item("USERID") IsNot Nothing Then
                Uid = Session.Item("USERID")
            End If
            Dim tori As String = "USERIP=" & USERIP & " BROWSER=" & BRAUSER & " SSID=" & Session.SessionID & " USER=" & Uid

            '   ログの出力
            cm.LogWrite(tori & " B2MENU61_timeout")
            ' A one-argument Response.Redirect ends the response, so nothing below runs for a
            ' timed-out request.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")

        Else
            pm = Session("Param")
        End If

        ' Each request that reaches here reloads the page fields from pm. A value changed during a
        ' postback survives only if it was written back to Session("Param").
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

            TCD.ReadOnly = True
            TNM.ReadOnly = True
            ' The insurer number can be typed only when ggap is "1"; HCD_TextChanged then switches
            ' the page to the new insurer.
            If ggap = "1" Then
                HCD.ReadOnly = False
                HCD.BackColor = Color.White
            Else
                HCD.ReadOnly = True
                HCD.BackColor = Color.FromArgb(255, 255, 192)
            End If
            HNM.ReadOnly = True

            ' For this one fiscal-year date, the label comes from cm.GetWareki on the date five
            ' months later; every other year is passed as is.
            If gﾈﾝﾄﾞ = "2019/01/01" Then
                NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) + "年度"
            Else
                NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            End If
            ' Codes are zero padded for display and lookup, so prefecture 7 becomes "07" and
            ' insurer 5 becomes "005". The lookup conditions embed these texts unquoted.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            '   状況ボックス初期化
            状況1.ReadOnly = True
            状況2.ReadOnly = True
            状況3.ReadOnly = True
            矢1.ReadOnly = True
            矢2.ReadOnly = True
            開始月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月分"
            終了月.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月"
            開始月.ReadOnly = True
            終了月.ReadOnly = True

            複保.Visible = False
            複数保険者設定.Visible = False

            ' On each first load, the SYSTEM column of every 運用環境 row is set to 1 through a
            ' connection of its own.
            Dim db As New OdbcDbIf
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            db.ExecuteSql("UPDATE 運用環境 SET SYSTEM = 1;", -1)
            db.Disconnect()



        End If

        ' First visit in the session: mode 1 with nothing selected. ReDim Preserve inside the loop
        ' grows 選択F one slot per pass, ending with indexes 0 to 4.
        If Session("B2MENU61") Is Nothing Then
            Mn.処理F = 1
            Mn.県計F = 0
            Mn.複保F = 0
            Mn.継続F = ""
            Mn.再設F = 0
            For i As Integer = 1 To 選択数
                ReDim Preserve Mn.選択F(i)
                Mn.選択F(i) = 0
            Next
            Session("B2MENU61") = Mn
        Else
            Mn = Session("B2MENU61")
            ' 再設F is set by Prs_処理Ctrl when 処理2 or 処理3 is checked and by 複数保険者設定_Click, the paths
            ' that redirect away. Here the radios and ticked boxes are put back as they were.
            If Mn.再設F = 1 Then
                '  ラジオボタン
                Select Case Mn.処理F
                    Case 1
                        処理1.Checked = True : 処理2.Checked = False : 処理3.Checked = False : 処理4.Checked = False : 処理5.Checked = False : 処理6.Checked = False
                    Case 2
                        処理1.Checked = False : 処理2.Checked = True : 処理3.Checked = False : 処理4.Checked = False : 処理5.Checked = False : 処理6.Checked = False
                    Case 3
                        処理1.Checked = False : 処理2.Checked = False : 処理3.Checked = True : 処理4.Checked = False : 処理5.Checked = False : 処理6.Checked = False
                    Case 4
                        処理1.Checked = False : 処理2.Checked = False : 処理3.Checked = False : 処理4.Checked = True : 処理5.Checked = False : 処理6.Checked = False
                    Case 5
                        処理1.Checked = False : 処理2.Checked = False : 処理3.Checked = False : 処理4.Checked = False : 処理5.Checked = True : 処理6.Checked = False
                    Case 6
                        処理1.Checked = False : 処理2.Checked = False : 処理3.Checked = False : 処理4.Checked = False : 処理5.Checked = False : 処理6.Checked = True
                End Select

                ' Only flags of 1 are applied; boxes flagged 0 keep their current state.
                For i As Integer = 1 To 選択数
                    If Mn.選択F(i) = 1 Then
                        CType(FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True
                    End If
                Next

            End If
            ' Clearing the flag at once limits the restore to one request, so later postbacks keep
            ' the user's own changes.
            Mn.再設F = 0
            Session("B2MENU61") = Mn
        End If

        ' The lock lookup runs only for gopt3 "1" or "2"; otherwise gLock stays 0.
        If gopt3 = "1" Or gopt3 = "2" Then
            gLock = SysLock_Get()
        End If

        ' Order matters here: Prs_ボタンCtrl reads the g有無f1 flags set by Prs_有無Set and the g状況f
        ' flags set by Prs_状況Set.
        Prs_有無Set()

        Prs_状況Set()

        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Sets the browser confirm prompt of each action button for the current mode. Every prompt is
    ''' cleared first, so a button the mode does not cover has none; for example, 別02022 has no
    ''' prompt in mode 1.
    ''' </summary>
    Private Sub Prs_ClientCtrl()

        別02.OnClientClick = ""
        別02021.OnClientClick = ""
        別02022.OnClientClick = ""
        別02023.OnClientClick = ""
        一括処理.OnClientClick = ""

        If 処理1.Checked = True Then
            別02.OnClientClick = "return confirm('「" & "別添２" & "」の集計処理を行いますか？');"
            別02021.OnClientClick = "return confirm('「" & "別添２－２（１・２・３）" & "」の集計処理を行いますか？');"
            一括処理.OnClientClick = "return confirm('一括集計処理を行いますか？');"
        End If

        If 処理3.Checked = True Then
            一括処理.OnClientClick = "return confirm('一括チェック処理を行いますか？');"
        End If

        ' In print mode the prompt depends on two things. A ticked SEL box chooses 選択 wording over
        ' 一括 wording, and a g状況f(2) of 0 adds the warning that checking is not complete.
        If 処理4.Checked = True Then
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

        If 処理5.Checked = True Then
            別02.OnClientClick = "return confirm('「" & "別添２" & "」のＣＳＶ出力を行いますか？');"
            別02021.OnClientClick = "return confirm('「" & "別添２－２（１）" & "」のＣＳＶ出力を行いますか？');"
            別02022.OnClientClick = "return confirm('「" & "別添２－２（２）" & "」のＣＳＶ出力を行いますか？');"
            別02023.OnClientClick = "return confirm('「" & "別添２－２（３）" & "」のＣＳＶ出力を行いますか？');"
        End If

    End Sub

    ''' <summary>
    ''' Copies the current mode, 複保 and checkbox state into Mn and pm and saves both to session.
    ''' Each action handler calls it before branching, so the state is stored even when the branch
    ''' redirects.
    ''' </summary>
    Private Sub Prs_処理Ctrl()
        ' 再設F is raised only for modes 2 and 3, whose actions lead to other pages, so that coming
        ' back here restores the selections.
        If 処理2.Checked = True Or 処理3.Checked = True Then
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
        If 処理6.Checked = True Then
            Mn.処理F = 6
        End If
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        ' Each SEL_00n box is stored at index n as 1 when ticked and 0 otherwise.
        For i As Integer = 1 To 選択数
            ReDim Preserve Mn.選択F(i)
            Mn.選択F(i) = IIf(CType(FindControl("SEL_" & i.ToString("000")), CheckBox).Checked, 1, 0)
        Next

        Session("B2MENU61") = Mn

        ' gikbn1 is 1 only for printing with 複保 ticked. The other 区分 fields are reset so nothing
        ' from an earlier screen travels on.
        If 処理4.Checked = True And 複保.Checked = True Then
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If
        pm.gmenu = "B2MENU61.aspx"
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = ""
        pm.gskbn2 = ""
        pm.gskbn3 = ""
        ' The existence flags are handed on through pm.gB2 and pm.gB22.
        pm.gB2 = g有無f1(1)
        pm.gB22 = g有無f1(2)
        Session("Param") = pm

    End Sub

    ''' <summary>
    ''' Recomputes g有無f1 and the 有無 labels: blue 有 when rows exist, red 無 when not. All 100 flags
    ''' are reset first, so nothing remains from the previous insurer when HCD_TextChanged calls
    ''' this again after Page_Load.
    ''' </summary>
    Private Sub Prs_有無Set()
        Dim db As New OdbcDbIf

        For i As Integer = 0 To 99
            g有無f1(i) = 0
        Next

        '//     存在チェック
        Try
            ' Exist with kind 1 answers whether the SELECT returns any row. The year is quoted as
            ' text, while prefecture and insurer are bare numbers.
            If Exist(1, "JISKT02", "HCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = True Then
                g有無f1(1) = 1
            End If

            If Exist(1, "JISKT22", "HCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = True Then
                g有無f1(2) = 1
            End If

            If g有無f1(1) = 1 Then
                有無B02.Text = "有"
                有無B02.ForeColor = Color.Blue
            Else
                有無B02.Text = "無"
                有無B02.ForeColor = Color.Red
            End If

            ' JISKT22 is the only table tested for the three 別添２－２ forms, so all three labels
            ' change together.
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

        Catch ex As Exception
            ' Any failure in Exist, including its connection, is shown as an alert titled 有無Set;
            ' flags set before the failure remain.
            JMsgBox("有無Set", ex.Message)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Reads the 状況F row with DIV 'S' for the year, prefecture and insurer and maps it to a
    ''' three-stage display. 完了f marks all three stages, ﾁｪｯｸf the first two, and 画面f of 0 or 1 only
    ''' the first. Flags are tested in that order and the first match exits, so a row with both 完了f
    ''' and ﾁｪｯｸf set shows as complete.
    ''' </summary>
    Private Sub Prs_状況Set()

        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db As New OdbcDbIf
        Dim IsConnect As Boolean = False

        sql = "Select"
        sql += " *"
        sql += " From 状況F"
        sql += " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        sql += "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sql += "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        sql += "   And DIV ='S'"
        sql += ";"

        ' The stage flags are cleared before the query, so a failed read leaves every stage at 0.
        For i As Integer = 0 To 10
            g状況f(i) = 0
        Next

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            IsConnect = True
            dr = db.ExecuteSql2(sql, -1)
            If dr.HasRows = True Then
                dr.Read()

                ' The label joins cm.GetWareki of the yyyyMMdd text, 年, the month and day, and the
                ' separate time column; a value that is not a date blanks it.
                If IsDate(dr("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(dr("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & "年" & Format(dr("ﾁｪｯｸ日付"), "M月d日 ") & dr("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If

                If IsDate(dr("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(dr("印刷日付"), "yyyyMMdd").ToString) & "年" & Format(dr("印刷日付"), "M月d日 ") & dr("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If

                If dr("完了f") = 1 Then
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
                    ' Exit Sub inside Try still runs Finally. IsConnect is still True at that
                    ' point, so the connection is closed and the reader disposed there.
                    Exit Sub

                End If

                If dr("ﾁｪｯｸf") = 1 Then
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
                    Exit Sub

                End If

                ' If 画面f is anything but 0 or 1 and neither earlier flag is set, nothing is
                ' painted and all stages stay 0.
                If dr("画面f") = 1 Or dr("画面f") = 0 Then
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
                    Exit Sub

                End If
            Else
                ' With no row, ban.JT2作 is called with the 複保 flag and the 300–887 range. A False
                ' result raises the 状況ファイル alert and leaves the stages at 0; otherwise the first
                ' stage is shown as reached.
                If ban.JT2作(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組) = False Then
                    JMsgBox("状況ファイル", "作成に失敗しました。")
                    Exit Sub
                End If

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
            db.Disconnect()
            IsConnect = False
            dr.Dispose()

        Catch ex As Exception
            JMsgBox("状況Set", ex.Message)
        Finally
            ' The connection is closed here only when IsConnect is still True, meaning the normal
            ' path did not reach its own Disconnect. db.Dispose runs in every case.
            If IsConnect = True Then
                db.Disconnect()
                If dr IsNot Nothing Then dr.Dispose()
            End If
            db.Dispose()
        End Try

    End Sub

    Private Sub Prs_ボタンCtrlOn()

        別02.Enabled = True
        別02.ForeColor = Color.Black
        有無B02.Visible = True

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

        For i As Integer = 1 To 選択数
            CType(FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = True
        Next

    End Sub

    ''' <summary>
    ''' Disables and greys every action control, hides the 有無 labels and locks the month boxes;
    ''' Prs_ボタンCtrl then re-enables what the mode allows.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()

        '   アウトオブコントロール
        別02.Enabled = False
        別02.ForeColor = Color.Gray
        有無B02.Visible = False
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

        For i As Integer = 1 To 選択数
            CType(FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False
            ' Ticked boxes are kept only in print mode, the one mode that reads them.
            If 処理4.Checked = False Then
                CType(FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the page's enabled state from scratch. Everything is turned off and the prompts are
    ''' set. Each rule below then turns on what the mode, gLock, the insurer range and the existence
    ''' flags allow. The rules only add, except for the untick loop in the print block.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()

        Prs_ボタンCtrlOff()

        Prs_ClientCtrl()

        ' A blank HCD is refilled from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and its name is looked up again.
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' The 有無 labels hidden by Prs_ボタンCtrlOff come back only for a single insurer (複保 unticked)
        ' within 300–887.
        If 複保.Checked = False And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd組) Then
            有無B02.Visible = True
            有無B02021.Visible = True
            有無B02022.Visible = True
            有無B02023.Visible = True
        End If

        ' Aggregation needs an unlocked insurer in range and enables only 別02 and 別02021. The
        ' 別02021 branch processes JISKT22 through JISKT225, and 別02022 and 別02023 have no mode-1
        ' branch.
        If 処理1.Checked = True And gLock = 0 And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd組) Then
            別02.Enabled = True
            別02.ForeColor = Color.Black
            別02021.Enabled = True
            別02021.ForeColor = Color.Black
        End If
        ' VB's And binds tighter than Or, so this reads as (mode 2 and unlocked) or mode 6, then
        ' requires the range. All four buttons then open their entry screen or formula PDF.
        If (処理2.Checked = True And gLock = 0 Or 処理6.Checked = True) And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd組) Then
            別02.Enabled = True
            別02.ForeColor = Color.Black
            別02021.Enabled = True
            別02021.ForeColor = Color.Black
            別02022.Enabled = True
            別02022.ForeColor = Color.Black
            別02023.Enabled = True
            別02023.ForeColor = Color.Black
        End If

        ' Print, CSV, and entry while locked enable only buttons whose table has rows, whatever
        ' the insurer range. In print mode the matching SEL box is enabled too. For example,
        ' JISKT02 rows with no JISKT22 rows enable only 別02 and SEL_001.
        If 処理4.Checked = True Or 処理5.Checked = True Or (処理2.Checked = True And gLock = 1) Then
            If g有無f1(1) = 1 Then
                別02.Enabled = True
                別02.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_001.Enabled = True
                End If
            End If
            If g有無f1(2) = 1 Then
                別02021.Enabled = True
                別02021.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_002.Enabled = True
                End If
                別02022.Enabled = True
                別02022.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_003.Enabled = True
                End If
                別02023.Enabled = True
                別02023.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_004.Enabled = True
                End If
            End If
            ' Any box left disabled is unticked, so a selection never names a form whose table has
            ' no rows.
            For i As Integer = 1 To 選択数
                If CType(FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False Then
                    CType(FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                End If
            Next
        End If

        ' 一括処理 is enabled for aggregation and checking when unlocked and for printing regardless
        ' of the lock, in each case only within 300–887.
        If ((処理1.Checked = True And gLock = 0) Or (処理3.Checked = True And gLock = 0) Or 処理4.Checked = True) And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd組) Then
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy
        End If

        ' The caption becomes 選択処理 when any SEL box is ticked; SEL_CheckedChanged keeps it current
        ' between full rebuilds.
        If SelStatus() Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub

    Private Sub Prs_ボタンCtrlFk()

        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Color.Green

        HCD.Enabled = False
        HCD.BackColor = Color.FromArgb(255, 255, 192)
        HCD.Text = ""
        HNM.Text = "複数保険者処理"

        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        For i As Integer = 1 To 99
            g有無f1(i) = 1
        Next

        If 処理1.Checked = True Then
            If g有無f1(1) = 1 Then
                別02.Enabled = True
                別02.ForeColor = Color.Black
            End If
            If g有無f1(2) = 1 Then
                別02021.Enabled = True
                別02021.ForeColor = Color.Black
            End If
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Or 処理6.Checked = True Then
            If g有無f1(1) = 1 Then
                別02.Enabled = True
                別02.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_001.Enabled = True
                End If
            End If
            If g有無f1(2) = 1 Then
                別02021.Enabled = True
                別02021.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_002.Enabled = True
                End If
                別02022.Enabled = True
                別02022.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_003.Enabled = True
                End If
                別02023.Enabled = True
                別02023.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_004.Enabled = True
                End If
            End If
        End If

        If 処理1.Checked = True Or 処理3.Checked = True Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy
        End If

    End Sub

    ''' <summary>
    ''' A mode change rebuilds the button state from the posted radio values.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理1.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理2.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理3.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理4.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理5.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 処理6.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 複保_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 複保.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Switches the page to a typed insurer number. Page_Load already ran with the old number from
    ''' session, so flags, status and buttons are recomputed here in the same order.
    ''' </summary>
    Protected Sub HCD_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles HCD.TextChanged

        ' Non-numeric input is replaced by the current number, so for example "ab" changes
        ' nothing.
        If IsNumeric(HCD.Text) = False Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        End If

        '   初回認識
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        ' Saved to session so later requests start from the new insurer.
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        Session("Param") = pm

        ' Reformatting normalizes the input: "12" and "0012" both become "012".
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

        Prs_有無Set()

        Prs_状況Set()

        Prs_ボタンCtrl()

    End Sub

    ''' <summary>
    ''' Handles the 別添２ button. Only the branch of the checked radio does anything.
    ''' </summary>
    Protected Sub 別02_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 別02.Click

        ' State is saved before branching because mode 2 leaves the page by redirect.
        Prs_処理Ctrl()

        If 処理1.Checked = True Then
            ' Aggregation runs in this order: the mae steps on JISKT02 between Open and Close,
            ' then JT02集8, ban.JT2画, a log entry, a status refresh so the panel shows the new
            ' stage, and the completion alert.
            mae.Open()
            mae.BET前("JISKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET期("JISKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.Close()

            ' The year, prefecture and insurer are copied into sum before Open is called.
            sum.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            sum.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            sum.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            sum.Open()
            sum.JT02集8(Mn.複保F)
            sum.Close()

            ban.JT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, StHcd組, EdHcd組)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "集計処理　別添２（実績報告）", "")

            Prs_状況Set()

            JMsgBox("別添２", "集計処理が完了しました。")
        End If

        If 処理2.Checked = True Then
            ' When locked, the mae steps are skipped and the entry screen opens on the existing
            ' data.
            If gLock = 0 Then
                mae.Open()
                mae.BET前("JISKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET期("JISKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.Close()
            End If
            ' The fiscal year picks the screen. Years on or after the date in the comparison open
            ' JT02画7, earlier ones open JT02画6; the text is converted to a Date for the test.
            If gﾈﾝﾄﾞ >= "2025/01/01" Then
                Response.Redirect("JT02画7.aspx")
            Else
                Response.Redirect("JT02画6.aspx")
            End If
        End If

        If 処理4.Checked = True Then
            ' Selection 1 marks only form 1 in Session("PriSel").
            PriSelSet(1)
            ' The print window is opened by a startup script that runs in the browser after this
            ' response, so ban.JT2印, the log and the status refresh below finish first.
            Window_Open("BPRINT.aspx?P=S", "別添２印刷")
            ban.JT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "印刷処理　別添２（実績報告）", "")
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            ' Nothing is written here. The hidden fields are filled and 処理 is set to 出力処理, which
            ' Button3_Click acts on.
            CSVFILE_NAME_SET(Mn.複保F, "JB2", "別添２（実績報告）", "実別2.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/JT02画6.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles 別添２－２（１）. In modes 1 and 2 it prepares the whole JISKT22 table family, not only the
    ''' first form.
    ''' </summary>
    Protected Sub 別02021_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 別02021.Click

        Prs_処理Ctrl()

        If 処理1.Checked = True Then
            mae.Open()
            ' BET前 runs on each of the five JISKT22-family tables before the single BET期 on
            ' JISKT22. 別02022, 別02023 and 一括処理 repeat this sequence.
            mae.BET前("JISKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("JISKT222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("JISKT223", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("JISKT224", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("JISKT225", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET期("JISKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.Close()

            sum.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            sum.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            sum.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            sum.Open()
            ' The five sum steps run in numeric order within one Open and Close.
            sum.JT22集31(Mn.複保F)
            sum.JT22集32(Mn.複保F)
            sum.JT22集33(Mn.複保F)
            sum.JT22集34(Mn.複保F)
            sum.JT22集35(Mn.複保F)
            sum.Close()

            ban.JT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "集計処理　別添２－２（実績報告）", "")

            Prs_状況Set()

            JMsgBox("別添２－２", "集計処理が完了しました。")
        End If

        If 処理2.Checked = True Then
            If gLock = 0 Then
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

        If 処理4.Checked = True Then
            ' Selection 2 is form 2 only, matching SEL_002.
            PriSelSet(2)
            Window_Open("BPRINT.aspx?P=S", "別添２－２（１）印刷")
            ban.JT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "印刷処理　別添２－２（１）（実績報告）", "")
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JB221", "別添２－２（１）（実績報告）", "実別2-2(1).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/JT022画61.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 別添２－２（２） has no aggregation branch; its table is processed by the aggregation of 別02021 or
    ''' 一括処理.
    ''' </summary>
    Protected Sub 別02022_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 別02022.Click

        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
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

        If 処理4.Checked = True Then
            PriSelSet(3)
            Window_Open("BPRINT.aspx?P=S", "別添２－２（２）印刷")
            ban.JT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "印刷処理　別添２－２（２）（実績報告）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JB222", "別添２－２（２）（実績報告）", "実別2-2(2).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/JT022画62.pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Same handling as 別02022_Click for 別添２－２（３）, with selection 4 and its own entry screen and
    ''' PDF.
    ''' </summary>
    Protected Sub 別02023_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 別02023.Click

        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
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

        If 処理4.Checked = True Then
            PriSelSet(4)
            Window_Open("BPRINT.aspx?P=S", "別添２－２（３）印刷")
            ban.JT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "印刷処理　別添２－２（３）（実績報告）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JB223", "別添２－２（３）（実績報告）", "実別2-2(3).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/JT022画63.pdf", "計算式表示")
        End If
    End Sub

    Protected Sub ヘルプ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ヘルプ.Click
        Window_Open("PDF/HELP_KB21J.pdf", "ヘルプ")

    End Sub

    ''' <summary>
    ''' Saves the state, clears gmenu1–3, marks the page for restore and moves to 複数選択.aspx. When
    ''' the user comes back, Page_Load restores the radios and checkboxes.
    ''' </summary>
    Protected Sub 複数保険者設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 複数保険者設定.Click

        Prs_処理Ctrl()

        pm.gmenu = "B2MENU61.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Mn.再設F = 1
        Session("B2MENU61") = Mn

        '//  処理分岐：県計ﾌﾗｸﾞ(1:県計合算処理)
        Response.Redirect("複数選択.aspx")

    End Sub

    ''' <summary>
    ''' Runs the chosen mode for all forms at once. wHCD carries the 複保 tick into the BCHECK URL.
    ''' </summary>
    Protected Sub 一括処理_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 一括処理.Click

        Dim wHCD As Integer = 0

        If 複保.Checked = True Then
            wHCD = 1
        End If

        ' Checking is refused while g状況f(2) is 0. The test runs before Prs_処理Ctrl, so a refused
        ' click leaves the saved state unchanged.
        If 処理3.Checked = True And g状況f(2) = 0 Then
            JMsgBox("入力処理が終了していません！", "「別添２－２（３）」の入力処理を行って下さい。")
            Exit Sub
        End If

        Prs_処理Ctrl()

        ' Full aggregation combines the steps of 別02 and 別02021. It runs the JISKT02 and
        ' JISKT22-family mae steps in one Open/Close, all six sum steps in another, then one
        ' ban.JT2画.
        If 処理1.Checked = True Then
            mae.Open()
            mae.BET前("JISKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET期("JISKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)

            mae.BET前("JISKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("JISKT222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("JISKT223", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("JISKT224", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET前("JISKT225", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.BET期("JISKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            mae.Close()

            sum.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            sum.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            sum.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            sum.Open()

            sum.JT02集8(Mn.複保F)
            sum.JT22集31(Mn.複保F)
            sum.JT22集32(Mn.複保F)
            sum.JT22集33(Mn.複保F)
            sum.JT22集34(Mn.複保F)
            sum.JT22集35(Mn.複保F)
            sum.Close()

            ban.JT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "別添２（実績報告）集計処理（一括）", "")

            Prs_状況Set()

            JMsgBox("別添２", "一括集計処理が完了しました。")

        End If

        If 処理3.Checked = True Then
            Dim out As String = ""
            ' The URL carries both existence flags and the 複保 flag after P=S1. For example,
            ' JISKT02 rows only with 複保 unticked gives BCHECK.aspx?P=S1,1,0,0.
            out = "BCHECK.aspx?P=S1"
            out += "," & g有無f1(1).ToString
            out += "," & g有無f1(2).ToString
            out += "," & wHCD.ToString
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "別添２（実績報告）チェック処理（一括）", "")
            Response.Redirect(out)

        End If


        If 処理4.Checked = True Then
            ' Any ticked box makes this a selective print, with PriSelSet(999) copying the boxes;
            ' otherwise PriSelSet(0) selects all four forms.
            If SelStatus() Then
                PriSelSet(999)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "別添２（実績報告）印刷処理（選択）", "")
            Else
                PriSelSet(0)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "別添２（実績報告）印刷処理（一括）", "")
            End If

            Window_Open("BPRINT.aspx?P=S", "一括印刷")

            ban.JT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)

            Prs_状況Set()

        End If

    End Sub

    ''' <summary>
    ''' Rewrites the klparam cookie from gklpara, the raw cookie text kept in pm, with a one-day
    ''' expiry so B2MENU can read the parameters again.
    ''' </summary>
    Protected Sub 終了_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 終了.Click
        Response.Cookies("klparam").Value = gklpara
        Response.Cookies("klparam").Expires = DateTime.Now.AddDays(1)
        ' Passing False lets the rest of the page lifecycle run instead of ending the response at
        ' once.
        Response.Redirect("B2MENU.aspx", False)

    End Sub

    ''' <summary>
    ''' Registers a script that opens pName in a new 900 by 750 window named pTitle when the page
    ''' loads in the browser.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        System.Web.UI.ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both quote kinds are removed from the second text so it fits inside the
        ' single-quoted script string. The backslash-n placed between the two texts shows as a
        ' line break in the alert.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        System.Web.UI.ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub

    ' ---------------------------------------------------------------------------------------
    Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, ByVal SET表識別 As String, ByVal 様式名 As String, ByVal ファイル名 As String) As Boolean
        ' Prepares a CSV export without writing anything. The user, menu, year, prefecture,
        ' insurer and insurer name go into hidden fields along with the form code, file name and
        ' title, and 処理 is set to 出力処理 for Button3_Click.
        Dim db As New OdbcDbIf
        Dim result As Boolean
        Dim kflag As Boolean = False
        Dim csvFNAME As String = ""
        Dim 様式名x As String = ""

        result = False

        userid.Value = guserid

        menu.Value = gmenu

        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")

        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

        Try

            kflag = True
            様式名x = 様式名
            csvFNAME = ファイル名
            様式.Value = SET表識別
            CSV.Value = csvFNAME
            様式名称.Value = 様式名x
            処理.Value = "出力処理"

        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            result = False
        Finally

        End Try
        Return result
    End Function

    ''' <summary>
    ''' Acts on the hidden 処理 field in two stages: ダウンロード streams a file produced earlier, and 出力処理
    ''' produces one. A successful 出力処理 leaves 処理 at ダウンロード, with DWNAME and DWPATH filled, for the
    ''' next Button3 postback.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click

        If 処理.Value = "ダウンロード" Then
            処理.Value = ""
            Dim wname As String = DWNAME.Value
            Dim wpath As String = DWPATH.Value
            Try
                ' The hidden fields are cleared before validation, so a rejected or failed
                ' download cannot be repeated with the same values.
                DWNAME.Value = ""
                DWPATH.Value = ""
                ' The posted path is streamed only if it equals the path CSV出力処理 stored in session
                ' and lies under WorkPath. Otherwise Exit Try skips the download without a
                ' message.
                If Not String.Equals(wpath, CType(Session("B2MENU61_DWPATH"), String)) OrElse Not IsInWorkPath(wpath) Then
                    Exit Try
                End If
                Dim res As HttpResponse = System.Web.HttpContext.Current.Response
                res.Clear()
                res.Buffer = True
                res.ContentType = "application/octet-stream"
                res.ContentEncoding = Encoding.GetEncoding("shift_jis")
                ' The file name is URL-encoded for the header, and the body is the stored file
                ' unchanged.
                res.AddHeader("content-disposition", "attachment; filename=" +
                                                           HttpUtility.UrlEncode(wname))

                res.TransmitFile(wpath)

                res.Flush()
                ' SuppressContent keeps the page's own HTML from being sent after the file.
                res.SuppressContent = True
            Catch ex As Exception
                ' On failure the download headers are discarded and the response switches back to
                ' HTML so the message in MSG_STR can be shown.
                With System.Web.HttpContext.Current.Response
                    .ClearHeaders()
                    .ClearContent()
                    .ContentType = "text/html"
                End With
                MSG_STR.Value = ex.Message
                MSG_KBN.Value = "1"
            Finally
            End Try
        End If
        ' After a download branch 処理 is already empty, so control reaches the Else, which clears
        ' it again.
        If 処理.Value = "出力処理" Then
            処理.Value = ""
            CSV出力処理(Mn.複保F, 様式名称.Value)
            実行中.Hide()

        Else
            処理.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' True when pPath resolves to a place under the WorkPath setting. GetFullPath resolves any ..
    ''' segments first. The trailing backslash on the base stops a sibling folder with the same
    ''' prefix from matching: with base C:\Work\, C:\Work\OUT_1\a.csv passes and C:\Work2\a.csv
    ''' fails. Case is ignored.
    ''' </summary>
    Private Function IsInWorkPath(ByVal pPath As String) As Boolean
        Dim baseDir As String = Path.GetFullPath(ConfigurationManager.AppSettings("WorkPath") & "\")
        Dim fullPath As String = Path.GetFullPath(pPath)
        Return fullPath.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Writes one CSV for the form code in 様式 into a new folder under WorkPath. When rows were
    ''' written, it sets up the download for Button3_Click.
    ''' </summary>
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, ByVal 様式名 As String) As Boolean
        Dim result As Boolean
        Dim wDir As String = ""
        Dim wTCD As String = ""
        Dim wHCD As String = ""
        Dim b2csv As New ClsCsvB2

        Dim dbopen_kflag As Boolean = False
        Dim tra_kflag As Boolean = False

        result = False

        wDir = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        wHCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        Dim out_dir As String = ConfigurationManager.AppSettings("WorkPath")
        ' The folder name joins prefecture, insurer, date, time and milliseconds, giving each
        ' export its own name. For example, prefecture 13 with insurer 305 gives OUT_13305_
        ' followed by the date, time and milliseconds.
        Dim OutputDir As String = "OUT_" + wTCD + wHCD + "_" + DateTime.Now.ToString("yyyyMMdd") + "_" + DateTime.Now.ToString("HHmmss") + DateTime.Now.Millisecond.ToString("000")
        Try
            ' Only the file-name part of the posted CSV value is used, so any directory part in it
            ' is dropped.
            Dim csvName As String = Path.GetFileName(CSV.Value)
            '   データベースオープン
            b2csv.dbj.Connect("kokuho", "kokuho", "kokuho", -1)
            dbopen_kflag = True
            '  ＣＳＶ出力処理
            System.IO.Directory.CreateDirectory(out_dir + "\" + OutputDir)
            ' BETCNT is reset before the writer runs. A zero afterwards is reported as no data,
            ' and no download is set up.
            b2csv.BETCNT = 0
            ' A form code not listed here writes nothing and ends in the no-data message.
            Select Case 様式.Value
                Case "JB2"
                    b2csv.JB02CV2(複数保険者, out_dir + "\" + OutputDir + "\" + csvName, wDir, wTCD, wHCD)
                Case "JB221"
                    b2csv.JB02021CV(複数保険者, out_dir + "\" + OutputDir + "\" + csvName, wDir, wTCD, wHCD)
                Case "JB222"
                    b2csv.JB02022CV(複数保険者, out_dir + "\" + OutputDir + "\" + csvName, wDir, wTCD, wHCD)
                Case "JB223"
                    b2csv.JB02023CV(複数保険者, out_dir + "\" + OutputDir + "\" + csvName, wDir, wTCD, wHCD)

            End Select
            If (b2csv.BETCNT = 0) Then

                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                result = False
            Else
                DWNAME.Value = csvName
                DWPATH.Value = out_dir + "\" + OutputDir + "\" + csvName
                ' Button3_Click compares the posted path against this session copy before
                ' streaming.
                Session("B2MENU61_DWPATH") = DWPATH.Value
                処理.Value = "ダウンロード"
                cm.Log_Put(userid.Value, wDir, wDir, HNM.Text, "組合特定", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")
                result = True
            End If
        Catch ex As Exception
            ' Failures are logged and reported through MSG_STR and MSG_KBN. Finally closes the
            ' connection whenever it was opened.
            cm.Log_Put(userid.Value, wDir, wDir, HNM.Text, "組合特定", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If (tra_kflag) Then
                tra_kflag = False
                b2csv.dbj.RollbackTransaction()
            End If
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            result = False
        Finally
            If (dbopen_kflag) Then
                b2csv.dbj.Disconnect()
            End If
        End Try
        Return result

    End Function

    ' ----------------------------------------------------------------------------------------------------------------------
    '// 存在するしないのチェック
    ' ----------------------------------------------------------------------------------------------------------------------
    Function Exist(ByVal pKbn As Integer, ByVal pTable As String, ByVal pData As String, Optional ByVal pCond As String = "") As Boolean
        ' Checks for rows with SELECT pData FROM pTable, adding WHERE pCond when a condition is
        ' given. pKbn 1 returns True when rows exist, and any other pKbn returns True when none
        ' exist.
        Dim db1 As New OdbcDbIf
        Dim result As Boolean = False

        '//   Sql文生成
        Dim sql As String = ""
        ' The condition text is inserted as given, so callers build and quote it themselves, as
        ' Prs_有無Set does.
        sql = "SELECT " & pData & " FROM " & pTable
        If pCond <> "" Then
            sql = sql & " WHERE " & pCond
        End If
        sql = sql & ";"

        '//   SQL発行(SqlDataReader)
        db1.Connect("kokuho", "kokuho", "kokuho", -1)

        ' The connection is opened before the Try, so a connect failure reaches the caller as it
        ' is; errors inside get the Exist prefix. Finally disconnects and disposes after both
        ' success and failure.
        Try
            Dim dr As Odbc.OdbcDataReader = db1.ExecuteSql2(sql, -1)

            If dr.HasRows = True Then
                If pKbn = 1 Then
                    result = True
                Else
                    result = False
                End If
            Else
                If pKbn = 1 Then
                    result = False
                Else
                    result = True
                End If
            End If
            dr.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        Finally
            db1.Disconnect()
            db1.Dispose()
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Keeps the 一括処理 caption in step with the SEL boxes without rebuilding the whole page.
    ''' </summary>
    Private Sub SEL_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SEL_001.CheckedChanged, SEL_002.CheckedChanged, SEL_003.CheckedChanged, SEL_004.CheckedChanged
        If SelStatus() Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub

    ''' <summary>
    ''' Returns True as soon as any of SEL_001 to SEL_004 is ticked.
    ''' </summary>
    Private Function SelStatus() As Boolean
        SelStatus = False
        For i As Integer = 1 To 選択数
            If CType(FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then
                SelStatus = True
                Exit For
            End If
        Next
    End Function


    ''' <summary>
    ''' Builds Psel.Sel(1..4) and stores it in Session("PriSel"). wSel 0 selects all four, 999
    ''' copies the ticked boxes, and any other value selects only that index; for example, wSel 3
    ''' gives 0, 0, 1, 0.
    ''' </summary>
    Private Sub PriSelSet(ByVal wSel As Integer)

        If wSel = 0 Then            ' 全て印刷
            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1
            Next
        ElseIf wSel = 999 Then      ' 選択印刷
            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                If CType(FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then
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


    '   ----------------------------------------------------------------------------------------------------------------------
    '   //保険者業務終了年月チェック
    '   ----------------------------------------------------------------------------------------------------------------------
    Protected Function SysLock_Get() As Integer

        ' Returns 1 when the logged-in user's insurer has a KLSYSLOCK row with TALBETRA 1 whose
        ' TALBETRA_YM, read as that value plus /01/01, is on or after gﾈﾝﾄﾞ; otherwise it returns
        ' 0. The same value goes into pm.gLock.
        Dim db As New OdbcDbIf
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wk_kbn As String = ""
        Dim result As Integer = 0

        pm.gLock = 0

        Try
            db.ConnectKyo("klkyo", "kokuho", "kokuho", -1)
            sql = ""
            sql += " select"
            sql += " TALBETRA_YM"
            sql += " from KLSYSLOCK"
            sql += " where TALBETRA = 1"
            sql += "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' The insurer comes from the KLUSER row of guserid, not from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Quotes in
            ' the ID are doubled for the SQL literal.
            sql += "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')" '	#2579 2021/2/25
            sql += ";"

            dr = db.ExecuteSql2(sql, -1)
            If dr.HasRows Then
                dr.Read()
                If Not IsDBNull(dr("TALBETRA_YM")) Then
                    ' A null gives an empty string, which fails IsDate and counts as unlocked.
                    wk_kbn = dr("TALBETRA_YM") & "/01/01"
                Else
                    wk_kbn = ""
                End If
                If Not IsDate(wk_kbn) Then
                    result = 0
                    pm.gLock = 0
                Else
                    ' Example: if gﾈﾝﾄﾞ is 1 January of year Y, a stored Y gives an equal date and
                    ' locks, while Y−1 does not.
                    If Date.Parse(wk_kbn) >= gﾈﾝﾄﾞ Then
                        result = 1
                        pm.gLock = 1
                    Else
                        result = 0
                        pm.gLock = 0
                    End If
                End If
            Else
                result = 0
                pm.gLock = 0
            End If
            ' Session is updated only when the query completes. An exception is caught and leaves
            ' result at the value it held, which is 0 unless set above.
            Session("Param") = pm
        Catch ex As Exception

        Finally
            If dr IsNot Nothing Then dr.Dispose()
            db.Disconnect()
            db.Dispose()

        End Try

        Return result

    End Function


End Class
