' ASP.NET page class holding a nine-element string array (indexes 0 to 8), a ClsCommon instance
' and a ClsCommon.Param_Struct value.
Partial Public Class J06004画
    Inherits System.Web.UI.Page

    Dim gupdchk(8) As String
    Dim cm As ClsCommon = New ClsCommon
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
