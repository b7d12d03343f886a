' Partial page class with per-instance fields; gupdchk holds nine entries, indexes 0 to 8.
Imports System.Data.OleDb
Imports System.Web.UI

Partial Public Class GC0画52
    Inherits System.Web.UI.Page

    '更新完了チェック用
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon     '自作関数（共通）資産

    ''' <summary>
    ''' Field initializers still run before this empty body.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
