' Code-behind for a menu page. Page_Load copies the ClsCommon.Param_Struct held in
' Session("Param") into page-level fields and fills the read-only header boxes on the first
' request. It also keeps the menu state (selected processing radio, the 複保 flag and the SEL_nnn
' checkboxes) in a ClsCommon.MenuF stored under Session("JMENU1"). Prs_処理Ctrl captures the current
' control state into that MenuF and writes routing values back into Session("Param"), and the next
' Page_Load restores them when 再設F is 1. Prs_ClientCtrl attaches browser confirm prompts to the
' action buttons according to which processing radio is checked.
Imports Microsoft.AspNet.FriendlyUrls.Utils
Imports System.Web.SessionState
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Net.HttpWebRequest
Partial Public Class JMENU1_K732
    Inherits System.Web.UI.Page

    '　共通処理
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '固有処理
        If Session("Param") Is Nothing Then
            ' With no parameter structure in the session, the user is sent to the login page with
            ' mode=timeout. Redirect ends the request, so the assignments below never run without
            ' pm.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These fields are refreshed from pm on every request, postbacks included, so they always
        ' reflect the latest Session("Param").
        pt.gdsn = Session("DSN")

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

        Try

            ' The header boxes are filled only on the first request and are kept across postbacks
            ' by view state.
            If Not IsPostBack Then

                NENDO.ReadOnly = True
                TCD.ReadOnly = True
                TNM.ReadOnly = True
                ' HCD can be edited, with a white background, only when ggap is "1". Otherwise it
                ' is read-only with a light yellow background.
                If ggap = "1" Then
                    HCD.ReadOnly = False
                    HCD.BackColor = System.Drawing.Color.White
                Else
                    HCD.ReadOnly = True
                    HCD.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
                End If

                HNM.ReadOnly = True

                ' Only this exact date is shifted: 2019/01/01 plus 5 months gives 2019/06/01,
                ' which is then formatted as yyyyMMdd ("20190601") for GetWareki. Any other date
                ' is formatted unchanged.
                If gﾈﾝﾄﾞ = CDate("2019/01/01") Then
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
                End If

                ' The number is zero-padded, so 1 becomes "01" and 7 becomes "007" below. The
                ' padded text is also what goes into the conditions passed to cm.Refer.
                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                ' The condition is built from both codes, for example "HCD = 007 and TCD = 01".
                HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

                状況1.ReadOnly = True
                状況2.ReadOnly = True
                状況3.ReadOnly = True
                状況4.ReadOnly = True

                矢1.ReadOnly = True
                矢2.ReadOnly = True
                矢3.ReadOnly = True

                複保.Visible = False
                複数保険者設定.Visible = False

            End If

            Dim wMenuF As String

            ' On the first visit the menu state gets defaults: radio 2, all flags 0, and one zero
            ' entry per selection checkbox.
            If Session("JMENU1") Is Nothing Then

                Mn.処理F = 2
                Mn.県計F = 0
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0
                ' ReDim Preserve grows the array one element at a time up to index 選択数. Index 0 is
                ' never used.
                For i = 1 To 選択数
                    ReDim Preserve Mn.選択F(i)
                    Mn.選択F(i) = 0
                Next
                Session("JMENU1") = Mn

            Else
                ' 再設F is 1 only after Prs_処理Ctrl ran with radio 2 or 3 checked. Only then are the
                ' saved choices pushed back into the controls.
                Mn = CType(Session("JMENU1"), ClsCommon.MenuF)

                If Mn.再設F = 1 Then

                    ' Exactly one of the six radios is checked to match 処理F. A value outside 1–6
                    ' leaves them as they are.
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

                    ' Each checkbox whose saved flag is 1 is checked, and one whose flag is 0 is
                    ' left as is. A missing SEL_nnn control is skipped.
                    For i = 1 To 選択数

                        If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                            If Mn.選択F(i) = 1 Then
                                CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True
                            End If
                        End If
                    Next

                End If

                ' 再設F is cleared and saved at once, so the restore happens once per Prs_処理Ctrl
                ' call and not on every later postback.
                Mn.再設F = 0

                Session("JMENU1") = Mn

            End If
            ''データロックを使用するか確認(２－２／２－８チェック表選択時）
            If gopt3 = "1" Or gopt3 = "2" Then
                ' gLock is fetched only when gopt3 is "1" or "2". gopt3 is not assigned in this
                ' Page_Load.
                gLock = SysLock_Get()
            End If

            Dim sqlWhere As String

            sqlWhere = ""
            ' The insurer number range picks the 区分コード: 1 through EdHcd市 gives 9, and StHcd組
            ' through 887 gives 13. If the ranges overlap, the second test wins. A number outside
            ' both leaves sqlWhere empty.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                sqlWhere = "年度 = '" & (gﾈﾝﾄﾞ) & "' And 区分コード = 9"
            End If

            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                sqlWhere = "年度 = '" & (gﾈﾝﾄﾞ) & "' And 区分コード = 13"
            End If

            ' A result of 0 sets gJizen to 1 and shows 事前MSG. Nothing here sets gJizen back on a
            ' nonzero result.
            If cm.Refer2("基礎率", "率", sqlWhere, "") = 0 Then
                gJizen = 1
                事前MSG.Visible = True
            Else
                事前MSG.Visible = False
            End If

            '2015/04/22
            処理1.Enabled = False
            処理3.Enabled = False
            処理1.ForeColor = System.Drawing.Color.Gray
            処理3.ForeColor = System.Drawing.Color.Gray

            ' These run on every request, after the radios and checkboxes have been restored.
            Prs_有無Set()
            Prs_状況Set()
            Prs_ボタンCtrl()

            wMenuF = ""
            ' msg is expected as "first,second". For example, msg=A,B passes "A" and "B" to
            ' JMsgBox2, and anything after a second comma is ignored.
            If Request.QueryString("msg") IsNot Nothing Then
                wMenuF = Request.QueryString("msg").ToString
            End If
            If wMenuF <> "" Then
                Dim arr As String()
                arr = Split(wMenuF, ",")
                JMsgBox2(arr(0), arr(1))
            End If

        Catch exT As System.Threading.ThreadAbortException
            ' Response.Redirect ends a request by raising ThreadAbortException. It is caught
            ' before the general handler so it is not logged as an error.
            Exit Sub

        Catch ex As Exception
            Dim wuseripaddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim wbrowser As String = Request.Browser.Browser & Request.Browser.Version

            '2016/05/02
            Dim wuserid As String

            wuserid = guserid
            ' guserid may be empty, so the log falls back to Session("USERID") when present. If
            ' neither is set, the user field stays empty.
            If wuserid = "" Then
                If Session("USERID") IsNot Nothing Then
                    wuserid = Session("USERID")
                End If
            End If

            cm.LogWrite("USERIP=" & wuseripaddress & " BROWSER=" & wbrowser & " USER=" & wuserid & " JMENU1_K732_Page_Load " & " " & ex.Source & ":" & ex.Message())
            JMsgBox("JMENU1_K732_Page_Load", ex.Message())

        End Try

    End Sub
    ''' <summary>
    ''' Every button's prompt is cleared first, so a prompt set for one processing mode never
    ''' survives into another. Because each prompt is "return confirm(...)", cancelling the dialog
    ''' stops the postback.
    ''' </summary>
    Private Sub Prs_ClientCtrl()

        様070321F.OnClientClick = ""
        様070321.OnClientClick = ""
        様070322F.OnClientClick = ""
        様070322.OnClientClick = ""
        様070323F.OnClientClick = ""
        様070323.OnClientClick = ""
        様070324F.OnClientClick = ""
        様070324.OnClientClick = ""
        様070325F.OnClientClick = ""
        様070325.OnClientClick = ""
        様070326F.OnClientClick = ""
        様070326.OnClientClick = ""
        様070327F.OnClientClick = ""
        様070327.OnClientClick = ""
        様070328F.OnClientClick = ""
        様070328.OnClientClick = ""
        様070329F.OnClientClick = ""
        様070329.OnClientClick = ""
        様07032AF.OnClientClick = ""
        様07032A.OnClientClick = ""

        一括処理.OnClientClick = ""
        ' The bulk button gets a prompt only in mode 4. The wording depends on whether SelStatus
        ' reports a selection (selected print versus bulk print) and on whether g状況f(3) is 1.
        If 処理4.Checked Then

            If SelStatus() = True Then
                ' When g状況f(3) is not 1, the prompt warns that the check step is not complete but
                ' still lets the user go ahead.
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

        ' Mode 5 gives each of the twenty form buttons, plain and 附表 (F), its own CSV-output
        ' confirmation.
        If 処理5.Checked Then
            様070321F.OnClientClick = "return confirm('「様式第７－３（２－１）附表」のＣＳＶ出力を行いますか？');"
            様070321.OnClientClick = "return confirm('「様式第７－３（２－１）」のＣＳＶ出力を行いますか？');"
            様070322F.OnClientClick = "return confirm('「様式第７－３（２－２）附表」のＣＳＶ出力を行いますか？');"
            様070322.OnClientClick = "return confirm('「様式第７－３（２－２）」のＣＳＶ出力を行いますか？');"
            様070323F.OnClientClick = "return confirm('「様式第７－３（２－３）附表」のＣＳＶ出力を行いますか？');"
            様070323.OnClientClick = "return confirm('「様式第７－３（２－３）」のＣＳＶ出力を行いますか？');"
            様070324F.OnClientClick = "return confirm('「様式第７－３（２－４）附表」のＣＳＶ出力を行いますか？');"
            様070324.OnClientClick = "return confirm('「様式第７－３（２－４）」のＣＳＶ出力を行いますか？');"
            様070325F.OnClientClick = "return confirm('「様式第７－３（２－５）附表」のＣＳＶ出力を行いますか？');"
            様070325.OnClientClick = "return confirm('「様式第７－３（２－５）」のＣＳＶ出力を行いますか？');"
            様070326F.OnClientClick = "return confirm('「様式第７－３（２－６）附表」のＣＳＶ出力を行いますか？');"
            様070326.OnClientClick = "return confirm('「様式第７－３（２－６）」のＣＳＶ出力を行いますか？');"
            様070327F.OnClientClick = "return confirm('「様式第７－３（２－７）附表」のＣＳＶ出力を行いますか？');"
            様070327.OnClientClick = "return confirm('「様式第７－３（２－７）」のＣＳＶ出力を行いますか？');"
            様070328F.OnClientClick = "return confirm('「様式第７－３（２－８）附表」のＣＳＶ出力を行いますか？');"
            様070328.OnClientClick = "return confirm('「様式第７－３（２－８）」のＣＳＶ出力を行いますか？');"
            様070329F.OnClientClick = "return confirm('「様式第７－３（２－９）附表」のＣＳＶ出力を行いますか？');"
            様070329.OnClientClick = "return confirm('「様式第７－３（２－９）」のＣＳＶ出力を行いますか？');"
            様07032AF.OnClientClick = "return confirm('「様式第７－３（２－１０）附表」のＣＳＶ出力を行いますか？');"
            様07032A.OnClientClick = "return confirm('「様式第７－３（２－１０）」のＣＳＶ出力を行いますか？');"
        End If

    End Sub
    ''' <summary>
    ''' Snapshots the current control state into Mn and pm and saves both to the session. The next
    ''' Page_Load and the next screen read them from there.
    ''' </summary>
    Private Sub Prs_処理Ctrl(ByVal gKBN As String)

        ' Restoration on the next load is requested only for radios 2 and 3. Other modes come back
        ' with the defaults held in the controls.
        If 処理2.Checked = True Or 処理3.Checked = True Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If

        ' Each checked radio overwrites 処理F in turn, so if several were checked the
        ' highest-numbered one would win. If none is checked, the previous value stays.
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

        ' The array is resized to 選択数 first, so indexes 1 to 選択数 exist even if the stored array
        ' was shorter. Entries for missing SEL_nnn controls keep their old values.
        ReDim Preserve Mn.選択F(選択数)
        For i = 1 To 選択数
            If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                Mn.選択F(i) = IIf(CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True, 1, 0)
            End If
        Next

        Session("JMENU1") = Mn

        '2015/02/03
        If 処理4.Checked = True And 複保.Checked = True Then
            ' gikbn1 is 1 only when radio 4 and 複保 are both checked, and 0 in every other case.
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If

        ' This page's name is recorded in gmenu, while gikbn2 and gikbn3 are reset to 0.
        pm.gmenu = "JMENU1_K732.aspx"
        pm.gikbn2 = 0
        pm.gikbn3 = 0

        ' gKBN goes into gskbn1 and the other two string slots are cleared, so no values from an
        ' earlier call carry over.
        pm.gskbn1 = gKBN
        pm.gskbn2 = ""
        pm.gskbn3 = ""

        ' pm is written back so that later reads of Session("Param") see the values set above.
        Session("Param") = pm

    End Sub

    End Class
