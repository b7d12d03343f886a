' Shows a processing menu for the prefecture, insurer and fiscal year held in Session("Param"),
' and keeps the user's choices in Session("JMENU1") between requests. Page_Load copies the
' parameters into page fields and, on first load only, fixes the header fields. It then builds or
' restores the menu state in Mn, looks up whether prior-year base data exists, and runs the status
' and button routines. Prs_ClientCtrl sets the browser confirm prompts for the current mode.
' Prs_処理Ctrl writes the radio and checkbox state back into Mn and pm before another page takes
' over, and it sets the restore flag that Page_Load reads.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Drawing
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls


Partial Public Class JMENU1_K721
    Inherits System.Web.UI.Page

    '-----------------------------------------------------------------------------

    '-----------------------------------------------------------------------------

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing parameter object is treated as a session timeout. Redirect ends the response,
        ' so none of the code below runs without pm.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        pt.gdsn = Session("DSN")

        ' Page_Load reads only these local copies. Prs_処理Ctrl changes pm directly and does not
        ' update them.
        gklpara = pm.gklpara
        guserid = pm.guserid 'ﾕｰｻﾞ-ID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ '
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ '年度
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

            'オブジェクトプロパティ
            If Not IsPostBack Then

                ' These properties are set on the first request only, and view state carries them
                ' through postbacks.
                NENDO.ReadOnly = True
                TCD.ReadOnly = True
                TNM.ReadOnly = True

                ' When ggap is "1" the insurer code can be edited on a white background. Any other
                ' value makes it read-only on a pale yellow background, RGB 255,255,192.
                If ggap = "1" Then
                    HCD.ReadOnly = False
                    HCD.BackColor = Color.White
                Else
                    HCD.ReadOnly = True
                    HCD.BackColor = Color.FromArgb(255, 255, 192)
                End If
                HNM.ReadOnly = True

                '平成31年度を令和元年に
                If gﾈﾝﾄﾞ = "2019/01/01" Then
                    ' The year 2019/01/01 is moved forward 5 months to 2019/06/01 and formatted as
                    ' "20190601" before conversion, so the era label comes from that later date.
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) + "年度" '
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度" '
                End If

                ' The prefecture code is padded to two digits (7 becomes "07") and the insurer
                ' code to three (12 becomes "012"). The padded text is then placed into the lookup
                ' filters on the following lines.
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
                '-----------------------------------------------------------------------------

            End If

            ' On the first visit of a session, default state is built: mode 2, all flags 0, and
            ' one selection flag per index 1 to 選択数. Index 0 is never used.
            If Session("JMENU1") Is Nothing Then
                '処理
                Mn.処理F = 2
                Mn.県計F = 0
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0

                For i As Integer = 1 To 選択数
                    ' Each pass grows the array by one and keeps earlier values, so it ends with
                    ' upper bound 選択数.
                    ReDim Preserve Mn.選択F(i)
                    Mn.選択F(i) = 0
                Next
                Session("JMENU1") = Mn
            Else
                Mn = Session("JMENU1")

                ' Saved choices are pushed back into the controls only when 再設F is 1. Prs_処理Ctrl
                ' sets that flag only for mode 2 or 3. In every other case the controls keep their
                ' own posted state.
                If Mn.再設F = 1 Then
                    ' A stored mode outside 1 to 6 leaves the radio buttons as they are.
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
                        ' The checkboxes are found by the names SEL_001, SEL_002 and so on, and
                        ' indices without a control are skipped. Only true is applied here, so a
                        ' stored 0 never unchecks a box.
                        If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                            If Mn.選択F(i) = 1 Then
                                CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True
                            End If
                        End If
                    Next
                End If
                ' Clearing the flag and saving it makes the restore a one-time action. The next
                ' load will not overwrite the user's new choices.
                Mn.再設F = 0
                Session("JMENU1") = Mn
            End If

            'DB排他
            If gopt3 = "1" Or gopt3 = "2" Then
                '真 ロックされてる （排他処理中）
                gLock = SysLock_Get()
            End If

            '-----------------------------------------------------------------------------
            '事前処理有無                     区分コード
            '-----------------------------------------------------------------------------
            Dim WW As String = ""
            ' The insurer code range picks the category code. Codes 1 to EdHcd市 use 9, and codes
            ' StHcd組 to 887 use 13; if both ranges match, the second assignment wins. A code in
            ' neither range leaves the filter empty.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                WW = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                WW = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13"
            End If
            ' A result of 0 from the base-rate lookup sets gJizen to 1 and shows the
            ' prior-processing message.
            If cm.Refer2("基礎率", "率", WW, "") = 0 Then
                gJizen = 1
                事前MSG.Visible = True
            Else
                事前MSG.Visible = False
            End If
            処理1.Enabled = False
            処理3.Enabled = False
            処理1.ForeColor = System.Drawing.Color.Gray
            処理3.ForeColor = System.Drawing.Color.Gray
            '-----------------------------------------------------------------------------

            Call Prs_有無Set()

            Call Prs_状況Set()

            Call Prs_ボタンCtrl()

            Dim WW_msg As String = ""
            ' The msg value is expected as "title,text", and its first two comma parts go to the
            ' dialog. A value without a comma has no msg(1), so indexing it throws and the general
            ' handler below catches it.
            If Request.QueryString("msg") IsNot Nothing Then
                WW_msg = Request.QueryString("msg").ToString
            End If
            If WW_msg <> "" Then
                Dim msg() As String = Split(WW_msg, ",")
                JMsgBox2(msg(0), msg(1))
            End If
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' The ThreadAbortException from Redirect is ignored above. Any other error is logged
            ' with the client IP, the browser and version, and the user. Session("USERID") is used
            ' when guserid is empty.
            Dim uip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim ubr As String = Request.Browser.Browser & Request.Browser.Version
            Dim uid As String = guserid
            If uid = "" Then
                If Session("USERID") IsNot Nothing Then
                    uid = Session("USERID")
                End If
            End If
            cm.LogWrite("USERIP=" & uip & " BROWSER=" & ubr & " USER=" & uid & " " & "JMENU1_K721_Page_Load" & "  " & ex.Source & ":" & ex.Message)
            JMsgBox("JMENU1_K721_Page_Load", ex.Message)
        End Try
    End Sub

    '-----------------------------------------------------------------------------
    'クライアント側ダイアログ
    '-----------------------------------------------------------------------------
    Private Sub Prs_ClientCtrl()
        様070211F.OnClientClick = ""
        様070211FZ.OnClientClick = ""
        様070211.OnClientClick = ""
        様070212F.OnClientClick = ""
        様070212FZ.OnClientClick = ""
        様070212.OnClientClick = ""
        様070213F.OnClientClick = ""
        様070213FZ.OnClientClick = ""
        様070213.OnClientClick = ""
        様070214F.OnClientClick = ""
        様070214FZ.OnClientClick = ""
        様070214.OnClientClick = ""
        様070215F.OnClientClick = ""
        様070215FZ.OnClientClick = ""
        様070215.OnClientClick = ""
        様070216F.OnClientClick = ""
        様070216FZ.OnClientClick = ""
        様070216.OnClientClick = ""
        様070217F.OnClientClick = ""
        様070217FZ.OnClientClick = ""
        様070217.OnClientClick = ""
        様070218F.OnClientClick = ""
        様070218FZ.OnClientClick = ""
        様070218.OnClientClick = ""
        様070219F.OnClientClick = ""
        様070219FZ.OnClientClick = ""
        様070219.OnClientClick = ""
        様07021AF.OnClientClick = ""
        様07021AFZ.OnClientClick = ""
        様07021A.OnClientClick = ""
        一括処理.OnClientClick = ""

        ' Every prompt was cleared above, so a prompt from a previous mode does not survive a mode
        ' change. In mode 4 the wording depends on two things: whether SelStatus reports a
        ' selection, and whether g状況f(3) is 1. For example, a selection with a status other than 1
        ' gives the selective-print prompt that warns the check step is not complete.
        If 処理4.Checked = True Then
            '一括印刷処理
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
        ' In mode 5 each of the 30 form buttons gets its own CSV-output prompt: ten forms, each
        ' with attached table, continuation sheet and main sheet. 一括処理 gets a prompt only if 処理4
        ' is also checked.
        If 処理5.Checked = True Then
            様070211F.OnClientClick = "return confirm('「様式第７－２（１－１）附表」のＣＳＶ出力を行いますか？');"
            様070211FZ.OnClientClick = "return confirm('「様式第７－２（１－１）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070211.OnClientClick = "return confirm('「様式第７－２（１－１）」のＣＳＶ出力を行いますか？');"
            様070212F.OnClientClick = "return confirm('「様式第７－２（１－２）附表」のＣＳＶ出力を行いますか？');"
            様070212FZ.OnClientClick = "return confirm('「様式第７－２（１－２）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070212.OnClientClick = "return confirm('「様式第７－２（１－２）」のＣＳＶ出力を行いますか？');"
            様070213F.OnClientClick = "return confirm('「様式第７－２（１－３）附表」のＣＳＶ出力を行いますか？');"
            様070213FZ.OnClientClick = "return confirm('「様式第７－２（１－３）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070213.OnClientClick = "return confirm('「様式第７－２（１－３）」のＣＳＶ出力を行いますか？');"
            様070214F.OnClientClick = "return confirm('「様式第７－２（１－４）附表」のＣＳＶ出力を行いますか？');"
            様070214FZ.OnClientClick = "return confirm('「様式第７－２（１－４）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070214.OnClientClick = "return confirm('「様式第７－２（１－４）」のＣＳＶ出力を行いますか？');"
            様070215F.OnClientClick = "return confirm('「様式第７－２（１－５）附表」のＣＳＶ出力を行いますか？');"
            様070215FZ.OnClientClick = "return confirm('「様式第７－２（１－５）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070215.OnClientClick = "return confirm('「様式第７－２（１－５）」のＣＳＶ出力を行いますか？');"
            様070216F.OnClientClick = "return confirm('「様式第７－２（１－６）附表」のＣＳＶ出力を行いますか？');"
            様070216FZ.OnClientClick = "return confirm('「様式第７－２（１－６）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070216.OnClientClick = "return confirm('「様式第７－２（１－６）」のＣＳＶ出力を行いますか？');"
            様070217F.OnClientClick = "return confirm('「様式第７－２（１－７）附表」のＣＳＶ出力を行いますか？');"
            様070217FZ.OnClientClick = "return confirm('「様式第７－２（１－７）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070217.OnClientClick = "return confirm('「様式第７－２（１－７）」のＣＳＶ出力を行いますか？');"
            様070218F.OnClientClick = "return confirm('「様式第７－２（１－８）附表」のＣＳＶ出力を行いますか？');"
            様070218FZ.OnClientClick = "return confirm('「様式第７－２（１－８）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070218.OnClientClick = "return confirm('「様式第７－２（１－８）」のＣＳＶ出力を行いますか？');"
            様070219F.OnClientClick = "return confirm('「様式第７－２（１－９）附表」のＣＳＶ出力を行いますか？');"
            様070219FZ.OnClientClick = "return confirm('「様式第７－２（１－９）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様070219.OnClientClick = "return confirm('「様式第７－２（１－９）」のＣＳＶ出力を行いますか？');"
            様07021AF.OnClientClick = "return confirm('「様式第７－２（１－１０）附表」のＣＳＶ出力を行いますか？');"
            様07021AFZ.OnClientClick = "return confirm('「様式第７－２（１－１０）附表（続紙）」のＣＳＶ出力を行いますか？');"
            様07021A.OnClientClick = "return confirm('「様式第７－２（１－１０）」のＣＳＶ出力を行いますか？');"
        End If
    End Sub

    '-----------------------------------------------------------------------------
    '処理コントロール
    '-----------------------------------------------------------------------------
    Private Sub Prs_処理Ctrl(ByVal gKBN As String)

        ' Saves the current mode, the multi-insurer flag and the selections into Mn and the
        ' session. It then prepares pm for the next page, passing gKBN as gskbn1 and this page's
        ' name as gmenu.
        Dim i As Integer

        '処理
        If 処理2.Checked = True Or 処理3.Checked = True Then
            ' Only modes 2 and 3 ask Page_Load to restore these choices on the next load.
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If

        ' The checks run in order, so if several radios report checked the highest number wins. If
        ' none is checked, 処理F keeps its previous value.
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

        '複保
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        ' Resizing to 選択数 keeps indices 1 to 選択数 valid even when the session array is smaller. A
        ' missing checkbox keeps its earlier stored value.
        ReDim Preserve Mn.選択F(選択数)
        For i = 1 To 選択数
            If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                ' IIf returns an Object, so the stored value is the boxed 1 or 0.
                Mn.選択F(i) = IIf(CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True, 1, 0)
            End If
        Next

        Session("JMENU1") = Mn


        '一括印刷処理を（複保である）時
        If 処理4.Checked And 複保.Checked Then
            ' gikbn1 is 1 only when batch print (mode 4) and multi-insurer are both checked. Every
            ' other combination gives 0.
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If

        ' Recording this page as the menu lets the next page know where it was called from.
        pm.gmenu = "JMENU1_K721.aspx"

        pm.gikbn2 = 0
        pm.gikbn3 = 0

        pm.gskbn1 = gKBN
        pm.gskbn2 = ""
        pm.gskbn3 = ""

        ' pm is written back last, so every change above reaches the next request.
        Session("Param") = pm

    End Sub

    '-----------------------------------------------------------------------------
End Class
