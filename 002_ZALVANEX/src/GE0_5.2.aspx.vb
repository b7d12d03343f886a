' ASP.NET page class holding two per-instance fields; its constructor does nothing.
Partial Public Class GE0画5
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine slots, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
