' Code-behind for a page whose load handler does nothing at all.
Imports System.Web.UI

Public Class About
    Inherits Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

    End Sub
End Class
