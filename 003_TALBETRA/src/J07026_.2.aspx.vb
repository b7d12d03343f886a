' Declares the state fields of a Web Forms page: a user ID, two numbers, two dates, a mode code
' and category values.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms


Partial Public Class J07026画
    Inherits System.Web.UI.Page


    '変数宣言-----------------------------------------------------------------------

    Dim guserid As String
    ''' <summary>
    ''' Page fields reset to their defaults on every request, because ASP.NET builds a new page
    ''' instance each time.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date

    Dim gdiv As Integer    '0=参照　1=新規　2=修正　3=削除
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String

End Class
