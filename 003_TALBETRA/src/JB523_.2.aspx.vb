' Declares the form, buttons and labels of one ASP.NET page class, plus private date, integer and
' string fields that last only for the current request; the class holds field declarations only,
' with no methods.
Imports System.Data.SqlClient
Partial Public Class JB523画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ASP.NET assigns each control field to the markup control whose ID matches the field name, so
    ''' renaming a field without also renaming that ID leaves the field Nothing at run time.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1000 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents label1001 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label83 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label159 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Because this button is declared WithEvents, a handler can attach to it with a Handles
    ''' 登録ボタン.Click clause; dropping WithEvents would make any such clause fail to compile.
    ''' </summary>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label165 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label166 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' The page builds a new instance for each request, so this field and those below start from
    ''' their defaults on every postback: Date.MinValue here, 0 for the Integers and Nothing for the
    ''' Strings.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gdiv As Integer

    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    ''' <summary>
    ''' These String fields stay Nothing until assigned, so code that calls string methods on them
    ''' before assignment throws NullReferenceException.
    ''' </summary>
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    ''' <summary>
    ''' Plain private fields are not stored in view state, so any value compared on a later postback
    ''' must be set again during that request.
    ''' </summary>
    Private gchkkey As String

    ''更新チェック用

    '共通クラス

    '構造体

End Class
