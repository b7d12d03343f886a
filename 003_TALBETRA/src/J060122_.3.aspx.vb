' Partial ASP.NET page whose fields are created anew with each page instance.
Partial Public Class J060122画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine slots, indices 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
