' Partial web page declaring a nine-element string array, ClsCommon objects, and an empty
' constructor.
Partial Public Class GF0画52
    Inherits System.Web.UI.Page

    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
