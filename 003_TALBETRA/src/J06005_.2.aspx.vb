' Holds per-request state for a partial ASP.NET page class; each request builds a new page object,
' so these fields restart at defaults on every postback.
Imports System.Data.SqlClient

Partial Public Class J06005画
    Inherits System.Web.UI.Page

    Dim guserid As String
    Dim gﾈﾝｹﾞﾂ As DateTime
    Dim gdiv As Integer
    Dim gmenu As String

    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String

    Dim pm As ClsCommon.Param_Struct

End Class
