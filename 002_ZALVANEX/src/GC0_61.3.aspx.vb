' Web page class holding a nine-element string array plus ClsCommon and Param_Struct instances.
Partial Public Class GC0画61
    Inherits System.Web.UI.Page

    'ローカル変数********************************************************************************
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon()
    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub
End Class
