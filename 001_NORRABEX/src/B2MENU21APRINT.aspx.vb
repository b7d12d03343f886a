' Drives a menu page that, for one prefecture, insurer number and year date, offers five modes
' picked with 処理1 to 処理5 over four forms: 別添２ and three 別添２－２ parts. Page_Load takes parameters
' from the klparam cookie or Session("Param") and restores menu state from Session("B2MENU21"). It
' then runs Prs_有無Set, Prs_状況Set and Prs_ボタンCtrl in that order, because button states depend on
' the flags the first two fill. Action handlers save state through Prs_処理Ctrl before they
' redirect, open windows or prepare output. CSV output spans two postbacks through Button3: one
' writes the file under WorkPath and the next streams it.
Imports System
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Text
Imports System.IO
Imports System.Drawing

Public Class B2MENU21
    Inherits System.Web.UI.Page
#Region "変数定義"
    ''' <summary>
    ''' The field names match the ClsCommon.MenuF value the page keeps in Session("B2MENU21") as Mn.
    ''' 選択F is sized so that indexes 1 to 選択数 line up with SEL_001 to SEL_004, and index 0 is not
    ''' used.
    ''' </summary>
    Private Structure MenuF
        Dim 処理F As Integer
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String
        Dim 再設F As Integer
        Dim 選択F() As Integer
    End Structure
    Private guserid As String
    ''' <summary>
    ''' These are copied from pm in Page_Load. Every query on this page filters on the prefecture
    ''' number, the insurer number and the year date gﾈﾝﾄﾞ.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    ''' <summary>
    ''' Holds the raw klparam cookie text. 終了_Click writes it back into the cookie so the page it
    ''' redirects to receives the same parameters again.
    ''' </summary>
    Private gklpara As String = ""
    Private gken As String = ""
    Private ggap As String = ""
    Private gopt1 As String = ""
    Private gopt3 As String = ""
    ''' <summary>
    ''' Becomes 1 when SysLock_Get finds a lock date on or after gﾈﾝﾄﾞ. It is queried only when
    ''' gopt3 is "1" or "2" and otherwise stays 0. When it is 1, mode 1 skips the mae preparation
    ''' calls and batch check is not offered.
    ''' </summary>
    Private gLock As Integer = 0
    Private gmenu As String
    Private gmenu1 As String
    Private gmenu2 As String
    Private gmenu3 As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String


    Private gchkkey As String
    Private gupdchk(8) As String
    ''' <summary>
    ''' Presence flags by form. Index 1 is set when HENKT02 has a row for the current scope and
    ''' index 2 when HENKT22 has one. 複保 mode sets 1 to 99 to 1, so every form counts as present.
    ''' </summary>
    Private g有無f1(99) As Integer
    ''' <summary>
    ''' Stage flags from the 状況F row. Index 1 is set by any recognised row, index 2 when ﾁｪｯｸf or
    ''' 完了f is 1, and index 3 only when 完了f is 1. Prs_ClientCtrl and 一括処理_Click read index 2.
    ''' </summary>
    Private g状況f(10) As Integer

    ''' <summary>
    ''' pm and Mn are read from Session in Page_Load. The methods that change them write them back
    ''' to Session explicitly.
    ''' </summary>
    Private cm As New ClsCommon
    Private pm As ClsCommon.Param_Struct
    Private mae As New ClsMaeb
    Private ban As New ClsBan
    Private Mn As ClsCommon.MenuF
    Private csvDate1 As Date
    Private csvDate2 As Date
    ''' <summary>
    ''' Insurer-number ranges. In single-insurer mode only numbers from StHcd組 to EdHcd組 (300 to
    ''' 887) get form and batch buttons. The same range is passed to every mae and ban call.
    ''' </summary>
    Const StHcd全 As Integer = 1
    Const EdHcd全 As Integer = 887
    Const StHcd市 As Integer = 1
    Const EdHcd市 As Integer = 299
    Const StHcd組 As Integer = 300
    Const EdHcd組 As Integer = 887
    Private Psel As ClsCommon.PriSel_Struct
    ''' <summary>
    ''' The number of selectable forms, matching SEL_001 to SEL_004. Loops that build "SEL_" &amp;
    ''' i.ToString("000") rely on those control IDs existing: FindControl returns Nothing otherwise,
    ''' and reading .Checked on it throws.
    ''' </summary>
    Const 選択数 As Integer = 4
