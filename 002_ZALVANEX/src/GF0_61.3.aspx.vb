' Partial ASP.NET page class with instance fields and an empty constructor.
Option Strict On

Partial Public Class GF0画61
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' VB bound 8 gives nine elements, indices 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String
    '--
    Dim cm As New ClsCommon

    Public Sub New()
    End Sub
End Class
