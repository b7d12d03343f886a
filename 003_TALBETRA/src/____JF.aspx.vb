' Declares the server controls and per-request fields of an ASP.NET Web Forms page. Because the
' class is Partial, its members merge with every other Partial declaration of 報告選択JF into one page
' class. Each control field is Protected WithEvents, so a method of the class can bind to that
' control's events with a Handles clause. When the page is built, ASP.NET assigns each control to
' the field whose name equals its ID. Values that must survive a postback live in the HiddenField
' controls, because the plain Dim fields start over on every request.
Partial Public Class 報告選択JF
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' bodyid and form1 are HTML elements run as server controls; if a field is renamed without
    ''' renaming the matching ID, the field stays Nothing at run time.
    ''' </summary>
    Protected WithEvents bodyid As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' ButtonDefault is a Button, so a click posts the form back and raises its Click event for any
    ''' Handles clause bound to this field.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' Label text set on the server is kept in view state, so a value written once is still there
    ''' on later postbacks unless view state is off for that label.
    ''' </summary>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' UpdatePanel1 needs ScriptManager1 on the same page, or the page fails when it loads. A
    ''' postback from a control inside the panel redraws only the panel's content.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    ''' <summary>
    ''' HCD101 to HCD122 are 22 text boxes with the same suffixes, 101 to 122, as HNM101 to HNM122
    ''' below.
    ''' </summary>
    Protected WithEvents HCD101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD103 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD104 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD105 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD106 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD107 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD108 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD109 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD110 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD111 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD112 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD113 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD114 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD115 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD116 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD117 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD118 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD119 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD120 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD121 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HCD122 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Each text box's Text comes back from the browser on postback, so a value set on the server
    ''' can be replaced by what the user typed.
    ''' </summary>
    Protected WithEvents HNM101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM103 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM104 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM105 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM106 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM107 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM108 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM109 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM110 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM111 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM112 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM113 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM114 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM115 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM116 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM117 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM118 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM119 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM120 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM121 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM122 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' J_FPD101 to J_FPD106 are six check boxes. Checked is read from the posted form, and an
    ''' unchecked box sends nothing, so it reads False after a postback.
    ''' </summary>
    Protected WithEvents J_FPD101 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents J_FPD102 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents J_FPD103 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents J_FPD104 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents J_FPD105 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents J_FPD106 As Global.System.Web.UI.WebControls.CheckBox

    ''' <summary>
    ''' J_FPDV318 to J_FPDV322 are five text boxes whose suffixes match the last five of 印刷F301 to
    ''' 印刷F322.
    ''' </summary>
    Protected WithEvents J_FPDV318 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J_FPDV319 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J_FPDV320 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J_FPDV321 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J_FPDV322 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' 印刷F301 to 印刷F322 are 22 text boxes, the same count as each of the HCD and HNM groups.
    ''' </summary>
    Protected WithEvents 印刷F301 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F302 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F303 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F304 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F305 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F306 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F307 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F308 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F309 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F310 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F311 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F312 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F313 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F314 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F315 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F316 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F317 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F318 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F319 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F320 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F321 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 印刷F322 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' TCD and TNM are Labels, not inputs. The browser never posts their text, so on postback their
    ''' values come only from view state.
    ''' </summary>
    Protected WithEvents Label348 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label349 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Each of these four buttons posts the form back. Its Click handler runs after the page's Load
    ''' event, so code in Load still sees the state from before the click is handled.
    ''' </summary>
    Protected WithEvents 実行ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 前頁 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 次頁 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 中断ボタン As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' A HiddenField round-trips its Value through the browser on each postback. Value is always a
    ''' String, so a number or date stored here has to be converted when it is read back.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents TCD_INI As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents NOW_PAGE As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents TOP_HCD As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents LAST_HCD As Global.System.Web.UI.WebControls.HiddenField
    ''' <summary>
    ''' MSG_STR and MSG_KBN are hidden fields as well, so a value set on the server is rendered into
    ''' the page, where client script can read it.
    ''' </summary>
    Protected WithEvents MSG_STR As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents MSG_KBN As Global.System.Web.UI.WebControls.HiddenField

    ''' <summary>
    ''' These Dim fields are Private. ASP.NET creates a new page instance for each request, so they
    ''' hold values only during the request that sets them and start again at their defaults on the
    ''' next postback.
    ''' </summary>
    Dim guserid As String '// ログインユーザー
    ''' <summary>
    ''' Until assigned in the current request, these Integers are 0.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' An unassigned Date holds the minimum Date value, not Nothing, so a "not set" check has to
    ''' compare against that value.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer

    ''' <summary>
    ''' The String fields start as Nothing, so String.IsNullOrEmpty covers both the unassigned and
    ''' the empty case. The three Integer and three String fields below come in pairs, sharing the
    ''' suffixes 1 to 3.
    ''' </summary>
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    ''' <summary>
    ''' gchkkey is a String like gmenu, so it is Nothing at the start of every request until code in
    ''' the class assigns it.
    ''' </summary>
    Dim gchkkey As String

End Class
