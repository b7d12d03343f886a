' Declares the server controls and per-request fields of an ASP.NET Web Forms page: text boxes,
' radio buttons, action buttons, a modal popup and hidden fields. The controls are declared
' WithEvents so that event handlers can attach to them with Handles clauses. The hidden fields
' hold values that travel with each form post and are restored on the next request. The Private
' g-prefixed fields start empty on every request, because a new Page instance is created each
' time. The constants fix integer ranges that the page's code can check against.
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Data.SqlClient

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The framework assigns each control built from the markup to the field with the same name as
    ''' its ID. If a field is renamed without also changing the markup ID, the field stays Nothing
    ''' and any Handles clause that uses it has nothing to attach to.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 事前MSG As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 留意 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ヘルプ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents データ入出力 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 転記元確認 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 集計チェック As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 進行状況確認 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 事業名設定 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' The UpdatePanel and the AjaxControlToolkit extender below both depend on a ScriptManager,
    ''' and a page may contain only one. Removing this control or adding a second one makes the page
    ''' fail at runtime.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    ''' <summary>
    ''' Postbacks raised from controls inside this panel refresh only the panel's content, not the
    ''' whole page. The full page lifecycle still runs on the server for each of them.
    ''' </summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ﾁｪｯｸ日時 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 印刷日時 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 処理1 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理2 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理3 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理4 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理5 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理6 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 状況1 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 状況2 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 状況3 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 矢1 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 矢2 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 様03 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様04 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年B As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C1 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C2 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C3 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年CB As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年G As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様0500 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様0500H As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様0501 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様0501H As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様0502 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様0502H As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070110F As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070110FZ As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' A ModalPopupExtender shows its target panel modally in the browser, which blocks the rest of
    ''' the page until the panel is hidden. It only works while ScriptManager1 is present.
    ''' </summary>
    Protected WithEvents 実行中 As Global.AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents 実行中Dialog As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents panel99 As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents Button3 As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' The value of each HiddenField is rendered into the page and posted back with the form. This
    ''' is how these fields can carry state from one request to the next, which the Private fields
    ''' below cannot do.
    ''' </summary>
    Protected WithEvents userid As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents menu As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 年度_SV As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents TCD_SV As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents HCD_SV As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents HNM_SV As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 処理 As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents DWNAME As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents DWPATH As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 様式 As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents CSV As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents MSG_STR As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents MSG_KBN As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 様式名称 As Global.System.Web.UI.WebControls.HiddenField

    'ユーザーID
    Private guserid As String
    ''' <summary>
    ''' These fields are reset to their default values (0, Nothing, or Date.MinValue) on every
    ''' request. Any value they need must be reloaded on each request, for example from the hidden
    ''' fields or session, before it is read.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer

    ''' <summary>
    ''' These string and integer fields start as Nothing and 0 on each request, the same as the
    ''' fields above.
    ''' </summary>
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
    Private gchkkey As String    'rev 20170309  

    ''' <summary>
    ''' The start and end constants read as pairs that bound the full code range, from 1 through
    ''' 887.
    ''' </summary>
    Private Const StHcd全 As Integer = 1
    Private Const EdHcd全 As Integer = 887

    ''' <summary>
    ''' The 市 range and the 組 range divide the full range with no gap and no overlap. 市 covers 1
    ''' through 299, which is 299 values, and 組 covers 300 through 887, which is 588 values.
    ''' Together that makes 887 values, matching StHcd全 through EdHcd全. If one boundary changes, the
    ''' neighbouring constant must move with it to keep that split.
    ''' </summary>
    Private Const StHcd市 As Integer = 1
    Private Const EdHcd市 As Integer = 299
    Private Const StHcd組 As Integer = 300
    Private Const EdHcd組 As Integer = 887

    Private Const 選択数 As Integer = 253

End Class
