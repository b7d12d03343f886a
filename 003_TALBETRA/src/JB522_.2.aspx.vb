' Holds private page-level state: a user id, integer codes, two dates, and integer and string
' values.
Partial Public Class JB522画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' A new Page instance handles each request, so every field below starts at Nothing, 0 or
    ''' Date.MinValue each time.
    ''' </summary>
    Private guserid As String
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
