' Partial web page class holding per-instance fields; its constructor does nothing.
Partial Public Class J060121画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine slots, indexes 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub
End Class
