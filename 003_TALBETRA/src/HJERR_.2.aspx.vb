Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class HJERR様
    Inherits System.Web.UI.Page

    '''<summary>
    '''KBN217 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN217 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN218 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN218 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN219 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN219 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN221 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN221 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN222 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN222 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN223 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN223 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN224 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN224 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN225 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN225 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN226 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN226 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN227 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN227 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN228 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN228 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN229 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN229 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN230 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN230 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN231 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN231 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN232 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN232 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN233 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN233 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN234 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN234 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN235 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN235 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN236 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN236 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN237 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN237 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN238 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN238 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN239 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN239 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN240 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN240 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN241 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN241 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN242 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN242 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN243 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN243 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN244 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN244 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN245 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN245 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN246 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN246 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN247 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN247 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN248 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN248 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN249 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN249 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN250 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN250 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN251 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN251 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN252 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN252 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN253 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN253 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN254 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN254 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN255 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN255 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN256 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN256 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN257 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN257 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN258 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN258 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN259 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN259 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN260 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN260 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN261 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN261 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN262 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN262 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN263 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN263 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN264 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN264 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN265 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN265 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN266 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN266 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN267 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN267 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN268 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN268 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN269 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN269 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN270 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN270 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN271 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN271 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN272 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents KBN272 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''終了 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''全エラー1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents 全エラー1 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''全エラー2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents 全エラー2 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''TCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label499 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents Label499 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label500 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''</remarks>
    Protected WithEvents Label500 As Global.System.Web.UI.WebControls.Label

    Dim guserid As String
    ''' <summary>
    ''' The prefecture and insurer codes are kept as integers; their leading zeros come back only
    ''' through the format strings used for display.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' The fiscal year is formatted as yyyyMMdd before it goes to GetWareki for the heading.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gmenu1 As String
    Dim gmenu2 As String   '追加 2014/05/12
    Dim gmenu3 As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' Redirect with only a URL ends the response by aborting the thread, so the copying
            ' below runs only when the session holds Param.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The session value must be a ClsCommon.Param_Struct; any other type makes CType throw
            ' here.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)

        End If
        ' A new page object is built for every request, so these fields are refilled from the
        ' session each time and hold nothing between postbacks.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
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

        ' All setup runs on the first request only. Postbacks do not reapply the heading, labels
        ' or control states, so they depend on the page keeping them between requests.
        If IsPostBack = False Then
            ' Only an exact, case-sensitive "H" selects the change-application heading; any other
            ' value, Nothing included, gives the annual-report heading.
            If gskbn1 = "H" Then
                見出し.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　変更申請チェック結果（様式別エラー有無）"
            Else
                見出し.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　実績報告チェック結果（様式別エラー有無）"
            End If
            ' Padding restores leading zeros lost in the Integer field, e.g. 7 becomes "07". A
            ' value wider than the pattern is not cut, so 123 stays "123".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' Here 5 becomes "005" and 1234 stays "1234".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The condition is built from the padded label text, so changing the format strings
            ' above changes the key passed to the lookup.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' The insurer name is looked up the same way, keyed on the three-digit code text.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            Dim i As Integer

            ' Every index from 1 to 272 needs all four controls (KBN, 様式, 正誤 and 詳細 with a
            ' three-digit suffix) on the page. If one is absent, FindControl returns Nothing and
            ' setting its property throws a NullReferenceException, which stops the whole first
            ' load. Page.FindControl looks only in the page's own naming container, so these
            ' controls must not sit inside another one.
            For i = 1 To 272
                CType(Page.FindControl("KBN" & i.ToString("000")), TextBox).ReadOnly = True
                ' The KBN boxes are read-only and hidden, so they take no user input and are not
                ' shown.
                CType(Page.FindControl("KBN" & i.ToString("000")), TextBox).Visible = False
                CType(Page.FindControl("様式" & i.ToString("000")), TextBox).ReadOnly = True
                CType(Page.FindControl("正誤" & i.ToString("000")), TextBox).ReadOnly = True
                ' Each details button starts disabled and grey; this is the state of every form
                ' before Data_Set runs.
                CType(Page.FindControl("詳細" & i.ToString("000")), Button).Enabled = False
                CType(Page.FindControl("詳細" & i.ToString("000")), Button).ForeColor = System.Drawing.Color.Gray
            Next


            ' Data_Set runs after the loop, so anything it sets on these controls overrides the
            ' read-only, hidden and disabled defaults. Moving it above the loop would wipe its
            ' results.
            Data_Set()
        End If


    End Sub

End Class
