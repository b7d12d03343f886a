' Partial ASP.NET page class with per-instance fields and an empty constructor.
Imports System.Web.UI

Partial Public Class J06002画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine entries, indexes 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String
    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub
End Class
