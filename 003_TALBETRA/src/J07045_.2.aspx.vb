' Declares private state for an ASP.NET page class, with no methods here; three category values
' are held both as integers and as strings.
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Data.SqlClient

Partial Public Class J07045画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ASP.NET creates a new page instance for each request, so these fields start at
    ''' Date.MinValue, 0 or Nothing on every postback unless assigned again.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date  '年月
    Private gdiv As Int32   '**ﾒﾆｭｰ遷移時のｲﾍﾞﾝﾄﾌﾗｸﾞ(0:初期ﾛｰﾄﾞ,1:新規ﾃﾞｰﾀ表示,2:更新ﾃﾞｰﾀ表示)
    Private gikbn1 As Int32     '申請区分(整数)
    Private gikbn2 As Int32     '申請区分(整数)
    Private gikbn3 As Int32     '申請区分(整数)
    Private gskbn1 As String    '申請区分(文字)
    Private gskbn2 As String    '申請区分(文字)
    Private gskbn3 As String    '申請区分(文字)
    Private gchkkey As String

End Class
