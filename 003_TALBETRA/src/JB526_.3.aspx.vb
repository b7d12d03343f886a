' Partial ASP.NET page class holding fields shared by its other parts.
Option Explicit On
Imports System.Data.OleDb
Partial Public Class JB526画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Nine slots, indexes 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String
    Dim cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
