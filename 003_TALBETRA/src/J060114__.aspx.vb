' Declares private fields for an ASP.NET page; each request creates a new page instance, so these
' values don't survive postbacks.
Imports System.Data.SqlClient

Partial Public Class J060114画
    Inherits System.Web.UI.Page

    Private guserid As String
    Private gﾈﾝｹﾞﾂ As Date    '年月

    Private gdiv As Integer
    Private gmenu As String

    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String        '共通キー

End Class
