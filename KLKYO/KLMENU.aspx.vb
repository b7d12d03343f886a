''' <summary>
''' ポータルメニュー。各部分のトップメニューへのリンクを並べる。
''' トップメニューはクッキー klparam を読んだあと消すので、リンクは一度ここへ戻り（?m=番号）、
''' ログイン時の値（Session、なければクッキー）でクッキーを書き直してからメニューへ進む。
''' </summary>
Public Class KLMENU
    Inherits System.Web.UI.Page

    Protected WithEvents USERINFO As Label
    Protected WithEvents MENUS As Literal

    'メニュー（表示名, URL）
    Private Shared ReadOnly Menu(,) As String = {
        {"NORRABEX 組合 変更申請 (B2MENU11)", "../NORRABEX/B2MENU11.aspx"},
        {"NORRABEX 県 変更申請 (B2MENU21)", "../NORRABEX/B2MENU21.aspx"},
        {"NORRABEX 組合 実績報告 (B2MENU61)", "../NORRABEX/B2MENU61.aspx"},
        {"NORRABEX 県 実績報告 (B2MENU71)", "../NORRABEX/B2MENU71.aspx"},
        {"ZALVANEX 保険者 (GMENU11)", "../ZALVANEX/GMENU11.aspx"},
        {"ZALVANEX 県・保険者処理 (GMENU21)", "../ZALVANEX/GMENU21.aspx"},
        {"ZALVANEX 県 (GMENU31)", "../ZALVANEX/GMENU31.aspx"},
        {"TALBETRA 保険者 (JMENU1)", "../TALBETRA/JMENU1.aspx"},
        {"TALBETRA 県・保険者処理 (JMENU2)", "../TALBETRA/JMENU2.aspx"},
        {"TALBETRA 県 (JMENU3)", "../TALBETRA/JMENU3.aspx"}}

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        '終了でメニューが書き直したクッキーがあれば、それを今の値にする
        Dim ck As HttpCookie = Request.Cookies("klparam")
        ' A non-empty cookie overrides the session value, so a cookie rewritten by a menu becomes
        ' current.
        If ck IsNot Nothing AndAlso Not String.IsNullOrEmpty(ck.Value) Then Session("klparam") = ck.Value
        Dim param As String = CStr(Session("klparam"))
        If String.IsNullOrEmpty(param) Then
            Response.Redirect("login.aspx?mode=timeout", False)
            Exit Sub
        End If

        Dim m As Integer
        ' Only an integer index into Menu leads to the redirect. A missing, non-numeric or
        ' out-of-range m falls through and the list is shown.
        If Integer.TryParse(Request.QueryString("m"), m) AndAlso m >= 0 AndAlso m <= Menu.GetUpperBound(0) Then
            ' The cookie is written with the same path "/" and one-day expiry that login uses, so
            ' the menu finds it again.
            Dim nc As New HttpCookie("klparam", param)
            nc.Path = "/"
            nc.Expires = DateTime.Now.AddDays(1)
            Response.Cookies.Add(nc)
            ' Redirect with False does not end the request, so the Exit Sub below is what stops
            ' the page.
            Response.Redirect(Menu(m, 1), False)
            Exit Sub
        End If

        ' At least five comma-separated fields are assumed: user, prefecture, insurer, year-month
        ' and year. A shorter value makes f(4) throw.
        Dim f() As String = param.Split(","c)
        USERINFO.Text = Server.HtmlEncode("ユーザー " & f(0) & "　都道府県 " & f(1) & "　保険者 " & f(2) &
                                          "　年月 " & f(3) & "　年度 " & f(4))
        Dim sb As New System.Text.StringBuilder
        sb.Append("<ul>")
        For i As Integer = 0 To Menu.GetUpperBound(0)
            sb.Append("<li><a href=""KLMENU.aspx?m=").Append(i).Append(""">").Append(Server.HtmlEncode(Menu(i, 0))).Append("</a></li>")
        Next
        sb.Append("</ul>")
        MENUS.Text = sb.ToString
    End Sub

End Class
