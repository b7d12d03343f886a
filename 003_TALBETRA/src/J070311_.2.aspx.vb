' Declares private fields for a partial ASP.NET page class that imports PDF, data-access and
' encoding libraries but holds no logic here.
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Security.Permissions
Imports System.Web.Security.AntiXss


Partial Public Class J070311画
    Inherits System.Web.UI.Page

#Region " 変数定義 "
    ''' <summary>
    ''' ASP.NET creates a new page instance per request, so these fields start at defaults on every
    ''' postback.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gdiv As Integer        '自動追加用

    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
#End Region

End Class
