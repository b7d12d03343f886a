' ASP.NET page class holding per-request fields and an empty constructor.
Imports System.Web.UI

Partial Class GC0画53
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine slots, indices 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
