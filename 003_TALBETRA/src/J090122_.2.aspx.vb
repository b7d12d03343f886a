' Declares the server controls and per-request state of an ASP.NET Web Forms page: labels for
' display, four text boxes for input and four buttons that trigger postbacks. The controls are
' declared WithEvents, so handlers anywhere in this partial class can attach to them with Handles
' clauses. The private fields carry values between the page's methods during a single request.
Imports System.Data.SqlClient

Partial Public Class J090122画
    Inherits System.Web.UI.Page

    Protected WithEvents Label386 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label387 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label388 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label389 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label391 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label392 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label393 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label394 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label395 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label397 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The four text boxes are the only input controls declared here, and their Text values are
    ''' posted back with each request.
    ''' </summary>
    Protected WithEvents J0551 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0552 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0553 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0554 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label403 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label404 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label405 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label406 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Each button causes a postback, and its Click event fires after the page's Load event in the
    ''' ASP.NET lifecycle.
    ''' </summary>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label201 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label203 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' ASP.NET creates a new Page instance for every request, so these fields start at Nothing, 0
    ''' or Date.MinValue on each postback unless assigned again.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date

    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer

    ''' <summary>
    ''' These fields are Strings, while the fields above them are Integers, so comparing one group
    ''' with the other needs an explicit conversion.
    ''' </summary>
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String

    Private gchkkey As String

End Class
