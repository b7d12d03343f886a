' Holds private per-request fields for an ASP.NET page; Option Strict Off permits implicit
' narrowing conversions and late binding.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Security.Principal.WindowsIdentity
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.HttpServerUtility

Partial Public Class J05H画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' ASP.NET creates a new page object for each request, so these fields reset on every postback
    ''' unless their values are saved elsewhere.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String

End Class
