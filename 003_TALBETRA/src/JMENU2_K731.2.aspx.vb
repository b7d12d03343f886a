' Builds a menu page that shows the fiscal year, prefecture and insurer, and keeps the user's
' processing choice and per-insurer selection checkboxes across requests. Page_Load first copies
' the shared parameters from Session("Param") into page fields, then creates or reloads the menu
' state object Mn from Session("JMENU2"). Prs_処理Ctrl records the radio buttons and checkboxes into
' Mn, sets 再設F, and writes both session objects back. The next Page_Load uses 再設F to restore those
' controls once, then clears the flag. Prs_ClientCtrl attaches browser confirmation prompts to the
' action buttons according to the selected processing mode.
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K731
    Inherits System.Web.UI.Page

    '共通クラス

    '共通定型処理

    Private Const EdHcd市 As Integer = 299  '05/10/08 
    ''' <summary>
    ''' The two insurer-number bounds split Page_Load's query: numbers 1 through EdHcd市 use one
    ''' classification code, and StHcd組 up to 887 use another. 選択数 is the upper bound of every
    ''' selection loop, so the checkboxes are looked up as SEL_001 through SEL_253.
    ''' </summary>
    Private Const StHcd組 As Integer = 300  '05/10/08 
    Private Const 選択数 As Integer = 253  '保険者数>市町村数＋一部事務組合数

    ''' <summary>
    ''' Every request needs Session("Param"). Without it the user is redirected to the login page
    ''' with mode=timeout. Response.Redirect(url) ends the response by default, so the lines after
    ''' it do not run in that case.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '****************************
        'ページロード
        '****************************
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            '共通領域
            pm = Session("Param")
        End If
        pt.gdsn = Session("DSN")
        '共通領域
        gklpara = pm.gklpara 'ﾃﾞｰﾀｸﾘｰﾆﾝｸﾞ用
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv

        gken = pm.gken  'TST
        ggap = pm.ggap

        gmenu = pm.gmenu '起動元メニュー
        gmenu1 = pm.gmenu1 '起動元メニュー１（L4291格納用：7/1以降）2008/5　TST
        gmenu2 = pm.gmenu2 '起動元メニュー２
        gmenu3 = pm.gmenu3 '起動元メニュー３
        gikbn1 = pm.gikbn1 '一般１
        gikbn2 = pm.gikbn2 '一般２
        gikbn3 = pm.gikbn3 '一般３
        gskbn1 = pm.gskbn1 '詳細１
        gskbn2 = pm.gskbn2 '詳細２
        gskbn3 = pm.gskbn3 '詳細３
        Try
            ' Read-only flags and display texts are set only on the first GET. On postbacks the
            ' controls keep their values through view state.
            If Not IsPostBack Then
                NENDO.ReadOnly = True
                TCD.ReadOnly = True             '都道府県番号
                TNM.ReadOnly = True             '都道府県名称
                ' When ggap is "1", the insurer number can be edited and has a white background.
                ' Otherwise it is read-only and shaded pale yellow.
                If ggap = "1" Then
                    HCD.ReadOnly = False
                    HCD.BackColor = System.Drawing.Color.White
                Else
                    HCD.ReadOnly = True         '保険者番号
                    HCD.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
                End If
                HNM.ReadOnly = True             '保険者名称
                ' For this one fiscal-year value, the date is moved forward five months before it
                ' is converted to the Japanese era year. Every other value is converted unchanged.
                If gﾈﾝﾄﾞ = "2019/01/01" Then
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
                End If
                ' Codes are zero-padded before display and lookup. For example, prefecture 3
                ' becomes "03" and insurer 7 becomes "007".
                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                ' The condition passed to cm.Refer is built from the padded texts. For the example
                ' above it reads "HCD = 007 and TCD = 03".
                HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
                状況1.ReadOnly = True
                状況2.ReadOnly = True
                状況3.ReadOnly = True
                矢1.ReadOnly = True
                矢2.ReadOnly = True

                複保.Visible = True             'ADD H26
                複数保険者設定.Visible = True   'ADD H26
            End If

            ' On the first visit in a session, the menu state starts in mode 2 with no flags set.
            ' All 253 selection flags are zeroed, and the state is stored so later requests reload
            ' it.
            If Session("JMENU2") Is Nothing Then
                Mn.処理F = 2    'Default は「入力・編集」
                Mn.県計F = 0
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0        'ADD H26/01/14
                Dim i As Integer
                For i = 1 To 選択数
                    ' ReDim Preserve grows the array one slot per pass. After the loop, indexes 1
                    ' through 選択数 exist and hold 0, and index 0 is unused.
                    ReDim Preserve Mn.選択F(i)
                    Mn.選択F(i) = 0
                Next
                With Mn
                    Session("JMENU2") = Mn
                End With
            Else
                Mn = Session("JMENU2")
                ' 再設F is set to 1 only by Prs_処理Ctrl, when mode 2 or 3 was chosen. On the next
                ' load, the radio button matching 処理F is checked and the others are cleared.
                If Mn.再設F = 1 Then
                    'ADD H26/01/14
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
                    Dim i As Integer
                    For i = 1 To 選択数
                        ' Only checkboxes that exist on the page are restored. A missing SEL_nnn
                        ' control is skipped without error.
                        If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) Is Nothing Then
                        Else
                            If Mn.選択F(i) = 1 Then
                                ' A checkbox is only ever checked here, never cleared. A flag of 0
                                ' leaves the control's current state as it is.
                                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = 1
                            End If
                        End If
                    Next
                End If
                ' The flag is cleared after restoring, so controls are rebuilt from session only
                ' once per Prs_処理Ctrl call. Later postbacks keep the user's own edits.
                Mn.再設F = 0        'ADD H26/01/14

                With Mn
                    Session("JMENU2") = Mn
                End With
            End If

            ' The lock is read only for the two option values "1" and "2".
            If gopt3 = "1" Or gopt3 = "2" Then
                gLock = SysLock_Get()
            End If
            Dim strSQL As String = ""
            ' Insurer 150 selects classification code 9, and insurer 300 selects code 13. A number
            ' outside both ranges leaves the condition as an empty string.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                strSQL = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
            End If

            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then   '80頁を追加
                strSQL = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13"
            End If
            ' A result of 0 sets gJizen and shows the preparatory-work message. Any other result
            ' hides the message.
            If cm.Refer2("基礎率", "率", strSQL, "") = 0 Then
                gJizen = 1 'H23.1.19 '事前作業中表示
                事前MSG.Visible = True
            Else
                事前MSG.Visible = False
            End If

            '事前作業中は「２ｸﾞﾙｰﾌﾟ編集」を選択不能に制御:H23.1.19
            処理1.Enabled = False
            処理3.Enabled = False

            処理1.ForeColor = System.Drawing.Color.Gray
            処理3.ForeColor = System.Drawing.Color.Gray

            'コントロールの制御
            Prs_有無Set()

            '状況Set
            Prs_状況Set()
            'ボタン押下制御
            Prs_ボタンCtrl()

            Dim n9_msg As String = ""
            ' The optional msg query parameter carries two comma-separated values. These are
            ' passed as the two arguments to JMsgBox2.
            If Not (Request.QueryString("msg") Is Nothing) Then
                n9_msg = Request.QueryString("msg").ToString()
            End If

            If n9_msg <> "" Then
                Dim parts() As String

                ' For example, "A,B" splits into parts(0) = "A" and parts(1) = "B".
                parts = Split(n9_msg, ",")

                JMsgBox2(parts(0), parts(1))

            End If

        Catch ex As Exception
            ' Any failure during the load is logged with the client IP, browser name and version,
            ' and the user. The same message is then shown in a dialog.
            Dim strIpAddr = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser = Request.Browser.Browser & Request.Browser.Version
            Dim strUserName = guserid
            ' If guserid is empty, the log falls back to Session("USERID"). The user field stays
            ' empty when neither value is set.
            If strUserName = "" Then
                If Not Session("USERID") Is Nothing Then
                    strUserName = Session("USERID")
                End If
            End If
            cm.LogWrite("USERIP=" & strIpAddr & " BROWSER=" & strBrowser & " USER=" & strUserName & " " & "JMENU2_K731_Page_Load  " & ex.Source & ":" & ex.Message)
            JMsgBox("JMENU2_K731_Page_Load", ex.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Every prompt is cleared first, so a button keeps no confirmation left over from an earlier
    ''' mode. Prompts are then added only for modes 4 and 5. A "return confirm(...)" handler cancels
    ''' the postback when the user presses Cancel.
    ''' </summary>
    Private Sub Prs_ClientCtrl()
        '**************************************************
        '***ｸﾘｯｸ押下時のClient側でのメッセージOn
        '*************************************************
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
        一括処理.OnClientClick = ""
        '選択処理（一括処理）ボタンのClientClickCntrol
        If 処理4.Checked = True Then
            '(1)（一部）選択処理
            If SelStatus() = True Then
                ' When g状況f(3) is 1, the plain print question is used. Any other value adds a
                ' warning that the check step has not been completed. SelStatus chooses between
                ' the "selected" wording and the "bulk" wording.
                If g状況f(3) = 1 Then
                    一括処理.OnClientClick = "return confirm('選択印刷処理を行いますか？');"
                Else
                    '2.チェック処理まで完了していませんが印刷処理を行いますか？
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが選択印刷処理を行いますか？');"
                End If
            Else
                '(2)一括処理
                If g状況f(3) = 1 Then
                    一括処理.OnClientClick = "return confirm('一括印刷処理を行いますか？');"
                Else
                    '2.チェック処理まで完了していませんが印刷処理を行いますか？
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが一括印刷処理を行いますか？');"
                End If
            End If
        End If

            ' In mode 5, each form button and each appendix button gets its own CSV-output
            ' confirmation, naming sections (1-1) through (1-10).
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
    ''' Saves the current screen choices into Mn and pm so the next page and the return trip can use
    ''' them. gKBN becomes pm.gskbn1 for the called screen.
    ''' </summary>
    Private Sub Prs_処理Ctrl(ByVal gKBN As String)
        '************************************************************
        '***処置等ロジック
        '*******************************************
        If 処理2.Checked = True Or 処理3.Checked = True Then 'MOD H25.9
            ' Only modes 2 and 3 ask Page_Load to restore the controls when the user comes back to
            ' this page.
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If
        ' The checks run in order 1 to 6, so if more than one radio button were checked, the
        ' highest-numbered one would set 処理F.
        If 処理1.Checked = True Then    '選択方法：自動
            Mn.処理F = 1
        End If
        If 処理2.Checked = True Then    '選択方法：条件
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
        'SelectMNから選択画面に渡すための変数を格納
        Dim i As Integer
        ' The array is sized to 選択数 before it is filled. This keeps indexes 1 through 253 valid
        ' even if the session copy was shorter.
        ReDim Preserve Mn.選択F(選択数)
        For i = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) Is Nothing Then
            Else
                ' Each existing checkbox is stored as 1 when checked and 0 otherwise. Missing
                ' controls keep their previous flag.
                Mn.選択F(i) = IIf(CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True, 1, 0)
            End If

        Next i

        With Mn
            Session("JMENU2") = Mn
        End With

        ' gikbn1 becomes 1 only when mode 4 and the multiple-insurer option are both checked. In
        ' every other case it becomes 0.
        If 処理4.Checked = True And 複保.Checked = True Then
            pm.gikbn1 = 1 '一般１
        Else
            pm.gikbn1 = 0 '一般１
        End If
        ' The calling menu is recorded as this page, and the other general and detail slots are
        ' reset. This stops values from an earlier screen from carrying over.
        pm.gmenu = "JMENU2_K731.aspx"
        pm.gikbn2 = 0 '一般２
        pm.gikbn3 = 0 '一般３
        pm.gskbn1 = gKBN '詳細１
        pm.gskbn2 = "" '詳細２
        pm.gskbn3 = "" '詳細３
        '共通
        With pm
            Session("Param") = pm
        End With

    End Sub
End Class
