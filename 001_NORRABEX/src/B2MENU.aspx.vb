''' <summary>
''' 別添２の入口：４つのメニュー（B2MENU11/21/61/71）の終了先。
''' メニューが klparam を書き直してから来るので、そのままポータルメニューへ戻す。
''' </summary>
Public Class B2MENU
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs on every request, postback or not, so this page never renders.
        Response.Redirect("../KLKYO/KLMENU.aspx")
    End Sub

End Class
