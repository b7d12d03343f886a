' Web Forms page class; this part only declares two per-instance fields.
Partial Public Class J070221F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indices 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
End Class
