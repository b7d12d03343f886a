''' <summary>
''' ログイン画面（ログインの代わり）。入力した値でクッキー klparam（13 項目、path /）を書き、KLMENU.aspx へ進む。
''' パスワードの確認もユーザー表もない。?mode=timeout / ?mode=error のときはそのメッセージを出す。
''' </summary>
Public Class login
    Inherits System.Web.UI.Page

    Protected WithEvents USERID As TextBox   '0 ユーザーＩＤ
    Protected WithEvents TCD As TextBox      '1 都道府県番号
    Protected WithEvents HCD As TextBox      '2 保険者番号
    Protected WithEvents NENGETSU As TextBox '3 年月 (yyyy/MM/01)
    Protected WithEvents NENDO As TextBox    '4 年度 (yyyy/01/01)
    Protected WithEvents DIV As TextBox      '5 区分
    Protected WithEvents GKEN As TextBox     '6 権限
    Protected WithEvents GGAP As TextBox     '7 1:保険者番号を変更できる
    Protected WithEvents DBNO As TextBox     '8 ＤＢ番号 (DSN kl###)
    Protected WithEvents GOPT1 As TextBox    '9
    Protected WithEvents GOPT2 As TextBox    '10
    Protected WithEvents GKIS As TextBox     '11
    Protected WithEvents GOPT3 As TextBox    '12 1,2:システムロックを見る
    Protected WithEvents MSG As Label
    Protected WithEvents LOGIN As Button

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If IsPostBack Then Exit Sub

        Select Case Request.QueryString("mode")
            Case "timeout"
                MSG.Text = "一定時間操作がなかったため、接続が切れました。もう一度ログインして下さい。"
            Case "error"
                MSG.Text = "エラーが発生しました。もう一度ログインして下さい。"
        End Select

        '既定値（年度は 4 月始まり、yyyy/01/01 で持つ）
        Dim today As Date = Date.Today
        ' The fiscal year starts in April. On 2025/02/10 fy is 2024, so NENDO is "2024/01/01"; on
        ' 2025/04/01 fy is 2025.
        Dim fy As Integer = If(today.Month < 4, today.Year - 1, today.Year)
        USERID.Text = "user01"
        TCD.Text = "13"
        HCD.Text = "301"
        NENGETSU.Text = today.ToString("yyyy/MM", Globalization.CultureInfo.InvariantCulture) & "/01"
        NENDO.Text = fy.ToString("0000") & "/01/01"
        DIV.Text = "1"
        GKEN.Text = "0"
        GGAP.Text = "1"
        DBNO.Text = "1"
        GOPT1.Text = "0"
        GOPT2.Text = "0"
        GKIS.Text = ""
        GOPT3.Text = "0"
    End Sub

    Protected Sub LOGIN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LOGIN.Click
        Dim wTcd, wHcd, wDiv, wDb As Integer
        Dim wYm, wNendo As Date

        ' Commas and semicolons are refused because the fields are joined with commas and a
        ' semicolon separates cookies.
        If USERID.Text.Trim = "" OrElse USERID.Text.IndexOfAny(",;".ToCharArray) >= 0 Then
            MSG.Text = "ユーザーＩＤを入力して下さい。"
            Exit Sub
        End If
        If Not Integer.TryParse(TCD.Text, wTcd) OrElse Not Integer.TryParse(HCD.Text, wHcd) Then
            MSG.Text = "都道府県番号・保険者番号は数字で入力して下さい。"
            Exit Sub
        End If
        If Not ParseDate(NENGETSU.Text, wYm) OrElse Not ParseDate(NENDO.Text, wNendo) Then
            MSG.Text = "年月・年度は yyyy/MM/dd で入力して下さい。"
            Exit Sub
        End If
        If Not Integer.TryParse(DIV.Text, wDiv) OrElse Not Integer.TryParse(DBNO.Text, wDb) Then
            MSG.Text = "区分・ＤＢ番号は数字で入力して下さい。"
            Exit Sub
        End If

        ' The order is the one shown in the field comments (0–12), and KLMENU reads 0–4 by
        ' position. Numbers are re-emitted from their parsed value ("0301" becomes "301"). The
        ' year-month becomes the 1st of its month, and NENDO becomes January 1 of its year
        ' ("2024/06/15" becomes "2024/01/01").
        Dim fields() As String = {USERID.Text.Trim, wTcd.ToString, wHcd.ToString,
                                  New Date(wYm.Year, wYm.Month, 1).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture),
                                  New Date(wNendo.Year, 1, 1).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture),
                                  wDiv.ToString, Clean(GKEN.Text), Clean(GGAP.Text), wDb.ToString,
                                  Clean(GOPT1.Text), Clean(GOPT2.Text), Clean(GKIS.Text), Clean(GOPT3.Text)}

        Dim ck As New HttpCookie("klparam", String.Join(",", fields))
        ck.Path = "/"
        ck.Expires = DateTime.Now.AddDays(1)
        Response.Cookies.Add(ck)
        ' The session also gets the value, so KLMENU works even when the browser does not send the
        ' cookie back.
        Session("klparam") = ck.Value
        Response.Redirect("KLMENU.aspx", False)
    End Sub

    '「yyyy/MM/dd」「yyyy/MM」「yyyy」を受け付ける
    Private Function ParseDate(ByVal s As String, ByRef d As Date) As Boolean
        s = s.Trim
        ' "2024" becomes "2024/01/01", and "2024/4" becomes "2024/4/01", which the "yyyy/M/d"
        ' pattern accepts. Under InvariantCulture the "/" must be a literal slash.
        If System.Text.RegularExpressions.Regex.IsMatch(s, "^\d{4}$") Then s &= "/01/01"
        If System.Text.RegularExpressions.Regex.IsMatch(s, "^\d{4}/\d{1,2}$") Then s &= "/01"
        Return Date.TryParseExact(s, {"yyyy/MM/dd", "yyyy/M/d"}, Globalization.CultureInfo.InvariantCulture,
                                  Globalization.DateTimeStyles.None, d)
    End Function

    'クッキーの区切り文字は使えない
    Private Function Clean(ByVal s As String) As String
        ' The value is trimmed and every comma and semicolon is removed, not just the leading and
        ' trailing ones.
        Return s.Trim.Replace(",", "").Replace(";", "")
    End Function

End Class
