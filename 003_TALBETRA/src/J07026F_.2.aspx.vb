' Holds page-level state for a partial ASP.NET Web Forms page.
Partial Public Class J07026F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' VB bounds are inclusive: nine elements, indexes 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub
End Class
