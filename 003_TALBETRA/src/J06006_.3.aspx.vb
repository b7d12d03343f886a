' ASP.NET page whose instance, created per request, holds a nine-slot string array, a ClsCommon
' object and a Param_Struct value.
Partial Public Class J06006画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indexed 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub
End Class
