' Page where the user picks a process for a chosen prefecture and insurer. On every request it
' takes the shared parameter object from Session("Param") and copies its fields into page globals.
' On first display it fills the read-only header with year, prefecture and insurer. The menu's own
' choices are kept in a separate session object, Mn under "JMENU1". Page_Load pushes those choices
' back into the controls only when the redisplay flag 再設F is 1, then clears the flag.
' Prs_ClientCtrl attaches browser confirm prompts that depend on the chosen process, and
' Prs_処理Ctrl writes the current choices back into Mn and the parameter object.
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Drawing

Partial Public Class JMENU1_K711
    Inherits System.Web.UI.Page

#Region "ページロード"
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        'パラメタークラス
        If Session("Param") Is Nothing Then
            ' Without a parameter object the user is sent back to login with mode=timeout;
            ' Response.Redirect(url) ends the request, so the reads of pm below do not run.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If
        pt.gdsn = Session("DSN")

        ' Every field is copied again on each request, postbacks included, so the globals always
        ' match the latest Session("Param"), even after another screen changed it.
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
            If IsPostBack = False Then
                '(ﾍｯﾀﾞ)初期表示
                'テキストボックスをリードオンリー
                NENDO.ReadOnly = True : TCD.ReadOnly = True
                TNM.ReadOnly = True
                ' Only when ggap is "1" can the insurer code be typed in; otherwise the box is
                ' locked and shaded pale yellow.
                If ggap = "1" Then                                                '広域は入力可能
                    HCD.ReadOnly = False : HCD.BackColor = Color.White
                Else
                    HCD.ReadOnly = True : HCD.BackColor = Color.FromArgb(255, 255, 192)
                End If
                HNM.ReadOnly = True

                '年度
                If gﾈﾝﾄﾞ = CDate("2019/01/01") Then
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) + "年度"
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
                End If
                '都道府県
                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                ' The prefecture code is zero-padded to two digits (5 becomes "05") and
                ' concatenated into the lookup condition.
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

                '保険者番号
                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                ' The insurer name lookup uses both the three-digit insurer code and the
                ' prefecture code, so an insurer is resolved within its prefecture.
                HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

                状況1.ReadOnly = True
                状況2.ReadOnly = True
                状況3.ReadOnly = True
                状況4.ReadOnly = True
                矢1.ReadOnly = True
                矢2.ReadOnly = True
                矢3.ReadOnly = True
                複保.Visible = False                            '複保チェックボックスは非表示にする
                複数保険者設定.Visible = False
            End If

            '1画面目かどうかの判定
            If Session("JMENU1") Is Nothing Then
                ' First visit in this session: process 2 is the default and every selection flag
                ' is zeroed. The array grows one index at a time up to 選択数, and the loops never
                ' use index 0.
                Mn.処理F = 2
                Mn.県計F = 0
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0
                For i = 1 To 選択数
                    ReDim Preserve Mn.選択F(i)
                    Mn.選択F(i) = 0
                Next

                Session("JMENU1") = Mn
            Else
                '２回目以降なので項目セット
                Mn = Session("JMENU1")
                ' Choices are restored into the controls only when 再設F is 1; Prs_処理Ctrl sets it
                ' when process 2 or 3 was chosen.
                If Mn.再設F = 1 Then
                    '選択処理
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

                    '対象年度選択
                    For ii = 1 To 選択数
                        ' Year boxes are found by name (SEL_001, SEL_002 …) and a missing one is
                        ' skipped; a flag of 0 leaves the box as it is rather than unchecking it.
                        If CType(Me.Page.FindControl("SEL_" & ii.ToString("000")), CheckBox) IsNot Nothing Then
                            If Mn.選択F(ii) = 1 Then CType(Me.Page.FindControl("SEL_" & ii.ToString("000")), CheckBox).Checked = True
                        End If
                    Next
                End If

                ' The flag is cleared and saved at once, so the restore happens on one load only
                ' and later postbacks keep the user's own changes.
                Mn.再設F = 0
                Session("JMENU1") = Mn
            End If

            'ロック画面呼び出し
            If gopt3 = "1" Or gopt3 = "2" Then
                ' The lock state is fetched only when gopt3 is "1" or "2"; otherwise gLock keeps
                ' whatever value it already had.
                gLock = SysLock_Get()                                                       'rootの保険者ロック状態
            End If

            Dim WHERE_MSG As String
            WHERE_MSG = ""
            ' The condition depends on the insurer number range: 1 to EdHcd市 uses 区分コード 9 and
            ' StHcd組 to 887 uses 13. If the ranges overlap the second test wins, and a number in
            ' neither range leaves the condition empty.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                WHERE_MSG = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                WHERE_MSG = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13"
            End If

            ' A rate of 0 in 基礎率 for the year sets gJizen to 1 and shows the notice; a non-zero
            ' rate hides the notice but does not reset gJizen here.
            If cm.Refer2("基礎率", "率", WHERE_MSG, "") = 0 Then
                gJizen = 1
                事前MSG.Visible = True
            Else
                事前MSG.Visible = False
            End If

            処理1.Enabled = False : 処理3.Enabled = False                                   '処理1、処理3は使用不可 20110728
            処理1.ForeColor = Color.Gray : 処理3.ForeColor = Color.Gray

            ' These helpers run on every load after the lock and rate checks, in this order:
            ' holdings, then status display, then button control.
            Prs_有無Set()       '保険者情報を取得
            Prs_状況Set()       'メニュー上に状況を出力
            Prs_ボタンCtrl()    'ボタンコントロール処理

            Dim pMsg As String
            pMsg = ""
            ' msg is split on commas into two parts, e.g. msg=A,B calls JMsgBox2("A", "B").
            If Request.QueryString("msg") IsNot Nothing Then
                pMsg = Request.QueryString("msg").ToString
            End If
            If pMsg <> "" Then
                Dim MsgBuff As String()
                MsgBuff = Split(pMsg, ",")
                JMsgBox2(MsgBuff(0), MsgBuff(1))
            End If

        Catch Exc As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' A ThreadAbortException, which Response.Redirect raises to end a request, is
            ' swallowed above without logging. Any other exception is logged with client IP,
            ' browser and user, then shown in a message box.
            Dim AddressIP As String = HttpContext.Current.Request.UserHostAddress   'IPアドレス:Session("USERIP")
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version 'ブラウザ:Session("USERBROWSER")
            Dim User As String = guserid
            ' guserid can be empty, so the session user id is used as a fallback for the log line.
            If User = "" Then
                If Not Session("USERID") Is Nothing Then
                    User = Session("USERID")         'ユーザID
                End If
            End If
            cm.LogWrite("USERIP=" & AddressIP & " BROWSER=" & Browser & " USER=" & User & " JMENU1_K711_Page_Load  " & ex.Source & ":" & ex.Message)

            JMsgBox("JMENU1_K711_Page_Load", ex.Message)
        End Try
    End Sub
