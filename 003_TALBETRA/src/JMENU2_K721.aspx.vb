' Declares the server-side half of a Web Forms page: a protected WithEvents field for each markup
' control, private fields for per-request state, and integer bounds for code ranges. Text boxes,
' radio buttons, checkboxes and buttons carry user input and commands. Hidden fields carry values,
' download names and paths, and message text and kind across postbacks. Two UpdatePanels allow
' partial-page postbacks, which need the ScriptManager, and a ModalPopupExtender works with the
' panels. ASP.NET builds a new page instance for each request, so the private fields start empty
' each time and anything meant to last must travel through the hidden fields or another store.
Imports System.Web
Imports System.Web.Optimization
Imports System.Web.Security.AntiXss
Imports System.Web.Script.Serialization
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.EntityFramework
Imports Microsoft.AspNet.Identity.Owin
Imports System.Data.SqlClient

Partial Public Class JMENU2_K721
    Inherits System.Web.UI.Page

#Region "画面コントロール"
    ''' <summary>
    ''' Each field name must match a control ID in the page markup, because the page parser assigns
    ''' each control to the field of the same name. WithEvents lets handlers attach with a Handles
    ''' clause. If only one side is renamed, the field stays Nothing at run time, or the handler no
    ''' longer binds.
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
    Protected WithEvents 事業名設定 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' ScriptManager1 must be on the page for UpdatePanel1, UpdatePanel2 and the AjaxControlToolkit
    ''' extender to emit their client script. Without it those controls throw when the page renders.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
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
    ''' <summary>
    ''' The form buttons come in sets per number: an F, an FZ and a plain variant for 070211 through
    ''' 070216, but only an F variant for 070217.
    ''' </summary>
    Protected WithEvents 様070211F As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070211FZ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070211 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070212F As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070212FZ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070212 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070213F As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070213FZ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070213 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070214F As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070214FZ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070214 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070215F As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070215FZ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070215 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070216F As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070216FZ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070216 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様070217F As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' The SEL_ checkbox numbers have gaps (053–055, 199–207, 240–242). Code that maps a number to
    ''' a checkbox cannot assume one continuous run.
    ''' </summary>
    Protected WithEvents SEL_053 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_054 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_055 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_199 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_200 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_201 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_202 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_203 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_204 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_205 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_206 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_207 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_240 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_241 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents SEL_242 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 複保 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 複数保険者設定 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 一括処理 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents DummyButton As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 実行中 As Global.AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents 実行中Dialog As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents panel99 As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents Button3 As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' Hidden fields are rendered into the form and posted back with it, so their values survive
    ''' between requests where the private fields below do not. Client script can also read and set
    ''' them.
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
    ''' <summary>
    ''' MSG_STR and MSG_KBN hold a message text and a kind value side by side. A value set on the
    ''' server is therefore still in the page when the response reaches the browser.
    ''' </summary>
    Protected WithEvents MSG_STR As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents MSG_KBN As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 様式名称 As Global.System.Web.UI.WebControls.HiddenField
#End Region

#Region "変数定義(共通）"

    ''' <summary>
    ''' These fields belong to one page instance and start at their defaults on every request.
    ''' Nothing in them outlives a postback unless it is set again.
    ''' </summary>
    Private guserid As String                   'ログインユーザーＩＤ
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer          '事業主体ID
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer             '所属保険者ID
    ''' <summary>
    ''' Both the month and the fiscal year are held as DateTime. The year is therefore a full date
    ''' value rather than a bare year number, and comparisons with it compare whole dates.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As DateTime                  '年月
    Private gﾈﾝﾄﾞ As DateTime                  '年度
    Private gdiv As Integer                     '表示区分
    Private gmenu As String                     '選択メニュー（遷移元）
    Private gmenu1 As String                    '事業名 大メニュー
    Private gmenu2 As String                    '事業 中メニュー
    Private gmenu3 As String                    '選択メニュー（自身）
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String                   '会社コード（記号）


#End Region

#Region "画面項目名（都道府県用）"
    ' 都道府県系データ （StHcd00-EdHcd00 都道府県、StHcd01-EdHcd01 市、StHcd02-EdHcd02 組合 StHcd00 * 100 + StHcd02=StHcd01)
    Const StHcd全 = 1
    ''' <summary>
    ''' Read as start/end pairs, the full span runs from 1 to 887 and the city span from 1 to 299.
    ''' The two spans share their start value, so every code in the city span also lies inside the
    ''' full span. By the composition rule in the note above, StHcd00 = 12 and StHcd02 = 34 give
    ''' StHcd01 = 12 * 100 + 34 = 1234.
    ''' </summary>
    Const EdHcd全 = 887
    Const StHcd市 = 1
    Const EdHcd市 = 299
    ''' <summary>
    ''' EdHcd組 equals EdHcd全, so the 組 span ends exactly where the full span ends. Only an end bound
    ''' is declared for 組.
    ''' </summary>
    Const EdHcd組 = 887

#End Region



#Region "共通構造体"

#End Region

#Region "定数定義"
    ''' <summary>
    ''' 選択画面用（共通クラス処理用）
    ''' </summary>
    ''' <remarks></remarks>

#End Region

End Class
