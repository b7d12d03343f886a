' Partial web page class holding fields; its constructor does nothing.
Imports System.Data.OleDb
Imports System.Web.UI

Partial Public Class GB0画101
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indexes 0 to 8.
    ''' </summary>
    Private gupdchk(8) As String
    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
