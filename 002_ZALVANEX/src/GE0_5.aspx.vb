' Declares the server controls and per-request fields of a web page; the class is Partial and
' inherits Page, so these fields pair with controls that the page markup declares by matching ID,
' and any logic that fills or reads them lives in other parts of the class. No methods appear
' here, so no data or control flow is defined in this part.
Imports System.Data.OleDb
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Security.Cryptography

Partial Public Class GE0画5
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each WithEvents field is assigned by the page framework from the markup control with the
    ''' same ID, which lets event handlers in other parts of the class bind with Handles clauses;
    ''' renaming a field without renaming that ID leaves the field Nothing at run time.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' NENDO and TUKI are plain TextBoxes, separate from the 処理 and 前月参照 boxes below, and both are
    ''' bound by ID like every other control here.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 集計表 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' These five TextBoxes hold string input only; any year or month arithmetic needs an explicit
    ''' conversion, and empty or non-numeric text would make such a conversion fail.
    ''' </summary>
    Protected WithEvents 処理年度 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 処理年 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 処理月 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 前月参照年度 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 前月参照年月 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 年月 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The E-numbered TextBoxes are not in numeric order, but binding goes by ID alone, so
    ''' declaration order has no effect on which markup control each field receives.
    ''' </summary>
    Protected WithEvents E04 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E08 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E12 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E16 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E162 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E20 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E165 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E156 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E27 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E28 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E29 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E30 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E40 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E41 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E42 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E43 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E177 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E136 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E44 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E45 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E46 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E47 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E48 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E49 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E50 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E51 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E52 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E137 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E54 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E55 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E56 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E57 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E58 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E138 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E60 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E61 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E62 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E63 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E64 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E139 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E66 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E67 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E68 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E69 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E70 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E71 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E72 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E73 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E74 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E75 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E76 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E77 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E78 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E79 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E80 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E81 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E82 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E83 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E84 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents E85 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' A new Page instance is created for each request, so these fields start at their defaults
    ''' every time, including postbacks, unless code restores them from session, view state or the
    ''' query string.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' Integer fields default to 0 until assigned, so a 0 cannot be told apart from a value that
    ''' was never loaded.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' DateTime fields default to DateTime.MinValue, so comparing or formatting them before
    ''' assignment yields that minimum date instead of raising an error.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As DateTime
    Private gﾈﾝﾄﾞ As DateTime
    Private gdiv As Integer
    Private gmenu As String
    ''' <summary>
    ''' The three Integer fields and the three String fields form matching sets numbered 1 to 3; the
    ''' String ones default to Nothing, not to an empty string, so string methods called on them
    ''' before assignment throw.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    ''' <summary>
    ''' Dim at class level declares a Private field, giving pm the same access as the g-prefixed
    ''' fields above even though it is declared with a different keyword.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct
End Class
