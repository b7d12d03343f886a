' Runs a menu screen that shows the fiscal year in Japanese era form, the prefecture and insurer
' codes with their names, a set of processing-mode options and numbered selection checkboxes.
' Page_Load copies the shared Param structure from session into page fields, then keeps this
' screen's mode, multi-insurer flag and selection flags in a separate session object, "JMENU2",
' that survives leaving and returning. Prs_処理Ctrl writes the current choices back into both
' session objects. Prs_ClientCtrl attaches browser confirmation prompts to the output buttons
' according to the checked mode. Both helpers rely on the Mn and pm values that Page_Load loads.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web
Imports System.Web.UI

Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K732
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Loads session parameters and sets up the read-only header fields on the first request. It
    ''' then restores or initializes the menu state, checks for a base-rate record and lets the
    ''' helper routines set availability before showing any message passed in the query string. Any
    ''' exception is logged and shown rather than propagated.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Session("Param") Is Nothing Then
            ' Without the Param session entry there is nothing to run on, so the user is sent to
            ' login in timeout mode; Redirect ends the response, so the lines below are not
            ' reached.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        pt.gdsn = CType(Session("DSN"), String)

        ' Each value is copied into a page-level field so the rest of the page reads it without
        ' going back to pm.
        gklpara = pm.gklpara
        guserid = pm.guserid   '重複画面呼出し用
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

            If Not IsPostBack Then
                ' 項目非活性化（隠し項目に設定したい項目もefine入れて非活性に）
                NENDO.ReadOnly = True
                TCD.ReadOnly = True
                TNM.ReadOnly = True
                ' 保険者コード独自の設定
                If ggap = "1" Then
                    HCD.ReadOnly = False
                    HCD.BackColor = System.Drawing.Color.White
                Else
                    HCD.ReadOnly = True
                    HCD.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
                End If

                HNM.ReadOnly = True

                '年度(和暦)を表示
                If gﾈﾝﾄﾞ = "2019/01/01" Then
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
                End If
                ' Codes are zero-padded to a fixed width, e.g. prefecture 5 becomes "05" and
                ' insurer 7 becomes "007", and the padded texts are concatenated into the name
                ' lookup conditions.
                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

                '隠し項目解除
                '複数保険者はTableのvisible
                状況1.ReadOnly = True
                状況2.ReadOnly = True
                状況3.ReadOnly = True
                矢1.ReadOnly = True
                矢2.ReadOnly = True
                複保.Visible = True
                複数保険者設定.Visible = True

            End If

            ' On the first visit the default mode is 2 and every flag is cleared. 選択F grows by one
            ' slot per pass, so it ends with upper bound 選択数, index 0 unused and slots 1..選択数
            ' holding 0.
            If Session("JMENU2") Is Nothing Then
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
                Mn = CType(Session("JMENU2"), ClsCommon.MenuF)
                ' 再設F=1 is set by Prs_処理Ctrl when mode 2 or 3 was chosen, so returning from those
                ' screens restores the radio buttons, the multi-insurer box and the checkboxes
                ' saved at that time.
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
                    If Mn.複保F = 1 Then
                        複保.Checked = True
                    Else
                        複保.Checked = False
                    End If
                    For i As Integer = 1 To 選択数
                        ' Checkboxes are found by the name SEL_ plus a three-digit index, e.g.
                        ' i=12 gives SEL_012. Indexes without a control are skipped, and a flag of
                        ' 0 leaves the box as it is rather than clearing it.
                        If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                            If Mn.選択F(i) = 1 Then
                                CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True
                            End If
                        End If
                    Next
                End If
                ' The flag is cleared and saved immediately so the restore happens once; later
                ' postbacks keep the user's current ticks.
                Mn.再設F = 0
                Session("JMENU2") = Mn
            End If

            If gopt3 = "1" Or gopt3 = "2" Then
                gLock = SysLock_Get()
            End If

            Dim gジョーケン As String = ""
            ' The condition depends on which code range the insurer falls in. The second test runs
            ' after the first, so it wins if the ranges overlap, and an insurer in neither range
            ' leaves the condition empty.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                gジョーケン = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                gジョーケン = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13"
            End If

            ' A result of 0 from the base-rate lookup sets gJizen and shows the prior-notice
            ' message; nothing here resets gJizen to 0.
            If cm.Refer2("基礎率", "率", gジョーケン, "") = 0 Then
                gJizen = 1
                事前MSG.Visible = True
            Else
                事前MSG.Visible = False
            End If

            '処理１，３は使用しない
            処理1.Enabled = False
            処理3.Enabled = False
            処理1.ForeColor = System.Drawing.Color.Gray
            処理3.ForeColor = System.Drawing.Color.Gray

            ' These run after Mn is settled and modes 1 and 3 are disabled, so they see this
            ' request's state.
            Call Prs_有無Set()
            Call Prs_状況Set()
            Call Prs_ボタンCtrl()

            Dim gmsg As String = ""
            If Request.QueryString("msg") IsNot Nothing Then
                gmsg = CStr(Request.QueryString("msg"))
            End If

            ' The msg parameter carries two comma-separated parts, e.g. "A,B" passes "A" and "B"
            ' to JMsgBox2; a value with no comma makes j_ary(1) out of range, which lands in the
            ' Catch below.
            If gmsg <> "" Then
                Dim j_ary() As String
                j_ary = Split(gmsg, ",")
                Call JMsgBox2(j_ary(0), j_ary(1))
            End If

        Catch ex As Exception
            Dim ClientIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser & Request.Browser.Version

            ' When guserid is empty, the user id falls back to the USERID session entry, so the
            ' log line still names whoever was signed in.
            Dim guser As String = guserid
            If guser = "" Then
                If Session("USERID") IsNot Nothing Then
                    guser = CStr(Session("USERID"))
                End If
            End If
            cm.LogWrite("USERIP=" & ClientIP & " BROWSER=" & Browser & " USER=" & guser & " " & "JMENU2_K732_Page_Load " & " " & ex.Source & ":" & ex.Message)

            Call JMsgBox("JMENU2_K732_Page_Load", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every prompt is cleared first because the buttons keep their settings between postbacks;
    ''' without this, a prompt from an earlier mode would remain after switching.
    ''' </summary>
    Private Sub Prs_ClientCtrl()

        '複数の処理で使用している為リセットされないものに
        '画面生成時の中断メッセージ設定を行う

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
        '一括げ
        If 処理4.Checked = True Then

            ' In mode 4 the prompt reads as selective print when SelStatus is True and as bulk
            ' print when it is False. A g状況f(3) other than 1 adds a warning that checking is not
            ' finished, and returning false from confirm cancels the click in the browser.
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
        '一括末

        If 処理5.Checked = True Then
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
    ''' Stores the screen's choices: the mode, the multi-insurer flag and each selection go into Mn
    ''' under JMENU2, and the call parameters go into pm under Param, with gKBN passed through as
    ''' pm.gskbn1.
    ''' </summary>
    Private Sub Prs_処理Ctrl(ByVal gKBN As String)
        ' Modes 2 and 3 mark the state for restoring on the next Page_Load; other modes clear the
        ' mark.
        If 処理2.Checked Or 処理3.Checked Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If

        '追加画面へ  ※基本画面への遷移は、通常通り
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

        If 複保.Checked Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        ' Resizing keeps the existing flags, so a SEL_ index with no control keeps its old value
        ' instead of being set to 0.
        ReDim Preserve Mn.選択F(選択数)
        For i As Integer = 1 To 選択数
            If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                Mn.選択F(i) = IIf(CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True, 1, 0)
            End If
        Next
        Session("JMENU2") = Mn
        ' gikbn1 becomes 1 only when mode 4 and the multi-insurer box are both checked; the other
        ' ikbn and skbn slots are reset so values from an earlier call do not carry over.
        If 処理4.Checked = True And 複保.Checked = True Then
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If
        pm.gmenu = "JMENU2_K732.aspx"
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = gKBN
        pm.gskbn2 = ""
        pm.gskbn3 = ""
        Session("Param") = pm

    End Sub

End Class
