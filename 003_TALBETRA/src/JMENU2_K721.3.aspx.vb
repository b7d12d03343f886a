' Sets up the JMENU2_K721 menu page on each request. It first requires a parameter structure in
' session and copies its fields into page-level variables. On the first load it fills and locks
' the header text boxes. On every load it creates the JMENU2 menu state in session or restores it,
' reapplying saved selections when asked to. It then sets 事前MSG, greys out two options, runs the
' three Prs_ routines and shows any message passed in the query string. Any exception is logged
' with the client IP, browser and user, and is shown in a message box.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K721
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim pR1 As String
        Dim pR2 As String

        ' Response.Redirect ends the response by default, so the code below runs only when Param
        ' exists in session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        pt.gdsn = Session("DSN")
        gklpara = pm.gklpara
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ : gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ : gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv : gken = pm.gken : ggap = pm.ggap : gmenu = pm.gmenu : gmenu1 = pm.gmenu1 : gmenu2 = pm.gmenu2 : gmenu3 = pm.gmenu3
        gikbn1 = pm.gikbn1 : gikbn2 = pm.gikbn2 : gikbn3 = pm.gikbn3 : gskbn1 = pm.gskbn1 : gskbn2 = pm.gskbn2 : gskbn3 = pm.gskbn3

        Try

            If Not IsPostBack Then

                NENDO.ReadOnly = True
                TCD.ReadOnly = True
                TNM.ReadOnly = True
                ' HCD is editable only when ggap is "1"; otherwise it is read-only with a
                ' non-white background (RGB 255,255,192) to signal that.
                If ggap = "1" Then
                    HCD.ReadOnly = False
                    HCD.BackColor = System.Drawing.Color.White
                Else
                    HCD.ReadOnly = True
                    HCD.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
                End If
                HNM.ReadOnly = True

                ' For this one gﾈﾝﾄﾞ value, the year shown is based on a date five months later;
                ' any other value is converted as it is.
                If gﾈﾝﾄﾞ = "2019/01/01" Then
                    NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) + "年度"
                Else
                    NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
                End If

                ' Codes are zero-padded, e.g. 7 becomes "07" in TCD and "007" in HCD. These padded
                ' texts are then concatenated into the lookup conditions below.
                TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
                TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")

                状況1.ReadOnly = True : 状況2.ReadOnly = True : 状況3.ReadOnly = True
                矢1.ReadOnly = True : 矢2.ReadOnly = True

                '複数保険者ボタン制御
                複保.Visible = True : 複数保険者設定.Visible = True


            End If

            ' The first visit in a session builds default state: 処理F is 2 and the other flags are
            ' zero or empty. 選択F is grown one element at a time, so indexes 1 to 選択数 exist and are
            ' zero; index 0 is never set here.
            If Session("JMENU2") Is Nothing Then
                Mn.処理F = 2 : Mn.県計F = 0 : Mn.複保F = 0 : Mn.継続F = "" : Mn.再設F = 0
                For i As Integer = 1 To 選択数 Step 1
                    ReDim Preserve Mn.選択F(i) : Mn.選択F(i) = 0
                Next
                Session("JMENU2") = Mn
            Else
                Mn = CType(Session("JMENU2"), ClsCommon.MenuF)
                ' Saved selections are pushed back into the controls only when 再設F is 1. 処理F
                ' decides which single 処理 option is checked. Checkboxes are looked up by
                ' three-digit name, e.g. i=5 gives SEL_005, and any missing ones are skipped.
                If Mn.再設F = 1 Then
                    Select Case Mn.処理F
                        Case 1 : 処理1.Checked = True : 処理2.Checked = False : 処理3.Checked = False : 処理4.Checked = False : 処理5.Checked = False : 処理6.Checked = False
                        Case 2 : 処理1.Checked = False : 処理2.Checked = True : 処理3.Checked = False : 処理4.Checked = False : 処理5.Checked = False : 処理6.Checked = False
                        Case 3 : 処理1.Checked = False : 処理2.Checked = False : 処理3.Checked = True : 処理4.Checked = False : 処理5.Checked = False : 処理6.Checked = False
                        Case 4 : 処理1.Checked = False : 処理2.Checked = False : 処理3.Checked = False : 処理4.Checked = True : 処理5.Checked = False : 処理6.Checked = False
                        Case 5 : 処理1.Checked = False : 処理2.Checked = False : 処理3.Checked = False : 処理4.Checked = False : 処理5.Checked = True : 処理6.Checked = False
                        Case 6 : 処理1.Checked = False : 処理2.Checked = False : 処理3.Checked = False : 処理4.Checked = False : 処理5.Checked = False : 処理6.Checked = True
                    End Select
                    If Mn.複保F = 1 Then
                        複保.Checked = True
                    Else
                        複保.Checked = False
                    End If
                    For i As Integer = 1 To 選択数 Step 1
                        If TryCast(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                            If Mn.選択F(i) = 1 Then TryCast(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True
                        End If
                    Next
                End If

                ' Clearing 再設F before saving means a restore happens once; later loads keep the
                ' controls' own state until the flag is set again.
                Mn.再設F = 0
                Session("JMENU2") = Mn

            End If

            If gopt3 = "1" Or gopt3 = "2" Then gLock = SysLock_Get()

            ' Numbers from 1 to EdHcd市 select 区分コード 9, and numbers from StHcd組 to 887 select 13.
            ' The second test runs last, so it wins if the ranges overlap. A 率 of zero sets gJizen
            ' and shows 事前MSG.
            pR1 = "" : If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then pR1 = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 9"
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then pR1 = "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 13"
            If cm.Refer2("基礎率", "率", pR1, "") = 0 Then
                gJizen = 1 : 事前MSG.Visible = True
            Else
                事前MSG.Visible = False
            End If

            処理1.Enabled = False : 処理3.Enabled = False
            処理1.ForeColor = Color.Gray : 処理3.ForeColor = Color.Gray
            Prs_有無Set() : Prs_状況Set() : Prs_ボタンCtrl()

            pR2 = ""
            ' The msg value is split on commas and its first two parts go to JMsgBox2, e.g.
            ' msg=A,B passes A and B.
            If Not Request.QueryString("msg") Is Nothing Then pR2 = Request.QueryString("msg").ToString()
            If pR2 <> "" Then
                Dim wk As String() = Split(pR2, ",")
                JMsgBox2(wk(0), wk(1))
            End If

        Catch ex As Exception
            Dim S_IP As String = System.Web.HttpContext.Current.Request.UserHostAddress  'ｱｸｾｽ元IPｱﾄﾞﾚｽ
            Dim S_Browser = Request.Browser.Browser & Request.Browser.Version ' ﾌﾞﾗｳｻﾞの情報 
            Dim S_USER As String = guserid
            ' When guserid is empty, the USERID session value, if present, names the user in the
            ' log line.
            If S_USER = "" Then If Not Session("USERID") Is Nothing Then S_USER = Session("USERID")
            cm.LogWrite("USERIP=" + S_IP + " BROWSER=" + S_Browser + " USER=" + S_USER + " JMENU2_K721_Page_Load  " + ex.Source + ":" + ex.Message)
            JMsgBox("JMENU2_K721_Page_Load", ex.Message)
        End Try

    End Sub

End Class
