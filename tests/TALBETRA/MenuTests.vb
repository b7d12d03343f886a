' Checks the TALBETRA menus through the web. Each test logs in with JMenuDb.Login, opens a menu,
' reads the names it shows and follows 終了 to the page it should return to. The K menu theory runs
' the same open-and-return path for six form 7 buttons from both JMENU1 and JMENU2. JMenuDb holds
' the shared setup: it wipes prefecture 31 from every table with a tcd column, lays down the
' prefecture and three insurers, and adds form data, report rows and status flags on demand. Page
' paths are compared after unescaping so that Japanese page names match.
Imports System.Text.RegularExpressions
Imports TALBETRA

''' <summary>
''' TALBETRA のメニュー：ログイン（KLKYO）で書いたクッキー klparam で JMENU1（保険者）・JMENU3（県）・JMENU2（県から
''' 一つの保険者）を開くと名前が出る。終了で JMENU1・JMENU3 は KLMENU へ、JMENU2 は JMENU3 へ、K メニューは呼び出し元へ戻る。
''' 鳥取県（31）の市町村 131・組合 331 を使う（データは JMenuDb が置く）。
''' </summary>
<Collection("TALBETRA")>
Public Class JMenuTests

    Public Sub New()
        JMenuDb.保険者を用意()
    End Sub

    ''' <summary>
    ''' A union login opens JMENU1 with the union's name, the prefecture name and the year, and 終了
    ''' leads back to the KLKYO menu.
    ''' </summary>
    <Fact>
    Public Sub JMENU1_保険者名を出し終了でKLMENUへ()
        Dim w As WebForm = JMenuDb.Login(331)
        w.Get("/TALBETRA/JMENU1.aspx")
        Assert.EndsWith("/TALBETRA/JMENU1.aspx", JMenuDb.PagePath(w))
        Assert.Equal("鳥取テスト組合", w.Value("HNM"))
        Assert.Equal("鳥取県", w.Value("TNM"))
        ' Trim drops the padding around the era label.
        Assert.Equal("令和 06年度", w.Value("NENDO").Trim)
        w.Post("終了")
        Assert.EndsWith("/KLKYO/KLMENU.aspx", JMenuDb.PagePath(w))
    End Sub

    ''' <summary>
    ''' The prefecture login, insurer 0, shows the prefecture name on JMENU3.
    ''' </summary>
    <Fact>
    Public Sub JMENU3_県名を出し終了でKLMENUへ()
        Dim w As WebForm = JMenuDb.Login(0)
        w.Get("/TALBETRA/JMENU3.aspx")
        Assert.EndsWith("/TALBETRA/JMENU3.aspx", JMenuDb.PagePath(w))
        Assert.Equal("鳥取県", w.Value("TNM"))
        w.Post("終了")
        Assert.EndsWith("/KLKYO/KLMENU.aspx", JMenuDb.PagePath(w))
    End Sub

    ''' <summary>JMENU3 の保険者処理で JMENU2（保険者番号 0 は県の先頭の保険者）、終了で JMENU3 へ戻る</summary>
    <Fact>
    Public Sub JMENU2_県の保険者処理から開き終了でJMENU3へ()
        Dim w As WebForm = JMenuDb.Login(0)
        w.Get("/TALBETRA/JMENU3.aspx")
        w.Post("保険者処理")
        Assert.EndsWith("/TALBETRA/JMENU2.aspx", JMenuDb.PagePath(w))
        ' 131 comes first among the prefecture's insurers, so JMENU2 opens on it.
        Assert.Equal("131", w.Value("HCD"))
        Assert.Equal("鳥取テスト市", w.Value("HNM"))
        w.Post("終了")
        Assert.EndsWith("/TALBETRA/JMENU3.aspx", JMenuDb.PagePath(w))
        Assert.Equal("鳥取県", w.Value("TNM"))
    End Sub

    ''' <summary>
    ''' Opening JMENU2 by URL straight after a prefecture login also lands on the first insurer,
    ''' without a visit to JMENU3.
    ''' </summary>
    <Fact>
    Public Sub JMENU2_クッキーから直に開く()
        Dim w As WebForm = JMenuDb.Login(0)
        w.Get("/TALBETRA/JMENU2.aspx")
        Assert.Equal("鳥取テスト市", w.Value("HNM"))
    End Sub

    ''' <summary>様式７の K メニュー：開くと保険者名、終了で呼び出し元のメニューへ</summary>
    <Theory>
    <InlineData("JMENU1", "様07011K", "JMENU1_K711")>
    <InlineData("JMENU1", "様07021K", "JMENU1_K721")>
    <InlineData("JMENU1", "様07022K", "JMENU1_K722")>
    <InlineData("JMENU1", "様07031K", "JMENU1_K731")>
    <InlineData("JMENU1", "様07032K", "JMENU1_K732")>
    <InlineData("JMENU1", "様07041K", "JMENU1_K741")>
    <InlineData("JMENU2", "様07011K", "JMENU2_K711")>
    <InlineData("JMENU2", "様07021K", "JMENU2_K721")>
    <InlineData("JMENU2", "様07022K", "JMENU2_K722")>
    <InlineData("JMENU2", "様07031K", "JMENU2_K731")>
    <InlineData("JMENU2", "様07032K", "JMENU2_K732")>
    <InlineData("JMENU2", "様07041K", "JMENU2_K741")>
    Public Sub Kメニュー(ByVal menu As String, ByVal button As String, ByVal kmenu As String)
        ' Every case logs in as union 331 for both parent menus, so each expects the union's name.
        Dim w As WebForm = JMenuDb.Login(331)
        w.Get("/TALBETRA/" & menu & ".aspx")
        w.Post(button)
        Assert.EndsWith("/TALBETRA/" & kmenu & ".aspx", JMenuDb.PagePath(w))
        Assert.Equal("鳥取テスト組合", w.Value("HNM"))
        w.Post("終了")
        Assert.EndsWith("/TALBETRA/" & menu & ".aspx", JMenuDb.PagePath(w))
    End Sub

    ''' <summary>保険者番号の入力（保険者変更 1）で保険者を切り替える。処理の選択でボタンが変わる（印刷はデータのある様式だけ）</summary>
    <Fact>
    Public Sub 保険者の切り替えと処理の選択()
        Dim w As WebForm = JMenuDb.Login(331)
        w.Get("/TALBETRA/JMENU1.aspx")
        ' Before a processing number is picked, the 様0100 button is enabled.
        Assert.DoesNotContain("disabled", Regex.Match(w.Html, "<input[^>]*name=""様0100""[^>]*>").Value)
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "処理4"}, {"処理_G", "処理4"}})
        ' Processing 4 prints, and the union has no form 0100 data after the reset, so the button
        ' is now disabled.
        Assert.Contains("disabled", Regex.Match(w.Html, "<input[^>]*name=""様0100""[^>]*>").Value)
        ' Entering 131 in HCD with a postback switches the menu, and the switch creates the status
        ' row for 131.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "HCD"}, {"HCD", "131"}})
        Assert.Equal("鳥取テスト市", w.Value("HNM"))
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM 状況F WHERE TCD = 31 AND HCD = 131 AND DIV = 'J'")))
    End Sub

    ''' <summary>K メニュー（様式７－３（１））：印刷で選んだ様式は、複数保険者設定から戻っても選ばれたまま。保険者番号の入力が Integer を超えると元の保険者に戻る</summary>
    <Fact>
    Public Sub Kメニュー_印刷の選択と大きすぎる保険者番号()
        ' A form 7-3 K row for 131 gives the print processing a form to offer.
        TestDb.Exec("INSERT INTO JISY08K7 (NENDO, TCD, HCD, DIV, KBN) VALUES ('2024/01/01', 31, 131, 0, '7311')")
        Dim w As WebForm = JMenuDb.Login(0)
        w.Get("/TALBETRA/JMENU3.aspx")
        w.Post("保険者処理")
        w.Post("様07031K")
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "処理4"}, {"処理_G", "処理4"}})
        ' SEL_081 is ticked and sent along with the 複数保険者設定 press; reopening the K menu by URL
        ' must still show it checked.
        w.Post("複数保険者設定", New Dictionary(Of String, String) From {{"SEL_081", "on"}})
        Assert.EndsWith("/TALBETRA/複数選択.aspx", JMenuDb.PagePath(w))
        w.Get("/TALBETRA/JMENU2_K731.aspx")
        Assert.Matches("checked", Regex.Match(w.Html, "<input[^>]*name=""SEL_081""[^>]*>").Value)
        ' 99999999999 exceeds Integer.MaxValue, and the page returns to insurer 131.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "HCD"}, {"HCD", "99999999999"}})
        Assert.EndsWith("/TALBETRA/JMENU2_K731.aspx", JMenuDb.PagePath(w))
        Assert.Equal("131", w.Value("HCD"))
    End Sub

    ''' <summary>
    ''' Without a login, the error page asks the user to log in again, and its back button goes to
    ''' the login page with mode=error in the query.
    ''' </summary>
    <Fact>
    Public Sub ComErr_戻るでログインへ()
        Dim w As New WebForm
        w.Get("/TALBETRA/ComErr.aspx")
        Assert.Contains("ログインし直して下さい。", w.Html)
        w.Post("戻るボタン")
        Assert.Equal("/KLKYO/login.aspx", JMenuDb.PagePath(w))
        Assert.Equal("?mode=error", w.Url.Query)
    End Sub