#End Region
    ''' <summary>
    ''' Runs on every request before the postback event handlers, so the flags and button states it
    ''' computes are what the handlers see. Cookie parameters, when present, replace
    ''' Session("Param"). The cookie is then expired so a later request cannot reuse it.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'セッションにパラメータークラスがセットされているか？
        If Request.Cookies("klparam") IsNot Nothing Then
            Dim cookieString As String = Request.Cookies("klparam").Value
            Dim cPara() As String = cookieString.Split(","c)
            ' Fields 0 to 7 are required and field 12 is optional. The assignments convert strings
            ' to Integer and Date implicitly, so a non-numeric or non-date field throws. An empty
            ' user ID skips the copy, but the cookie text is still stored.
            If cPara.Length >= 8 Then
                If cPara(0) <> Nothing Then
                    'ログインユーザーＩＤ
                    guserid = cPara(0)
                    gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = cPara(1)
                    gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = cPara(2)
                    gﾈﾝｹﾞﾂ = cPara(3)
                    gﾈﾝﾄﾞ = cPara(4)
                    gdiv = cPara(5)
                    gken = cPara(6)
                    ggap = cPara(7)
                    If cPara.Length > 12 Then gopt3 = cPara(12)
                End If

                '取得したクッキーをクリア（変な値を取得し続けるため）
                Response.Cookies("klparam").Value = Nothing
                Response.Cookies("klparam").Expires = DateTime.Now.AddDays(-1)

                '取得したデータでセッション
                pm.gklpara = cookieString
                pm.guserid = guserid
                pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pm.gdiv = gdiv
                ' gmenu to gmenu3 have not been set yet at this point, so the stored menu names
                ' start as Nothing. The gikbn and gskbn values are reset to 0 and to empty.
                pm.gmenu = gmenu
                pm.gmenu1 = gmenu1
                pm.gmenu2 = gmenu2
                pm.gmenu3 = gmenu3
                pm.gken = gken
                pm.ggap = ggap
                pm.gopt3 = gopt3
                pm.gikbn1 = 0
                pm.gikbn2 = 0
                pm.gikbn3 = 0
                pm.gskbn1 = ""
                pm.gskbn2 = ""
                pm.gskbn3 = ""

                Session("Param") = pm
            End If
        End If
        'セッション情報を取得
        If Session("Param") Is Nothing Then
            Dim CIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Chrome As String = Request.Browser.Browser & Request.Browser.Version
            Dim UID As String = guserid
            If Session("USERID") IsNot Nothing Then
                UID = CType(Session("USERID"), String)
            End If
            Dim credentials As String = "USERIP=" & CIP & " BROWSER=" & Chrome & " SSID=" & Session.SessionID & " USER=" & UID
            cm.LogWrite(credentials & " B2MENU21_timeout")
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        'セッションKLParaとＣｏｏｋｉｅ’KLPara’
        gklpara = pm.gklpara
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' An insurer number of 0 means none has been chosen. GetTopHcd supplies the smallest HCD
        ' above 299 for the prefecture, or -1. The new value lives in pm and reaches Session only
        ' when a later step stores pm.
        If pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            '未選択の場合は先頭の保険者番号を取得する
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.GetTopHcd()
        End If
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
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        If IsPostBack = False Then
            TCD.ReadOnly = True
            TNM.ReadOnly = True
            ' Only ggap "1" lets the user type an insurer number. Otherwise HCD is read-only and
            ' shown in the pale yellow used for locked fields.
            If ggap = "1" Then
                HCD.ReadOnly = False
                HCD.BackColor = Color.White
            Else
                HCD.ReadOnly = True
                HCD.BackColor = Color.FromArgb(&HFF, &HFF, &HC0)
            End If
            HNM.ReadOnly = True
            ' For the one fixed year date tested here, the label uses a date five months later
            ' before era conversion; every other year date is converted as it is. The same rule
            ' drives 終了月 below.
            If gﾈﾝﾄﾞ = CDate("2019/01/01") Then
                NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
            Else
                NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            End If
            ' TCD is padded to two digits and HCD to three, so 5 becomes 05 and 005. These padded
            ' texts also go into the cm.Refer condition strings.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            状況1.ReadOnly = True
            状況2.ReadOnly = True
            状況3.ReadOnly = True
            矢1.ReadOnly = True
            矢2.ReadOnly = True
            開始月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月分"
            If gﾈﾝﾄﾞ = CDate("2019/01/01") Then
                終了月.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年10月分"
            Else
                終了月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年10月分"
            End If
            開始月.ReadOnly = True
            終了月.ReadOnly = True

            '複数保険者ボタン
            複保.Visible = True
            複数保険者設定.Visible = True

            ' On each first load, but not on postbacks, 運用環境 is set to SYSTEM 2. The connection is
            ' opened and closed around that single statement.
            Dim dbj As New OdbcDbIf
            dbj.Connect("kokuho", "kokuho", "kokuho", -1)
            '湾岸更新をsystem　:　２にしておく
            dbj.ExecuteSql("UPDATE 運用環境 SET SYSTEM = 2;", -1)
            dbj.Disconnect()
        End If

        ' A new session starts in mode 1 with nothing selected. 選択F grows one slot at a time so
        ' that indexes 1 to 4 exist.
        If Session("B2MENU21") Is Nothing Then
            Mn.処理F = 1
            Mn.県計F = 0
            Mn.複保F = 0
            Mn.継続F = ""
            Mn.再設F = 0
            For i As Integer = 1 To 選択数
                ReDim Preserve Mn.選択F(i)
                Mn.選択F(i) = 0
            Next
            Session("B2MENU21") = Mn
        Else
            Mn = CType(Session("B2MENU21"), ClsCommon.MenuF)
            ' 再設F 1 means the user left through a step that asked for restoration. The saved mode,
            ' 複保 tick and SEL ticks are reapplied once, and 再設F is then cleared so the next load
            ' does not restore again. Ticks are only set here, never cleared.
            If Mn.再設F = 1 Then
                Select Case Mn.処理F
                    Case 1
                        処理1.Checked = True
                        処理2.Checked = False
                        処理3.Checked = False
                        処理4.Checked = False
                        処理5.Checked = False
                    Case 2
                        処理1.Checked = False
                        処理2.Checked = True
                        処理3.Checked = False
                        処理4.Checked = False
                        処理5.Checked = False
                    Case 3
                        処理1.Checked = False
                        処理2.Checked = False
                        処理3.Checked = True
                        処理4.Checked = False
                        処理5.Checked = False
                    Case 4
                        処理1.Checked = False
                        処理2.Checked = False
                        処理3.Checked = False
                        処理4.Checked = True
                        処理5.Checked = False
                    Case 5
                        処理1.Checked = False
                        処理2.Checked = False
                        処理3.Checked = False
                        処理4.Checked = False
                        処理5.Checked = True
                End Select
                If Mn.複保F = 1 Then
                    複保.Checked = True
                Else
                    複保.Checked = False
                End If
                For i As Integer = 1 To 選択数
                    If Mn.選択F(i) = 1 Then
                        CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True
                    End If
                Next
            End If
            Mn.再設F = 0
            Session("B2MENU21") = Mn
        End If

        ' The lock is looked up only when gopt3 is "1" or "2". Otherwise gLock keeps its initial
        ' 0.
        If gopt3 = "1" Or gopt3 = "2" Then
            gLock = SysLock_Get()
        End If

        ' Order matters: Prs_ボタンCtrl reads g有無f1 and g状況f, which the two calls before it refill
        ' for the current insurer.
        Prs_有無Set()
        Prs_状況Set()
        Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' Rebuilds the browser confirm prompts for the current mode. Every prompt is cleared first, so
    ''' switching modes never leaves an old prompt attached. In mode 3 the wording depends on
    ''' whether any SEL box is ticked and on g状況f(2); with g状況f(2) at 0 the prompt warns that the
    ''' check stage is not finished.
    ''' </summary>
    Private Sub Prs_ClientCtrl()
        別02.OnClientClick = ""
        別02021.OnClientClick = ""
        別02022.OnClientClick = ""
        別02023.OnClientClick = ""

        一括処理.OnClientClick = ""
        If 処理2.Checked Then
            一括処理.OnClientClick = "return confirm('一括チェック処理を行いますか？');"
        End If
        If 処理3.Checked Then
            If SelStatus() = True Then
                If g状況f(2) = 1 Then
                    一括処理.OnClientClick = "return confirm('選択印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが選択印刷処理を行いますか？');"
                End If
            Else
                If g状況f(2) = 1 Then
                    一括処理.OnClientClick = "return confirm('一括印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('チェック処理まで完了していませんが一括印刷処理を行いますか？');"
                End If
            End If
        End If
        If 処理4.Checked Then
            別02.OnClientClick = "return confirm('「別添２」のＣＳＶ出力を行いますか？');"
            別02021.OnClientClick = "return confirm('「別添２－２（１）」のＣＳＶ出力を行いますか？');"
            別02022.OnClientClick = "return confirm('「別添２－２（２）」のＣＳＶ出力を行いますか？');"
            別02023.OnClientClick = "return confirm('「別添２－２（３）」のＣＳＶ出力を行いますか？');"
        End If


    End Sub

    ''' <summary>
    ''' Saves the current mode, the 複保 tick and the SEL ticks into Mn and Session("B2MENU21"), and
    ''' refreshes pm in Session("Param"). Callers run it before redirecting or opening pages that
    ''' read these session values. 再設F is 1 only for modes 1 and 2, whose actions redirect away from
    ''' this page.
    ''' </summary>
    Private Sub Prs_処理Ctrl()
        'メニュー情報をセッションに格納
        If 処理1.Checked = True Or 処理2.Checked = True Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If
        ' If several modes are ticked, the last assignment wins. If none is ticked, 処理F keeps its
        ' previous value.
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
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If
        ' Each SEL tick is saved as 1 or 0 in 選択F(i), so Page_Load can restore it when 再設F is 1.
        For i As Integer = 1 To 選択数
            ReDim Preserve Mn.選択F(i)
            Mn.選択F(i) = IIf(CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True, 1, 0)
        Next
        Session("B2MENU21") = Mn
        'セッションに格納
        If 処理3.Checked = True And 複保.Checked = True Then
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If
        pm.gmenu = "B2MENU21.aspx"
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = ""
        pm.gskbn2 = ""
        pm.gskbn3 = ""
        'メンテパラメータをセット
        pm.gB2 = g有無f1(1)
        pm.gB22 = g有無f1(2)

        Session("Param") = pm
    End Sub


    ''' <summary>
    ''' Refills the presence flags for the current year date, prefecture and insurer, and colours
    ''' the 有無 labels blue 有 or red 無. One HENKT22 result drives all three 別添２－２ labels. A database
    ''' failure inside Exist is shown as an alert and leaves the flags at 0, which keeps the
    ''' matching buttons disabled in the data-driven modes.
    ''' </summary>
    Private Sub Prs_有無Set()
        Dim dbj As New OdbcDbIf
        '有無フラグクリア
        Dim xx As Integer
        For xx = 0 To 99
            g有無f1(xx) = 0
        Next
        Try
            If Exist(1, "HENKT02", "HCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = True Then
                g有無f1(1) = 1
            End If
            If Exist(1, "HENKT22", "HCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) = True Then
                g有無f1(2) = 1
            End If

            If g有無f1(1) = 1 Then
                有無B02.Text = "有"
                有無B02.ForeColor = Color.Blue
            Else
                有無B02.Text = "無"
                有無B02.ForeColor = Color.Red
            End If
            If g有無f1(2) = 1 Then
                有無B02021.Text = "有"
                有無B02021.ForeColor = Color.Blue
                有無B02022.Text = "有"
                有無B02022.ForeColor = Color.Blue
                有無B02023.Text = "有"
                有無B02023.ForeColor = Color.Blue
            Else
                有無B02021.Text = "無"
                有無B02021.ForeColor = Color.Red
                有無B02022.Text = "無"
                有無B02022.ForeColor = Color.Red
                有無B02023.Text = "無"
                有無B02023.ForeColor = Color.Red
            End If

        Catch ex As Exception
            JMsgBox("有無Set", ex.Message)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Reads the first 状況F row with DIV 'K' for the current scope and turns it into stage colours,
    ''' arrows and the g状況f flags. If no row exists, ban.HT2作 is called with the 複保 flag and the 組
    ''' range. On success only the first stage is shown; on failure an alert appears and every flag
    ''' stays 0.
    ''' </summary>
    Private Sub Prs_状況Set()
        Dim OdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim dbj As New OdbcDbIf
        ' DBClosed is True while the connection is open. The normal path clears it after
        ' disconnecting, so Finally disconnects only when an exception or Exit Try skipped that
        ' step.
        Dim DBClosed As Boolean = False

        strSQL = "Select"

        strSQL &= " *"
        strSQL &= " From 状況F"
        strSQL &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        strSQL &= "   And DIV ='K'"
        strSQL &= ";"

        Dim i As Integer
        For i = 0 To 10
            g状況f(i) = 0
        Next i
        Try
            dbj.Connect("kokuho", "kokuho", "kokuho", -1)
            DBClosed = True
            OdbcReader = dbj.ExecuteSql2(strSQL, -1)
            If OdbcReader.HasRows = True Then
                OdbcReader.Read()
                'チェック
                If IsDate(OdbcReader("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(OdbcReader("ﾁｪｯｸ日付"), "yyyyMMdd").ToString()) & _
                                              "年" & Format(OdbcReader("ﾁｪｯｸ日付"), "M月d日 ") & OdbcReader("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If
                'プリント
                If IsDate(OdbcReader("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(OdbcReader("印刷日付"), "yyyyMMdd").ToString()) & _
                                              "年" & Format(OdbcReader("印刷日付"), "M月d日 ") & OdbcReader("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If
                ' Flags are tested from the furthest stage back. 完了f 1 sets all three flags;
                ' otherwise ﾁｪｯｸf 1 sets the first two; otherwise 画面f 0 or 1 sets only the first.
                ' A row matching none of these keeps every flag at 0 and does not change the
                ' colours.
                If OdbcReader("完了f") = 1 Then
                    状況1.BackColor = Color.FromArgb(&HFF, &HED, &HA9)
                    状況2.BackColor = Color.FromArgb(&HFF, &HED, &HA9)
                    状況3.BackColor = Color.FromArgb(&H87, &HCE, &HEB)

                    状況1.ForeColor = Color.FromArgb(&H80, 0, 0)
                    状況2.ForeColor = Color.FromArgb(&H80, 0, 0)
                    状況3.ForeColor = Color.FromArgb(0, 0, &HFF)

                    矢1.BackColor = Color.FromArgb(&HFF, &HED, &HA9)
                    矢2.BackColor = Color.FromArgb(&HFF, &HED, &HA9)
                    矢1.ForeColor = Color.FromArgb(&H80, 0, 0)
                    矢2.ForeColor = Color.FromArgb(&H80, 0, 0)
                    矢1.Text = "▼"
                    矢2.Text = "▼"

                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                ElseIf OdbcReader("ﾁｪｯｸf") = 1 Then
                    状況1.BackColor = Color.FromArgb(&H87, &HCE, &HEB)
                    状況2.BackColor = Color.FromArgb(&H87, &HCE, &HEB)
                    状況3.BackColor = Color.FromArgb(&HFF, &HED, &HA9)

                    状況1.ForeColor = Color.FromArgb(0, 0, &HFF)
                    状況2.ForeColor = Color.FromArgb(0, 0, &HFF)
                    状況3.ForeColor = Color.FromArgb(0, &H80, 0)

                    矢1.BackColor = Color.FromArgb(&HFF, &HED, &HA9)
                    矢2.BackColor = Color.FromArgb(&HFF, &HED, &HA9)
                    矢1.ForeColor = Color.FromArgb(&H80, 0, 0)
                    矢2.ForeColor = Color.FromArgb(&H0, &H80, &H0)
                    矢1.Text = "OR"
                    矢2.Text = "▽"

                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 0
                ElseIf OdbcReader("画面f") = 1 Or OdbcReader("画面f") = 0 Then
                    状況1.BackColor = Color.FromArgb(&H87, &HCE, &HEB)
                    状況2.BackColor = Color.FromArgb(&HFF, &HED, &HA9)
                    状況3.BackColor = Color.FromArgb(&HFF, &HED, &HA9)

                    状況1.ForeColor = Color.FromArgb(0, 0, &HFF)
                    状況2.ForeColor = Color.FromArgb(&H0, &H80, &H0)
                    状況3.ForeColor = Color.FromArgb(&H0, &H80, &H0)

                    矢1.BackColor = Color.FromArgb(&HFF, &HED, &HA9)
                    矢2.BackColor = Color.FromArgb(&HFF, &HED, &HA9)
                    矢1.ForeColor = Color.FromArgb(&H0, &H80, &H0)
                    矢2.ForeColor = Color.FromArgb(&H0, &H80, &H0)
                    矢1.Text = "▽"
                    矢2.Text = "▽"

                    g状況f(1) = 1
                    g状況f(2) = 0
                    g状況f(3) = 0

                End If

            Else
                ' Mn.複保F comes from Session("B2MENU21"), which Page_Load loads before it calls
                ' this method.
                If ban.HT2作(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組) = False Then
                    JMsgBox("状況ファイル", "作成に失敗しました。")
                    Exit Try
                End If
                状況1.BackColor = Color.FromArgb(&H87, &HCE, &HEB)
                状況2.BackColor = Color.FromArgb(&HFF, &HED, &HA9)
                状況3.BackColor = Color.FromArgb(&HFF, &HED, &HA9)

                状況1.ForeColor = Color.FromArgb(0, 0, &HFF)
                状況2.ForeColor = Color.FromArgb(&H0, &H80, &H0)
                状況3.ForeColor = Color.FromArgb(&H0, &H80, &H0)

                矢1.BackColor = Color.FromArgb(&HFF, &HED, &HA9)
                矢2.BackColor = Color.FromArgb(&HFF, &HED, &HA9)
                矢1.ForeColor = Color.FromArgb(&H0, &H80, &H0)
                矢2.ForeColor = Color.FromArgb(&H0, &H80, &H0)
                矢1.Text = "▽"
                矢2.Text = "▽"

                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
            End If
            dbj.Disconnect()
            DBClosed = False

            OdbcReader.Dispose()
        Catch ex As Exception
            JMsgBox("状況Set", ex.Message)
        Finally
            If DBClosed = True Then
                dbj.Disconnect()
                If OdbcReader IsNot Nothing Then OdbcReader.Dispose()
            End If
            dbj.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Enables every form button, the batch button, both month fields and all SEL boxes in one
    ''' step.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()
        別02.Enabled = True
        別02.ForeColor = Color.Black
        有無B02.Visible = True
        別02021.Enabled = True
        別02021.ForeColor = Color.Black
        有無B02021.Visible = True
        別02022.Enabled = True
        別02022.ForeColor = Color.Black
        有無B02022.Visible = True
        別02023.Enabled = True
        別02023.ForeColor = Color.Black
        有無B02023.Visible = True

        一括処理.Enabled = True
        一括処理.ForeColor = Color.Navy

        開始月.ReadOnly = False
        終了月.ReadOnly = False
        開始月.BackColor = Color.White
        終了月.BackColor = Color.White


        For i As Integer = 1 To 選択数
            CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' Resets everything to disabled, grey and hidden as the starting point for Prs_ボタンCtrl. SEL
    ''' ticks survive only in mode 3, the one mode where they choose what to print.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()
        別02.Enabled = False
        別02.ForeColor = Color.Gray
        有無B02.Visible = False
        別02021.Enabled = False
        別02021.ForeColor = Color.Gray
        有無B02021.Visible = False
        別02022.Enabled = False
        別02022.ForeColor = Color.Gray
        有無B02022.Visible = False
        別02023.Enabled = False
        別02023.ForeColor = Color.Gray
        有無B02023.Visible = False

        一括処理.Enabled = False
        一括処理.ForeColor = Color.Gray

        開始月.ReadOnly = True
        終了月.ReadOnly = True
        開始月.BackColor = Color.FromArgb(&HFF, &HFF, &HC0)
        終了月.BackColor = Color.FromArgb(&HFF, &HFF, &HC0)

        For i As Integer = 1 To 選択数
            CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False
            If 処理3.Checked = False Then
                CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
            End If
        Next

    End Sub
    ''' <summary>
    ''' Recomputes all button states from scratch: disable everything, set the prompts, then enable
    ''' what the mode, lock, presence flags and insurer range allow. 複保 mode hands off to
    ''' Prs_ボタンCtrlFk. Example: mode 3, insurer 305, g有無f1(1)=1 and g有無f1(2)=0 enables 別02 and
    ''' SEL_001 and keeps the three 2-2 buttons off. It also unticks SEL_002 to SEL_004 and enables
    ''' 一括処理, because 305 lies in 300 to 887.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        Prs_ボタンCtrlOff()
        Prs_ClientCtrl()
        If HCD.Text = "" Then   'HCDのテキストボックスが複保のみ保険者が表示され処理後にクリアされるため
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If
        If 複保.Checked = True Then
            Prs_ボタンCtrlFk()
            Exit Sub
        End If
        HCD.Enabled = True
        HCD.BackColor = Color.White

        複数保険者設定.Enabled = False
        複数保険者設定.ForeColor = Color.Gray

        If HCD.Text = "" Then   'HCDのテキストボックスが複保のみ保険者が表示され処理後にクリアされるため
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        If 複保.Checked = False Then
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd組 Then
                有無B02.Visible = True       '複保チェックが外れてら保険者がセットされるため有無もSET
                有無B02021.Visible = True       '複保チェックが外れてら保険者がセットされるため有無もSET
                有無B02022.Visible = True       '複保チェックが外れてら保険者がセットされるため有無もSET
                有無B02023.Visible = True       '複保チェックが外れてら保険者がセットされるため有無もSET
            End If
        End If


        ' Mode 1 buttons need no existing data but require the unlocked state; mode 5 ignores the
        ' lock. Both are limited to insurers in the 組 range.
        If (処理1.Checked = True And gLock = 0) Or 処理5.Checked = True Then
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd組 Then
                別02.Enabled = True
                別02.ForeColor = Color.Black
                別02021.Enabled = True
                別02021.ForeColor = Color.Black
                別02022.Enabled = True
                別02022.ForeColor = Color.Black
                別02023.Enabled = True
                別02023.ForeColor = Color.Black
            End If
        End If

        ' Modes 3 and 4, and mode 1 when locked, enable each button only when its presence flag is
        ' set. In mode 3 the matching SEL box is enabled too, and any SEL box left disabled is
        ' unticked so it cannot affect printing.
        If 処理3.Checked = True Or 処理4.Checked = True Or (処理1.Checked = True And gLock = 1) Then
            If g有無f1(1) = 1 Then
                別02.Enabled = True
                別02.ForeColor = Color.Black
                If 処理3.Checked = True Then
                    SEL_001.Enabled = True
                End If
            End If
            If g有無f1(2) = 1 Then
                別02021.Enabled = True
                別02021.ForeColor = Color.Black
                If 処理3.Checked = True Then
                    SEL_002.Enabled = True
                End If
                別02022.Enabled = True
                別02022.ForeColor = Color.Black
                If 処理3.Checked = True Then
                    SEL_003.Enabled = True
                End If
                別02023.Enabled = True
                別02023.ForeColor = Color.Black
                If 処理3.Checked = True Then
                    SEL_004.Enabled = True
                End If
            End If

            For i As Integer = 1 To 選択数
                If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Enabled = False Then
                    CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = False
                End If
            Next
        End If

        ' The batch button is enabled for mode 2 when unlocked or for mode 3, and only for
        ' insurers in the 組 range.
        If ((処理2.Checked = True And gLock = 0) Or 処理3.Checked = True) Then
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd組 Then
                一括処理.Enabled = True
                一括処理.ForeColor = Color.Navy
            End If
        End If

        ' The label switches to 選択処理 once any SEL box is ticked, matching the selected-or-all
        ' choice made in 一括処理_Click.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If


    End Sub
    ''' <summary>
    ''' 複保 variant. The insurer box is cleared and disabled, and the name shows 複数保険者処理. Every
    ''' presence flag is forced to 1, so modes 3, 4 and 5 enable every form button, while mode 1
    ''' buttons stay off. And binds before Or, so the batch condition reads (mode 2 and unlocked) or
    ''' mode 3.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()
        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Color.Green
        HCD.Enabled = False
        HCD.BackColor = Color.FromArgb(&HFF, &HFF, &HC0)
        HCD.Text = ""
        HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        Dim i As Integer
        For i = 1 To 99
            g有無f1(i) = 1
        Next i
        If 処理3.Checked = True Or 処理4.Checked = True Or 処理5.Checked = True Then
            If g有無f1(1) = 1 Then
                別02.Enabled = True
                別02.ForeColor = Color.Black
                If 処理3.Checked = True Then
                    SEL_001.Enabled = True
                End If
            End If
            If g有無f1(2) = 1 Then
                別02021.Enabled = True
                別02021.ForeColor = Color.Black
                If 処理3.Checked = True Then
                    SEL_002.Enabled = True
                End If
                別02022.Enabled = True
                別02022.ForeColor = Color.Black
                If 処理3.Checked = True Then
                    SEL_003.Enabled = True
                End If
                別02023.Enabled = True
                別02023.ForeColor = Color.Black
                If 処理3.Checked = True Then
                    SEL_004.Enabled = True
                End If
            End If
        End If
        If 処理2.Checked = True And gLock = 0 Or 処理3.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy
        End If

    End Sub
    ''' <summary>
    ''' Page_Load has already recomputed the buttons with the new tick before this handler runs; the
    ''' call here repeats that work.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(sender As Object, e As EventArgs) Handles 処理1.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理2_CheckedChanged(sender As Object, e As EventArgs) Handles 処理2.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理3_CheckedChanged(sender As Object, e As EventArgs) Handles 処理3.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理4_CheckedChanged(sender As Object, e As EventArgs) Handles 処理4.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理5_CheckedChanged(sender As Object, e As EventArgs) Handles 処理5.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 複保_CheckedChanged(sender As Object, e As EventArgs) Handles 複保.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' A non-numeric entry falls back to the current number. The text is converted implicitly to
    ''' Integer, stored in pm and Session, and redisplayed with three digits, so typing 5 shows 005.
    ''' Presence, status and buttons are recomputed, because Page_Load computed them for the
    ''' previous insurer.
    ''' </summary>
    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged
        If IsNumeric(HCD.Text) = False Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        End If
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        Session("Param") = pm
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        Prs_有無Set()
        Prs_状況Set()
        Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' The four form buttons share this pattern. Prs_処理Ctrl saves state first, then the ticked mode
    ''' chooses the action. Mode 1 runs the mae calls unless locked and redirects, which ends the
    ''' response. Mode 3 stores the print selection and queues the BPRINT window. Mode 4 only fills
    ''' hidden fields, and a later Button3 postback builds the CSV. Mode 5 opens a PDF.
    ''' </summary>
    Protected Sub 別02_Click(sender As Object, e As EventArgs) Handles 別02.Click
        Prs_処理Ctrl()
        If 処理1.Checked Then
            If gLock = 0 Then
                mae.Open()
                mae.BET前("HENKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET期("HENKT02", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.Close()
            End If
            ' Year dates on or after the fixed date tested here go to HT02画7; earlier ones go to
            ' HT02画6.
            If gﾈﾝﾄﾞ >= CDate("2025/01/01") Then
                Response.Redirect("HT02画7.aspx")
            Else
                Response.Redirect("HT02画6.aspx")
            End If
        End If
        If 処理3.Checked Then
            ' Window_Open only registers a startup script, so the browser opens BPRINT.aspx after
            ' this postback ends. By then PriSelSet has stored the selection and HT2印 has run.
            PriSelSet(1)
            Window_Open("BPRINT.aspx?P=K", "別添２印刷")
            ban.HT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "印刷処理　別添２（変更申請）", "")
            ' The status is reread so the stage boxes show the database state after HT2印.
            Prs_状況Set()
        End If

        If 処理4.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "HB2", "別添２（変更申請）", "変別2.csv")
        End If
        If 処理5.Checked Then
            Window_Open("PDF/HT02画6.pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' The three 別添２－２ buttons run the same mae calls: BET前 on five tables, then BET期 on HENKT22.
    ''' They differ only in the redirect page, the PriSelSet index, the CSV code and the file name.
    ''' </summary>
    Protected Sub 別02021_Click(sender As Object, e As EventArgs) Handles 別02021.Click
        Prs_処理Ctrl()
        If 処理1.Checked Then
            If gLock = 0 Then
                mae.Open()
                mae.BET前("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT223", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT224", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT225", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET期("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.Close()
            End If
            Response.Redirect("HT022画21.aspx")
        End If
        If 処理3.Checked Then
            ' Index 2 marks only the second form in Session("PriSel").
            PriSelSet(2)
            Window_Open("BPRINT.aspx?P=K", "別添２－２（１）印刷")
            ban.HT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "印刷処理　別添２－２（１）（変更申請）", "")
            Prs_状況Set()
        End If
        If 処理4.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "HB221", "別添２－２（１）（変更申請）", "変別2-2(1).csv")
        End If
        If 処理5.Checked Then
            Window_Open("PDF/HT022画21.pdf", "計算式表示")
        End If
    End Sub
    Protected Sub 別02022_Click(sender As Object, e As EventArgs) Handles 別02022.Click
        Prs_処理Ctrl()
        If 処理1.Checked Then
            If gLock = 0 Then
                mae.Open()
                mae.BET前("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT223", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT224", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT225", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET期("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.Close()
            End If
            Response.Redirect("HT022画22.aspx")
        End If
        If 処理3.Checked Then
            PriSelSet(3)
            Window_Open("BPRINT.aspx?P=K", "別添２－２（２）印刷")
            ban.HT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "印刷処理　別添２－２（２）（変更申請）", "")
            Prs_状況Set()
        End If
        If 処理4.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "HB222", "別添２－２（２）（変更申請）", "変別2-2(2).csv")
        End If
        If 処理5.Checked Then
            Window_Open("PDF/HT022画22.pdf", "計算式表示")
        End If
    End Sub
    Protected Sub 別02023_Click(sender As Object, e As EventArgs) Handles 別02023.Click
        Prs_処理Ctrl()
        If 処理1.Checked Then
            If gLock = 0 Then
                mae.Open()
                mae.BET前("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT223", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT224", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET前("HENKT225", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.BET期("HENKT22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, EdHcd組)
                mae.Close()
            End If
            Response.Redirect("HT022画23.aspx")
        End If
        If 処理3.Checked Then
            PriSelSet(4)
            Window_Open("BPRINT.aspx?P=K", "別添２－２（３）印刷")
            ban.HT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "印刷処理　別添２－２（３）（変更申請）", "")
            Prs_状況Set()
        End If
        If 処理4.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "HB223", "別添２－２（３）（変更申請）", "変別2-2(3).csv")
        End If
        If 処理5.Checked Then
            Window_Open("PDF/HT022画23.pdf", "計算式表示")
        End If
    End Sub

    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click
        Window_Open("PDF/HELP_KB22.pdf", "ヘルプ")
    End Sub
    Protected Sub 進行状況確認_Click(sender As Object, e As EventArgs) Handles 進行状況確認.Click
        Window_Open("進行状況BH.aspx", "印刷画面")
    End Sub
    ''' <summary>
    ''' Sets 再設F to 1 after Prs_処理Ctrl, so the current mode and ticks are restored the next time
    ''' this page loads. The sub-menu names are cleared before the redirect to 複数選択.aspx.
    ''' </summary>
    Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click
        Prs_処理Ctrl()
        pm.gmenu = "B2MENU21.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Mn.再設F = 1
        Session("B2MENU21") = Mn
        Response.Redirect("複数選択.aspx")
    End Sub


    ''' <summary>
    ''' Runs the batch action for mode 2 or mode 3, and hkbn 1 marks 複保 mode. A check is refused
    ''' while g状況f(2) is 0. This test comes before Prs_処理Ctrl, so a refused request saves no state.
    ''' </summary>
    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click
        Dim hkbn As Integer = 0
        If 複保.Checked = True Then
            hkbn = 1
        End If
        If 処理2.Checked Then       'チェック
            If g状況f(2) = 0 Then
                JMsgBox("入力処理が終了していません！", "「別添２－２（３）」の入力処理を行って下さい。")
                Exit Sub
            End If
        End If
        Prs_処理Ctrl()
        ' The values are joined with commas onto P, so P arrives as one value. For example, 別添２
        ' present, 別添２－２ absent and a single insurer give K2,1,0,0. Redirect ends the response.
        If 処理2.Checked Then       'チェック
            Dim strchk As String
            strchk = ""
            strchk &= "BCHECK.aspx?P=K2"
            strchk &= "," & g有無f1(1).ToString
            strchk &= "," & g有無f1(2).ToString
            strchk &= "," & hkbn.ToString
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "別添２（変更申請）チェック処理（一括）", "")
            Response.Redirect(strchk)
        End If
        If 処理3.Checked Then       '印刷
            ' With any SEL box ticked, only the ticked forms are printed (PriSelSet 999);
            ' otherwise all four are printed (PriSelSet 0).
            If SelStatus() Then
                PriSelSet(999)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "別添２（変更申請）印刷処理（選択）", "")
            Else
                PriSelSet(0)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "別添２（変更申請）印刷処理（一括）", "")
            End If
            Window_Open("BPRINT.aspx?P=K", "一括印刷")
            ban.HT2印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, EdHcd組)
            Prs_状況Set()
        End If
    End Sub

    ''' <summary>
    ''' Writes the saved cookie text back for one day so B2MENU.aspx receives the same parameters.
    ''' Redirect with False lets the rest of the page lifecycle finish instead of ending the
    ''' response.
    ''' </summary>
    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        Response.Cookies("klparam").Value = gklpara
        Response.Cookies("klparam").Expires = DateTime.Now.AddDays(1)
        'B2MENUを呼び出す
        Response.Redirect("B2MENU.aspx", False)
    End Sub

    ''' <summary>
    ''' Opens pName in a 900 by 750 popup through a startup script. Both arguments are placed
    ''' between single quotes, so they must not contain quotes. Every call uses the same empty key,
    ''' and a script with an already registered type and key is not added again in that response, so
    ''' only the first call per postback takes effect.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & pName & "','" & pTitle & _
                                            "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub
    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines; the \n is a JavaScript escape inside the script text.
    ''' Line breaks and quotes are stripped from pMsg2 only, so it's becomes its. pMsg1 is also the
    ''' script key, so a second alert with the same title in one response is dropped.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub
    ''' <summary>
    ''' Returns the smallest insurer number above 299 for the current prefecture. For example, it
    ''' returns 302 when the master holds 302 and 315. It returns -1 when none exists or the query
    ''' fails, and each failure is logged and shown as an alert. The threshold equals EdHcd市, so the
    ''' result falls in the 組 range.
    ''' </summary>
    Private Function GetTopHcd() As Integer
        Dim wHcd As Integer
        Dim OdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim objDb As New OdbcDbIf
        Dim DBClosed As Boolean = False
        Dim errSource As String = String.Empty
        Dim errMessage As String = String.Empty

        wHcd = -1
        strSQL = String.Format("Select HCD, HNM From 保険者マスタ Where TCD = {0} And HCD > 299 Order by HCD Offset 0 Limit 1;", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        '---------[ Try ]-----------------------------------------------------
        Try
            objDb.Connect("kokuho", "kokuho", "kokuho", -1)
            DBClosed = True
            OdbcReader = objDb.ExecuteSql2(strSQL, -1)
            If OdbcReader.HasRows Then
                OdbcReader.Read()
                wHcd = CInt(OdbcReader("HCD"))
            Else
                errSource = String.Format("{0}_{1}", "B2MENU21", System.Reflection.MethodBase.GetCurrentMethod().Name)
                errMessage = String.Format("指定した条件で保険者マスタからレコードを取得できませんでした。 [都道府県番号:{0}]", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                cm.LogWrite(String.Format("{0}  {1}", errSource, errMessage))
                JMsgBox(errSource, errMessage)
            End If
        Catch ex As Exception
            LogWrite("B2MENU21", System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            errSource = String.Format("{0}_{1}", "B2MENU21", System.Reflection.MethodBase.GetCurrentMethod().Name)
            JMsgBox(errSource, ex.Message)
        Finally
            If DBClosed = True Then
                objDb.Disconnect()
            End If
            objDb.Dispose()
            If OdbcReader IsNot Nothing Then
                OdbcReader.Dispose()
            End If
        End Try

        GetTopHcd = wHcd
    End Function
    ''' <summary>
    ''' Writes one log line: client address, browser and version, session ID, user, class_function,
    ''' then the exception source and message. guserid falls back to Session("USERID") only when it
    ''' is an empty string; when it is Nothing, String.Empty.Equals is False and the user is logged
    ''' blank.
    ''' </summary>
    Private Sub LogWrite(ByVal ClassName As String, ByVal FunctionName As String, ByVal ex As Exception)

        Dim CIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
        Dim Chrome As String = Request.Browser.Browser & Request.Browser.Version
        Dim SSID As String = String.Empty
        Dim carrentUser As String = guserid
        Dim messageFormat As String = "USERIP={0} BROWSER={1} SSID={2} USER={3} {4}_{5}  {6}: {7}"

        If String.Empty.Equals(carrentUser) = True AndAlso Session("USERID") IsNot Nothing Then
            carrentUser = CType(Session("USERID"), String)
        End If

        If Session IsNot Nothing Then
            SSID = Session.SessionID
        End If
        cm.LogWrite(String.Format(messageFormat, CIP, Chrome, SSID, carrentUser, ClassName, FunctionName, ex.Source, ex.Message))
    End Sub
    ''' <summary>
    ''' First step of CSV output. Copies the user, menu, year date, prefecture, insurer and insurer
    ''' name into hidden fields, along with the form code, file name and title, and sets 処理 to 出力処理.
    ''' No file is written here; Button3_Click builds it from these fields on a later postback.
    ''' Callers ignore the Boolean result.
    ''' </summary>
    Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, ByVal SET表識別 As String,
                                      ByVal 様式名 As String, ByVal ファイル名 As String) As Boolean
        Dim dbj As New OdbcDbIf
        Dim DBClosed As Boolean = False
        Dim strFileName As String = ""
        Dim strWareki As String = ""

        CSVFILE_NAME_SET = False


        userid.Value = guserid
        menu.Value = gmenu
        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

        Try
            DBClosed = True
            strWareki = 様式名
            strFileName = ファイル名
            様式.Value = SET表識別
            CSV.Value = strFileName
            様式名称.Value = strWareki

            処理.Value = "出力処理"
        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSVFILE_NAME_SET = False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Later steps of CSV output, chosen by the hidden 処理 value. 出力処理 calls CSV出力処理, which on
    ''' success sets 処理 to ダウンロード for the next postback. ダウンロード streams the prepared file. Each
    ''' branch clears 処理, so one postback never does both and a stale value is never repeated.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        If 処理.Value = "ダウンロード" Then
            処理.Value = ""

            ' The hidden values are read and then cleared before any check, so a refused or failed
            ' download cannot be retried from the same values.
            Dim dwName As String = Me.DWNAME.Value
            Dim dwPath As String = Me.DWPATH.Value
            Try
                Me.DWNAME.Value = ""
                Me.DWPATH.Value = ""
                Dim dwResponse As HttpResponse = HttpContext.Current.Response
                ' The posted path must equal the one recorded in Session("B2MENU21_DWPATH") when
                ' the file was made, and it must resolve under WorkPath. Otherwise nothing is sent
                ' and the page renders normally.
                If Not String.Equals(dwPath, CType(Session("B2MENU21_DWPATH"), String)) OrElse IsUnderWorkPath(dwPath) = False Then
                    Exit Try
                End If
                dwResponse.Clear()
                dwResponse.Buffer = True
                ' Octet-stream with an attachment header makes the browser save the file, and the
                ' name is URL-encoded for the header. SuppressContent keeps the page markup from
                ' being appended after the file.
                dwResponse.ContentType = "application/octet-stream"
                dwResponse.ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                dwResponse.AddHeader("content-disposition", "attachment; filename=" & HttpUtility.UrlEncode(dwName))
                dwResponse.TransmitFile(dwPath)
                dwResponse.Flush()
                dwResponse.SuppressContent = True
            Catch ex As Exception
                ' On failure, the partly built download is discarded and the page returns as HTML,
                ' with the message in MSG_STR and MSG_KBN set to 1.
                With HttpContext.Current.Response
                    .ClearHeaders()
                    .ClearContent()
                    .ContentType = "text/html"
                End With
                MSG_STR.Value = ex.Message
                MSG_KBN.Value = "1"
            End Try
        End If
        If 処理.Value = "出力処理" Then
            処理.Value = ""
            CSV出力処理(Mn.複保F, 様式名称.Value)
            実行中.Hide()
        Else
            処理.Value = ""
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' GetFullPath resolves .. segments before the comparison, and the trailing backslash on the
    ''' base keeps a sibling folder that shares the prefix from matching. With WorkPath C:\work,
    ''' C:\work\OUT_1\a.csv passes. C:\work\..\a.csv resolves to C:\a.csv and fails, and
    ''' C:\work2\a.csv also fails.
    ''' </summary>
    Private Function IsUnderWorkPath(ByVal pPath As String) As Boolean
        Dim basePath As String = Path.GetFullPath(System.Configuration.ConfigurationManager.AppSettings("WorkPath") & "\")
        Dim fullPath As String = Path.GetFullPath(pPath)
        Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
    End Function
    ''' <summary>
    ''' Builds the CSV for the form code in the hidden 様式 field inside a new folder under WorkPath
    ''' and records it for download. Success requires BETCNT to be non-zero after the ClsCsvB2 call.
    ''' A zero count, including a form code that matches no Case, gives the no-data message and no
    ''' download. Success and exceptions are written with cm.Log_Put.
    ''' </summary>
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, ByVal 様式名 As String) As Boolean
        Dim strDBName As String = ""
        Dim strWareki As String = ""
        Dim wfn As String = ""
        Dim objCsvb As New ClsCsvB2
        Dim DBOpen1 As Boolean = False
        Dim DBOpen2 As Boolean = False

        CSV出力処理 = False

        strWareki = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        strDBName = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        wfn = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' Only the file-name part of the hidden CSV value is kept, so directory text in it cannot
        ' place the output outside the new folder.
        Dim csvName As String = Path.GetFileName(CSV.Value)

        Dim strWorkPath As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        'ディレクトリ作成
        Dim fn As String = "OUT_" & (strDBName & wfn) & "_" & Date.Now.ToString("yyyyMMdd") & "_" & _
                            Date.Now.ToString("HHmmss") & Date.Now.Millisecond.ToString("000")
        ' The folder name joins the prefecture and insurer numbers with no separator, then adds
        ' the date and the time with milliseconds. Prefecture 13 and insurer 305 give OUT_13305_,
        ' followed by yyyyMMdd, an underscore, HHmmss and three millisecond digits.
        Try
            objCsvb.dbj.Connect("kokuho", "kokuho", "kokuho", -1)
            DBOpen1 = True
            IO.Directory.CreateDirectory(strWorkPath & "\" & fn)
            ' BETCNT is zeroed before dispatch, so the test below sees only what this call
            ' produced.
            objCsvb.BETCNT = 0
            Select Case 様式.Value
                Case "HB2"
                    objCsvb.HB02CV2(複数保険者, strWorkPath & "\" & fn & "\" & csvName, strWareki, strDBName, wfn)
                Case "HB221"
                    objCsvb.HB02021CV(複数保険者, strWorkPath & "\" & fn & "\" & csvName, strWareki, strDBName, wfn)
                Case "HB222"
                    objCsvb.HB02022CV(複数保険者, strWorkPath & "\" & fn & "\" & csvName, strWareki, strDBName, wfn)
                Case "HB223"
                    objCsvb.HB02023CV(複数保険者, strWorkPath & "\" & fn & "\" & csvName, strWareki, strDBName, wfn)
            End Select
            ' No rows were written, so the message goes to MSG_STR. 処理 stays empty because
            ' Button3_Click cleared it, so no download follows.
            If objCsvb.BETCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                CSV出力処理 = False
                Exit Try
            End If
            DWNAME.Value = csvName
            DWPATH.Value = strWorkPath & "\" & fn & "\" & csvName
            ' The path is kept in Session so the download postback can refuse any path other than
            ' this one.
            Session("B2MENU21_DWPATH") = DWPATH.Value

            処理.Value = "ダウンロード"
            cm.Log_Put(userid.Value, strWareki, strWareki, HNM.Text, "組合特定", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")
            CSV出力処理 = True
        Catch ex As Exception
            ' The failure is logged and reported through MSG_STR. The connection opened above is
            ' still closed in Finally.
            cm.Log_Put(userid.Value, strWareki, strWareki, HNM.Text, "組合特定", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If DBOpen2 = True Then
                DBOpen2 = False
                objCsvb.dbj.RollbackTransaction()
            End If
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSV出力処理 = False
        Finally
            If DBOpen1 = True Then
                objCsvb.dbj.Disconnect()
            End If
        End Try
        Exit Function
    End Function
    ''' <summary>
    ''' Runs SELECT pData FROM pTable, with WHERE pCond when pCond is not empty, and reports whether
    ''' any row came back. pKbn 1 returns True when rows exist, and any other pKbn inverts the
    ''' answer. Query errors are rethrown with an Exist prefix, and the connection is closed in
    ''' Finally. A failure in Connect, which sits before Try, propagates unwrapped.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pTable As String, ByVal pData As String, _
                   Optional ByVal pCond As String = "") As Boolean
        Dim objDB As New OdbcDbIf
        Dim wrtn As Boolean = False
        Dim sqlstr As String = ""

        sqlstr = "SELECT " & pData & " FROM " & pTable
        If pCond <> "" Then
            sqlstr = sqlstr & " WHERE " & pCond
        End If
        sqlstr = sqlstr & ";"

        objDB.Connect("kokuho", "kokuho", "kokuho", -1)
        Try
            Dim OdbcReader As System.Data.Odbc.OdbcDataReader = objDB.ExecuteSql2(sqlstr, -1)
            If OdbcReader.HasRows = True Then
                If pKbn = 1 Then
                    wrtn = True
                Else
                    wrtn = False
                End If
            Else
                If pKbn = 1 Then
                    wrtn = False
                Else
                    wrtn = True
                End If
            End If
            OdbcReader.Dispose()
        Catch ex As Exception
            Throw New System.Exception("Exist " & ex.Message, ex)
        Finally
            objDB.Disconnect()
            objDB.Dispose()
        End Try
        Return wrtn
    End Function
    ''' <summary>
    ''' Keeps the batch label in step with the ticks, using the same rule as the end of Prs_ボタンCtrl.
    ''' </summary>
    Private Sub SEL_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles SEL_004.CheckedChanged, SEL_003.CheckedChanged, SEL_002.CheckedChanged,
                SEL_001.CheckedChanged
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub
    ''' <summary>
    ''' Returns True as soon as any of SEL_001 to SEL_004 is ticked, whether or not that box is
    ''' enabled.
    ''' </summary>
    Private Function SelStatus() As Boolean
        SelStatus = False
        For i As Integer = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then
                SelStatus = True
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Writes the print selection to Session("PriSel") as Sel(1) to Sel(4), where 1 means print. 0
    ''' selects every form, 999 copies the SEL ticks, and any other value selects just that form, so
    ''' PriSelSet(3) gives 0, 0, 1, 0. Index 0 is never assigned.
    ''' </summary>
    Private Sub PriSelSet(ByVal wSel As Integer)
        Dim wSet As Integer
        If wSel = 0 Then        '一括処理の場合
            For wSet = 1 To 選択数
                ReDim Preserve Psel.Sel(wSet)
                Psel.Sel(wSet) = 1
            Next
        ElseIf wSel = 999 Then  '選択処理の場合
            For wSet = 1 To 選択数
                ReDim Preserve Psel.Sel(wSet)
                If CType(Page.FindControl("SEL_" & wSet.ToString("000")), CheckBox).Checked = True Then
                    Psel.Sel(wSet) = 1
                Else
                    Psel.Sel(wSet) = 0
                End If
            Next
        Else                    '印刷された一覧表から該当の行が選択された場合
            For wSet = 1 To 選択数
                ReDim Preserve Psel.Sel(wSet)
                If wSet = wSel Then
                    Psel.Sel(wSet) = 1
                Else
                    Psel.Sel(wSet) = 0
                End If
            Next
        End If
        Session("PriSel") = Psel
    End Sub

    ''' <summary>
    ''' Returns 1 when the KLSYSLOCK row with KLHEN 1 for the prefecture and the user's KLUSER
    ''' insurer has KLHEN_YM followed by /01/01 parsing to a date on or after gﾈﾝﾄﾞ. A missing row,
    ''' a null value or an unparsable value gives 0. The result is also stored in pm.gLock and
    ''' Session("Param"). Exceptions are swallowed, and rtn starts at 0.
    ''' </summary>
    Protected Function SysLock_Get() As Integer
        Dim rtn As Integer
        Dim dbj As New OdbcDbIf
        Dim OdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strYM As String = ""
        rtn = 0
        pm.gLock = 0
        Try

            dbj.ConnectKyo("klkyo", "kokuho", "kokuho", -1)

            strSQL = ""
            strSQL &= " select"
            strSQL &= " KLHEN_YM"
            strSQL &= " from KLSYSLOCK"
            strSQL &= " where KLHEN = 1"
            strSQL &= "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Quotes in the user ID are doubled so the ID stays inside the SQL string literal.
            strSQL &= "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            strSQL &= ";"

            OdbcReader = dbj.ExecuteSql2(strSQL, -1)
            If OdbcReader.HasRows = True Then
                OdbcReader.Read()
                '登録されてる日付があればそれより古いか？
                If Not IsDBNull(OdbcReader("KLHEN_YM")) Then
                    strYM = OdbcReader("KLHEN_YM") & "/01/01"
                Else
                    strYM = ""
                End If
                If IsDate(strYM) = False Then
                    rtn = 0
                    pm.gLock = 0
                Else
                    If Date.Parse(strYM) >= gﾈﾝﾄﾞ Then
                        rtn = 1
                        pm.gLock = 1
                    Else
                        rtn = 0
                        pm.gLock = 0
                    End If
                End If
            Else
                rtn = 0
                pm.gLock = 0
            End If

            Session("Param") = pm

        Catch ex As Exception
        Finally
            If OdbcReader IsNot Nothing Then
                OdbcReader.Dispose()
            End If
            dbj.Disconnect()
            dbj.Dispose()
        End Try
        Return rtn

    End Function
End Class
