' Declares page-level fields for this web form's partial class.
Imports System.Data.SqlClient

Partial Public Class J06005画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Holds nine strings, indices 0 through 8, because VB array bounds are inclusive.
    ''' </summary>
    Private gupdchk(8) As String
    Private cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
