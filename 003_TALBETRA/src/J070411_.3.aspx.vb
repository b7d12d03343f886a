' ASP.NET page part holding ClsCommon helper and parameter state per request.
Partial Public Class J070411画

    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Bound 8 means nine slots, indexed 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As ClsCommon = New ClsCommon()
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct()

    Public Sub New()
    End Sub

End Class
