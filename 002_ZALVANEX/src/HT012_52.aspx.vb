' Declares the page-level fields of an ASP.NET Web Forms page. A new page instance is created for
' each request, so these values reset on every request unless the page restores them.
Imports System.Data.SqlClient
Partial Public Class HT012画52
    Inherits System.Web.UI.Page

    '共通
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As DateTime
    Dim gﾈﾝﾄﾞ As DateTime
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String        '第１選択
    Dim gskbn2 As String        '第２選択
    Dim gskbn3 As String        '第３選択

    Dim gchkkey As String
    Dim pm As ClsCommon.Param_Struct
End Class
