' Declares, as one part of a partial page class, the server controls of a web form and the private
' per-request state that its event code shares. Option Explicit and Option Strict require every
' variable to be declared and every narrowing conversion, such as text box text into the Integer
' or DateTime fields, to be written out explicitly.
Option Explicit On
Option Strict On
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.Page
Imports System.Web.HttpServerUtility
Imports System.Web.HttpResponse


Partial Public Class JMENU3
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each field must keep the same name as the ID of its server control, because ASP.NET assigns
    ''' the parsed control to the field with that name; renaming only the field leaves it Nothing at
    ''' run time.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 業務内容 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 留意 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ヘルプ As Global.System.Web.UI.WebControls.Button
    Protected WithEvents データ出力 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 保険者処理 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 進行状況確認 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' An UpdatePanel needs a ScriptManager on the same page, so removing ScriptManager1 breaks
    ''' UpdatePanel1 and the partial-page postbacks it carries.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents ﾁｪｯｸ日時 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 印刷日時 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The five 処理 radio buttons match the five 状況 text boxes by number, but there are only four 矢
    ''' boxes, so code that indexes all three sets by one number must stop at 4 for 矢.
    ''' </summary>
    Protected WithEvents 処理1 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理2 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理3 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理4 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 処理5 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 状況1 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 状況2 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 状況3 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 状況4 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 状況5 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 矢1 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 矢2 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 矢3 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 矢4 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' These fifteen buttons form a grid of five prefixes, B, C1, C2, C3 and CB, each with a 県, 市
    ''' and 組 variant.
    ''' </summary>
    Protected WithEvents 年B県 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年B市 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年B組 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C1県 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C1市 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C1組 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C2県 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C2市 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C2組 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C3県 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C3市 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年C3組 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年CB県 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年CB市 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 年CB組 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 別0401 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 別0402 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 別0403 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 別0404 As Global.System.Web.UI.WebControls.Button

    ''' <summary>
    ''' These are instance fields of a Page object created anew for every request, so any value set
    ''' here is lost between postbacks unless it is reassigned or kept in view state or session.
    ''' </summary>
    Private guserid As String  'ﾛｸﾞｲﾝ名
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer  '当該都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer  '当該保険者番号
    ''' <summary>
    ''' Until they are assigned, the DateTime fields hold DateTime.MinValue and the Integer fields
    ''' hold 0, because value types cannot be Nothing.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As DateTime  '当該現在年月
    Private gﾈﾝﾄﾞ As DateTime  '当該年度
    Private gdiv As Integer  '個人＝1

    ''' <summary>
    ''' Until they are assigned, the String fields are Nothing; VB's = operator treats Nothing as
    ''' equal to an empty string, but calling a String method on one throws.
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

    Private gchkkey As String

    Private pm As ClsCommon.Param_Struct
    Private Mn As ClsCommon.MenuF
    Private LogHNM As String
    Private Psel As ClsCommon.PriSel_Struct

    ''' <summary>
    ''' As a Const, 90 is fixed when the code is compiled and is placed directly wherever 選択数 is
    ''' used.
    ''' </summary>
    Private Const 選択数 As Integer = 90


End Class
