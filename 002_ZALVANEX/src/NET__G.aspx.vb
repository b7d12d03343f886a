' Declares the server-side controls of an ASP.NET Web Forms page and a set of private fields, as
' one part of the partial class NET読選G. The framework links each Protected field to the control in
' the page markup whose ID matches the field name, so the fields can be used once the control tree
' is built. Every field is declared WithEvents, so another part of the class can attach handlers
' through Handles clauses. Values that must last from one postback to the next travel in the
' hidden fields, while the private fields at the end start over on each request.
Imports ZALVANEX.ClsCommon
Imports System.Web.UI
Imports System.Web

'=========================================================================================================
'[機能]      基幹業務データ連携システム
'[処理名]    基幹DB
'=========================================================================================================

Partial Public Class NET読選G
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' HtmlGenericControl is the type ASP.NET gives to a server-side HTML element that has no
    ''' dedicated control class. The field stays Nothing unless the markup holds an element with
    ''' this ID that is marked runat=server.
    ''' </summary>
    Protected WithEvents bodyid As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Web Forms allows only one server-side form per page, so every postback control declared
    ''' below has to sit inside this form for its value to be posted back.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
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
    ''' An UpdatePanel cannot run without a ScriptManager on the page, so this control must stay in
    ''' the markup ahead of UpdatePanel1.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    ''' <summary>
    ''' Postbacks started inside this panel refresh only its contents instead of the whole page, but
    ''' the full page life cycle still runs on the server for each of them.
    ''' </summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    ''' <summary>
    ''' Twenty check boxes follow, numbered 101 to 120. Because binding is by ID, renaming a field
    ''' here without renaming the matching markup control leaves the field Nothing at run time.
    ''' </summary>
    Protected WithEvents 読込Ｆ101 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ102 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ103 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ104 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ105 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ106 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ107 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ108 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ109 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ110 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ111 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ112 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ113 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ114 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ115 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ116 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ117 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ118 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ119 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 読込Ｆ120 As Global.System.Web.UI.WebControls.CheckBox
    ''' <summary>
    ''' Nineteen text boxes follow, numbered 101 to 119. As server controls, their Text is restored
    ''' from the posted form on each postback.
    ''' </summary>
    Protected WithEvents SELNM101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM103 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM104 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM105 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM106 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM107 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM108 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM109 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM110 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM111 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM112 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM113 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM114 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM115 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM116 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM117 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM118 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents SELNM119 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' This group of fourteen text boxes is numbered 207 to 220, while the next group of twenty
    ''' runs from 201 to 220. Code that walks both groups by number has to respect the different
    ''' ranges.
    ''' </summary>
    Protected WithEvents 存在有無207 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 存在有無208 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 存在有無209 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 存在有無210 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 存在有無211 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 存在有無212 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 存在有無213 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 存在有無214 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 存在有無215 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 存在有無216 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 存在有無217 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 存在有無218 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 存在有無219 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 存在有無220 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無201 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無202 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無203 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無204 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無205 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無206 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無207 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無208 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無209 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無210 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無211 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無212 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無213 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無214 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無215 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無216 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無217 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無218 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無219 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 圧縮有無220 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Each button posts the form back. Because the field is WithEvents, a Handles clause such as
    ''' Handles 実行ボタン.Click in another part of the class can wire the click without any markup
    ''' attribute.
    ''' </summary>
    Protected WithEvents 実行ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 前頁ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 次頁ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 全選択 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 全解除 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 中断ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label302 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label303 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Hidden fields send their Value to the browser and get it back with the form on postback.
    ''' This lets them carry state across requests in a way the private fields below cannot.
    ''' </summary>
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents TCD_INI As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents TUKIS As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents TUKIE As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents NOW_PAGE As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents TOP_HCD As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents LAST_HCD As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents MSG_STR As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents MSG_KBN As Global.System.Web.UI.WebControls.HiddenField

#Region "メンバー変数"
    ''' <summary>
    ''' A new page instance is built for every request, so these fields begin at their defaults each
    ''' time: Nothing for the strings and 0 for the integers.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Date fields start at Date.MinValue, which is midnight on 1/1/0001, rather than Nothing. A
    ''' check for an unset value must therefore compare against Date.MinValue.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String

#End Region

End Class