#End Region
#Region ""
    ''' <summary>
    ''' Every handler is reset to empty first because OnClientClick is kept in view state across
    ''' postbacks, so a prompt set for an earlier process choice would otherwise remain.
    ''' </summary>
    Private Sub Prs_ClientCtrl()
        'ボタンのOnclick時のメッセージ設定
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

        ' For process 4 the batch button asks one of four questions: SelStatus() chooses selected
        ' versus all printing, and the wording warns when g状況f(3) is not 1, meaning the check step
        ' is not finished.
        If 処理4.Checked = True Then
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

        ' For process 5 each form button and its annex button (F suffix) asks before CSV output;
        ' when the user cancels, confirm returns false and no postback happens.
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
#End Region
#Region ""
    ''' <summary>
    ''' Saves the screen choices into Mn and fills the parameter object before another screen takes
    ''' over; gKBN ends up in gskbn1.
    ''' </summary>
    Private Sub Prs_処理Ctrl(ByVal gKBN As String)
        ' Only processes 2 and 3 mark the choices for restoring on the next Page_Load.
        If 処理2.Checked = True Or 処理3.Checked = True Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If

        ' If more than one process box were checked, the highest number wins, since each later
        ' test overwrites 処理F.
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

        ' ReDim Preserve guarantees 選択数+1 slots even if the array was created smaller; boxes that
        ' cannot be found keep their previous flag.
        ReDim Preserve Mn.選択F(選択数)
        For ii = 1 To 選択数
            If CType(Me.Page.FindControl("SEL_" & ii.ToString("000")), CheckBox) IsNot Nothing Then
                Mn.選択F(ii) = IIf(CType(Me.Page.FindControl("SEL_" & ii.ToString("000")), CheckBox).Checked = True, 1, 0)
            End If
        Next

        Session("JMENU1") = Mn

        ' gikbn1 becomes 1 only when process 4 and the 複保 box are both checked.
        If 処理4.Checked = True And 複保.Checked = True Then
            pm.gikbn1 = 1           'さらに保険者選択画面へ
        Else
            pm.gikbn1 = 0
        End If

        ' This page is recorded as gmenu, and the remaining kbn fields are reset to 0 or empty.
        pm.gmenu = "JMENU1_K711.aspx"
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = gKBN
        pm.gskbn2 = ""
        pm.gskbn3 = ""

        ' Written back to the session so the next request's Page_Load copies these values into the
        ' globals.
        Session("Param") = pm
    End Sub
#End Region
#Region "コントロール定義"

#End Region
End Class
