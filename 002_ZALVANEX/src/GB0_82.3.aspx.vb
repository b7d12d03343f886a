' Partial web page class with two instance fields and an empty constructor.
Imports System.Data.SqlClient
Imports System.Web.UI

Partial Public Class GB0画82
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Nine elements, indexed 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
