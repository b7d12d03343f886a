' Declares the server controls and the private working fields of an ASP.NET web page. The form
' holds several groups of text boxes and check boxes with matching numeric suffixes, four command
' buttons, and hidden fields whose values go out with the page and come back on every postback. A
' ScriptManager and an UpdatePanel allow partial postbacks that re-render only the panel's
' content. The Private fields below the controls belong to one page instance, which lives for a
' single request, so they must be refilled on each request before use.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports ZALVANEX.ClsCommon

Partial Public Class 報告選択GF
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Typed as HtmlGenericControl, the page's body element can be reached from server code, for
    ''' example to add attributes when the page is rendered.
    ''' </summary>
    Protected WithEvents bodyid As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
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
    ''' An UpdatePanel only works when a ScriptManager is on the page. Removing ScriptManager1 makes
    ''' UpdatePanel1 raise an error instead of posting back partially.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    ''' <summary>
    ''' Controls inside this panel post back asynchronously, and only the panel's markup is sent
    ''' back. Anything a partial postback changes outside the panel is not refreshed in the browser.
    ''' </summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    ''' <summary>
    ''' HCD101 to HCD122 are twenty-two text boxes. Their suffix range matches HNM101 to HNM122, so
    ''' any one suffix from 101 to 122 selects exactly one control of each group.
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
    ''' There are twenty-two of these as well, using the same 101 to 122 suffixes as the HCD group.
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
    ''' Only six check boxes exist, with suffixes 101 to 106. The text-box groups run to 122, so
    ''' code that reaches for G_FPD107 or higher finds no control.
    ''' </summary>
    Protected WithEvents G_FPD101 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents G_FPD102 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents G_FPD103 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents G_FPD104 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents G_FPD105 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents G_FPD106 As Global.System.Web.UI.WebControls.CheckBox
    ''' <summary>
    ''' These five text boxes use suffixes 318 to 322. Those are the same numbers as the last five
    ''' of the 印刷F301 to 印刷F322 group.
    ''' </summary>
    Protected WithEvents G_FPDV318 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents G_FPDV319 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents G_FPDV320 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents G_FPDV321 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents G_FPDV322 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' The 印刷F group holds twenty-two text boxes, suffixes 301 to 322. That is the HCD range
    ''' shifted by 200, so 101 + 200 = 301 and 122 + 200 = 322.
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
    Protected WithEvents Label348 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label349 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' WithEvents lets handler methods bind to these four buttons through Handles clauses. If a
    ''' button is removed from the markup, those clauses no longer compile.
    ''' </summary>
    Protected WithEvents 実行ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 前頁 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 次頁 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 中断ボタン As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' A HiddenField's value is sent back with the form. Unlike the Private fields below, these
    ''' values survive round trips between postbacks. Each value is a string, so numbers stored here
    ''' must be parsed when read back.
    ''' </summary>
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents TCD_INI As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents NOW_PAGE As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents TOP_HCD As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents LAST_HCD As Global.System.Web.UI.WebControls.HiddenField
    ''' <summary>
    ''' MSG_STR and MSG_KBN are rendered as hidden inputs in the page markup, so client script can
    ''' read whatever server code writes into them.
    ''' </summary>
    Protected WithEvents MSG_STR As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents MSG_KBN As Global.System.Web.UI.WebControls.HiddenField

    '### グローバル変数 ###
    Private guserid As String
    ''' <summary>
    ''' A fresh page instance serves each request, postbacks included. This Integer therefore starts
    ''' at 0 every time until code assigns it.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer '都道府県コード
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer     '保険者番号
    ''' <summary>
    ''' Both date fields are DateTime, which is a value type. Until assigned they hold
    ''' DateTime.MinValue, never Nothing, so a check for "not set" has to compare against MinValue.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As DateTime          '年月
    Private gﾈﾝﾄﾞ As DateTime           '年度
    ''' <summary>
    ''' gdiv is an Integer that defaults to 0, and gmenu is a String that stays Nothing until
    ''' assigned.
    ''' </summary>
    Private gdiv As Integer
    Private gmenu As String
    ''' <summary>
    ''' gikbn1 to gikbn3 are Integers and gskbn1 to gskbn3 are Strings, numbered 1 to 3 in parallel.
    ''' Each resets to 0 or to Nothing on every request.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' Like the other String fields, gchkkey is Nothing until assigned, so calling a member on it
    ''' before assignment throws NullReferenceException.
    ''' </summary>
    Private gchkkey As String

End Class
