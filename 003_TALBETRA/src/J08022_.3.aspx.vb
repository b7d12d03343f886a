' Partial web page class declaring per-instance fields for its other parts.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms

Partial Public Class J08022画
	Inherits System.Web.UI.Page

	''' <summary>
	''' New String(8) gives indices 0 through 8, nine slots.
	''' </summary>
	Dim gupdchk() As String = New String(8) {}

	Dim cm As New ClsCommon
	Dim pm As New ClsCommon.Param_Struct

	Public Sub New()
	End Sub

End Class
