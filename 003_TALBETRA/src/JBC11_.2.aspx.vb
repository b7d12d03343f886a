' Declares the private fields of an ASP.NET Web Forms page class. Each page instance starts them
' at type defaults, so they keep no values between requests.
Imports System.Web
Imports System.Data.SqlClient

Partial Public Class JBC11画
    Inherits System.Web.UI.Page

    Dim guserid As String           'ログインユーザーＩＤ
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    'クラスのインスタンス宣言
    'パラメータ構造体の宣言

End Class
