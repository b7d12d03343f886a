' Builds a menu page whose state lives in two session entries: "Param", whose fields Page_Load
' copies into page-level variables and Prs_処理Ctrl rewrites, and "JMENU2", which holds the chosen
' processing mode, the multi-insurer flag and one flag per SEL_ checkbox. On the first request
' Page_Load fills the header fields once. On later loads it restores the radio buttons and
' checkboxes when Prs_処理Ctrl set the reset flag. It shows a notice when the rate lookup returns 0,
' then runs the status and button helpers in a fixed order. Prs_ClientCtrl attaches browser
' confirmation prompts to the bulk and CSV buttons for the chosen mode, and any load failure is
' logged and shown in a message box.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K711
    Inherits System.Web.UI.Page

#Region "共通変数"

#End Region

    '=====================================================
    '   画面ロード
    '=====================================================
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without "Param" the page has none of its context, so the user is sent to the login page
        ' in timeout mode; Response.Redirect ends the response here, so nothing below runs in that
        ' case.
        If Session("Param") Is Nothing Then     'セッション変数消えた
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            ' Every page-level g-variable set below is copied from this structure, so they reflect
            ' whatever the previous page or Prs_処理Ctrl last stored in the session.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' The connection name comes from its own session entry, separate from "Param".
        pt.gdsn = CStr(Session("DSN"))

        'メニュー引数
        gklpara = pm.gklpara
        '
        guserid = pm.guserid                                'ユーザＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ        '道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ            '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                           '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                 '年度
        gdiv = pm.gdiv                                      '業務コード
        gken = pm.gken
        ggap = pm.ggap
        '
        gmenu = pm.gmenu                                    'フルパスメニューＩＤ
        '
        gmenu1 = pm.gmenu1
        gmenu2 = pm.gmenu2
        gmenu3 = pm.gmenu3
        '
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3

        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Everything from here on is guarded, so a failure in lookups, session restore or the
        ' helper calls is logged and shown rather than raised to the user.
        Try
            '初期処理
            If IsPostBack = False Then
                NENDO.ReadOnly = True
                TCD.ReadOnly = True
                TNM.ReadOnly = True
                '保険者番号入力可能
                If ggap = "1" Then
                    ' The insurer number is editable only when ggap is "1". In every other case it
                    ' is read-only and given the pale yellow background.
                    HCD.ReadOnly = False
                    HCD.BackColor = Drawing.Color.White
                Else
                    HCD.ReadOnly = True
                    HCD.BackColor = Drawing.Color.FromArgb(255, 255, 192)
                End If
                HNM.ReadOnly = True
                '
                If gﾈﾝﾄﾞ = "2019/01/01" Then
                    ' Only the exact date 2019/01/01 is shifted by five months before conversion,
                    ' so GetWareki receives "20190601" for it. Any other year start is passed as
                    ' is, e.g. 2020/04/01 becomes "20200401".
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) + "年度"
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
                End If
                ' The code is padded to two digits, e.g. 1 gives "01", and the padded text is
                ' placed unquoted into the lookup condition on the next line ("TCD = 01").
                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")     '--- 2015/04/08
                ' Padded to three digits, e.g. 5 gives "005". The insurer name lookup filters on
                ' both this and the prefecture code.
                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")   '--- 2015/04/08
                '
                状況1.ReadOnly = True
                状況2.ReadOnly = True
                状況3.ReadOnly = True
                矢1.ReadOnly = True
                矢2.ReadOnly = True
                '
                複保.Visible = True
                複数保険者設定.Visible = True
            End If
            'ワーク保存?  処理F,県計F,複保F,選択F,継続F,再設F
            If Session("JMENU2") Is Nothing Then
                ' First visit in this session: the mode defaults to 2, matching the 処理2 button.
                ' ReDim Preserve in the loop grows 選択F one slot at a time, leaving index 0 unused
                ' and every flag from 1 to 選択数 at 0.
                Mn.処理F = 2
                Mn.県計F = 0
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0
                For I As Integer = 1 To 選択数
                    ReDim Preserve Mn.選択F(I)
                    Mn.選択F(I) = 0
                Next I
                Session("JMENU2") = Mn
            Else
                Mn = CType(Session("JMENU2"), ClsCommon.MenuF)
                ' Controls are restored from the saved flags only when Prs_処理Ctrl set 再設F to 1,
                ' which it does when mode 2 or 3 was chosen. A 処理F outside 1 to 6 matches no case
                ' and leaves the radio buttons untouched.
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
                    For I As Integer = 1 To 選択数
                        ' SEL_ controls are looked up by three-digit name, e.g. I = 7 gives
                        ' "SEL_007". Numbers with no such checkbox are skipped, and only flags
                        ' equal to 1 change a box, setting it to checked.
                        If CType(Me.Page.FindControl("SEL_" + I.ToString("000")), CheckBox) IsNot Nothing Then
                            If Mn.選択F(I) = 1 Then
                                CType(Me.Page.FindControl("SEL_" + I.ToString("000")), CheckBox).Checked = True
                            End If
                        End If
                    Next I
                End If
                ' The reset flag is cleared and saved right away, so the restore happens once
                ' after each Prs_処理Ctrl call rather than on every postback.
                Mn.再設F = 0
                Session("JMENU2") = Mn
            End If
            '
            If gopt3 = "1" Or gopt3 = "2" Then      '1:ロック可能 2:ロック可能(起動時再リンク)
                ' The lock state is read only for lock options "1" and "2". For any other gopt3,
                ' gLock keeps its existing value.
                gLock = SysLock_Get()               'SysLockDataをロックされているか？
            End If

            Dim where_string As String = ""
            ' The condition depends on which range the insurer number falls in: 1 to EdHcd市
            ' selects 区分コード 9, and StHcd組 to 887 selects 13. The second test runs last, so it wins
            ' if the ranges overlap. A number in neither range leaves the condition empty.
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市) Then
                where_string = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
            End If
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then
                where_string = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13"
            End If
            ' A result of 0 sets gJizen and shows the 事前 notice. Modes 1 and 3 are then disabled
            ' and greyed on every load, whatever was restored above.
            If cm.Refer2("基礎率", "率", where_string, "") = 0 Then
                gJizen = 1
                事前MSG.Visible = True
            Else
                事前MSG.Visible = False
            End If
            処理1.Enabled = False
            処理3.Enabled = False
            処理1.ForeColor = Drawing.Color.Gray
            処理3.ForeColor = Drawing.Color.Gray
            'データ状況Check
            Prs_有無Set()
            ' The status step runs after the availability step, and button control runs only after
            ' both, so it sees their results.
            Prs_状況Set()
            'ボタン・施設名抑止等制御
            Prs_ボタンCtrl()

            Dim msg As String

            msg = ""
            ' The query value is expected as two comma-separated parts, e.g. "A,B" gives v(0) =
            ' "A" and v(1) = "B". A value without a comma makes v(1) out of range, and the
            ' exception goes to the Catch below.
            If Not (Request.QueryString("msg") Is Nothing) Then
                msg = Request.QueryString("msg").ToString
            End If

            If msg <> "" Then
                Dim v As String() = Split(msg, ",")
                JMsgBox2(v(0), v(1))
            End If

        Catch ex As Exception
            Dim High_ipadrs As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim High_browser As String = Request.Browser.Browser + Request.Browser.Version
            Dim High_userID As String = guserid
            ' When the page variable is empty, the separate "USERID" session entry is used, so the
            ' log line still names a user if one is known.
            If High_userID = "" Then
                If Session("USERID") IsNot Nothing Then
                    High_userID = CType(Session("USERID"), String)
                End If
            End If
            '
            cm.LogWrite("USERIP=" + High_ipadrs + " BROWSER=" + High_browser + " USER=" + High_userID + " JMENU2_K711_Page_Load  " + ex.Source + ":" + ex.Message)
            ' The same message shown to the user is the one written to the log above, under the
            ' method name.
            JMsgBox("JMENU2_K711_Page_Load", ex.Message)
        End Try
    End Sub

    '=====================================================
    '   クライントイベント制御
    '   InPut  :
    '   OutPut :
    '   Update Context 2012/02/23
    '=====================================================
    Private Sub Prs_ClientCtrl()
        様070111F.OnClientClick = ""
        様070111.OnClientClick = ""
        様070112F.OnClientClick = ""
        様070112.OnClientClick = ""
        様070113F.OnClientClick = ""
        様070113.OnClientClick = ""
        様070114F.OnClientClick = ""
        様070114.OnClientClick = ""
        様070115F.OnClientClick = ""
        様070115.OnClientClick = ""
        様070116F.OnClientClick = ""
        様070116.OnClientClick = ""
        様070117F.OnClientClick = ""
        様070117.OnClientClick = ""
        様070118F.OnClientClick = ""
        様070118.OnClientClick = ""
        様070119F.OnClientClick = ""
        様070119.OnClientClick = ""
        様07011AF.OnClientClick = ""
        様07011A.OnClientClick = ""
        一括処理.OnClientClick = ""
        ' All prompts were cleared above, so prompts set for an earlier mode never carry over. In
        ' mode 4 the bulk button asks to confirm selective or full printing, depending on
        ' SelStatus, and warns when g状況f(3) is not 1. Cancelling the browser confirm stops the
        ' postback.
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
        ' In mode 5, each form button and its 附表 (F) counterpart asks before CSV output. In other
        ' modes these buttons post back with no prompt.
        If 処理5.Checked = True Then
            様070111F.OnClientClick = "return confirm('「様式第７－１（１－１）附表」のＣＳＶ出力を行いますか？');"
            様070111.OnClientClick = "return confirm('「様式第７－１（１－１）」のＣＳＶ出力を行いますか？');"
            様070112F.OnClientClick = "return confirm('「様式第７－１（１－２）附表」のＣＳＶ出力を行いますか？');"
            様070112.OnClientClick = "return confirm('「様式第７－１（１－２）」のＣＳＶ出力を行いますか？');"
            様070113F.OnClientClick = "return confirm('「様式第７－１（１－３）附表」のＣＳＶ出力を行いますか？');"
            様070113.OnClientClick = "return confirm('「様式第７－１（１－３）」のＣＳＶ出力を行いますか？');"
            様070114F.OnClientClick = "return confirm('「様式第７－１（１－４）附表」のＣＳＶ出力を行いますか？');"
            様070114.OnClientClick = "return confirm('「様式第７－１（１－４）」のＣＳＶ出力を行いますか？');"
            様070115F.OnClientClick = "return confirm('「様式第７－１（１－５）附表」のＣＳＶ出力を行いますか？');"
            様070115.OnClientClick = "return confirm('「様式第７－１（１－５）」のＣＳＶ出力を行いますか？');"
            様070116F.OnClientClick = "return confirm('「様式第７－１（１－６）附表」のＣＳＶ出力を行いますか？');"
            様070116.OnClientClick = "return confirm('「様式第７－１（１－６）」のＣＳＶ出力を行いますか？');"
            様070117F.OnClientClick = "return confirm('「様式第７－１（１－７）附表」のＣＳＶ出力を行いますか？');"
            様070117.OnClientClick = "return confirm('「様式第７－１（１－７）」のＣＳＶ出力を行いますか？');"
            様070118F.OnClientClick = "return confirm('「様式第７－１（１－８）附表」のＣＳＶ出力を行いますか？');"
            様070118.OnClientClick = "return confirm('「様式第７－１（１－８）」のＣＳＶ出力を行いますか？');"
            様070119F.OnClientClick = "return confirm('「様式第７－１（１－９）附表」のＣＳＶ出力を行いますか？');"
            様070119.OnClientClick = "return confirm('「様式第７－１（１－９）」のＣＳＶ出力を行いますか？');"
            様07011AF.OnClientClick = "return confirm('「様式第７－１（１－１０）附表」のＣＳＶ出力を行いますか？');"
            様07011A.OnClientClick = "return confirm('「様式第７－１（１－１０）」のＣＳＶ出力を行いますか？');"
        End If
    End Sub

    'Param,Sessionへの格納
    Private Sub Prs_処理Ctrl(ByVal gKBN As String)
        ' Only modes 2 and 3 set the reset flag, so only they make the next Page_Load restore the
        ' radio buttons and checkboxes from the session.
        If 処理2.Checked = True Or 処理3.Checked = True Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If
        ' Each test runs in turn, so the last checked button wins. If none is checked, 処理F keeps
        ' its value from the session.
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
        ' ReDim Preserve sizes 選択F once to an upper bound of 253; index 0 is never used.
        ' Preserve keeps earlier values, so a number with no SEL_ control keeps its value from
        ' the session.
        ReDim Preserve Mn.選択F(選択数)
        For I As Integer = 1 To 選択数
            If CType(Me.Page.FindControl("SEL_" + I.ToString("000")), CheckBox) IsNot Nothing Then
                ' IIf turns the checkbox state into 1 or 0, the same values Page_Load compares
                ' against when restoring.
                Mn.選択F(I) = CInt(IIf(CType(Me.Page.FindControl("SEL_" + I.ToString("000")), CheckBox).Checked = True, 1, 0))
            End If
        Next I
        '
        Session("JMENU2") = Mn
        ' Menu argument 1 is 1 only when printing mode 4 and the multi-insurer box are both
        ' checked, and 0 otherwise.
        If 処理4.Checked = True And 複保.Checked = True Then
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If
        ' The menu name, the two remaining numeric arguments and the two remaining string
        ' arguments are reset each time. Only gKBN carries the caller's choice, and the structure
        ' is written back to "Param", which the next Page_Load reads.
        pm.gmenu = "JMENU2_K711.aspx"
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = gKBN
        pm.gskbn2 = ""
        pm.gskbn3 = ""
        Session("Param") = pm
    End Sub

    End Class
