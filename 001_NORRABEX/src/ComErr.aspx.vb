' Shows a two-line message asking the user to press the back button and log in again; the button
' redirects to the login page, passing mode=error.
Option Explicit On
Option Strict On
Imports System
Imports System.Data.Odbc

Imports EcUtil
Imports DbUtil

Public Class ComErr
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblMess1.Text = "戻るボタンを押下して"
        lblMess2.Text = "ログインし直して下さい。"

    End Sub

    Protected Sub 戻るボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        'ログイン画面に戻る
        Response.Redirect("../VELDANIA/login.aspx?mode=error")
    End Sub
End Class
