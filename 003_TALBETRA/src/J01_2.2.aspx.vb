' Holds state for a Web Forms page; ASP.NET builds a new page object for each request, so these
' fields start at their default values every time.
Imports System.Data.SqlClient
Imports System.Web.UI

Partial Public Class J01画2
    Inherits System.Web.UI.Page

    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Date fields hold Date.MinValue until assigned.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer, gikbn2 As Integer, gikbn3 As Integer
    Dim gskbn1 As String, gskbn2 As String, gskbn3 As String

    Dim gchkkey As String

    'Param情報

End Class
