''' <summary>
''' Shows a fixed two-part message on each load; clicking the back button sends the browser to the
''' login page with mode=error in the query string.
''' </summary>
Public Class ComErr
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents lblTitle As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblMess1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblMess2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents DummySubmitButton As Global.System.Web.UI.WebControls.Button

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '見出し
        lblMess1.Text = "戻るボタンを押下して"
        lblMess2.Text = "ログインし直して下さい。"

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' The path is relative and goes up one folder, so moving this page changes where the
        ' redirect lands.
        Response.Redirect("../KLKYO/login.aspx?mode=error")
    End Sub

End Class
