' Declares instance fields for the J05画 ASP.NET page, with no logic of its own.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
''' <summary>
''' J05画
''' </summary>
Partial Public Class J05画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ASP.NET creates a new page object for each request, so these fields start at Nothing or zero
    ''' on every postback.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Until assigned, Date fields hold the default Date value.
    ''' </summary>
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
