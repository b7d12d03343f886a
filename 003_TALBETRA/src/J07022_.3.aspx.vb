' Partial ASP.NET page class holding per-instance fields, including a ClsCommon instance, with an
' empty constructor.
Imports System.Data.SqlClient
Imports System.Dynamic
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07022画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' In VB the bound 8 gives nine elements, indices 0 through 8, each initially Nothing.
    ''' </summary>
    Private gupdchk(8) As String

    'パラメータMapper用構造体
    '共通処理クラスのインスタンス
    Dim cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
