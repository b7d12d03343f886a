' ASP.NET page partial class with two instance fields and an empty constructor.
Partial Public Class J07031画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine slots, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As ClsCommon = New ClsCommon

    Public Sub New()
    End Sub

End Class
