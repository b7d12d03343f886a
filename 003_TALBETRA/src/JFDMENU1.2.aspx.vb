' Declares the fields of a Web Forms page class; ASP.NET builds a new page instance for each
' request, so these initial values apply afresh every time.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.IO.Compression

Partial Public Class JFDMENU1
    Inherits System.Web.UI.Page

    Private SKIP_FLG As Boolean = False
    Private guserid As String = ""
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer = 0    '2016/3/8  道府県判定整数処理追加
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer = 0      '2016/2/4
    ''' <summary>
    ''' New DateTime with no arguments yields DateTime.MinValue (year 1), not the current date.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As New DateTime
    Private gﾈﾝﾄﾞ As New DateTime
    Private gｽｳﾁ1 As Integer = 0
    Private gｽｳﾁ16 As Integer = 0    '2016/11/11 北海道の時のスナップでのキーエラー対策
    Private gｽｳﾁ21 As Integer = 0
    Private gdiv As Integer = 0
    Private gmenu As String = ""
    Private gikbn1 As Integer = 0
    Private gikbn2 As Integer = 0
    Private gikbn3 As Integer = 0
    Dim gskbn1 As String = ""
    Dim gskbn2 As String = ""
    Dim gskbn3 As String = ""
    Dim gchkkey As String = ""
    ''' <summary>
    ''' New String(8) creates nine elements, indices 0 through 8, each Nothing until assigned.
    ''' </summary>
    Dim gupdchk As String() = New String(8) {}


    Dim cm As New ClsCommon

    Dim gopt2 As String = ""
    Dim gopt3 As String = ""

    Dim ky As New cls共有

End Class
