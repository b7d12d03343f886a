' Partial ASP.NET page holding a nine-element string array (indices 0–8) and per-instance
' ClsCommon and Param_Struct objects.
Partial Public Class JB523画
    Inherits System.Web.UI.Page

    Private gupdchk As String() = New String(8) {}
    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
