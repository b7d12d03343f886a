' Drives a menu page for forms 7-4 (1-1) to (1-10): each load restores the login parameters from
' Session("Param") into page fields, fills the read-only header on the first request, and keeps
' the menu state (mode 処理F, 複保 flag, and the SEL_001 to SEL_253 checkboxes) in a ClsCommon.MenuF
' under Session("JMENU2"). Prs_処理Ctrl writes the current radio and checkbox state back to both
' session entries, and sets 再設F to 1 in modes 2 and 3. The next Page_Load re-applies the saved
' checks only when 再設F is 1, then clears it. Prs_ClientCtrl sets browser confirm prompts on the
' buttons from the selected mode.
Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K741
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Insurer numbers 1 to 299 read the 基礎率 row with 区分コード 9, and 300 (StHcd組) to 887 read the row
    ''' with 区分コード 13.
    ''' </summary>
    Const EdHcd市 As Integer = 299
    Const StHcd組 As Integer = 300
    ''' <summary>
    ''' Number of SEL_nnn checkboxes; 選択F is used at indexes 1 to 253, and index 0 is left unused.
    ''' </summary>
    Const 選択数 As Integer = 253

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The one-argument Response.Redirect ends the request, so the lines below run only when
        ' Param is in the session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' Copies the session values into page-level fields that the other methods of this class
        ' read.
        pt.gdsn = Session("DSN")
        gklpara = pm.gklpara                                                  'ログインＫＬコード
        guserid = pm.guserid                                                  'ログインユーザーＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                              'ログイン都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                                     'ログイン保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                                  'ログイン処理年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                                     'ログイン処理年度
        gdiv = pm.gdiv                                                        'ログイン権限
        gken = pm.gken                                                        'ログイン健康保険区分
        ggap = pm.ggap                                                        'ログイン権限・優先レベル区分
        gmenu = pm.gmenu                                                      'メニュー種類
        gmenu1 = pm.gmenu1                                                    'メニュー種類1
        gmenu2 = pm.gmenu2                                                    'メニュー種類2
        gmenu3 = pm.gmenu3                                                    'メニュー種類3
        gikbn1 = pm.gikbn1                                                    '一括印刷区分
        gikbn2 = pm.gikbn2                                                    '一括印刷区分
        gikbn3 = pm.gikbn3                                                    '一括印刷区分
        gskbn1 = pm.gskbn1                                                    '印刷種類1
        gskbn2 = pm.gskbn2                                                    '印刷種類2
        gskbn3 = pm.gskbn3                                                    '印刷種類3
        Try
            ' Header fields are filled only on the first request; on postbacks their values and
            ' ReadOnly settings come from view state.
            If IsPostBack = False Then
                NENDO.ReadOnly = True
                TCD.ReadOnly = True
                TNM.ReadOnly = True
                ' With ggap "1" the insurer code can be typed in (white); otherwise it is locked
                ' and shaded pale yellow.
                If ggap = "1" Then                                          '１：市町村
                    HCD.ReadOnly = False
                    HCD.BackColor = Drawing.Color.White
                Else                                                        '0：国保連合会
                    HCD.ReadOnly = True
                    HCD.BackColor = Drawing.Color.FromArgb(255, 255, 192)
                End If
                HNM.ReadOnly = True
                ' Only the exact date 2019/01/01 is moved five months to 2019/06/01, so GetWareki
                ' gets "20190601"; any other 年度 is formatted unchanged.
                If gﾈﾝﾄﾞ = "2019/01/01" Then
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
                End If
                ' Zero-padded codes, e.g. 7 gives "07" and 5 gives "005"; the padded text is then
                ' put unquoted into the master lookup filters.
                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text)                         '都道府県ﾏｽﾀから該当する都道府県名を取得する
                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text)                             '保険者マスタから該当する保険者名を取得する
                状況1.ReadOnly = True
                状況2.ReadOnly = True
                状況3.ReadOnly = True
                矢1.ReadOnly = True
                矢2.ReadOnly = True
                複保.Visible = True
                複数保険者設定.Visible = True
            End If
            'メニューファイル・メニューファイル1読み込み
            If Session("JMENU2") Is Nothing Then
                ' First visit in this session: default mode 2, flags off, and 選択F grown one
                ' element per pass to 1..253, all 0, then stored.
                Mn.処理F = 2
                Mn.県計F = 0
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0
                For I As Integer = 1 To 選択数
                    ReDim Preserve Mn.選択F(I)
                    Mn.選択F(I) = 0
                Next
                Session("JMENU2") = Mn
            Else
                Mn = CType(Session("JMENU2"), ClsCommon.MenuF)
                ' Saved checks are pushed back into the controls only after Prs_処理Ctrl saved mode
                ' 2 or 3; a 処理F outside 1 to 6 leaves the radios as they are.
                If Mn.再設F = 1 Then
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
                    If Mn.複保F = 1 Then
                        複保.Checked = True
                    Else
                        複保.Checked = False
                    End If
                    ' Checkboxes are found by id, e.g. I = 7 gives "SEL_007"; ids with no control
                    ' are skipped, and a saved 1 sets Checked while a 0 leaves the box unchanged.
                    For I As Integer = 1 To 選択数
                        If CType(Me.Page.FindControl("SEL_" & I.ToString("000")), CheckBox) IsNot Nothing Then
                            If Mn.選択F(I) = 1 Then
                                CType(Me.Page.FindControl("SEL_" & I.ToString("000")), CheckBox).Checked = True
                            End If
                        End If
                    Next
                End If
                ' Clearing the flag means the saved checks are re-applied once per save, not on
                ' every later postback.
                Mn.再設F = 0
                Session("JMENU2") = Mn
            End If
            If gopt3 = "1" Or gopt3 = "2" Then
                ' A lock state is read only when gopt3 is "1" or "2"; otherwise gLock keeps its
                ' current value.
                gLock = SysLock_Get()
            End If
            Dim wW2 As String = ""
            ' Picks the 基礎率 filter by insurer number, e.g. 350 gives "年度 = '…' And 区分コード = 13";
            ' numbers outside both ranges leave the filter empty.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then               '県後期
                wW2 = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then               '広域連合組合
                wW2 = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13"
            End If
            ' A 率 of 0 sets gJizen to 1 and shows the notice; any other value only hides the
            ' notice.
            If cm.Refer2("基礎率", "率", wW2) = 0 Then                          '基礎率マスタより事前登録なしを取得する
                gJizen = 1
                事前MSG.Visible = True
            Else
                事前MSG.Visible = False
            End If
            処理1.Enabled = False
            処理3.Enabled = False
            処理1.ForeColor = Drawing.Color.Gray                                '２次判定処理はとりあえずロック
            処理3.ForeColor = Drawing.Color.Gray                                '２次判定処理はとりあえずロック
            ' These run after Mn, gLock and gJizen have been set for this request, so they see the
            ' current mode and flags.
            Prs_有無Set()
            Prs_状況Set()
            Prs_ボタンCtrl()
            Dim wMsg As String = ""
            If Request.QueryString("msg") IsNot Nothing Then
                wMsg = Request.QueryString("msg").ToString
            End If
            If wMsg <> "" Then
                ' The msg value is read as "title,text"; only the first two comma-separated parts
                ' reach JMsgBox2.
                Dim wms() As String = Split(wMsg, ",")
                JMsgBox2(wms(0), wms(1))
            End If
        Catch ex As Exception
            ' Any failure in the load is logged with client IP, browser and user, shown in a
            ' message box, and ends the handler.
            Dim wIP As String = System.Web.HttpContext.Current.Request.UserHostAddress 'アクセス元のクライアントＩＰを取得

            Dim wBrowser As String = Request.Browser.Browser & Request.Browser.Version  'アクセス元のブラウザ名とバージョンを取得

            Dim wUser As String = guserid
            ' When guserid is empty, the log falls back to Session("USERID") so the entry still
            ' names a user when one is known.
            If wUser = "" Then
                If Session("USERID") IsNot Nothing Then
                    wUser = Session("USERID")
                End If
            End If
            cm.LogWrite("USERIP=" + wIP + " BROWSER=" + wBrowser + " USER=" + wUser + " JMENU2_K741_Page_Load  " + ex.Source + ":" + ex.Message)
            JMsgBox("JMENU2_K741_Page_Load", ex.Message)                        ''ERRORMSG
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Every prompt is cleared first, so a button keeps no confirm from a mode that is no longer
    ''' selected.
    ''' </summary>
    Private Sub Prs_ClientCtrl()                                                'クライアントコントロール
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

        ' Mode 4 chooses between "selected" and "bulk" print wording from SelStatus.
        If 処理4.Checked = True Then
            If SelStatus() = True Then
                ' When g状況f(3) is not 1, the prompt warns that checking is not finished but still
                ' lets the user continue.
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
        ' In mode 5 each of the ten forms has a main CSV button and an appendix button ("F"
        ' suffix), each with its own confirm text.
        If 処理5.Checked = True Then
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
    ''' Saves the screen state before navigation; gKBN becomes the print kind 印刷種類1 passed on
    ''' through Session("Param").
    ''' </summary>
    Private Sub Prs_処理Ctrl(ByVal gKBN As String)                                                  '処理コントロール
        ' Only modes 2 and 3 ask the next Page_Load to restore the checkbox state.
        If 処理2.Checked = True Or 処理3.Checked = True Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If
        ' If more than one radio reads as checked, the last one tested wins; if none is checked,
        ' 処理F keeps its previous value.
        If 処理1.Checked = True Then Mn.処理F = 1                               '１：まとめ表作成・点検
        If 処理2.Checked = True Then Mn.処理F = 2                               '２：まとめ表作成
        If 処理3.Checked = True Then Mn.処理F = 3                               '３：まとめ表集計
        If 処理4.Checked = True Then Mn.処理F = 4                               '４：印刷
        If 処理5.Checked = True Then Mn.処理F = 5                               '５：CSV出力
        If 処理6.Checked = True Then Mn.処理F = 6                               '６：状況作成
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If
        '選択状況
        ReDim Preserve Mn.選択F(選択数)
        For I As Integer = 1 To 選択数
            If CType(Me.Page.FindControl("SEL_" & I.ToString("000")), CheckBox) IsNot Nothing Then
                ' A checked box stores 1 and an unchecked box stores 0; indexes with no control
                ' keep their earlier value.
                Mn.選択F(I) = IIf(CType(Me.Page.FindControl("SEL_" & I.ToString("000")), CheckBox).Checked = True, 1, 0)
            End If
        Next
        Session("JMENU2") = Mn
        ' 一括印刷区分1 is 1 only for printing (mode 4) with 複保 checked; in every other case it is 0.
        If 処理4.Checked = True And 複保.Checked = True Then                    '複保・印刷の処理場合
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If
        ' Records this page as the calling menu and resets the other print kinds before Param is
        ' stored back in the session.
        pm.gmenu = "JMENU2_K741.aspx"
        pm.gikbn2 = 0                                                  '一括印刷区分
        pm.gikbn3 = 0                                                  '一括印刷区分
        pm.gskbn1 = gKBN                                               '印刷種類1
        pm.gskbn2 = ""                                                 '印刷種類2
        pm.gskbn3 = ""                                                 '印刷種類3
        Session("Param") = pm
    End Sub


End Class
