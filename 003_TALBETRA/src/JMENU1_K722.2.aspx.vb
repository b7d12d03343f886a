' Runs a menu page that restores the user's session parameters and shows the fiscal year,
' prefecture and insurer. It also keeps the chosen processing mode, a multi-insurer flag and 253
' selection checkbox flags across requests in Session("JMENU1"). Page_Load copies Session("Param")
' into pm and module-level globals, rebuilds or restores the menu state, checks whether base rates
' exist for the year, then runs the status and button helpers. Prs_処理Ctrl writes the on-screen
' choices back to both session entries so the next load can restore them. Prs_ClientCtrl attaches
' browser confirmation prompts that depend on the selected mode.
Option Explicit On
Option Strict Off

Imports System.Drawing
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU1_K722
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Insurer numbers 1 through this value count as municipal health insurance, and Page_Load then
    ''' queries base rates with 区分コード 9.
    ''' </summary>
    Private Const EdHcd市 As Integer = 299          '//市町村範囲(末端)
    ''' <summary>
    ''' Insurer numbers from this value up to 887 count as health insurance unions and select 区分コード
    ''' 13; numbers above 887 match neither range.
    ''' </summary>
    Private Const StHcd組 As Integer = 300          '//国保組合範囲(先頭)

    ''' <summary>
    ''' Count of SEL_001 to SEL_253 checkboxes and of their flags in Mn.選択F, which use indices 1 to
    ''' this value; index 0 is never read or written.
    ''' </summary>
    Private Const 選択数 As Integer = 253           '//要素数

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '// ｽｰﾊﾟｰﾊﾊﾟﾗﾒｰﾀを取得
        If Session("Param") Is Nothing Then
            ' Without Session("Param") nothing below can run, so the user is sent to login with a
            ' timeout flag; this redirect sits outside the Try.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        pt.gdsn = CType(Session("DSN"), String)

        ' These copies run on every request, postback or not, so a pm changed elsewhere takes
        ' effect on the next load; the lookups below read these globals.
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

                NENDO.ReadOnly = True           '//通常はプロテクト
                TCD.ReadOnly = True             '//通常はプロテクト
                TNM.ReadOnly = True             '//通常はプロテクト
                ' The insurer code is editable only when ggap is "1"; otherwise it is locked and
                ' shaded pale yellow.
                If ggap = "1" Then
                    HCD.ReadOnly = False
                    HCD.BackColor = Color.White
                Else
                    HCD.ReadOnly = True         '//通常はプロテクト
                    HCD.BackColor = Color.FromArgb(&HFF, &HFF, &HC0)
                End If

                HNM.ReadOnly = True             '//通常はプロテクト

                ' Only for the exact value 2019/01/01 is the date moved five months forward before
                ' era conversion, e.g. 2019/01/01 becomes 2019/06/01; any other value is converted
                ' unchanged.
                If gﾈﾝﾄﾞ = "2019/01/01" Then
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
                End If
                ' TCD is padded to two digits and HCD to three (5 becomes "005"), and these texts
                ' go straight into the name lookup conditions.
                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")

                状況1.ReadOnly = True           '//通常はプロテクト
                状況2.ReadOnly = True           '//通常はプロテクト
                状況3.ReadOnly = True           '//通常はプロテクト
                状況4.ReadOnly = True           '//通常はプロテクト

                矢1.ReadOnly = True             '//通常はプロテクト
                矢2.ReadOnly = True             '//通常はプロテクト
                矢3.ReadOnly = True             '//通常はプロテクト

                複保.Visible = False
                複数保険者設定.Visible = False

            End If

            ' On the first visit the mode defaults to 2 and every flag is cleared. ReDim Preserve
            ' inside the loop grows the array one slot at a time, ending with indices 0 to 253,
            ' all zero.
            If Session("JMENU1") Is Nothing Then
                Mn.処理F = 2
                Mn.県計F = 0
                Mn.複保F = 0
                Mn.継続F = ""
                Mn.再設F = 0
                For ii As Integer = 1 To 選択数
                    ReDim Preserve Mn.選択F(ii)
                    Mn.選択F(ii) = 0
                Next
                Session("JMENU1") = Mn
            Else
                Mn = CType(Session("JMENU1"), ClsCommon.MenuF)
                ' Controls are restored only when 再設F is 1, which Prs_処理Ctrl sets for modes 2 and
                ' 3. Checkboxes are only ever ticked here, so a flag of 0 leaves the posted state;
                ' missing SEL_ controls are skipped.
                If Mn.再設F = 1 Then
                    Select Case Mn.処理F
                        Case Is = 1
                            処理1.Checked = True
                            処理2.Checked = False
                            処理3.Checked = False
                            処理4.Checked = False
                            処理5.Checked = False
                            処理6.Checked = False

                        Case Is = 2
                            処理1.Checked = False
                            処理2.Checked = True
                            処理3.Checked = False
                            処理4.Checked = False
                            処理5.Checked = False
                            処理6.Checked = False

                        Case Is = 3
                            処理1.Checked = False
                            処理2.Checked = False
                            処理3.Checked = True
                            処理4.Checked = False
                            処理5.Checked = False
                            処理6.Checked = False

                        Case Is = 4
                            処理1.Checked = False
                            処理2.Checked = False
                            処理3.Checked = False
                            処理4.Checked = True
                            処理5.Checked = False
                            処理6.Checked = False

                        Case Is = 5
                            処理1.Checked = False
                            処理2.Checked = False
                            処理3.Checked = False
                            処理4.Checked = False
                            処理5.Checked = True
                            処理6.Checked = False

                        Case Is = 6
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

                    For ii As Integer = 1 To 選択数
                        If CType(Me.Page.FindControl("SEL_" & ii.ToString("000")), CheckBox) IsNot Nothing Then
                            If Mn.選択F(ii) = 1 Then
                                CType(Me.Page.FindControl("SEL_" & ii.ToString("000")), CheckBox).Checked = True
                            End If
                        End If
                    Next

                End If
                ' Clearing the flag makes the restore happen once; later loads keep the posted
                ' control states until Prs_処理Ctrl sets it again.
                Mn.再設F = 0
                Session("JMENU1") = Mn

            End If

            If gopt3 = "1" Or gopt3 = "2" Then
                gLock = SysLock_Get()
            End If

            Dim sWhere As String = ""
            ' Example: insurer 150 gives 区分コード 9, 450 gives 13; for 900 neither test matches and
            ' sWhere stays empty.
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市) Then
                '// 国民健康保険(市町村)の場合
                sWhere = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
            End If
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then
                '// 国民健康保険組合の場合
                sWhere = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13"
            End If
            ' A result of 0 sets gJizen to 1 and shows the warning; nothing here resets gJizen
            ' otherwise.
            If cm.Refer2("基礎率", "率", sWhere, "") = 0 Then
                gJizen = 1
                事前MSG.Visible = True
            Else
                事前MSG.Visible = False
            End If

            処理1.Enabled = False
            処理3.Enabled = False

            処理1.ForeColor = Color.Gray
            処理3.ForeColor = Color.Gray


            ' These helpers run after the mode, flags and checkboxes are settled for this request.
            Call Prs_有無Set()      '//有=トリガー 無=チェック
            Call Prs_状況Set()      '//メニュー状況表示
            Call Prs_ボタンCtrl()   '//ボタンコントロール

            Dim msg As String = ""

            If Not Request.QueryString("msg") Is Nothing Then
                msg = Request.QueryString("msg").ToString
            Else
            End If

            If msg <> "" Then

                ' The message is expected as "a,b"; the first two comma-separated parts go to
                ' JMsgBox2.
                Dim ss() As String = Split(msg, ",")

                JMsgBox2(ss(0), ss(1))
            Else
            End If       'msg<>""

        Catch ex As Threading.ThreadAbortException
            '//スレッドが例外によって、すぐに中止していない
        Catch ex As Exception

            Dim vIP As String
            Dim vBr As String
            Dim vID As String

            vIP = HttpContext.Current.Request.UserHostAddress
            vBr = Request.Browser.Browser + Request.Browser.Version
            vID = guserid
            ' When the global user id is empty, the id stored in Session("USERID") is logged
            ' instead.
            If vID = "" AndAlso Not Session("USERID") Is Nothing Then
                vID = CType(Session("USERID"), String)
            End If

            cm.LogWrite("USERIP=" & vIP & " BROWSER=" & vBr & " USER=" & vID & " JMENU1_K722_Page_Load  " & ex.Source + ":" + ex.Message)

            Call JMsgBox("JMENU1_K722_Page_Load", ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Every prompt on the twenty form buttons and 一括処理 is cleared first, so a prompt from an
    ''' earlier mode never lingers; only modes 4 and 5 attach new ones.
    ''' </summary>
    Private Sub Prs_ClientCtrl()

        様070221F.OnClientClick = ""
        様070221.OnClientClick = ""
        様070222F.OnClientClick = ""
        様070222.OnClientClick = ""
        様070223F.OnClientClick = ""
        様070223.OnClientClick = ""
        様070224F.OnClientClick = ""
        様070224.OnClientClick = ""
        様070225F.OnClientClick = ""
        様070225.OnClientClick = ""
        様070226F.OnClientClick = ""
        様070226.OnClientClick = ""
        様070227F.OnClientClick = ""
        様070227.OnClientClick = ""
        様070228F.OnClientClick = ""
        様070228.OnClientClick = ""
        様070229F.OnClientClick = ""
        様070229.OnClientClick = ""
        様07022AF.OnClientClick = ""
        様07022A.OnClientClick = ""
        一括処理.OnClientClick = ""
        ' In print mode the wording depends on SelStatus(), selected versus bulk printing, and on
        ' g状況f(3); any value other than 1 adds a warning that checking is not finished. A false
        ' answer to confirm cancels the postback.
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

        ' In CSV mode each button confirms with its own form name; buttons ending in F ask about
        ' the appendix (附表) version of that form.
        If 処理5.Checked = True Then   '//CSV出力
            様070221F.OnClientClick = "return confirm('「様式第７－２（２－１）附表」のＣＳＶ出力を行いますか？');"
            様070221.OnClientClick = "return confirm('「様式第７－２（２－１）」のＣＳＶ出力を行いますか？');"
            様070222F.OnClientClick = "return confirm('「様式第７－２（２－２）附表」のＣＳＶ出力を行いますか？');"
            様070222.OnClientClick = "return confirm('「様式第７－２（２－２）」のＣＳＶ出力を行いますか？');"
            様070223F.OnClientClick = "return confirm('「様式第７－２（２－３）附表」のＣＳＶ出力を行いますか？');"
            様070223.OnClientClick = "return confirm('「様式第７－２（２－３）」のＣＳＶ出力を行いますか？');"
            様070224F.OnClientClick = "return confirm('「様式第７－２（２－４）附表」のＣＳＶ出力を行いますか？');"
            様070224.OnClientClick = "return confirm('「様式第７－２（２－４）」のＣＳＶ出力を行いますか？');"
            様070225F.OnClientClick = "return confirm('「様式第７－２（２－５）附表」のＣＳＶ出力を行いますか？');"
            様070225.OnClientClick = "return confirm('「様式第７－２（２－５）」のＣＳＶ出力を行いますか？');"
            様070226F.OnClientClick = "return confirm('「様式第７－２（２－６）附表」のＣＳＶ出力を行いますか？');"
            様070226.OnClientClick = "return confirm('「様式第７－２（２－６）」のＣＳＶ出力を行いますか？');"
            様070227F.OnClientClick = "return confirm('「様式第７－２（２－７）附表」のＣＳＶ出力を行いますか？');"
            様070227.OnClientClick = "return confirm('「様式第７－２（２－７）」のＣＳＶ出力を行いますか？');"
            様070228F.OnClientClick = "return confirm('「様式第７－２（２－８）附表」のＣＳＶ出力を行いますか？');"
            様070228.OnClientClick = "return confirm('「様式第７－２（２－８）」のＣＳＶ出力を行いますか？');"
            様070229F.OnClientClick = "return confirm('「様式第７－２（２－９）附表」のＣＳＶ出力を行いますか？');"
            様070229.OnClientClick = "return confirm('「様式第７－２（２－９）」のＣＳＶ出力を行いますか？');"
            様07022AF.OnClientClick = "return confirm('「様式第７－２（２－１０）附表」のＣＳＶ出力を行いますか？');"
            様07022A.OnClientClick = "return confirm('「様式第７－２（２－１０）」のＣＳＶ出力を行いますか？');"
        End If

    End Sub


    ''' <summary>
    ''' Saves the current screen choices into Session("JMENU1") and prepares Session("Param") with
    ''' this page as the menu and gKBN as gskbn1.
    ''' </summary>
    Private Sub Prs_処理Ctrl(ByVal gKBN As String)

        ' 再設F = 1 tells the next Page_Load to restore the radio buttons, 複保 and checkboxes.
        If 処理2.Checked = True Or 処理3.Checked = True Then  '//2=再設定 3=単独処理
            Mn.再設F = 1        '//各画面で条件を設定中
        Else
            Mn.再設F = 0
        End If

        ' The tests run from 1 to 6, so if several were checked the highest would win; if none is
        ' checked 処理F keeps its earlier value.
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

        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        ' ReDim Preserve keeps existing flags and guarantees index 253 exists; a checkbox that is
        ' not found leaves its stored flag unchanged.
        ReDim Preserve Mn.選択F(選択数)
        For ii As Integer = 1 To 選択数
            If CType(Me.Page.FindControl("SEL_" & ii.ToString("000")), CheckBox) IsNot Nothing Then
                Mn.選択F(ii) = CType(IIf(CType(Me.Page.FindControl("SEL_" & ii.ToString("000")), CheckBox).Checked = True, 1, 0), Integer)
            End If
        Next
        Session("JMENU1") = Mn

        ' gikbn1 becomes 1 only when print mode and the multi-insurer box are both checked.
        If 処理4.Checked = True And 複保.Checked = True Then
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 0
        End If

        ' The menu page name, gKBN and cleared secondary fields are written back to pm, and pm is
        ' stored again so the next page reads them.
        pm.gmenu = "JMENU1_K722.aspx"
        pm.gikbn2 = 0
        pm.gikbn3 = 0
        pm.gskbn1 = gKBN
        pm.gskbn2 = ""
        pm.gskbn3 = ""
        Session("Param") = pm

    End Sub

End Class
