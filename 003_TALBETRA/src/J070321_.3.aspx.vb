' Partial ASP.NET page class with two per-page-instance fields and an empty constructor.
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class J070321画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indexed 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    '共通処理クラスのインスタンス生成
    Dim cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
