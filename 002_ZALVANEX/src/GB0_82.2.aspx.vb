' Holds instance fields for an ASP.NET Web Forms page: strings, integers, dates and a common
' parameter structure.
Imports System.Data.SqlClient

Partial Public Class GB0画82
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each request builds a new page object, so these fields start as Nothing strings, zero
    ''' integers and Date.MinValue dates until assigned.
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

    '共通クラスのインスタンス
    Dim pm As ClsCommon.Param_Struct

End Class
