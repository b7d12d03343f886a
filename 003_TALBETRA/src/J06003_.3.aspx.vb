' ASP.NET page class holding a string array and a ClsCommon instance.
Partial Public Class J06003画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indices 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon '共通モジュール

    Public Sub New()
    End Sub

End Class