End Class

''' <summary>TALBETRA のメニューのテストのデータベースとログイン（鳥取県 31）</summary>
Friend Module JMenuDb

    ''' <summary>
    ''' 鳥取県（31）のデータを消し、保険者を置く：県 0、市町村 131・132、組合 331（保険者番号はどの県でも消す）
    ''' </summary>
    Public Sub 保険者を用意()
        ' Sets the Japanese culture on the test thread so values formatted there follow Japanese
        ' conventions.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        TestDb.Exec("DO $$ DECLARE t text; BEGIN" &
                    " FOR t IN SELECT table_name FROM information_schema.columns WHERE table_schema = 'public' AND column_name = 'tcd'" &
                    " AND table_name NOT IN ('都道府県ﾏｽﾀ', '保険者マスタ') LOOP EXECUTE format('DELETE FROM %I WHERE tcd = 31', t); END LOOP; END $$")
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 31 OR HCD IN (131, 132, 331)")
        ' HCD 0 is the prefecture's own row; the names are passed as parameters and are the ones
        ' the page assertions expect.
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, TNM, HNM) VALUES (31, 0, '鳥取県', '鳥取県'), (31, 131, '鳥取県', ?), (31, 132, '鳥取県', ?), (31, 331, '鳥取県', ?)",
                    "鳥取テスト市", "鳥取第二市", "鳥取テスト組合")
    End Sub

    ''' <summary>様式４（JISY05）の計 J0219 と様式３（JISY041）の J0011 + J0021 が合わない保険者 hcd（×）とエラー内容（HJERRMST）</summary>
    Public Sub 様式４を用意(ByVal hcd As Integer)
        ' J0219 = 100 against J0011 + J0021 = 60 + 30 = 90 makes the form 4 check fail.
        TestDb.Exec("INSERT INTO JISY05 (NENDO, TCD, HCD, DIV, J0219) VALUES ('2024/01/01', 31, ?, 0, 100)", hcd)
        TestDb.Exec("INSERT INTO JISY041 (NENDO, TCD, HCD, DIV, J0011, J0021) VALUES ('2024/01/01', 31, ?, 0, 60, 30)", hcd)
        ' The EJ04001 message row is replaced for the year so the error list shows a known text.
        TestDb.Exec("DELETE FROM HJERRMST WHERE NENDO = '2024/01/01' AND ERRCD = 'EJ04001'")
        TestDb.Exec("INSERT INTO HJERRMST (NENDO, ERRCD, LEVEL, 対象項目, ﾁｪｯｸ内容) VALUES ('2024/01/01', 'EJ04001', 0, 'J0219', ?)", "様式４の合計")
    End Sub

    ''' <summary>市町村 131・132 が報告対象（報告マスタ.J_ADD）で報告済み（状況F.完了F）：県の保険者処理が済む</summary>
    Public Sub 報告済みにする()
        ' 331 gets J_ADD = 0, which leaves it outside the reported set, while 131 and 132 get
        ' status rows with 完了F = 1.
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_FPD, J_ADD) VALUES (31, 131, 1, 1), (31, 132, 1, 1), (31, 331, 0, 0)")
        TestDb.Exec("INSERT INTO 状況F (NENDO, TCD, HCD, DIV, 完了F) VALUES ('2024/01/01', 31, 131, 'J', 1), ('2024/01/01', 31, 132, 'J', 1)")
    End Sub

    ''' <summary>今のページのパス（日本語の名前は戻して）</summary>
    Public Function PagePath(ByVal w As WebForm) As String
        ' UnescapeDataString turns percent-encoded Japanese page names back into text.
        Return Uri.UnescapeDataString(w.Url.AbsolutePath)
    End Function

    ''' <summary>KLKYO でログインする（鳥取県、保険者 hcd、2024 年度）</summary>
    Public Function Login(ByVal hcd As Integer) As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        ' Every login uses prefecture 31 with month 2024/04/01 and year 2024/01/01; only the
        ' insurer varies.
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user31"}, {"TCD", "31"}, {"HCD", hcd.ToString}, {"NENGETSU", "2024/04/01"}, {"NENDO", "2024/01/01"}})
        ' Landing on KLMENU confirms the login succeeded before the caller continues.
        Assert.EndsWith("/KLKYO/KLMENU.aspx", JMenuDb.PagePath(w))
        Return w
    End Function

End Module
