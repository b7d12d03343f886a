' Drives a menu page: each load copies session parameters into page-level fields and fills the
' header fields on first display. It also keeps the chosen processing mode, the multiple-insurer
' flag and the SEL_nnn checkbox flags in Session("JMENU2") across requests. Prs_処理Ctrl writes the
' current choices into that menu state and into Session("Param"). When it sets 再設F to 1, the next
' Page_Load puts those choices back on the controls once and then clears the flag. Prs_ClientCtrl
' attaches browser confirm prompts to the bulk button and the CSV buttons according to the chosen
' mode.
Option Strict On
Option Explicit On
Imports System.Data.OleDb
Imports System.Web
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Public Class JMENU2_K722
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Session("Param") is copied into page fields before anything else, because every later step
    ''' reads those fields rather than pm.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Without Session("Param") the session has expired, so the user is sent to the login page
        ' in timeout mode; Response.Redirect with one argument ends the response, so the code
        ' below does not run for that request.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        pt.gdsn = CType(Session("DSN"), String)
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

            '①初期処理
            If Not IsPostBack Then
                NENDO.ReadOnly = True
                TCD.ReadOnly = True
                TNM.ReadOnly = True
                ' The insurer code is editable only when ggap is "1"; otherwise it is read-only
                ' with a pale yellow background.
                If ggap = "1" Then
                    HCD.ReadOnly = False
                    HCD.BackColor = Color.White
                Else
                    HCD.ReadOnly = True
                    HCD.BackColor = Color.FromArgb(255, 255, 192)
                End If
                HNM.ReadOnly = True
                ' When the year date is exactly 2019/01/01, five months are added before
                ' conversion, so GetWareki receives "20190601" instead of "20190101"; any other
                ' date is passed unchanged.
                If gﾈﾝﾄﾞ = CDate("2019/01/01") Then
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
                End If
                ' Codes are zero-padded for display and for the lookup criteria: prefecture 1
                ' gives "01" and insurer 5 gives "005", so the insurer lookup uses "HCD = 005 and
                ' TCD = 01".
                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

                '②コントロール初期処理

                '起動時の状況
                状況1.ReadOnly = True
                状況2.ReadOnly = True
                状況3.ReadOnly = True
                '矢印（処理中の時ぐるぐる）１
                矢1.ReadOnly = True
                '矢印（処理中の時ぐるぐる）２
                矢2.ReadOnly = True
                '③共通ボタン制御

                複保.Visible = True
                複数保険者設定.Visible = True

            End If

            '★コントロールクリック時


            If Session("JMENU2") Is Nothing Then
                ' First visit in the session: mode 2 is the default and every selection flag
                ' starts at 0. ReDim Preserve grows the array by one each pass, so it ends with
                ' bounds 0 to 選択数 and index 0 unused.
                Mn.処理F = 2
                Mn.県計F = 0
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0
                For i As Integer = 1 To 選択数
                    ReDim Preserve Mn.選択F(i)
                    Mn.選択F(i) = 0
                Next
                Session("JMENU2") = Mn
            Else
                ' Returning visit: the saved choices are put back on the controls only when 再設F is
                ' 1, which Prs_処理Ctrl sets for modes 2 and 3.
                Mn = CType(Session("JMENU2"), ClsCommon.MenuF)
                If Mn.再設F = 1 Then
                    ' 処理F picks which one of the six mode options is checked; a value outside 1 to
                    ' 6 leaves the options as they are.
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
                    ' Only SEL_nnn checkboxes that exist on the page are touched, e.g. SEL_007 for
                    ' i = 7, and a flag of 1 only checks a box; a flag of 0 leaves it unchanged.
                    For i As Integer = 1 To 選択数
                        If CType(Page.FindControl("SEL_" _
                                              & i.ToString("000")), CheckBox) Is Nothing = False Then
                            If Mn.選択F(i) = 1 Then
                                CType(Page.FindControl("SEL_" _
                                                  & i.ToString("000")), CheckBox).Checked = True
                            End If
                        End If
                    Next
                End If
                ' Clearing 再設F after the restore means the saved state is reapplied once, not on
                ' every later postback.
                Mn.再設F = 0
                Session("JMENU2") = Mn
            End If


            ' The lock is read only when gopt3 is "1" or "2".
            If gopt3 = "1" Or gopt3 = "2" Then
                gLock = SysLock_Get()
            End If

            '情報作成情報に前年度の料率情報が設定されているかを確認
            ' 料率マスタの設定がない場合、メッセージ表示
            Dim wCriteria As String = ""
            ' Insurer codes from 1 to EdHcd市 look up 区分コード 9, and codes from StHcd組 to 887 look up
            ' 13. The second test runs after the first, so where the ranges overlap 13 wins, and a
            ' code in neither range leaves the criteria empty.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then                    '市町村は料率情報0809を参照
                wCriteria = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then                      '組合は料率情報0809を参照
                wCriteria = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13"
            End If

            ' A base rate of 0 marks the prior-year rate as not set: gJizen becomes 1 and the
            ' notice is shown.
            Dim brts As Decimal = cm.Refer2("基礎率", "率", wCriteria, "")
            If brts = 0 Then
                gJizen = 1
                事前MSG.Visible = True
            Else
                事前MSG.Visible = False
            End If

            '印刷以外を制御
            処理1.Enabled = False
            処理3.Enabled = False

            処理1.ForeColor = Color.Gray
            処理3.ForeColor = Color.Gray
            ' These three run in this order on every request, after mode options 1 and 3 have been
            ' disabled and greyed.
            Call Prs_有無Set()
            Call Prs_状況Set()
            Call Prs_ボタンCtrl()
            '戻る時のエラーメッセージ
            Dim sWk As String = ""
            ' A msg value such as "a,b" is split at commas, and its first two parts go to JMsgBox2
            ' as two arguments.
            If Not Request.QueryString("msg") Is Nothing Then
                sWk = Request.QueryString("msg").ToString
            End If
            If sWk <> "" Then

                Dim wa7 As String() = Split(sWk, ",")
                JMsgBox2(wa7(0), wa7(1))
            End If
        Catch ex As Exception
            ' The log line records client address, browser name plus version, and user; when
            ' guserid is empty, Session("USERID") is used if present.
            Dim ip As String = HttpContext.Current.Request.UserHostAddress
            Dim sBrow As String = Request.Browser.Browser & Request.Browser.Version
            Dim usrid2 = guserid
            If usrid2 = "" AndAlso Session("USERID") IsNot Nothing Then
                usrid2 = CType(Session("USERID"), String)
            End If
            cm.LogWrite("USERIP=" & ip & " BROWSER=" & sBrow _
                & " USER=" & usrid2 & " JMENU2_K722_Page_Load  " & ex.Source & ":" & ex.Message)
            JMsgBox("JMENU2_K722_Page_Load", ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Every confirm is cleared first, so a button keeps a prompt only if the current mode gives it
    ''' one, and switching modes leaves no stale prompt.
    ''' </summary>
    Private Sub Prs_ClientCtrl()
        様070221F.OnClientClick = ""
        様070221.OnClientClick = ""
        様070222F.OnClientClick = ""
        様070222.OnClientClick = ""
        様070223F.OnClientClick = ""
        様070223.OnClientClick = ""
        様070224F.OnClientClick = ""
        様070224.OnClientClick = ""
        様070225F.OnClientClick = ""
        様070225.OnClientClick = ""
        様070226F.OnClientClick = ""
        様070226.OnClientClick = ""
        様070227F.OnClientClick = ""
        様070227.OnClientClick = ""
        様070228F.OnClientClick = ""
        様070228.OnClientClick = ""
        様070229F.OnClientClick = ""
        様070229.OnClientClick = ""
        様07022AF.OnClientClick = ""
        様07022A.OnClientClick = ""
        一括処理.OnClientClick = ""

        ' In mode 4 the bulk button asks about selected printing when SelStatus() is True and
        ' about bulk printing otherwise. The prompt also warns that checking is not complete when
        ' g状況f(3) is not 1.
        If 処理4.Checked = True Then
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
        ' In mode 5 each of the ten form pairs gets a CSV confirm; the button with the F suffix is
        ' the 附表 version of the same form.
        If 処理5.Checked Then
            様070221F.OnClientClick = "return confirm('「様式第７－２（２－１）附表」のＣＳＶ出力を行いますか？');"
            様070221.OnClientClick = "return confirm('「様式第７－２（２－１）」のＣＳＶ出力を行いますか？');"
            様070222F.OnClientClick = "return confirm('「様式第７－２（２－２）附表」のＣＳＶ出力を行いますか？');"
            様070222.OnClientClick = "return confirm('「様式第７－２（２－２）」のＣＳＶ出力を行いますか？');"
            様070223F.OnClientClick = "return confirm('「様式第７－２（２－３）附表」のＣＳＶ出力を行いますか？');"
            様070223.OnClientClick = "return confirm('「様式第７－２（２－３）」のＣＳＶ出力を行いますか？');"
            様070224F.OnClientClick = "return confirm('「様式第７－２（２－４）附表」のＣＳＶ出力を行いますか？');"
            様070224.OnClientClick = "return confirm('「様式第７－２（２－４）」のＣＳＶ出力を行いますか？');"
            様070225F.OnClientClick = "return confirm('「様式第７－２（２－５）附表」のＣＳＶ出力を行いますか？');"
            様070225.OnClientClick = "return confirm('「様式第７－２（２－５）」のＣＳＶ出力を行いますか？');"
            様070226F.OnClientClick = "return confirm('「様式第７－２（２－６）附表」のＣＳＶ出力を行いますか？');"
            様070226.OnClientClick = "return confirm('「様式第７－２（２－６）」のＣＳＶ出力を行いますか？');"
            様070227F.OnClientClick = "return confirm('「様式第７－２（２－７）附表」のＣＳＶ出力を行いますか？');"
            様070227.OnClientClick = "return confirm('「様式第７－２（２－７）」のＣＳＶ出力を行いますか？');"
            様070228F.OnClientClick = "return confirm('「様式第７－２（２－８）附表」のＣＳＶ出力を行いますか？');"
            様070228.OnClientClick = "return confirm('「様式第７－２（２－８）」のＣＳＶ出力を行いますか？');"
            様070229F.OnClientClick = "return confirm('「様式第７－２（２－９）附表」のＣＳＶ出力を行いますか？');"
            様070229.OnClientClick = "return confirm('「様式第７－２（２－９）」のＣＳＶ出力を行いますか？');"
            様07022AF.OnClientClick = "return confirm('「様式第７－２（２－１０）附表」のＣＳＶ出力を行いますか？');"
            様07022A.OnClientClick = "return confirm('「様式第７－２（２－１０）」のＣＳＶ出力を行いますか？');"
        End If
    End Sub
    ''' <summary>
    ''' Saves the page's current choices into Mn and pm so the next request can read them; gKBN is
    ''' stored as pm.gskbn1.
    ''' </summary>
    Private Sub Prs_処理Ctrl(ByVal gKBN As String)
        ' Only modes 2 and 3 ask for the choices to be restored on the next load.
        If 処理2.Checked = True Or 処理3.Checked = True Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If
        ' The tests run in order from 1 to 6, so if more than one option were checked the highest
        ' number would be kept.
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
        If 処理5.Checked Then
            Mn.処理F = 5
        End If
        If 処理6.Checked Then
            Mn.処理F = 6
        End If
        If 複保.Checked Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        ' Flags are taken only from checkboxes that exist: checked gives 1 and unchecked gives 0.
        ' An index with no SEL_nnn control keeps its earlier value.
        ReDim Preserve Mn.選択F(選択数)
        For i As Integer = 1 To 選択数
            If CType(Page.FindControl("SEL_" _
                                      & i.ToString("000")), CheckBox) Is Nothing = False Then
                Mn.選択F(i) = CType(IIf(CType(Page.FindControl("SEL_" _
                                                          & i.ToString("000")), CheckBox).Checked = True, 1, 0), Integer)
            End If
        Next
        Session("JMENU2") = Mn
        '作成フラグの整理
        If 処理4.Checked And 複保.Checked Then
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If
        pm.gmenu = "JMENU2_K722.aspx"
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = gKBN
        pm.gskbn2 = ""
        pm.gskbn3 = ""

        ' Page_Load reads this struct back into the page fields on the next request.
        Session("Param") = pm
    End Sub

End Class
