' Declares fields for an ASP.NET page class and leaves each at its type's default until assigned.
Imports System.Data.SqlClient

Public Partial Class J07034画
    Inherits System.Web.UI.Page

    '変数
    '共通用ユーザＩＤ
    Dim guserid As String


    ''' <summary>
    ''' Each request gets a new page instance, so these fields lose their values between postbacks.
    ''' </summary>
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

    'クラス初期化


End Class
