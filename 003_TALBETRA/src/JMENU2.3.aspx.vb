' Reads launch parameters from a comma-separated cookie into page globals, then clears the cookie
' and stores the values in Session("Param") with the sign-in fields reset. Without that session
' entry, the request is logged and redirected to the login page with mode=timeout. Otherwise the
' globals are reloaded from the session object, and on the first GET the header textboxes are
' filled and locked. A second session entry, "JMENU2", carries the menu state between requests: it
' is created with defaults the first time, and when its 再設F flag is 1 the radio, 複保 and SEL_
' checkbox states are restored before the flag is cleared. Last, 基礎率 is checked for a rate, the
' three Prs_ routines run, and any msg query-string text is shown.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    'PRPARA




    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim r As String
        Dim msg As String


        'e-Formパラメータ取得
        If Request.Cookies("klparam") IsNot Nothing Then
            ' The cookie needs at least eight comma-separated fields; a 13th field (index 12) is
            ' optional and becomes gopt3, defaulting to empty.
            r = Request.Cookies("klparam").Value
            Dim s = r.Split(","c)
            ' With fewer than eight fields the cookie is left in place and nothing is saved, so
            ' the session check below decides what happens.
            If s.Length >= 8 Then
                ' An empty first field skips the assignments, but the cookie is still expired and
                ' pm is still saved with whatever the globals already hold.
                If s(0) <> Nothing Then
                    guserid = s(0)
                    gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = s(1)
                    gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = s(2)
                    gﾈﾝｹﾞﾂ = s(3)
                    gﾈﾝﾄﾞ = s(4)
                    gdiv = s(5)
                    gken = s(6)
                    ggap = s(7)
                    gopt3 = If(s.Length > 12, s(12), "")

                End If
                ' Expiring the cookie makes the browser drop it, so the parameters are read once
                ' and later requests depend on Session("Param").
                Response.Cookies("klparam").Value = Nothing
                Response.Cookies("klparam").Expires = DateTime.Now.AddDays(-1)

                'セッションへ保存
                pm.gklpara = r
                pm.guserid = guserid
                pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pm.gdiv = gdiv
                ' gmenu to gmenu3 come from the current globals, not from the cookie.
                pm.gmenu = gmenu
                pm.gmenu1 = gmenu1
                pm.gmenu2 = gmenu2
                pm.gmenu3 = gmenu3
                pm.gken = gken
                pm.ggap = ggap
                pm.gopt3 = gopt3
                ' Every fresh launch starts the sign-in values at 0 and the state strings empty.
                pm.gikbn1 = 0   '未サインインは0
                pm.gikbn2 = 0
                pm.gikbn3 = 0
                pm.gskbn1 = ""   '1/2/3
                pm.gskbn2 = ""   '1/3/5/7などサインインしている様式
                pm.gskbn3 = ""   '1(処理中)　　　（初期値設定）　4(エラー) 9(処理終了）

                Session("Param") = pm
            End If

        End If

        'e-Formで起動されていない場合ログイン画面へ
        If Session("Param") Is Nothing Then
            ' Request.UserHostAddress で、IPアドレスを取得
            Dim clientIpAddress = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim clientBrowserName = Request.Browser.Browser + Request.Browser.Version

            ' The logged user falls back to the global guserid when the session has no USERID.
            Dim pUserId = guserid

            If Session("USERID") IsNot Nothing Then
                pUserId = CStr(Session("USERID"))
            End If
            Dim logst As String = "USERIP=" + clientIpAddress _
                + " BROWSER=" + clientBrowserName _
                + " SSID=" + Session.SessionID _
                + " USER=" + pUserId

            cm.LogWrite(logst + " JMENU2_timeout")


            ' A one-argument Response.Redirect ends the response, so the code below runs only when
            ' a parameter set exists in the session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")

        Else
            pm = Session("Param")
        End If

        gklpara = pm.gklpara

        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' A stored insurer number of 0 is replaced by GetTopHcd's result before the global is
        ' copied at 102, so the page uses that result.
        If pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = GetTopHcd() '000市国保
        End If
        pt.gdsn = Session("DSN")

        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gken = pm.gken
        ggap = pm.ggap
        gopt3 = pm.gopt3

        gmenu = pm.gmenu
        gmenu1 = pm.gmenu1
        gmenu2 = pm.gmenu2
        gmenu3 = pm.gmenu3

        gikbn1 = pm.gikbn1          'サインインは1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3

        gskbn1 = pm.gskbn1          '1/2/3
        gskbn2 = pm.gskbn2          '1/3/5/7などサインインしている様式
        gskbn3 = pm.gskbn3          '1(処理中)　　　（初期値設定）　4(エラー) 9(処理終了）
        msg = ""

        If IsPostBack = False Then

            NENDO.ReadOnly = True       '読み取りのみ
            TCD.ReadOnly = True         '読み取りのみ
            TNM.ReadOnly = True         '読み取りのみ

            ' Only ggap = "1" lets the user type an insurer number; any other value locks HCD and
            ' tints it light yellow.
            If ggap = "1" Then
                HCD.ReadOnly = False     '保険者番号あり
                HCD.BackColor = System.Drawing.Color.White
            Else
                HCD.ReadOnly = True         '読み取りのみ
                HCD.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
            End If


            HNM.ReadOnly = True         '読み取りのみ


            ' For a year equal to 2019/01/01, the label is built from the date five months later;
            ' any other year is converted as is.
            If gﾈﾝﾄﾞ = CDate("2019/01/01") Then
                NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
            Else
                NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            End If

            ' Codes are zero-padded, e.g. prefecture 1 shows as "01" and insurer 5 as "005", and
            ' these padded texts build the master lookup conditions.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")

            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            '状況はすべて読み取りのみ
            状況1.ReadOnly = True
            状況2.ReadOnly = True
            状況3.ReadOnly = True
            矢1.ReadOnly = True
            矢2.ReadOnly = True

            複保.Visible = True
            複数保険者設定.Visible = True
            転記元確認.Visible = False
            集計チェック.Visible = False

        End If

        ' On the first visit the mode is 2 and all flags are 0; 選択F grows one slot per pass to
        ' upper bound 選択数, and slots 1 to 選択数 are set to 0.
        If Session("JMENU2") Is Nothing Then
            Mn.処理F = 2        '表示
            Mn.県計F = 0
            Mn.複保F = 0
            Mn.継続F = ""
            Mn.再設F = 0

            For i As Integer = 1 To 選択数
                ReDim Preserve Mn.選択F(i)
                Mn.選択F(i) = 0     '未選択
            Next
            Session("JMENU2") = Mn

        Else
            Mn = Session("JMENU2")

            ' Saved state goes back into the controls only when 再設F is 1; each 処理F value from 1 to
            ' 6 checks exactly one radio, and any other value leaves them unchanged.
            If Mn.再設F = 1 Then

                Select Case Mn.処理F
                    Case 1                  '追加
                        処理1.Checked = True
                        処理2.Checked = False
                        処理3.Checked = False
                        処理4.Checked = False
                        処理5.Checked = False
                        処理6.Checked = False
                    Case 2                  '表示
                        処理1.Checked = False
                        処理2.Checked = True
                        処理3.Checked = False
                        処理4.Checked = False
                        処理5.Checked = False
                        処理6.Checked = False
                    Case 3                  '訂正
                        処理1.Checked = False
                        処理2.Checked = False
                        処理3.Checked = True
                        処理4.Checked = False
                        処理5.Checked = False
                        処理6.Checked = False
                    Case 4                  '削除
                        処理1.Checked = False
                        処理2.Checked = False
                        処理3.Checked = False
                        処理4.Checked = True
                        処理5.Checked = False
                        処理6.Checked = False
                    Case 5                  '転記
                        処理1.Checked = False
                        処理2.Checked = False
                        処理3.Checked = False
                        処理4.Checked = False
                        処理5.Checked = True
                        処理6.Checked = False
                    Case 6                  '再計算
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

                    ' Checkboxes are found by name, e.g. i = 7 looks for SEL_007; missing ones are
                    ' skipped, and a flag of 0 leaves the box's current state alone.
                    If CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox) IsNot Nothing Then
                        If Mn.選択F(i) = 1 Then     '選択
                            CType(Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Checked = True
                        End If
                    End If
                Next
            End If
            ' Clearing the flag on every request means a restore happens only on the request after
            ' it is set.
            Mn.再設F = 0            'ﾘｾｯﾄ

            Session("JMENU2") = Mn

        End If


        'ロック状態のらベーステーブルアクセス禁止
        If gopt3 = "1" Or gopt3 = "2" Then       'ロック中　北海道・東京都はSQL格納
            ' gLock is fetched only for gopt3 "1" or "2"; other values leave it as it was.
            gLock = SysLock_Get()
        End If

        '事前処理は必須でなくなった　2016/12/7
        Dim s1 = ""
        ' The lookup condition depends on the insurer number range; if neither range matches, s1
        ' stays empty, and if both match, the second one wins.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
            s1 = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            s1 = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13" '高齢者は重複観点データないので
        End If

        Dim i1 = cm.Refer2("基礎率", "率", s1, "")
        ' A result of 0 sets gJizen to 1 and shows the notice; a nonzero result hides the notice
        ' but leaves gJizen as it was.
        If i1 = 0 Then
            gJizen = 1
            事前MSG.Visible = True
        Else
            事前MSG.Visible = False
        End If

        '状況Set
        Prs_有無Set()
        ' These routines run only after the globals and Mn have been set for this request.
        Prs_状況Set()
        Prs_ボタンCtrl()

        msg = ""
        If Request.QueryString("msg") IsNot Nothing Then
            msg = Request.QueryString("msg").ToString
        End If

        If msg <> "" Then

            ' msg is split on commas, e.g. "A,B" calls JMsgBox2("A","B"), "A" alone passes an
            ' empty second argument, and text after a second comma is ignored.
            Dim w As String() = Split(msg, ",")
            JMsgBox2(w(0), If(w.Length > 1, w(1), ""))

        End If


    End Sub
End Class
