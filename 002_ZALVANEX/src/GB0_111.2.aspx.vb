' Holds private state for a partial ASP.NET page; each request gets a new page instance, so these
' fields start fresh every time.
Imports System.Data.SqlClient

Partial Public Class GB0画111
    Inherits System.Web.UI.Page

    '変数宣言
    Private guserid As String
    ''' <summary>
    ''' Until assigned, Integer fields hold 0, Date fields Date.MinValue, and String fields Nothing.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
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
