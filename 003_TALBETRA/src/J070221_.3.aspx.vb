' ASP.NET page part holding a string array and one ClsCommon instance.
Partial Public Class J070221画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indices 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon

    Public Sub New()
    End Sub
End Class
