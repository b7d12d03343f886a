' Partial ASP.NET page class holding per-instance state: a nine-slot string array starting as
' empty strings, and a ClsCommon object.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports System.Web.UI

Partial Public Class GB0画92
    Inherits System.Web.UI.Page

    '***************************************************
    '     使用するグローバル変数、クラス
    '***************************************************
    '更新チェック
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    '共通クラス
    Dim cm As New ClsCommon

    ''' <summary>
    ''' The empty body still runs the field initializers above, so each page instance gets its own
    ''' array and ClsCommon object.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
