' Declares per-request fields for a partial ASP.NET page; each request builds a new page, so these
' values do not persist between postbacks.
Imports System.Web.UI

Partial Public Class JT022画62
    Inherits System.Web.UI.Page

    Dim guserid As String

    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String

    ''' <summary>
    ''' Unassigned, these integers read as 0 and the strings as Nothing.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String

End Class
