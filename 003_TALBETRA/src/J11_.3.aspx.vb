' ASP.NET page class whose fields are set per instance; its constructor adds nothing.
Imports System.Data.SqlClient

Partial Public Class J11画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Nine slots, each starting as an empty string.
    ''' </summary>
    Private gupdchk() As String = {"", "", "", "", "", "", "", "", ""}
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
