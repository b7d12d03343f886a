' ASP.NET page holding per-request fields, with an empty constructor.
Partial Public Class J06032画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon                                                         '共通クラス

    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
