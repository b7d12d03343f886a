' Runs a menu page that takes the caller's settings from Session("Param"), shows year, prefecture
' and insurer fields, and keeps the chosen processing mode, the 複保 flag and the SEL_nnn selections
' in Session("JMENU1") across requests. Prs_処理Ctrl writes the current control states into that
' session object and sets 再設F when mode 2 or 3 is chosen. The next Page_Load sees 再設F, puts the
' controls back and clears it. Prs_処理Ctrl also rewrites Session("Param") so the next page gets
' this menu as gmenu and gKBN as gskbn1, while Prs_ClientCtrl attaches browser confirm prompts to
' the buttons according to the selected mode.
Imports System.Web
Imports System.Web.UI.WebControls
Partial Public Class JMENU1_K731
    Inherits System.Web.UI.Page
    'Common Definition

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without Param the session has expired, so none of the page-level values below could be
        ' filled.
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the request, so the code below never runs
            ' with an empty pm.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Every later read of pm and the copies below depend on this object, which Prs_処理Ctrl
            ' also changes and stores back.
            pm = Session("Param")
        End If

        ' The values are copied into page-level fields on each request, postbacks included, so a
        ' change that Prs_処理Ctrl makes to pm reaches them on the next request.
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
            'Static Indata
            If Not IsPostBack Then

                ' Display fields are locked only on the first load; after that the settings
                ' persist through view state.
                NENDO.ReadOnly = True
                TCD.ReadOnly = True
                TNM.ReadOnly = True
                ' HCD is editable, with a white background, only when ggap is "1". In every other
                ' case it is locked and tinted pale yellow.
                If ggap = "1" Then
                    HCD.ReadOnly = False
                    HCD.BackColor = Drawing.Color.White
                Else
                    HCD.ReadOnly = True
                    HCD.BackColor = Drawing.Color.FromArgb(255, 255, 192)
                End If
                HNM.ReadOnly = True

                ' Only this exact date is shifted, by five months. For example, 2019/01/01 becomes
                ' 2019/06/01 and is passed as "20190601"; any other year start is passed
                ' unchanged.
                If gﾈﾝﾄﾞ = CDate("2019/01/01") Then
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
                End If

                ' These are padded to fixed widths, for example 1 becomes "01" and 5 becomes
                ' "005". The padded text is then placed unquoted in the lookup conditions.
                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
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
            'Static Indata END

            'MemoryDataRead
            If Session("JMENU1") Is Nothing Then
                ' These are the defaults for a new session: mode 2, with every flag and every
                ' selection cleared.
                Mn.処理F = 2
                Mn.県計F = 0
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0
                ' ReDim Preserve inside the loop grows the array one slot at a time. It ends with
                ' indexes 0..選択数, and index 0 is never used.
                For J As Integer = 1 To 選択数
                    ReDim Preserve Mn.選択F(J)
                    Mn.選択F(J) = 0
                Next
                Session("JMENU1") = Mn
            Else
                Mn = Session("JMENU1")
                ' Control states are restored only when the previous postback set 再設F through
                ' Prs_処理Ctrl.
                If Mn.再設F = 1 Then

                    ' Exactly one of the six mode options ends up checked. A 処理F outside 1..6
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

                    '選択一括用
                    If Mn.複保F = 1 Then
                        複保.Checked = True
                    Else
                        複保.Checked = False
                    End If

                    ' A missing SEL_nnn control is skipped. A stored 1 checks the box, but a
                    ' stored 0 leaves the box's current state alone.
                    For J As Integer = 1 To 選択数
                        If CType(Me.Page.FindControl("SEL_" & J.ToString("000")), CheckBox) IsNot Nothing Then
                            If Mn.選択F(J) = 1 Then
                                CType(Me.Page.FindControl("SEL_" & J.ToString("000")), CheckBox).Checked = True
                            End If
                        End If
                    Next
                End If

                ' 再設F is cleared and saved right away, so the restore happens only on the single
                ' load that follows.
                Mn.再設F = 0
                Session("JMENU1") = Mn

            End If
            'MemoryDataRead END

            'Systemlock
            If gopt3 = "1" Or gopt3 = "2" Then
                ' The lock state is read only for gopt3 values "1" and "2"; for any other value
                ' gLock keeps its earlier value.
                gLock = SysLock_Get()
            End If
            'Systemlock END

            '事前エラーメッセージ

            Dim w_whwr As String = ""

            ' When the insurer number is in neither range, w_whwr stays empty. If it lies in both
            ' ranges, the second assignment wins because it runs later.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                '一般国保
                w_whwr = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                '後期高齢
                w_whwr = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13"
            End If

            ' A result of 0 marks the prior-error state through gJizen, which stays at its earlier
            ' value when the result is not 0.
            If cm.Refer2("基礎率", "率", w_whwr, "") = 0 Then
                gJizen = 1
                事前MSG.Visible = True
            Else
                事前MSG.Visible = False
            End If

            処理1.Enabled = False
            処理3.Enabled = False
            処理1.ForeColor = Drawing.Color.Gray
            処理3.ForeColor = Drawing.Color.Gray

            ' These three run after the restore and after 処理1 and 処理3 are disabled, so they see
            ' the final state of the controls for this request.
            Prs_有無Set()

            Prs_状況Set()

            Prs_ボタンCtrl()
            Dim w_msg As String = ""

            ' The msg value must hold a comma. The text before it goes to JMsgBox2 as the first
            ' argument and the text after it as the second, and anything after a second comma is
            ' dropped.
            If Not Request.QueryString("msg") Is Nothing Then
                w_msg = Request.QueryString("msg").ToString
            End If

            If w_msg <> "" Then
                Dim w_msgs() As String
                w_msgs = Split(w_msg, ",")
                JMsgBox2(w_msgs(0), w_msgs(1))
            End If
        Catch ex1 As System.Threading.ThreadAbortException
            'なにもしない
        Catch ex As Exception
            ' A ThreadAbortException, such as Response.Redirect or Response.End raise when ending
            ' a request, is caught above and passes without a log entry. Every other exception is
            ' logged with the client address, the browser and the user.
            Dim w_UserIP = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim w_BrowserInfo As String = Request.Browser.Browser & Request.Browser.Version
            Dim w_user As String
            w_user = guserid
            ' When guserid is empty, the log falls back to Session("USERID") if it is present;
            ' otherwise the user is written as blank.
            If w_user = "" Then
                If Session("USERID") IsNot Nothing Then
                    w_user = Session("USERID")
                End If
            End If
            cm.LogWrite("USERIP=" & w_UserIP & " BROWSER=" & w_BrowserInfo & " USER=" & w_user & " JMENU1_K731_Page_Load  " & ex.Source & ":" & ex.Message)
            JMsgBox("JMENU1_K731_Page_Load", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every prompt is cleared first, so a button that gets no new prompt below posts back with no
    ''' confirmation.
    ''' </summary>
    Private Sub Prs_ClientCtrl()

        '   様式印刷
        様070311F.OnClientClick = ""
        様070311.OnClientClick = ""
        様070312F.OnClientClick = ""
        様070312.OnClientClick = ""
        様070313F.OnClientClick = ""
        様070313.OnClientClick = ""
        様070314F.OnClientClick = ""
        様070314.OnClientClick = ""
        様070315F.OnClientClick = ""
        様070315.OnClientClick = ""
        様070316F.OnClientClick = ""
        様070316.OnClientClick = ""
        様070317F.OnClientClick = ""
        様070317.OnClientClick = ""
        様070318F.OnClientClick = ""
        様070318.OnClientClick = ""
        様070319F.OnClientClick = ""
        様070319.OnClientClick = ""
        様07031AF.OnClientClick = ""
        様07031A.OnClientClick = ""

        '   一括処理
        一括処理.OnClientClick = ""

        ' Mode 4 chooses between a selected-items print and a bulk print based on SelStatus. The
        ' wording then warns when g状況f(3) is not 1, meaning the check step has not finished.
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

        ' Mode 5 gives each of the twenty form buttons, main form and 附表 alike, a CSV-output
        ' confirmation naming its form.
        If 処理5.Checked = True Then

            様070311F.OnClientClick = "return confirm('「様式第７－３（１－１）附表」のＣＳＶ出力を行いますか？');"
            様070311.OnClientClick = "return confirm('「様式第７－３（１－１）」のＣＳＶ出力を行いますか？');"
            様070312F.OnClientClick = "return confirm('「様式第７－３（１－２）附表」のＣＳＶ出力を行いますか？');"
            様070312.OnClientClick = "return confirm('「様式第７－３（１－２）」のＣＳＶ出力を行いますか？');"
            様070313F.OnClientClick = "return confirm('「様式第７－３（１－３）附表」のＣＳＶ出力を行いますか？');"
            様070313.OnClientClick = "return confirm('「様式第７－３（１－３）」のＣＳＶ出力を行いますか？');"
            様070314F.OnClientClick = "return confirm('「様式第７－３（１－４）附表」のＣＳＶ出力を行いますか？');"
            様070314.OnClientClick = "return confirm('「様式第７－３（１－４）」のＣＳＶ出力を行いますか？');"
            様070315F.OnClientClick = "return confirm('「様式第７－３（１－５）附表」のＣＳＶ出力を行いますか？');"
            様070315.OnClientClick = "return confirm('「様式第７－３（１－５）」のＣＳＶ出力を行いますか？');"
            様070316F.OnClientClick = "return confirm('「様式第７－３（１－６）附表」のＣＳＶ出力を行いますか？');"
            様070316.OnClientClick = "return confirm('「様式第７－３（１－６）」のＣＳＶ出力を行いますか？');"
            様070317F.OnClientClick = "return confirm('「様式第７－３（１－７）附表」のＣＳＶ出力を行いますか？');"
            様070317.OnClientClick = "return confirm('「様式第７－３（１－７）」のＣＳＶ出力を行いますか？');"
            様070318F.OnClientClick = "return confirm('「様式第７－３（１－８）附表」のＣＳＶ出力を行いますか？');"
            様070318.OnClientClick = "return confirm('「様式第７－３（１－８）」のＣＳＶ出力を行いますか？');"
            様070319F.OnClientClick = "return confirm('「様式第７－３（１－９）附表」のＣＳＶ出力を行いますか？');"
            様070319.OnClientClick = "return confirm('「様式第７－３（１－９）」のＣＳＶ出力を行いますか？');"
            様07031AF.OnClientClick = "return confirm('「様式第７－３（１－１０）附表」のＣＳＶ出力を行いますか？');"
            様07031A.OnClientClick = "return confirm('「様式第７－３（１－１０）」のＣＳＶ出力を行いますか？');"
        End If
    End Sub

    ''' <summary>
    ''' Saves the page state so it survives the next request and prepares Session("Param") for the
    ''' page opened next, with gKBN passed on as gskbn1.
    ''' </summary>
    Private Sub Prs_処理Ctrl(gKBN As String)
        ' Only modes 2 and 3 ask the next Page_Load to restore the controls; any other mode leaves
        ' them at their markup or view-state values.
        If 処理2.Checked = True Or 処理3.Checked = True Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If
        ' If several options were checked the highest one wins. If none was checked, 処理F keeps its
        ' earlier value.
        If 処理1.Checked = True Then Mn.処理F = 1
        If 処理2.Checked = True Then Mn.処理F = 2
        If 処理3.Checked = True Then Mn.処理F = 3
        If 処理4.Checked = True Then Mn.処理F = 4
        If 処理5.Checked = True Then Mn.処理F = 5
        If 処理6.Checked = True Then Mn.処理F = 6

        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        ' ReDim Preserve, once before the loop, keeps the array at 253 slots even if the copy in
        ' session is smaller. A slot whose SEL_nnn control is missing keeps its earlier value.
        ReDim Preserve Mn.選択F(選択数)
        For J As Integer = 1 To 選択数
            ' The value stored is 1 for a checked box and 0 for an unchecked one.
            If CType(Me.Page.FindControl("SEL_" & J.ToString("000")), CheckBox) IsNot Nothing Then
                Mn.選択F(J) = IIf(CType(Me.Page.FindControl("SEL_" & J.ToString("000")), CheckBox).Checked = True, 1, 0)
            End If
        Next

        Session("JMENU1") = Mn


        ' gikbn1 becomes 1 only when mode 4 and 複保 are both checked.
        If 処理4.Checked = True And 複保.Checked = True Then
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If

        ' The next page receives this menu as gmenu, gKBN as gskbn1, and cleared values for the
        ' remaining kind fields.
        pm.gmenu = "JMENU1_K731.aspx"
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = gKBN
        pm.gskbn2 = ""
        pm.gskbn3 = ""

        ' The same pm object is stored back, so the next Page_Load on any page reading Param sees
        ' these values.
        Session("Param") = pm

    End Sub


End Class
