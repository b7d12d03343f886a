''' <summary>
''' Web page class whose load handler currently does nothing at all.
''' </summary>
Public Class _Default
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
