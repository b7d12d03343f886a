' Checks the NORRABEX top menus for Tokyo (13). The constructor runs before each fact and seeds
' union 301. 開いて終了する logs in through KLKYO on one WebForm, then opens a menu on that same instance
' so the login state carries over. It checks the insurer and prefecture names, then posts 終了 back
' to KLMENU. The last fact uses a fresh WebForm that never logged in.
Imports NORRABEX

''' <summary>
''' NORRABEX のトップメニュー: ログイン（KLKYO）で書いたクッキー klparam で開くと保険者名が出る、
''' クッキーなしはログインへ戻る、終了で KLMENU へ戻る。
''' </summary>
Public Class MenuTests

    Private Const 組合名 As String = "テスト国保組合"

    Public Sub New()
        '東京都（13）の組合 301。県のメニュー（保険者番号 0）は 300 番以上の先頭の組合を開く
        Dim db As New OdbcDbIf
        db.Connect("kokuho", "kokuho", "kokuho", -1)
        Try
            ' Deleting first keeps reruns from leaving two rows for HCD 301.
            db.ExecuteSql("DELETE FROM 保険者マスタ WHERE HCD = 301;", -1)
            db.ExecuteParam("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (13, 301, ?)", 組合名)
        Finally
            db.Dispose()
        End Try
    End Sub

    ''' <summary>KLKYO のログイン画面で都道府県 13・保険者 hcd・2024 年 4 月としてログインする</summary>
    Private Function Login(ByVal hcd As Integer) As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user01"}, {"TCD", "13"}, {"HCD", hcd.ToString}, {"NENGETSU", "2024/04/01"}, {"NENDO", "2024/01/01"}})
        ' Failing here shows a bad login at once, instead of as a confusing menu assertion later.
        Assert.EndsWith("/KLKYO/KLMENU.aspx", w.Url.AbsolutePath)
        Return w
    End Function

    Private Sub 開いて終了する(ByVal menu As String, ByVal hcd As Integer)
        Dim w As WebForm = Login(hcd)
        w.Get("/NORRABEX/" & menu & ".aspx")
        Assert.EndsWith("/NORRABEX/" & menu & ".aspx", w.Url.AbsolutePath)
        ' For hcd 0 this only holds while 301 is the first union at 300 or above for prefecture
        ' 13.
        Assert.Equal(組合名, w.Value("HNM"))
        Assert.Equal("東京都", w.Value("TNM"))

        w.Post("終了")
        Assert.EndsWith("/KLKYO/KLMENU.aspx", w.Url.AbsolutePath)
        ' The returned KLMENU page links back to the menu just left.
        Assert.Contains("B2MENU11", w.Html)
    End Sub

    <Fact>
    Public Sub B2MENU11_組合_変更申請()
        開いて終了する("B2MENU11", 301)
    End Sub

    <Fact>
    Public Sub B2MENU21_県_変更申請()
        開いて終了する("B2MENU21", 0)
    End Sub

    <Fact>
    Public Sub B2MENU61_組合_実績報告()
        開いて終了する("B2MENU61", 301)
    End Sub

    <Fact>
    Public Sub B2MENU71_県_実績報告()
        開いて終了する("B2MENU71", 0)
    End Sub

    <Fact>
    Public Sub クッキーなしはログインの時間切れへ()
        Dim w As New WebForm
        w.Get("/NORRABEX/B2MENU11.aspx")
        ' Equal rather than EndsWith, so the redirect must land exactly on the login page.
        Assert.Equal("/KLKYO/login.aspx", w.Url.AbsolutePath)
        Assert.Equal("?mode=timeout", w.Url.Query)
        Assert.Contains("接続が切れました", w.Html)
    End Sub

End Class
