' Drives one menu screen for a TCD/HCD pair and a target month. It takes the month from two
' drop-downs, checks which of two data sets exist, reads the progress row of 状況F, and then enables
' the four form buttons and the bulk button. Which ones it enables depends on the mode radios
' 処理1–処理5, the HCD range and the lock read from KLSYSLOCK. On every request Page_Load runs
' SetNengetsuFromNengetsuList, SysLock_Get, Prs_有無Set, Prs_状況Set and Prs_ボタンCtrl in that order,
' because each later step reads page fields the earlier ones fill. State that has to outlive a
' request is kept in session: Session("Param") holds the shared parameter structure,
' Session("B1MENU11") the remembered mode and checkbox choices, and Session("PriSel") the print
' selection. A button click does one of three things: it redirects to an input or check page, it
' opens a print or PDF window by startup script, or it fills hidden fields for CSV output, which
' Button3_Click turns into a file and a later download.
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports koDB         '共通DBアクセス
Imports System.IO.Path
Imports System.IO
Imports System.Threading
Imports System.Configuration
Imports System.Linq
Imports ZALVANEX.ClassGLOBAL
Imports System.Web.UI.WebControls
Imports System.Drawing
Public Class B1MENU11
    Inherits System.Web.UI.Page
    Dim guserid As String
    ''' <summary>
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are the TCD and HCD numbers that every query on this page
    ''' filters by. Both are reloaded from Session("Param") on each request, and HCD_TextChanged
    ''' changes gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ when the HCD box is editable.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' gﾈﾝｹﾞﾂ is the first day of the target month. It starts from the session value and is then
    ''' replaced by the drop-down choice in SetNengetsuFromNengetsuList. It feeds the TUKI filters,
    ''' the lock comparison and both year derivations.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' gﾈﾝﾄﾞ is January 1 of the year that Prs_ParamSet derives from gﾈﾝｹﾞﾂ for the chosen form
    ''' family. It is passed to BET前 and to the log calls.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gklpara As String = ""
    Dim gken As String = ""
    Dim ggap As String = ""
    ''' <summary>
    ''' gopt3 of "1" or "2" is the only case in which Page_Load reads the lock; with any other value
    ''' gLock stays 0.
    ''' </summary>
    Dim gopt1 As String = ""
    Dim gopt3 As String = ""
    ''' <summary>
    ''' gLock is 1 when SysLock_Get finds a lock month on or after gﾈﾝｹﾞﾂ, or when that lookup
    ''' throws. Prs_ボタンCtrl then treats 処理1 like the view modes and keeps 処理2 from enabling the bulk
    ''' button.
    ''' </summary>
    Dim gLock As Integer = 0
    ''' <summary>
    ''' gmenu is the menu value from the session; CSVFILE_NAME_SET copies it into the hidden menu
    ''' field.
    ''' </summary>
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
    ''' g有無f1(1) is 1 when HENKT01 has rows for the current TUKI, TCD and HCD, and g有無f1(2) is 1
    ''' when HENKT12 has. Both flags also go to pm.gB2 and pm.gB22 and into the BCHECK query string.
    ''' </summary>
    Dim g有無f1(99) As Integer
    ''' <summary>
    ''' g状況f(1) to g状況f(3) mirror the progress row of 状況F. Slot 2 is 1 once ﾁｪｯｸf or 完了f is set, and
    ''' slot 3 only with 完了f. Prs_ClientCtrl and 一括処理_Click read slot 2.
    ''' </summary>
    Dim g状況f(10) As Integer
    Dim cm As New ClsCommon
    ''' <summary>
    ''' pm is the structure shared through Session("Param"). Any change to it must be written back
    ''' to that session key, as each handler below does, or the next request sees the old values.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    Dim mae As New ClsMaeg
    Dim gan As New GanClass
    Private Structure MenuF
        Dim 処理F As Integer        ' 選択処理
        Dim 県計F As Integer
        Dim 複保F As Integer        ' 県複保
        Dim 継続F As String
        Dim 再設F As Integer
        Dim 選択F() As Integer      ' 選択入力
    End Structure
    ''' <summary>
    ''' Mn keeps the selected mode, the 複保 flag and the four SEL choices between pages under
    ''' Session("B1MENU11"). Only indices 1 to 4 of 選択F are used.
    ''' </summary>
    Dim Mn As ClsCommon.MenuF = New ClsCommon.MenuF
    '=======================================================================================
    '=======================================================================================
    '=======================================================================================
    '
    ' [ 標準 SUB ]
    '
    '=======================================================================================
    '=======================================================================================
    '=======================================================================================

    Dim dtNen As Date
    Dim dtNenG As Date
    ''' <summary>
    ''' sNen and eNen bound the year drop-down: it runs from next calendar year down to 2015, so the
    ''' list grows by one item every year.
    ''' </summary>
    Dim sNen As Integer = 0
    Dim eNen As Integer = 0
    Dim gNen As Integer = 0
    ''' <summary>
    ''' csvDate1 and csvDate2 are the start and end months of the CSV range. CSV_DATECHK sets them
    ''' and CSVFILE_NAME_SET copies them into hidden fields.
    ''' </summary>
    Dim csvDate1 As Date
    Dim csvDate2 As Date

    '========================================================================================
    ' Pageロード時
    '========================================================================================
    Const StHcd全 As Integer = 1
    Const EdHcd全 As Integer = 887
    Const StHcd市 As Integer = 1
    Const EdHcd市 As Integer = 299
    ''' <summary>
    ''' HCD values from 300 to 887 form the range for which Prs_ボタンCtrl enables the edit and bulk
    ''' buttons. The same bounds are passed to BET前 and HT印.
    ''' </summary>
    Const StHcd組 As Integer = 300
    Const EdHcd組 As Integer = 887
    ''' <summary>
    ''' Page_Load runs on every request before the control event handlers. Postback handlers
    ''' therefore see page fields already rebuilt from session and from the selected month.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Without Session("Param") the request goes to the login page. Response.Redirect(url)
            ' ends the request with a ThreadAbortException, which the empty catch below takes
            ' without logging, so pm is never read from a missing session.
            If Session("Param") Is Nothing Then
                Response.Redirect("../KLKYO/login.aspx?mode=timeout")
            Else
                pm = CType(Session("Param"), ClsCommon.Param_Struct)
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
            gopt3 = pm.gopt3
            ' Drop-downs, read-only flags and display texts are built only on the first request;
            ' on postbacks they come back from view state.
            If Not IsPostBack Then
                TCD.ReadOnly = True
                TNM.ReadOnly = True

                ' ggap = "1" is the only case in which the HCD box is editable (white background).
                ' Otherwise it is read-only with the pale yellow background this page uses for
                ' locked inputs.
                If ggap = "1" Then
                    HCD.ReadOnly = False
                    HCD.BackColor = Color.White
                Else
                    HCD.ReadOnly = True
                    HCD.BackColor = Color.FromArgb(255, 255, 192)
                End If
                HNM.ReadOnly = True

                ' Example: in calendar year Y the list runs from Y+1 down to 2015, which takes
                ' Y+1-2015+1 passes of the loop below.
                sNen = Integer.Parse(Now.ToString("yyyy")) + 1
                eNen = Integer.Parse(Date.Parse("2015/01/01").ToString("yyyy"))
                gNen = Integer.Parse(gﾈﾝｹﾞﾂ.ToString("yyyy"))
                dtNen = Date.Parse(sNen.ToString & "/01/01")
                dtNenG = Date.Parse(gNen.ToString & "/01/01")

                ' 年領域 クリア
                NenGetsuY.Items.Clear()
                ' 年領域 設定
                For i As Integer = 0 To sNen - eNen
                    ' The year 2019 produces two items with the same value: first one labelled
                    ' from 20190501, then one labelled from 2019/01/01. Gengou_Sel tells them
                    ' apart only by whether the label contains 令和 or 平成. Every year below 2019
                    ' therefore sits one position after its loop index i.
                    If dtNen = "2019/01/01" Then
                        NenGetsuY.Items.Add(New ListItem(cm.GetWareki("20190501") + " 年", dtNen.ToString))
                    End If
                    NenGetsuY.Items.Add(New ListItem(cm.GetWareki(dtNen) + " 年", dtNen.ToString))

                    ' For the session's year, index i is chosen when gﾈﾝｹﾞﾂ is on or after
                    ' 2018/05/01, and i+1 otherwise. Gengou_Sel afterwards moves between the two
                    ' 2019 items according to the month.
                    If dtNen = dtNenG Then
                        If gﾈﾝｹﾞﾂ >= "2018/05/01" Then
                            NenGetsuY.SelectedIndex = i
                        Else
                            NenGetsuY.SelectedIndex = i + 1
                        End If
                    End If
                    dtNen = dtNen.AddYears(-1)
                Next
                ' 月領域 クリア
                NenGetsuM.Items.Clear()
                ' 月領域 設定
                For i As Integer = 0 To 11
                    ' Month items carry the values "1" to "12" without zero padding.
                    ' SetNengetsuFromNengetsuList builds a date from this value, and Gengou_Sel
                    ' compares it numerically with 4.
                    NenGetsuM.Items.Add(New ListItem((i + 1).ToString + " 月", (i + 1).ToString))
                Next
                ' 月（選択）
                Dim teki As Integer = Integer.Parse(gﾈﾝｹﾞﾂ.ToString("MM"))
                NenGetsuM.SelectedIndex = teki - 1
                ' With AutoPostBack a new choice posts at once. SetNengetsuFromNengetsuList and
                ' the status reload then run for the new month before any button is pressed.
                NenGetsuY.AutoPostBack = True       ' コンボボックスに変更
                NenGetsuM.AutoPostBack = True       ' コンボボックスに変更
                Gengou_Sel()                        ' 本日日付が2019年になっていた場合、令和１年５月分に選択を移動
                ' TCD is shown with two digits and HCD with three, and these formatted texts go
                ' into the Refer conditions; for example, HCD 5 becomes "005".
                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")
                状況1.ReadOnly = True
                状況2.ReadOnly = True
                状況3.ReadOnly = True
                矢1.ReadOnly = True
                矢2.ReadOnly = True
                開始月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
                終了月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
                開始月.ReadOnly = True
                終了月.ReadOnly = True
                複保.Visible = False
                複数保険者設定.Visible = False
            End If

            ' This runs on every request, postbacks included, so gﾈﾝｹﾞﾂ and Session("Param")
            ' always follow the drop-downs. A False result only raises an alert, and loading
            ' continues with the previous month.
            If SetNengetsuFromNengetsuList() = False Then
                Call JMsgBox(String.Format("{0}_{1}", "B1MENU11", Reflection.MethodBase.GetCurrentMethod().Name), "選択した対象年月の適用に失敗しました。")
            End If

            ' On the first visit in a session the menu state starts in mode 1 with nothing
            ' selected. ReDim Preserve in the loop leaves 選択F with indices 0 to 4.
            If Session("B1MENU11") Is Nothing Then
                Mn.処理F = 1                                    ' 選択処理 = 入力
                Mn.県計F = 0                                    ' 県計 = 0
                Mn.複保F = 0                                    ' 複数保険者 = 0
                Mn.継続F = ""                                   ' 継続 = ""
                Mn.再設F = 0                                    ' 再設定 = 0
                For i As Integer = 1 To 4
                    ReDim Preserve Mn.選択F(i)
                    Mn.選択F(i) = 0                               ' 選択F =　0
                Next
                Session("B1MENU11") = Mn
            Else
                Mn = CType(Session("B1MENU11"), ClsCommon.MenuF)
                ' Prs_処理Ctrl sets 再設F = 1 only when leaving with 処理1, 処理2 or 複保 checked. Coming
                ' back from those pages therefore restores the radios and SEL boxes. The flag is
                ' cleared right after, so the restore happens once and later postbacks keep the
                ' user's own clicks.
                If Mn.再設F = 1 Then
                    Dim pIX As Integer
                    pIX = Mn.処理F
                    Select Case pIX
                        Case 1
                            処理1.Checked = True : 処理2.Checked = False : 処理3.Checked = False : 処理4.Checked = False : 処理5.Checked = False
                        Case 2
                            処理1.Checked = False : 処理2.Checked = True : 処理3.Checked = False : 処理4.Checked = False : 処理5.Checked = False
                        Case 3
                            処理1.Checked = False : 処理2.Checked = False : 処理3.Checked = True : 処理4.Checked = False : 処理5.Checked = False
                        Case 4
                            処理1.Checked = False : 処理2.Checked = False : 処理3.Checked = False : 処理4.Checked = True : 処理5.Checked = False
                        Case 5
                            処理1.Checked = False : 処理2.Checked = False : 処理3.Checked = False : 処理4.Checked = False : 処理5.Checked = True
                    End Select
                    For i As Integer = 1 To 4
                        If Mn.選択F(i) = 1 Then
                            CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True
                        End If
                    Next
                End If
                Mn.再設F = 0
                Session("B1MENU11") = Mn
            End If
            ' Any other gopt3 value skips the lock query, leaving gLock at its initial 0.
            If gopt3 = "1" Or gopt3 = "2" Then
                gLock = SysLock_Get()
            End If

            ' Prs_ボタンCtrl reads g有無f1, g状況f and gLock, which the calls before it fill, so these
            ' three calls must stay in this order.
            Call Prs_有無Set()
            Call Prs_状況Set()
            Call Prs_ボタンCtrl()               ' ボタン制御

        Catch taex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Errors other than the redirect abort are logged with the client address, browser and
            ' user. The user falls back to Session("USERID") when guserid is empty, and the error
            ' is then shown as an alert.
            Dim IP As String                                ' IPアドレス
            Dim Browser As String                           ' BROWSER
            Dim wuser As String                                ' ﾕｰｻﾞｰID
            IP = System.Web.HttpContext.Current.Request.UserHostAddress
            Browser = Request.Browser.Browser + Request.Browser.Version

            wuser = guserid
            If wuser = "" Then
                If Session("USERID") IsNot Nothing Then
                    wuser = CType(Session("USERID"), String)
                End If
            End If

            cm.LogWrite("USERIP=" & IP & " BROWSER=" & Browser & " USER=" & wuser & " B1MENU11_Page_Load  " + ex.Source + ":" + ex.Message)
            Call JMsgBox("B1MENU11_Page_Load", ex.Message)
        End Try
    End Sub
    '=======================================================================================
    '=======================================================================================
    '=======================================================================================
    '
    ' [ Private SUB ]
    '
    '=======================================================================================
    '=======================================================================================
    '=======================================================================================
    Private Sub Prs_ClientCtrl()
        別01.OnClientClick = ""
        別01021.OnClientClick = ""
        別01022.OnClientClick = ""
        別01023.OnClientClick = ""
        一括処理.OnClientClick = ""
        ' Every OnClientClick is cleared first, so a confirm from a previous mode never stays
        ' attached. Then 処理2 asks before the bulk check, 処理3 before printing, and 処理4 before each
        ' CSV export. When confirm returns false the postback is cancelled.
        If 処理2.Checked = True Then
            一括処理.OnClientClick = "return confirm('一括チェック処理を行いますか？');"
        End If
        ' The print wording depends on SelStatus (selected or bulk) and on g状況f(2). When the check
        ' stage is not done, the confirm warns about it but still allows printing if accepted.
        If 処理3.Checked = True Then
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
        If 処理4.Checked = True Then
            別01.OnClientClick = "return confirm('「別添１」のＣＳＶ出力を行いますか？');"
            別01021.OnClientClick = "return confirm('「別添１－２（１）」のＣＳＶ出力を行いますか？');"
            別01022.OnClientClick = "return confirm('「別添１－２（２）」のＣＳＶ出力を行いますか？');"
            別01023.OnClientClick = "return confirm('「別添１－２（３）」のＣＳＶ出力を行いますか？');"
        End If
    End Sub
    ''' <summary>
    ''' Saves the screen choices before leaving the page: mode, 複保 and the four SEL boxes go to
    ''' Session("B1MENU11"). pm gets this page as gmenu, cleared ikbn/skbn values and the two
    ''' data-presence flags. Every button handler calls this first, so the next page and a later
    ''' return here see the same state.
    ''' </summary>
    Private Sub Prs_処理Ctrl()
        ' 再設F decides whether Page_Load restores the choices on the way back; it is set for 処理1,
        ' 処理2 and 複保 only.
        If 処理1.Checked Or 処理2.Checked Or 複保.Checked Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If
        ' The tests run in sequence, so the last checked mode wins; for example, 処理3 and 処理5 both
        ' checked would store 5.
        If 処理1.Checked Then Mn.処理F = 1
        If 処理2.Checked Then Mn.処理F = 2
        If 処理3.Checked Then Mn.処理F = 3
        If 処理4.Checked Then Mn.処理F = 4
        If 処理5.Checked Then Mn.処理F = 5
        If 複保.Checked Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If
        For i As Integer = 1 To 4
            ReDim Preserve Mn.選択F(i)
            ' Each ticked SEL box is stored as 1 and each unticked one as 0.
            Mn.選択F(i) = IIf(CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True, 1, 0)
        Next

        Session("B1MENU11") = Mn
        pm.gmenu = "B1MENU11.aspx"
        pm.gikbn1 = 0
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = ""
        pm.gskbn2 = ""
        pm.gskbn3 = ""
        ' These two flags come from the last Prs_有無Set run in this request.
        pm.gB2 = g有無f1(1)                                             ' 別添１    B2_DATA
        pm.gB22 = g有無f1(2)                                            ' 別添１－２ B22_DATA
        Session("Param") = pm
    End Sub
    Private Sub Prs_複保Para()
        If 複保.Checked = True Then
            gikbn1 = 1
            pm.gikbn1 = 1
            Session("Param") = pm
        End If
    End Sub
    ''' <summary>
    ''' Sets g有無f1 from two Exist queries, on HENKT01 and on HENKT12, for the current TUKI, TCD and
    ''' HCD. It then shows 有 in blue or 無 in red beside the matching buttons, and HENKT12 alone
    ''' drives all three 別01021–別01023 labels. If Exist throws, an alert is shown and the flags stay
    ''' 0, which keeps the related buttons disabled in the view modes.
    ''' </summary>
    Private Sub Prs_有無Set()
        Dim dbc As New OdbcDbIf : Dim dbr As OdbcDataReader = Nothing       ' DB関係

        ' All 100 flags are reset on each call, so changing the month or HCD cannot leave a 1 from
        ' the previous keys.
        For i As Integer = 0 To 99
            g有無f1(i) = 0
        Next
        Try
            '世帯
            If Exist(1, "HENKT01", "HCD", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = True Then
                g有無f1(1) = 1
            End If
            '世帯（オリジナル）
            If Exist(1, "HENKT12", "HCD", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = True Then
                g有無f1(2) = 1
            End If

            If g有無f1(1) = 1 Then
                有無B01.Text = "有"
                有無B01.ForeColor = Color.Blue
            Else
                有無B01.Text = "無"
                有無B01.ForeColor = Color.Red
            End If
            If g有無f1(2) = 1 Then
                有無B01021.Text = "有" : 有無B01021.ForeColor = Color.Blue
                有無B01022.Text = "有" : 有無B01022.ForeColor = Color.Blue
                有無B01023.Text = "有" : 有無B01023.ForeColor = Color.Blue
            Else
                有無B01021.Text = "無" : 有無B01021.ForeColor = Color.Red
                有無B01022.Text = "無" : 有無B01022.ForeColor = Color.Red
                有無B01023.Text = "無" : 有無B01023.ForeColor = Color.Red
            End If


        Catch ex As Exception
            Call JMsgBox("有無Set", ex.Message)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Reads the progress row of 状況F with DIV 'B' for the month, TCD and HCD, colours the three
    ''' stage boxes and the two arrows, and sets g状況f. Before reading, it writes NENDO into HENKT01
    ''' and HENKT12 for the same keys. When no row exists, gan.HT作 and gan.HT前 are called, and if
    ''' both return True the screen shows the first-stage state.
    ''' </summary>
    Private Sub Prs_状況Set()
        Dim dbr As OdbcDataReader = Nothing
        Dim CMD As String = ""
        Dim dbc As New OdbcDbIf
        Dim IsConnected As Boolean = False
        '
        CMD = "Select"
        CMD += " *"
        CMD += " From 状況F"
        CMD &= " Where TUKI ='" & gﾈﾝｹﾞﾂ & "'"
        CMD &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        CMD &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        CMD += "   And DIV ='B'"
        CMD += ";"
        '
        For i As Integer = 0 To 10
            g状況f(i) = 0
        Next

        Try
            '
            dbc.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            IsConnected = True
            ' whereStr ends with ";", so it must stay the last part of each UPDATE text it is
            ' appended to.
            Dim whereStr As String = " WHERE " _
                        & "TUKI ='" & gﾈﾝｹﾞﾂ & "'" _
                        & " AND TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                        & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            Dim NENDO As Date
            ' 別01,別02 対象年計算
            Select Case gﾈﾝｹﾞﾂ.ToString("MM")
                Case "01" To "03"
                    ' Left takes the first four characters of the date's text form, which are the
                    ' year when the culture writes the year first; subtracting 1 turns that text
                    ' into a number.
                    NENDO = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                Case "04" To "12"
                    NENDO = Left(gﾈﾝｹﾞﾂ, 4) & "/01/01"
            End Select
            ' Both UPDATEs run on every status read, so NENDO for the current keys is rewritten
            ' each time the page loads.
            dbc.ExecuteSql("UPDATE HENKT01 SET NENDO ='" & NENDO & "'" & whereStr, -1)
            ' 別02,別03 対象年計算
            Select Case gﾈﾝｹﾞﾂ.ToString("MM")
                Case "01" To "05"
                    NENDO = Left(gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                Case "06" To "12"
                    NENDO = Left(gﾈﾝｹﾞﾂ, 4) & "/01/01"
            End Select

            dbc.ExecuteSql("UPDATE HENKT12 SET NENDO ='" & NENDO & "'" & whereStr, -1)
            dbr = dbc.ExecuteSql2(CMD, -1)
            ' Only the first matching row is read.
            If dbr.HasRows Then                                 'ヒットするﾃﾞｰﾀが有る場合
                dbr.Read()
                ' Each date is shown only when the column holds a valid date; otherwise the label
                ' is cleared.
                If IsDate(dbr("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(dbr("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & "年" + Format(dbr("ﾁｪｯｸ日付"), "M月d日 ") + dbr("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If

                If IsDate(dbr("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(dbr("印刷日付"), "yyyyMMdd").ToString) & "年" + Format(dbr("印刷日付"), "M月d日 ") + dbr("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If

                ' The tests run in the order 完了f, ﾁｪｯｸf, 画面f, so a row with both 完了f and ﾁｪｯｸf set
                ' shows as complete. Each branch leaves by Exit Sub, and Finally still disconnects
                ' because IsConnected is still True. A row that matches none of the three leaves
                ' the colours unchanged and all g状況f slots at 0.
                If dbr("完了f") = 1 Then                ' 完了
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
                    Exit Sub

                ElseIf dbr("ﾁｪｯｸf") = 1 Then           ' チェック完了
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

                ElseIf dbr("画面f") = 1 Or dbr("画面f") = 0 Then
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
                ' No row exists yet, so the two gan calls run before the first-stage display; if
                ' either returns False, an alert is shown and the flags stay at 0.
                If gan.HT作(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0) = False Then
                    Call JMsgBox("状況ファイル", "作成に失敗しました。")
                    ' Exit Sub here still passes through Finally, which closes the connection.
                    Exit Sub
                End If
                If gan.HT前(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0) = False Then
                    Call JMsgBox("状況ファイル", "前処理更新に失敗しました。")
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


            ' This point is reached only when no branch above exited. IsConnected is reset, so
            ' Finally does not disconnect a second time.
            dbc.Disconnect()
            IsConnected = False
            dbr.Dispose()

        Catch ex As Exception
            Call JMsgBox("状況Set", ex.Message)
        Finally
            ' After an exception or an early exit the reader and connection are released here; dbc
            ' itself is disposed on every path.
            If IsConnected = True Then
                dbc.Disconnect()
                If dbr IsNot Nothing Then dbr.Dispose()
            End If
            dbc.Dispose()
        End Try
    End Sub
    Private Sub Prs_ボタンCtrlOn()
        別01.Enabled = True : 別01.ForeColor = Color.Black : 有無B01.Visible = True
        別01021.Enabled = True : 別01021.ForeColor = Color.Black : 有無B01021.Visible = True
        別01022.Enabled = True : 別01022.ForeColor = Color.Black : 有無B01022.Visible = True
        別01023.Enabled = True : 別01023.ForeColor = Color.Black : 有無B01023.Visible = True
        一括処理.Enabled = True : 一括処理.ForeColor = Color.Navy

        開始月.ReadOnly = False : 終了月.ReadOnly = False
        開始月.BackColor = Color.White : 終了月.BackColor = Color.White

        For i As Integer = 1 To 4
            CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' Resets every action control to disabled and grey, hides the 有無 labels and locks the CSV
    ''' month boxes. Prs_ボタンCtrl calls it first and then enables only what the current mode allows.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()
        別01.Enabled = False : 別01.ForeColor = Color.Gray : 有無B01.Visible = False
        別01021.Enabled = False : 別01021.ForeColor = Color.Gray : 有無B01021.Visible = False
        別01022.Enabled = False : 別01022.ForeColor = Color.Gray : 有無B01022.Visible = False
        別01023.Enabled = False : 別01023.ForeColor = Color.Gray : 有無B01023.Visible = False
        一括処理.Enabled = False : 一括処理.ForeColor = Color.Gray

        開始月.ReadOnly = True : 終了月.ReadOnly = True
        開始月.BackColor = Color.FromArgb(255, 255, 192) : 終了月.BackColor = Color.FromArgb(255, 255, 192)

        For i As Integer = 1 To 4
            CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False
            ' Outside 処理3 the SEL boxes are also unticked, so a print selection does not carry
            ' into other modes or into SelStatus.
            If 処理3.Checked = False Then
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the whole button state from scratch on each call, so the result depends only on the
    ''' current radios, HCD, gLock and the presence flags. Prs_ClientCtrl sets the confirm dialogs
    ''' before any button is enabled.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        Prs_ボタンCtrlOff()
        Prs_ClientCtrl()

        ' An empty HCD box is refilled from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ with three digits, and the name in HNM is
        ' set again.
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If
        ' The 有無 labels are shown for HCD in the 300–887 range unless 複保 is ticked.
        If 複保.Checked = False Then
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd組 Then
                有無B01.Visible = True
                有無B01021.Visible = True
                有無B01022.Visible = True
                有無B01023.Visible = True
            End If
        End If
        ' Edit mode (処理1 without lock) and formula view (処理5) enable all four buttons for HCD in
        ' 300–887 whether or not data exists. HCD 150, for example, leaves all four disabled.
        If (処理1.Checked = True And gLock = 0) Or (処理5.Checked = True) Then
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd組 Then
                別01.Enabled = True : 別01.ForeColor = Color.Black
                別01021.Enabled = True : 別01021.ForeColor = Color.Black
                別01022.Enabled = True : 別01022.ForeColor = Color.Black
                別01023.Enabled = True : 別01023.ForeColor = Color.Black
            End If
        End If
        ' The view modes and a locked 処理1 enable a button only when its data exists, and in 処理3
        ' the matching SEL box is enabled too. Example: with HENKT01 present and HENKT12 absent,
        ' only 別01 and SEL_001 are enabled, and the loop then unticks SEL_002–SEL_004.
        If 処理3.Checked = True Or 処理4.Checked = True Or (処理1.Checked = True And gLock = 1) Then
            If g有無f1(1) = 1 Then
                別01.Enabled = True : 別01.ForeColor = Color.Black
                If 処理3.Checked = True Then SEL_001.Enabled = True
            End If
            If g有無f1(2) = 1 Then
                別01021.Enabled = True : 別01021.ForeColor = Color.Black
                If 処理3.Checked = True Then SEL_002.Enabled = True
                別01022.Enabled = True : 別01022.ForeColor = Color.Black
                If 処理3.Checked = True Then SEL_003.Enabled = True
                別01023.Enabled = True : 別01023.ForeColor = Color.Black
                If 処理3.Checked = True Then SEL_004.Enabled = True
            End If
            For i As Integer = 1 To 4
                If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False Then
                    CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                End If
            Next
        End If

        ' The bulk button needs HCD in 300–887 and either unlocked 処理2 or 処理3.
        If ((処理2.Checked = True And gLock = 0) Or 処理3.Checked = True) Then
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd組 Then
                一括処理.Enabled = True : 一括処理.ForeColor = Color.Navy
            End If

        End If
        ' The CSV month range becomes editable only in 処理4.
        If 処理4.Checked = True Then
            開始月.ReadOnly = False : 終了月.ReadOnly = False
            開始月.BackColor = Color.White : 終了月.BackColor = Color.White
        End If
        ' The caption reflects the SEL boxes after the unticking above.
        If SelStatus() Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub
    Private Sub Prs_ボタンCtrlFk()
        複数保険者設定.Enabled = True : 複数保険者設定.ForeColor = Color.Green
        HCD.Enabled = False : HCD.BackColor = Color.FromArgb(255, 255, 192)
        HCD.Text = "" : HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""
        For i As Integer = 1 To 99
            g有無f1(i) = 1
        Next

        If 処理1.Checked = True Then
        End If
        If 処理3.Checked = True Or 処理4.Checked = True Or 処理5.Checked = True Then
            If g有無f1(1) = 1 Then
                別01.Enabled = True : 別01.ForeColor = Color.Black
                If 処理3.Checked = True Then SEL_001.Enabled = True
            End If
            If g有無f1(2) = 1 Then
                別01021.Enabled = True : 別01021.ForeColor = Color.Black
                If 処理3.Checked = True Then SEL_002.Enabled = True
                別01022.Enabled = True : 別01022.ForeColor = Color.Black
                If 処理3.Checked = True Then SEL_003.Enabled = True
                別01023.Enabled = True : 別01023.ForeColor = Color.Black
                If 処理3.Checked = True Then SEL_004.Enabled = True
            End If
        End If
        If 処理2.Checked = True Then
            一括処理.Enabled = True : 一括処理.ForeColor = Color.Navy
        End If
    End Sub
    ''' <summary>
    ''' Each mode radio, and 複保 below, recomputes the button state through Prs_ボタンCtrl when its
    ''' value changes.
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

    Protected Sub 複保_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 複保.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' The HCD box is editable only when ggap is "1". A non-numeric entry is replaced by the
    ''' current gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; otherwise the new number goes into the field and into
    ''' Session("Param"). Page_Load has already run the presence, status and button logic with the
    ''' old HCD, so all three run again at the end.
    ''' </summary>
    Protected Sub HCD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HCD.TextChanged
        If Not (IsNumeric(HCD.Text)) Then           ' 数字以外をセットされた場合は戻す
            HCD.Text = CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
        End If
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        Session("Param") = pm
        ' For example, an entry of "7" is shown again as "007".
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

        Call Prs_有無Set()
        Call Prs_状況Set()
        Call Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' Derives pm.gﾈﾝﾄﾞ for a form family. "B1" uses the April boundary and "B12" the June
    ''' boundary, while any other argument, such as the "" from 一括処理_Click, keeps the current
    ''' pm.gﾈﾝﾄﾞ. The navigation fields are then reset, and the page fields are reloaded from pm so
    ''' the caller sees the stored values.
    ''' </summary>
    Private Sub Prs_ParamSet(w様式 As String)
        Select Case w様式
            Case "B1"
                Select Case pm.gﾈﾝｹﾞﾂ.ToString("MM")
                    Case "01" To "03"
                        ' Example: a March target month in year Y gives Y-1/01/01, and an April
                        ' one gives Y/01/01.
                        pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                    Case "04" To "12"
                        pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) & "/01/01"
                End Select
            Case "B12"
                Select Case pm.gﾈﾝｹﾞﾂ.ToString("MM")
                    Case "01" To "05"
                        pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) - 1 & "/01/01"
                    Case "06" To "12"
                        pm.gﾈﾝﾄﾞ = Left(pm.gﾈﾝｹﾞﾂ, 4) & "/01/01"
                End Select
        End Select
        pm.gdiv = 0
        pm.gmenu = "B1MENU11.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        pm.gikbn1 = 0
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = ""
        pm.gskbn2 = ""
        pm.gskbn3 = ""
        ' pm is stored before the page fields are reloaded, so the next page reads the same gﾈﾝﾄﾞ
        ' that BET前 receives below.
        Session("Param") = pm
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
    End Sub
    ''' <summary>
    ''' Prs_処理Ctrl runs first so the session holds the choices before any redirect. Prs_ParamSet
    ''' then sets gﾈﾝﾄﾞ with the April rule also used for HENKT01.
    ''' </summary>
    Protected Sub 別01_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 別01.Click
        Prs_処理Ctrl()
        Prs_ParamSet("B1")

        ' Response.Redirect without False ends the request at that point, so nothing after it in
        ' this handler runs in edit mode.
        If 処理1.Checked = True Then
            Call mae.BET前("HENKT01", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            ' Target months from 2025/04 onward go to HT01画9, and earlier ones to HT01画8.
            If gﾈﾝｹﾞﾂ >= CDate("2025/04/01") Then
                Response.Redirect("HT01画9.aspx")       ' 入力画面９へ
            Else
                Response.Redirect("HT01画8.aspx")       ' 入力画面８へ
            End If
        End If

        ' PriSelSet(1) stores a selection with only the first form marked. The print window opens
        ' by startup script once this postback returns, then HT印 is called and logged, and the
        ' status display is refreshed.
        If 処理3.Checked = True Then
            Call PriSelSet(1)
            Call Window_Open("GPRINT.aspx?P=BT1", "別添１印刷")
            Call gan.HT印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, Mn.複保F, StHcd組, EdHcd組)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "印刷処理　別添１", "")

            Call Prs_状況Set()
        End If

        ' This branch only checks the month range and fills hidden fields. The CSV itself is
        ' written later in Button3_Click, once 処理 reads "出力処理".
        If 処理4.Checked = True Then
            If CSV_DATECHK() = True Then
                Call CSVFILE_NAME_SET(Mn.複保F, "HB1", "別添１", "別1.csv")
            End If
        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/HT01画8.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Works like 別01_Click for the 別添１－２ forms, but uses the June-based year and calls BET前 for
    ''' HENKT12 and HENKT122–HENKT125 before the redirect. The three 別0102x handlers differ only in
    ''' target page, print slot, CSV code and file name.
    ''' </summary>
    Protected Sub 別01021_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 別01021.Click
        Prs_処理Ctrl()
        Prs_ParamSet("B12")

        If 処理1.Checked = True Then
            Call mae.BET前("HENKT12", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Call mae.BET前("HENKT122", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Call mae.BET前("HENKT123", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Call mae.BET前("HENKT124", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Call mae.BET前("HENKT125", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Response.Redirect("HT012画51.aspx")
        End If

        If 処理3.Checked = True Then
            Call PriSelSet(2)
            Call Window_Open("GPRINT.aspx?P=BT1", "別添１－２（１）印刷")
            Call gan.HT印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, Mn.複保F, StHcd組, EdHcd組)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "印刷処理　別添１－２（１）", "")
            Call Prs_状況Set()
        End If

        If 処理4.Checked = True Then
            If CSV_DATECHK() = True Then
                Call CSVFILE_NAME_SET(Mn.複保F, "HB121", "別添１－２（１）", "別1-2(1).csv")
            End If
        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/HT012画51.pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Second of the three: page HT012画52, print slot 3, CSV code HB122.
    ''' </summary>
    Protected Sub 別01022_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 別01022.Click
        Prs_処理Ctrl()
        Prs_ParamSet("B12")

        If 処理1.Checked = True Then
            Call mae.BET前("HENKT12", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Call mae.BET前("HENKT122", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Call mae.BET前("HENKT123", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Call mae.BET前("HENKT124", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Call mae.BET前("HENKT125", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Response.Redirect("HT012画52.aspx")
        End If

        If 処理3.Checked = True Then
            Call PriSelSet(3)
            Call Window_Open("GPRINT.aspx?P=BT1", "別添１－２（２）印刷")
            Call gan.HT印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, Mn.複保F, StHcd組, EdHcd組)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "印刷処理　別添１－２（２）", "")
            Call Prs_状況Set()
        End If

        If 処理4.Checked = True Then
            If CSV_DATECHK() = True Then
                Call CSVFILE_NAME_SET(Mn.複保F, "HB122", "別添１－２（２）", "別1-2(2).csv")
            End If
        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/HT012画52.pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Third of the three: page HT012画53, print slot 4, CSV code HB123.
    ''' </summary>
    Protected Sub 別01023_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 別01023.Click
        Prs_処理Ctrl()
        Prs_ParamSet("B12")

        If 処理1.Checked = True Then
            Call mae.BET前("HENKT12", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Call mae.BET前("HENKT122", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Call mae.BET前("HENKT123", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Call mae.BET前("HENKT124", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Call mae.BET前("HENKT125", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
            Response.Redirect("HT012画53.aspx")
        End If

        If 処理3.Checked = True Then
            Call PriSelSet(4)
            Call Window_Open("GPRINT.aspx?P=BT1", "別添１－２（３）印刷")
            Call gan.HT印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, Mn.複保F, StHcd組, EdHcd組)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "印刷処理　別添１－２（３）", "")
            Call Prs_状況Set()
        End If

        If 処理4.Checked = True Then
            If CSV_DATECHK() = True Then
                Call CSVFILE_NAME_SET(Mn.複保F, "HB123", "別添１－２（３）", "別1-2(3).csv")
            End If
        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/HT012画53.pdf", "計算式表示")
        End If
    End Sub
    Protected Sub ヘルプ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ヘルプ.Click
        Call Window_Open("PDF/HELP_KB.pdf", "ヘルプ")
    End Sub
    ''' <summary>
    ''' Saves the current choices and clears gmenu1–gmenu3 before moving to the selection page; 再設F
    ''' is set when 複保 is ticked, so the choices are restored on return.
    ''' </summary>
    Protected Sub 複数保険者設定_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 複数保険者設定.Click
        Call Prs_処理Ctrl()
        pm.gmenu = "B1MENU11.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("複数選択.aspx")
    End Sub

    ''' <summary>
    ''' wオプション is 1 when 複保 is ticked and becomes the last BCHECK parameter.
    ''' </summary>
    Protected Sub 一括処理_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 一括処理.Click
        Dim wオプション As Integer = 0
        If 複保.Checked = True Then wオプション = 1
        ' In 処理2 the bulk check goes ahead only when g状況f(2) is 1, which requires ﾁｪｯｸf or 完了f on
        ' the 状況F row. Otherwise an alert is shown and nothing is saved.
        If 処理2.Checked = True Then
            If g状況f(2) = 0 Then
                Call JMsgBox("入力処理が終了していません！", "「別添１－２（３）」の入力処理を行って下さい。")
                Exit Sub
            End If
        End If
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            ' Example: both data sets present with 複保 unticked gives "BCHECK.aspx?P=B,1,1,0".
            Dim param As String = ""
            param = "BCHECK.aspx?P=B"
            param = param + "," + g有無f1(1).ToString
            param = param + "," + g有無f1(2).ToString
            param = param + "," + wオプション.ToString
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "別添１チェック処理（一括）", "")
            Response.Redirect(param)
        End If

        If 処理3.Checked = True Then
            ' Passing "" leaves gﾈﾝﾄﾞ as it is and only resets the navigation fields. PriSelSet
            ' then stores either the ticked boxes (999) or all four forms (0).
            Call Prs_ParamSet("")
            If SelStatus() Then
                Call PriSelSet(999)
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "別添１印刷処理（選択）", "")
            Else
                Call PriSelSet(0)
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "別添１印刷処理（一括）", "")
            End If
            Call Window_Open("GPRINT.aspx?P=BT1", "一括印刷")
            Call gan.HT印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, Mn.複保F, StHcd組, EdHcd組)
            Call Prs_状況Set()
        End If
    End Sub
    ''' <summary>
    ''' Passing False ends this request normally instead of raising a ThreadAbortException.
    ''' </summary>
    Protected Sub 終了_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 終了.Click
        Response.Redirect("GMENU11.aspx", False)
    End Sub

    ''' <summary>
    ''' Opens pName in a new 900×750 window on the client after the postback returns. pName and
    ''' pTitle are placed inside single quotes without escaping, so neither may contain a quote.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim stbScript As New System.Text.StringBuilder()
        stbScript.Append("window.open(" & _
                "'" & pName & "'," & _
                "'" & pTitle & "'," & _
                "'scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');")
        ' The key is always "", and scripts with the same type and key count as duplicates, so one
        ' postback opens at most one window this way.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", stbScript.ToString(), True)

    End Sub

    ''' <summary>
    ''' pMsg1 is both the alert's first line and the script key, so two calls with the same pMsg1 in
    ''' one postback show only the first. pMsg1 is inserted without any stripping.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' MSGボックスでは改行コード \n は効かない
        pMsg2 = pMsg2.Replace(vbCr, "")
        ' Line breaks and both quote kinds are removed from pMsg2 because it is placed inside a
        ' single-quoted JavaScript string.
        pMsg2 = pMsg2.Replace(vbLf, "")
        pMsg2 = pMsg2.Replace("'", "")
        pMsg2 = pMsg2.Replace("""", "")

        Dim stbScript As New System.Text.StringBuilder()
        stbScript.Append("alert('" & pMsg1 & "\n" & pMsg2 & "');")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, stbScript.ToString(), True)
    End Sub

#Region "年月範囲を適用"
    ''' <summary>
    ''' 画面に表示されている対象年月の適用
    ''' </summary>
    ''' <returns></returns>
    Private Function SetNengetsuFromNengetsuList() As Boolean
        ' Example: a year item whose value begins "2024" and month value "7" give 2024/7/01.
        ' Substring(0, 4) assumes the year item's date text starts with the four-digit year.
        Dim ret As Boolean = False
        Dim nengetsu As DateTime
        Dim backupNengetsu As DateTime = gﾈﾝｹﾞﾂ
        ' This conversion runs before the Try, so an error here goes to Page_Load's handler
        ' instead of the logging below.
        nengetsu = CDate(String.Format("{0}/{1}/01", NenGetsuY.Items(NenGetsuY.SelectedIndex).Value.Substring(0, 4), NenGetsuM.Items(NenGetsuM.SelectedIndex).Value))
        Try
            ' Session("Param") is rewritten only when the month actually changes.
            If gﾈﾝｹﾞﾂ.Equals(nengetsu) Then
            Else
                gﾈﾝｹﾞﾂ = nengetsu
                pm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                Session("Param") = pm
            End If
            ret = True
        Catch ex As Exception
            ' On failure the previous month is restored, so later steps keep working with a valid
            ' gﾈﾝｹﾞﾂ.
            gﾈﾝｹﾞﾂ = backupNengetsu
            Dim IP As String                                ' IPアドレス
            Dim Browser As String                           ' BROWSER
            Dim wuser As String                                ' ﾕｰｻﾞｰID
            IP = System.Web.HttpContext.Current.Request.UserHostAddress
            Browser = Request.Browser.Browser + Request.Browser.Version
            wuser = guserid
            If wuser = "" Then
                If Session("USERID") IsNot Nothing Then
                    wuser = CType(Session("USERID"), String)
                End If
            End If
            Dim MSG As String = String.Format("USERIP={0} BROWSER={1} SSID={2} USER={3} {4}  {5}:{6}:{7}", IP, Browser, Session.SessionID, wuser, Reflection.MethodBase.GetCurrentMethod().Name, ex.Source, ex.TargetSite.ToString, ex.Message)
            cm.LogWrite(MSG)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Both boxes take yyyy/MM text, and "/01" is appended before parsing. The function returns
    ''' False with an alert for an unparsable start, an unparsable end, or a start after the end,
    ''' such as month 05 to month 04 of one year; equal months pass.
    ''' </summary>
    Private Function CSV_DATECHK() As Boolean       ' CSV日付チェック
        CSV_DATECHK = False
        If IsDate(開始月.Text + "/01") = True Then
            csvDate1 = CDate(開始月.Text + "/01")
        Else
            Call JMsgBox("エラー", "開始年月に誤りがあります。")
            Exit Function
        End If
        If IsDate(終了月.Text + "/01") = True Then
            csvDate2 = CDate(終了月.Text + "/01")
        Else
            Call JMsgBox("エラー", "終了年月に誤りがあります。")
            Exit Function
        End If
        ' csvDate1 and csvDate2 are already set at this point even when the range is rejected.
        If csvDate1 > csvDate2 Then
            Call JMsgBox("エラー", "年月の範囲に誤りがあります！")
        Else
            CSV_DATECHK = True
        End If
    End Function
    ''' <summary>
    ''' Prepares a CSV export without touching the database. It stores user, menu, year, TCD, HCD,
    ''' the HCD name, the csvDate range, form code, file name and form title in hidden fields. It
    ''' then sets 処理 to "出力処理" for Button3_Click.
    ''' </summary>
    Private Function CSVFILE_NAME_SET(複数様式 As String, SET表識別 As String, 様式名 As String, ファイル名 As String) As Boolean
        Dim dbc As New OdbcDbIf
        Dim IsOpen As Boolean = False
        Dim wFileName As String = ""
        Dim wWarning As String = ""
        CSVFILE_NAME_SET = False
        '----- ｺﾝﾄﾛｰﾙへのセットはすべてここで
        ' モード
        userid.Value = guserid
        menu.Value = gmenu                     'gMenu メニュー選択から
        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The name is looked up again from the current TCD and HCD instead of reusing HNM.Text.
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
        TUKI1_SV.Value = csvDate1.ToString("yyyy/MM/dd")
        TUKI2_SV.Value = csvDate2.ToString("yyyy/MM/dd")

        Try
            IsOpen = True
            wWarning = 様式名
            wFileName = ファイル名
            様式.Value = SET表識別
            CSV.Value = wFileName
            様式名称.Value = wWarning
            '
            処理.Value = "出力処理"

        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSVFILE_NAME_SET = False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Acts only when the selected year item is one of the two 2019 items. For months 5–12 an item
    ''' labelled 平成 gives way to the item above it, and for months 1–4 an item labelled 令和 gives way
    ''' to the one below. Both items carry the same value, so only the visible label changes, not
    ''' the month read later.
    ''' </summary>
    Private Sub Gengou_Sel()
        If NenGetsuY.Items(NenGetsuY.SelectedIndex).Value.Substring(0, 4) = "2019" Then
            ' The month value is text such as "6" and is compared numerically with 4; for example,
            ' 2019 平成 with month 6 moves the selection up by one.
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
    End Sub
    '   ========================================================================================
    '   ファイルDL部分
    '   ========================================================================================
    Protected Sub NenGetsuM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NenGetsuM.SelectedIndexChanged
        Gengou_Sel()
    End Sub
    Protected Sub NenGetsuY_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NenGetsuY.SelectedIndexChanged
        Gengou_Sel()
    End Sub
    ''' <summary>
    ''' Second half of the CSV export, driven by the hidden 処理 field. "出力処理" writes the file and
    ''' arms a download, and a later postback carrying "ダウンロード" streams that file. The download
    ''' branch is tested first and clears 処理, so one postback does at most one of the two.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        If 処理.Value = "ダウンロード" Then                   ' ダウンロード
            処理.Value = ""
            ' Name and path are kept locally and the hidden fields cleared at once, so a refused
            ' or failed download is not retried by the next postback.
            Dim wDName As String = DWNAME.Value
            Dim wDPath As String = DWPATH.Value
            Try
                DWNAME.Value = ""
                DWPATH.Value = ""
                ' Only a path equal to the one CSV出力処理 stored in Session("B1MENU11_DWPATH"), and
                ' lying under WorkPath, is sent. Any other posted path exits without output.
                If Not String.Equals(wDPath, CType(Session.Item("B1MENU11_DWPATH"), String)) OrElse Not IsUnderWorkPath(wDPath) Then
                    Exit Try
                End If
                With System.Web.HttpContext.Current.Response
                    .Clear()
                    .Buffer = True
                    .ContentType = "application/octet-stream"
                    ' The response is sent as a binary attachment with Shift_JIS encoding, and the
                    ' file name is URL-encoded for the header.
                    .ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                    .AddHeader("content-disposition", _
                                "attachment; filename=" & _
                                System.Web.HttpUtility.UrlEncode(wDName))
                    .TransmitFile(wDPath)
                    .Flush()
                    ' SuppressContent after Flush keeps the page's own HTML from being appended to
                    ' the file.
                    .SuppressContent = True
                End With
            Catch ex As Exception
                ' On error the headers are dropped, and the message is returned through MSG_STR
                ' and MSG_KBN.
                System.Web.HttpContext.Current.Response.ClearHeaders()
                MSG_STR.Value = ex.Message
                MSG_KBN.Value = "1"
            Finally
            End Try
        End If
        If 処理.Value = "出力処理" Then
            処理.Value = ""
            ' After writing the file the processing overlay 実行中 is hidden; the download itself
            ' needs a further postback.
            Call CSV出力処理(Mn.複保F, 様式名称.Value)
            実行中.Hide() ' モーダル表示字（処理中）をinvisibleに
            Exit Sub
        End If
        処理.Value = ""
    End Sub

    ''' <summary>
    ''' Both paths are normalised by GetFullPath, which resolves ".." segments, and the base gets
    ''' exactly one trailing backslash. So a base of D:\work matches D:\work\x.csv but not
    ''' D:\work2\x.csv. Case is ignored.
    ''' </summary>
    Private Function IsUnderWorkPath(ByVal pPath As String) As Boolean
        Dim wBase As String = ConfigurationManager.AppSettings("WorkPath")
        If wBase Is Nothing Then wBase = ""
        Dim wBaseFull As String = Path.GetFullPath(wBase.TrimEnd("\"c) & "\")
        Dim wFull As String = Path.GetFullPath(pPath)
        Return wFull.StartsWith(wBaseFull, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Writes one CSV through FPDCLASS別添 into a new folder under WorkPath. The folder name joins
    ''' TCD and HCD without padding, plus the date and time to the millisecond; TCD 1 and HCD 305
    ''' give OUT_1305_yyyyMMdd_HHmmssfff. On success the download name and path go to hidden fields
    ''' and session, and 処理 becomes "ダウンロード". When there is no data or an error occurs, MSG_STR and
    ''' MSG_KBN carry the message.
    ''' </summary>
    Private Function CSV出力処理(複数保険者 As Integer, 様式名 As String) As Boolean
        Dim wTCD As String = ""
        Dim wHCD As String = ""
        Dim wTUKI1 As String = ""               ' 開始年月
        Dim wTUKI2 As String = ""               ' 終了年月
        Dim wPath As String                     ' 作業パス
        Dim wZIPフォルダ As String              ' ZIPフォルダ名
        Dim OBJCsv As New FPDCLASS別添
        Dim wTUKI As String
        '
        Dim IsConnected1 As Boolean = False
        Dim IsTran1 As Boolean = False
        '
        CSV出力処理 = False
        '
        '===
        wTUKI = 年度_SV.Value
        wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wHCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The range comes from hidden fields filled by CSVFILE_NAME_SET in an earlier request, not
        ' from the month boxes as they are now.
        wTUKI1 = TUKI1_SV.Value
        wTUKI2 = TUKI2_SV.Value
        '作業パス取得
        wZIPフォルダ = ConfigurationManager.AppSettings("WorkPath")
        '===
        wPath = "OUT_" & wTCD & wHCD _
                & "_" & Date.Now.ToString("yyyyMMdd") _
                & "_" & Date.Now.ToString("HHmmss") _
                & Date.Now.Millisecond.ToString("000")

        Try
            OBJCsv.dbj.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            IsConnected1 = True
            Directory.CreateDirectory(wZIPフォルダ & "\" & wPath)
            OBJCsv.HENCNT = 0
            ' GetFileName keeps only the file part of the posted name, so the CSV is written
            ' directly inside the new folder.
            CSV.Value = Path.GetFileName(CSV.Value)
            ' The form code chooses the writer. An unknown code writes nothing, so HENCNT stays 0
            ' and the no-data message appears.
            Select Case 様式.Value
                Case "HB1"              ' 別01
                    OBJCsv.HB01CV(wTUKI1, wTUKI2, 複数保険者, wZIPフォルダ & "\" & wPath & "\" & CSV.Value, wTCD, wHCD)
                    '別01021
                Case "HB121"
                    OBJCsv.HB01021CV(wTUKI1, wTUKI2, 複数保険者, wZIPフォルダ & "\" & wPath & "\" & CSV.Value, wTCD, wHCD)
                    '別01022
                Case "HB122"
                    OBJCsv.HB01022CV(wTUKI1, wTUKI2, 複数保険者, wZIPフォルダ & "\" & wPath & "\" & CSV.Value, wTCD, wHCD)
                    '別01023
                Case "HB123"
                    OBJCsv.HB01023CV(wTUKI1, wTUKI2, 複数保険者, wZIPフォルダ & "\" & wPath & "\" & CSV.Value, wTCD, wHCD)
            End Select

            ' With no rows the function stops here, and Finally still disconnects; the new folder
            ' is left in place.
            If OBJCsv.HENCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                CSV出力処理 = False
                Exit Function
            End If

            'ダウンロード対象のファイル名、およびファイルパスをセット
            DWNAME.Value = CSV.Value
            DWPATH.Value = wZIPフォルダ & "\" & wPath & "\" & CSV.Value
            ' The path stored here is what Button3_Click compares the posted path against before
            ' streaming.
            Session.Item("B1MENU11_DWPATH") = DWPATH.Value
            処理.Value = "ダウンロード"
            cm.Log_Put(userid.Value, wTUKI1, wTUKI2, HNM.Text, "組合特定", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")
            CSV出力処理 = True
        Catch ex As Exception
            cm.Log_Put(userid.Value, wTUKI1, wTUKI2, HNM.Text, "組合特定", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If IsTran1 Then
                IsTran1 = False
                OBJCsv.dbj.RollbackTransaction()
            End If
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSV出力処理 = False
        Finally
            If IsConnected1 Then
                OBJCsv.dbj.Disconnect()
            End If
        End Try
    End Function

#Region "有無判定"
    ''' <summary>
    ''' With pKbn 1 the result is True when the query returns any row; any other pKbn inverts the
    ''' answer. pData, pTable and pCond go into the SQL text exactly as given.
    ''' </summary>
    Function Exist(ByVal pKbn As Integer, ByVal pTable As String, ByVal pData As String, Optional ByVal pCond As String = "") As Boolean
        Dim dbc As New OdbcDbIf
        Dim dbr As OdbcDataReader = Nothing
        Exist = False
        Dim wCMD As String = ""
        wCMD = "SELECT " & pData & " FROM " & pTable
        ' An empty pCond queries the whole table without a WHERE clause.
        If pCond <> "" Then
            wCMD = wCMD & " WHERE " & pCond
        End If
        wCMD = wCMD & ";"

        'テーブルが存在するかの判定（テーブル区分が計算式以外）
        'テーブルが存在しないか０件の場合にFalseを返す
        dbc.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
        Try
            dbr = dbc.ExecuteSql2(wCMD, -1)
            ' Only HasRows is checked, so any returned row counts, whatever its content.
            If dbr.HasRows = True Then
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
            dbr.Dispose()
            dbr = Nothing
        Catch ex As Exception
            ' The connect call sits before the Try, so a connect failure reaches the caller
            ' unwrapped. Query errors are rethrown with an "Exist " prefix, and Finally then
            ' closes the connection.
            Throw New Exception("Exist " & ex.Message, ex)
        Finally
            dbc.Disconnect()
            dbc.Dispose()
        End Try
    End Function
#End Region
#End Region

#Region "選択入力"
    ''' <summary>
    ''' The four SEL boxes share this handler, which only switches the bulk button caption between
    ''' 選択処理 and 一括処理.
    ''' </summary>
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles SEL_001.CheckedChanged, SEL_002.CheckedChanged, SEL_003.CheckedChanged, SEL_004.CheckedChanged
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
        For i As Integer = 1 To 4
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then SelStatus = True : Exit Function
        Next
    End Function
    Dim Psel As ClsCommon.PriSel_Struct = New ClsCommon.PriSel_Struct
    Const 選択数 As Integer = 4
    ''' <summary>
    ''' Stores in Session("PriSel") which of the four forms to print. 0 marks all of them, 999
    ''' copies the SEL boxes, and any other value marks only that slot; 3, for example, gives
    ''' 0,0,1,0 for slots 1 to 4. Psel is a page field created fresh on each request, and slot 0 is
    ''' never set here.
    ''' </summary>
    Private Sub PriSelSet(wSel As Integer)
        '
        If wSel = 0 Then
            For i As Integer = 1 To 4
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1
            Next
        ElseIf wSel = 999 Then
            For i As Integer = 1 To 4
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = IIf(CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True, 1, 0)
            Next
        Else
            For i As Integer = 1 To 4
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = IIf(i = wSel, 1, 0)
            Next
        End If
        Session("PriSel") = Psel
    End Sub

#End Region

    ''' <summary>
    ''' Reads ZALVANEX_YM from KLSYSLOCK through ConnectKyo for the TCD and HCD where ZALVANEX = 1.
    ''' It returns 1 when that value, with "/01" added, parses as a date not earlier than gﾈﾝｹﾞﾂ. A
    ''' lock month equal to the target month locks it, and an earlier one does not. The result is
    ''' also written to pm.gLock and stored in Session("Param") on every path that reaches the end
    ''' of the Try or the Catch.
    ''' </summary>
    Protected Function SysLock_Get() As Integer
        SysLock_Get = 0
        Dim dbc As New OdbcDbIf
        Dim dbr As OdbcDataReader = Nothing
        Dim wCMD As String = ""
        Dim wwZALVANEX_YM As String = ""
        pm.gLock = 0
        Try
            dbc.ConnectKyo("klkyo", "kokuho", "DB_PASSWORD", -1)
            wCMD = ""
            wCMD += " select"
            wCMD += " ZALVANEX_YM"
            wCMD += " from KLSYSLOCK"
            wCMD += " where ZALVANEX = 1"
            wCMD &= "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            wCMD &= "   and HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            wCMD += ";"
            dbr = dbc.ExecuteSql2(wCMD, -1)
            If dbr.HasRows = True Then
                ' Only the first matching row is read.
                dbr.Read()
                If IsDBNull(dbr("ZALVANEX_YM")) = False Then
                    wwZALVANEX_YM = CStr(dbr("ZALVANEX_YM") & "/01")
                Else
                    wwZALVANEX_YM = ""
                End If
                ' A NULL or unparsable year-month unlocks, the same as having no row.
                If IsDate(wwZALVANEX_YM) = False Then
                    SysLock_Get = 0
                    pm.gLock = 0
                ElseIf Date.Parse(wwZALVANEX_YM) >= gﾈﾝｹﾞﾂ Then
                    SysLock_Get = 1
                    pm.gLock = 1
                Else
                    SysLock_Get = 0
                    pm.gLock = 0
                End If
            Else
                SysLock_Get = 0
                pm.gLock = 0
            End If
            Session("Param") = pm
        Catch ex As Exception
            ' Any exception, including a failed connect, reports the month as locked and shows an
            ' alert.
            SysLock_Get = 1
            pm.gLock = 1
            Session("Param") = pm
            Call JMsgBox("SysLock_Get", ex.Message)
        Finally
            If dbr IsNot Nothing Then dbr.Dispose()
            dbc.Disconnect()
            dbc.Dispose()

        End Try
    End Function
End Class
