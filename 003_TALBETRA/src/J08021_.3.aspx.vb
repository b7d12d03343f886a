' Declares private fields of a partial ASP.NET page class; each request builds a new page
' instance, so these values do not persist across postbacks by themselves.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J08021画
    Inherits System.Web.UI.Page

    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' DateTime fields hold DateTime.MinValue until assigned.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As DateTime
    Private gﾈﾝﾄﾞ As DateTime

    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String

End Class
