' Menu page that loads the session parameters into page-level globals and shows the fiscal year,
' prefecture and insurer header. It also remembers the chosen processing mode, the 複保 flag and the
' SEL_ checkbox choices across requests. Page_Load reads Session("Param") and Session("JMENU1").
' Prs_処理Ctrl writes both back and sets 再設F, so the next Page_Load re-applies the saved choices
' once and then clears the flag. Prs_ClientCtrl attaches browser confirm prompts to the batch and
' CSV buttons according to the chosen mode.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Threading

Partial Public Class JMENU1_K741
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound of the insurer-number range that selects 区分コード 9 in the 基礎率 lookup in Page_Load;
    ''' numbers from 1 to 299 fall in this range.
    ''' </summary>
    Const EdHcd市 As Integer = 299

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Response.Redirect(url) ends the response by throwing ThreadAbortException, so the lines
        ' below run only when Session("Param") is present.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' The session fields are copied into the page globals on every request, postbacks
        ' included, because the code below and the helper methods read the globals rather than pm.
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

            If Not IsPostBack Then
                NENDO.ReadOnly = True
                TCD.ReadOnly = True
                TNM.ReadOnly = True
                ' The insurer code box is editable only when ggap is "1". Otherwise it is
                ' read-only and tinted pale yellow.
                If ggap = "1" Then
                    HCD.ReadOnly = False
                    HCD.BackColor = Drawing.Color.White
                Else
                    HCD.ReadOnly = True
                    HCD.BackColor = Drawing.Color.FromArgb(255, 255, 192)
                End If
                HNM.ReadOnly = True

                ' For a fiscal year stored as exactly 2019/01/01, the date is moved forward five
                ' months before the wareki conversion. Every other year is converted as stored.
                If gﾈﾝﾄﾞ = CDate("2019/01/01") Then
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
                End If
                ' The codes are zero-padded (prefecture 7 becomes "07", insurer 12 becomes "012"),
                ' and these padded texts are placed directly in the Refer filters.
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

            Dim wk As String
            Dim strMsg As String

            ' First visit in this session: the default mode is 処理F = 2 and every selection flag is
            ' 0.
            If Session("JMENU1") Is Nothing Then
                Mn.処理F = 2
                Mn.県計F = 0
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0
                ' ReDim Preserve inside the loop grows the array one slot per pass, ending with
                ' upper bound 選択数. Index 0 is never used.
                For c1 As Integer = 1 To 選択数
                    ReDim Preserve Mn.選択F(c1)
                    Mn.選択F(c1) = 0
                Next

                Session("JMENU1") = Mn

            Else
                Mn = CType(Session("JMENU1"), ClsCommon.MenuF)

                ' The saved choices are pushed back onto the controls only when Prs_処理Ctrl set
                ' 再設F, which happens for modes 2 and 3.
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

                    For c1 As Integer = 1 To 選択数
                        ' Checkboxes are found by name as SEL_001, SEL_002 and so on. A missing
                        ' control is skipped, and a flag of 0 leaves the box as it is rather than
                        ' unchecking it.
                        If CType(Me.Page.FindControl("SEL_" & c1.ToString("000")), CheckBox) IsNot Nothing Then
                            If Mn.選択F(c1) = 1 Then
                                CType(Me.Page.FindControl("SEL_" & c1.ToString("000")), CheckBox).Checked = True
                            End If
                        End If
                    Next
                End If

                ' The flag is cleared and saved at once, so the restore happens only on the first
                ' load after Prs_処理Ctrl and not on later postbacks.
                Mn.再設F = 0
                Session("JMENU1") = Mn
            End If

            If gopt3 = "1" Or gopt3 = "2" Then
                gLock = SysLock_Get()
            End If

            ' Filter for the rate lookup. For example, insurer 150 gives 区分コード 9, and an insurer
            ' between StHcd組 and 887 gives 13. If both ranges match, the second wins. If neither
            ' matches, wk stays empty.
            wk = ""
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                wk = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                wk = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13"
            End If

            ' When Refer2 returns 0, gJizen is set to 1 and 事前MSG is shown. Otherwise the message
            ' is hidden.
            If cm.Refer2("基礎率", "率", wk, "") = 0 Then
                gJizen = 1
                事前MSG.Visible = True
            Else
                事前MSG.Visible = False
            End If

            処理1.Enabled = False
            処理3.Enabled = False
            処理1.ForeColor = Drawing.Color.Gray
            処理3.ForeColor = Drawing.Color.Gray

            ' These run only after 処理1 and 処理3 are disabled and gJizen is set, so they see the
            ' final state for this request.
            Prs_有無Set()

            Prs_状況Set()

            Prs_ボタンCtrl()

            strMsg = ""
            ' The msg query value is expected in the form "a,b", and its first two comma-separated
            ' parts go to JMsgBox2. A value without a comma makes astr(1) throw, which lands in
            ' the general Catch below.
            If Not Request.QueryString("msg") Is Nothing Then
                strMsg = Request.QueryString("msg").ToString
            End If
            If Not strMsg = "" Then
                Dim astr() As String

                astr = Split(strMsg, ",")

                JMsgBox2(astr(0), astr(1))
            End If

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' The user id falls back to Session("USERID") when guserid is empty, so the log line
            ' still names a user when the failure happens early.
            Dim ss As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim brws As String = Request.Browser.Browser & Request.Browser.Version
            Dim strUserId As String = guserid
            If strUserId = "" Then
                If (Not Session("USERID") Is Nothing) Then
                    strUserId = CStr(Session("USERID"))
                End If
            End If

            cm.LogWrite("USERIP=" & ss & " BROWSER=" & brws & " USER=" & strUserId & " JMENU1_K741_Page_Load  " & ex.Source & ":" & ex.Message)
            JMsgBox("JMENU1_K741_Page_Load", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' All prompts are cleared first so that a prompt from an earlier mode does not stay on a
    ''' button after the mode changes.
    ''' </summary>
    Private Sub Prs_ClientCtrl()
        様070411F.OnClientClick = ""
        様070411.OnClientClick = ""
        様070412F.OnClientClick = ""
        様070412.OnClientClick = ""
        様070413F.OnClientClick = ""
        様070413.OnClientClick = ""
        様070414F.OnClientClick = ""
        様070414.OnClientClick = ""
        様070415F.OnClientClick = ""
        様070415.OnClientClick = ""
        様070416F.OnClientClick = ""
        様070416.OnClientClick = ""
        様070417F.OnClientClick = ""
        様070417.OnClientClick = ""
        様070418F.OnClientClick = ""
        様070418.OnClientClick = ""
        様070419F.OnClientClick = ""
        様070419.OnClientClick = ""
        様07041AF.OnClientClick = ""
        様07041A.OnClientClick = ""

        一括処理.OnClientClick = ""

        ' In mode 4, SelStatus picks selective printing over batch printing. g状況f(3) = 1 gives the
        ' plain prompt, and any other value gives a prompt warning that the check step is not
        ' complete.
        If 処理4.Checked Then
            If SelStatus() Then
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

        ' In mode 5, each form button and its 附表 variant gets its own confirm prompt for CSV
        ' output. Returning false from confirm cancels the postback.
        If 処理5.Checked Then
            様070411F.OnClientClick = "return confirm('「様式第７－４（１－１）附表」のＣＳＶ出力を行いますか？');"
            様070411.OnClientClick = "return confirm('「様式第７－４（１－１）」のＣＳＶ出力を行いますか？');"
            様070412F.OnClientClick = "return confirm('「様式第７－４（１－２）附表」のＣＳＶ出力を行いますか？');"
            様070412.OnClientClick = "return confirm('「様式第７－４（１－２）」のＣＳＶ出力を行いますか？');"
            様070413F.OnClientClick = "return confirm('「様式第７－４（１－３）附表」のＣＳＶ出力を行いますか？');"
            様070413.OnClientClick = "return confirm('「様式第７－４（１－３）」のＣＳＶ出力を行いますか？');"
            様070414F.OnClientClick = "return confirm('「様式第７－４（１－４）附表」のＣＳＶ出力を行いますか？');"
            様070414.OnClientClick = "return confirm('「様式第７－４（１－４）」のＣＳＶ出力を行いますか？');"
            様070415F.OnClientClick = "return confirm('「様式第７－４（１－５）附表」のＣＳＶ出力を行いますか？');"
            様070415.OnClientClick = "return confirm('「様式第７－４（１－５）」のＣＳＶ出力を行いますか？');"
            様070416F.OnClientClick = "return confirm('「様式第７－４（１－６）附表」のＣＳＶ出力を行いますか？');"
            様070416.OnClientClick = "return confirm('「様式第７－４（１－６）」のＣＳＶ出力を行いますか？');"
            様070417F.OnClientClick = "return confirm('「様式第７－４（１－７）附表」のＣＳＶ出力を行いますか？');"
            様070417.OnClientClick = "return confirm('「様式第７－４（１－７）」のＣＳＶ出力を行いますか？');"
            様070418F.OnClientClick = "return confirm('「様式第７－４（１－８）附表」のＣＳＶ出力を行いますか？');"
            様070418.OnClientClick = "return confirm('「様式第７－４（１－８）」のＣＳＶ出力を行いますか？');"
            様070419F.OnClientClick = "return confirm('「様式第７－４（１－９）附表」のＣＳＶ出力を行いますか？');"
            様070419.OnClientClick = "return confirm('「様式第７－４（１－９）」のＣＳＶ出力を行いますか？');"
            様07041AF.OnClientClick = "return confirm('「様式第７－４（１－１０）附表」のＣＳＶ出力を行いますか？');"
            様07041A.OnClientClick = "return confirm('「様式第７－４（１－１０）」のＣＳＶ出力を行いますか？');"
        End If
    End Sub

    ''' <summary>
    ''' Saves the current screen choices into Mn and pm before leaving the menu. gKBN is passed
    ''' through as pm.gskbn1.
    ''' </summary>
    Private Sub Prs_処理Ctrl(ByVal gKBN As String)
        ' 再設F is set only for modes 2 and 3, so only those modes get their choices re-applied by
        ' the next Page_Load.
        If 処理2.Checked Or 処理3.Checked Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If

        ' If several radio buttons were checked, the last one wins. If none is checked, 処理F keeps
        ' its previous value.
        If 処理1.Checked Then Mn.処理F = 1
        If 処理2.Checked Then Mn.処理F = 2
        If 処理3.Checked Then Mn.処理F = 3
        If 処理4.Checked Then Mn.処理F = 4
        If 処理5.Checked Then Mn.処理F = 5
        If 処理6.Checked Then Mn.処理F = 6

        If 複保.Checked Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        ' The array is resized to 選択数 first, so every index written in the loop exists even if the
        ' session copy was shorter.
        ReDim Preserve Mn.選択F(選択数)
        For c1 As Integer = 1 To 選択数

            If CType(Me.Page.FindControl("SEL_" & c1.ToString("000")), CheckBox) IsNot Nothing Then
                Mn.選択F(c1) = CInt(IIf(CType(Me.Page.FindControl("SEL_" & c1.ToString("000")), CheckBox).Checked, 1, 0))
            End If
        Next

        ' Mn must be stored in the session before the redirect that presumably follows, because
        ' Page_Load restores the choices only from Session("JMENU1").
        Session("JMENU1") = Mn

        ' gikbn1 is 1 only when the mode is 4 and 複保 is checked together.
        If 処理4.Checked And 複保.Checked Then
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If
        ' The caller page name and gskbn1 are set, and the other indicator and string slots are
        ' reset so that values from an earlier screen do not carry over.
        pm.gmenu = "JMENU1_K741.aspx"
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = gKBN
        pm.gskbn2 = ""
        pm.gskbn3 = ""

        ' The parameters are written back to the session so that the next request reads these
        ' values in Page_Load.
        Session("Param") = pm

    End Sub

End Class
