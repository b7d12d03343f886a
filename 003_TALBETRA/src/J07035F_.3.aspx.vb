' Declares per-instance fields for this partial web page class.
Option Explicit On

Imports System.Data.Sql
Imports System.Data.SqlClient

Partial Public Class J07035F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indexed 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String                                            '更新チェック
    Dim cm As New ClsCommon                                             'ｸﾗｽ宣言

    Public Sub New()
    End Sub

End Class
