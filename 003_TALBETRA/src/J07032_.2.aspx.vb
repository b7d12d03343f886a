' Declares a web page's working values as fields. ASP.NET creates a new Page object for each
' request, so these fields start empty every request.
Imports System.Data.SqlClient

Partial Public Class J07032画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' At class level, Dim makes the field Private.
    ''' </summary>
    Dim guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Dim gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String

End Class
