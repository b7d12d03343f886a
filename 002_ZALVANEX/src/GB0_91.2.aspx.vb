' Holds a web page's working values as fields: a user id, integers, dates, strings and a ClsCommon
' parameter structure.
Imports System.Data.Sql
Imports System.Data.SqlClient

Partial Public Class GB0画91
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fields declared with Dim are private, and each request gets a new page object, so these
    ''' values do not persist across postbacks.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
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

    Dim pm As ClsCommon.Param_Struct

End Class
