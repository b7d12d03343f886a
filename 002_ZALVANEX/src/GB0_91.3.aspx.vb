' Partial ASP.NET page class holding per-request instance fields and an empty constructor.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class GB0画91
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' VB array bounds are inclusive, so this holds nine strings, indices 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
