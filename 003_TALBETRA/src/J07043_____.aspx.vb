' ASP.NET page class whose fields are created anew for each page instance.
Partial Public Class J07043画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indexes 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String

    Dim cm As New ClsCommon()
    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
