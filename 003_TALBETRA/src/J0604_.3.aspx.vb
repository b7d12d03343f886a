' Partial ASP.NET page class whose fields are created anew with each page instance.
Imports System.Web.UI

Partial Public Class J0604画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Nine slots, each starting as an empty string.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

End Class
