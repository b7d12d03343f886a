' Web page holding a nine-element string array and ClsCommon instances as state.
Imports TALBETRA.ClsCommon

Partial Public Class J07035画
    Inherits System.Web.UI.Page

    Private gupdchk(8) As String

    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
