' Web Forms page class holding per-page fields; its constructor does nothing.
Partial Public Class HT012画51
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' VB array bounds are inclusive, so this holds nine elements.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
