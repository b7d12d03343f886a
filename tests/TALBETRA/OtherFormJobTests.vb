''' <summary>
''' TALBETRA の、メニューが開くのにクラスのなかった入力画面（様式２１、様式６－１（１－４）続紙、交付４－４別紙・４－５、様式６－Ｂの県）を、
''' ログイン（KLKYO）からメニュー（JMENU1 の処理２ 入力、JMENU3 の処理３ 確認）を通して利用者と同じ操作で動かし、表の行・画面・PDF を読む。
''' 愛媛県（38）の組合 386、年度 2024 を使う。
''' </summary>
<Collection("TALBETRA")>
Public Class OtherFormJobTests

    ''' <summary>
    ''' Fixed to 1 January 2024, the same year posted as NENDO at login, so rows the tests insert
    ''' fall in the year the pages read.
    ''' </summary>
    Private Shared ReadOnly 年度 As New Date(2024, 1, 1)

    ''' <summary>
    ''' Runs before every test, since xUnit builds a new instance per test. It removes TCD 38 rows
    ''' from each table these tests touch and clears the user38 log, so counts such as the single
    ''' log entry start from zero, then adds insurer 386. The shared collection keeps these classes
    ''' from running in parallel against the same database.
    ''' </summary>
    Public Sub New()
        For Each t As String In {"保険者マスタ", "JISY21", "JISY07011", "JISY07012", "JISY08F21F", "JISY07001C公", "JISY01公", "実績有無表", "状況F", "状況県F", "KLSYSLOCK"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 38")
        Next
        TestDb.Exec("DELETE FROM log情報 WHERE id = 'user38'")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (38, 386, ?)", "愛媛テスト組合")
    End Sub

    ''' <summary>KLKYO でログインし（愛媛県、保険者 hcd）、メニュー menuName で処理 mode を選ぶ</summary>
    Private Shared Function Menu(ByVal menuName As String, ByVal hcd As Integer, ByVal mode As Integer) As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user38"}, {"TCD", "38"}, {"HCD", hcd.ToString}, {"NENGETSU", "2025/03/01"}, {"NENDO", "2024/01/01"}})
        w.Get("/TALBETRA/" & menuName & ".aspx")
        ' Sending 処理_G together with __EVENTTARGET set to 処理n reproduces the postback the mode
        ' radio raises, which switches the menu into mode n before any form button is pressed.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"処理_G", "処理" & mode}, {"__EVENTTARGET", "処理" & mode}})
        Return w
    End Function

    ''' <summary>
    ''' Presses a form button on the menu in the given mode and fails at once unless the browser
    ''' lands on the expected page. The path is unescaped first because page names such as J21画
    ''' arrive percent-encoded.
    ''' </summary>
    Private Shared Function Open(ByVal menuName As String, ByVal hcd As Integer, ByVal mode As Integer, ByVal button As String, ByVal page As String) As WebForm
        Dim w As WebForm = Menu(menuName, hcd, mode)
        w.Post(button)
        Assert.Equal("/TALBETRA/" & page & ".aspx", Uri.UnescapeDataString(w.Url.AbsolutePath))
        Return w
    End Function

    Private Shared Function JISY21(ByVal item As String) As Object
        Return TestDb.Value("SELECT " & item & " FROM JISY21 WHERE TCD = 38 AND HCD = 386")
    End Function

    ''' <summary>
    ''' 様式２１（J21画）：入力で開くと行ができ（ClsMaej.JIS前）、登録しないで戻ると消える。開き直して金額と率を登録すると、
    ''' J21更 が額（(J0011＋J0012)×J0081）、計（＋J0041）、差（J0061－計）を求め、画面は読み直した値。仕様は PDF、戻るで状況とログ、
    ''' メニューの印刷（処理４）は登録した値の PDF
    ''' </summary>
    <Fact>
    Public Sub 様式21_開く_登録_仕様_戻る_印刷()
        Dim w As WebForm = Open("JMENU1", 386, 2, "様21", "J21画")
        Assert.Equal(1L, CLng(TestDb.Value("SELECT COUNT(*) FROM JISY21 WHERE TCD = 38 AND HCD = 386")))
        w.Post("戻るボタン")
        Assert.EndsWith("/TALBETRA/JMENU1.aspx", w.Url.AbsolutePath)
        ' Leaving without registering deletes the row that merely opening the page created.
        Assert.Null(JISY21("HCD"))

        w = Open("JMENU1", 386, 2, "様21", "J21画")
        ' J0031 is computed on the server, so the page renders it read-only; the test finds its
        ' input tag and checks for the attribute.
        Assert.Contains("readonly", Text.RegularExpressions.Regex.Match(w.Html, "<input[^>]*name=""J0031""[^>]*>").Value)
        ' Input uses a thousands comma and full-width digits, so 1,000 and ２００ are stored as 1000
        ' and 200. That gives J0031 = (1000 + 200) × 0.5 = 600, J0051 = 600 + 30 = 630 and J0071 =
        ' 1000 − 630 = 370.
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{"J0011", "1,000"}, {"J0012", "２００"}, {"J0081", "0.5"}, {"J0041", "30"}, {"J0061", "1000"}})
        Assert.Contains("入力したデータを登録しました", w.Html)
        Assert.Equal("600", w.Value("J0031"))
        Assert.Equal(200D, CDec(JISY21("J0012")))
        Assert.Equal(0.5D, CDec(JISY21("J0081")))
        Assert.Equal(630D, CDec(JISY21("J0051")))
        Assert.Equal(370D, CDec(JISY21("J0071")))
        ' Registering sets the update token that the stale-screen test depends on.
        Assert.NotEqual("", CStr(JISY21("UPDCHK")))
        w.Post("仕様ボタン")
        Assert.Contains("PDF/J210000_2024.pdf", w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/TALBETRA/JMENU1.aspx", w.Url.AbsolutePath)
        ' After a registration, going back keeps the row, unlike the first return, and records
        ' status 画面F 1 and exactly one log line.
        Assert.Equal(630D, CDec(JISY21("J0051")))
        Assert.Equal(1, CInt(TestDb.Value("SELECT 画面F FROM 状況F WHERE TCD = 38 AND HCD = 386 AND DIV = 'J'")))
        Assert.Equal(1L, CLng(TestDb.Value("SELECT COUNT(*) FROM log情報 WHERE id = 'user38' AND 動作内容 = '入力処理　様式２１'")))

        ' Posting the form button with mode 4 prints instead of opening it. The reply carries a
        ' script opening JPRINT, which is fetched and posted back to get the PDF holding the
        ' stored 630.
        w.Post("様21", New Dictionary(Of String, String) From {{"処理_G", "処理4"}})
        Assert.Contains("window.open('JPRINT.aspx?P=J'", w.Html)
        w.Get("/TALBETRA/JPRINT.aspx?P=J")
        w.Post(Nothing)
        Assert.Contains("tb1_j0051=630", PrintJobTests.PdfText(w.Bytes))
    End Sub

    ''' <summary>更新チェック（UPDCHK）：二人が同じ行を開き、先の人が登録したあとの古い画面の登録は断られ、表は先の人の値のまま</summary>
    <Fact>
    Public Sub 様式21_古い画面の登録は断られる()
        Dim first As WebForm = Open("JMENU1", 386, 2, "様21", "J21画")
        Dim second As WebForm = Open("JMENU1", 386, 2, "様21", "J21画")
        first.Post("登録ボタン", New Dictionary(Of String, String) From {{"J0011", "1000"}})
        Assert.Contains("入力したデータを登録しました", first.Html)
        ' Both screens loaded the same token; the first save changed it, so this older screen is
        ' refused and the table keeps 1000.
        second.Post("登録ボタン", New Dictionary(Of String, String) From {{"J0011", "5"}})
        Assert.Contains("他のユーザが処理しました", second.Html)
        Assert.Equal(1000D, CDec(JISY21("J0011")))
    End Sub

    ''' <summary>
    ''' 様式６－１（１－４）続紙（J060114Z画）は（１－３）の続紙 J060113Z画 を継いで区分だけを替える：様式７－２（１）附表続紙に
    ''' 事業が 10 あると開いたとき DIV 13 の行が残って事業名と割合区分（事業コード 281016 は「１」）が出る。登録しないで戻ると DIV 13 だけを消して（１－３）の
    ''' DIV 10 の行は残し、登録は DIV 13 の行を書く
    ''' </summary>
    <Fact>
    Public Sub 続紙1の4は区分13の行を書き消す()
        ' generate_series(1, 10) yields ten business rows, DIV 1 to 10, each with CHKKEY and name
        ' suffixed by d and amount d × 100; for example, DIV 3 gets 事業3 and 300.
        TestDb.Exec("INSERT INTO JISY08F21F (NENDO, TCD, HCD, DIV, CHKKEY, J0001, J0002, J0003, J0004, J0010, J0011)" &
                    " SELECT ?, 38, 386, d, '202400000038386' || d, '', '', '', '', ? || d, d * 100 FROM generate_series(1, 10) AS d", 年度, "事業")
        ' An existing DIV 10 row that must survive both the cancel and the registration below.
        TestDb.Exec("INSERT INTO JISY07011 (NENDO, TCD, HCD, DIV, J2201) VALUES (?, 38, 386, 10, 5)", 年度)
        TestDb.Exec("UPDATE JISY08F21F SET J0001 = '281016' WHERE TCD = 38 AND DIV = 1")
        Dim w As WebForm = Open("JMENU1", 386, 2, "様060114Z", "J060114Z画")
        Assert.Equal("事業1", w.Value("J204001"))
        Assert.Matches("id=""割合区分01"">１<", w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/TALBETRA/JMENU1.aspx", w.Url.AbsolutePath)
        ' string_agg lists the remaining DIV values; only 10 left means the cancel removed DIV 13
        ' and nothing else.
        Assert.Equal("10", CStr(TestDb.Value("SELECT string_agg(DIV::text, ',') FROM JISY07011 WHERE TCD = 38 AND HCD = 386")))
        Assert.Contains("（その１－４）（続紙）（キャンセル）", CStr(TestDb.Value("SELECT 動作内容 FROM log情報 WHERE id = 'user38'")))

        w = Open("JMENU1", 386, 2, "様060114Z", "J060114Z画")
        w.Post("登録ボタン")
        Assert.Contains("入力したデータを登録しました", w.Html)
        ' Registration stamps UPDCHK on DIV 13 while the DIV 10 row stays untouched with an empty
        ' token.
        Assert.NotEqual("", CStr(TestDb.Value("SELECT UPDCHK FROM JISY07011 WHERE TCD = 38 AND HCD = 386 AND DIV = 13")))
        Assert.Equal("", CStr(TestDb.Value("SELECT UPDCHK FROM JISY07011 WHERE TCD = 38 AND HCD = 386 AND DIV = 10")))
        w.Post("仕様ボタン")
        Assert.Contains("PDF/J0601014Z_2024.pdf", w.Html)
    End Sub

    ''' <summary>
    ''' 様式６－Ｂの県（J0600B公画）：JMENU3 の処理３で集計の市町村計（HCD 999）を見せ、ﾁｪｯｸはない。登録すると J0600B公集2 が
    ''' 差（J5222－J5223）と和を求め、それを読む様式１の県計（J01公集2 の J0062）も変わる。戻るは状況県F を戻して JMENU3 へ
    ''' </summary>
    <Fact>
    Public Sub 様式6B県_登録で集2_戻るでJMENU3()
        ' The HCD 999 rows hold the total that the screen reads and registration updates. 状況県F
        ' starts with 集計F 1 so the reset on return can be seen.
        TestDb.Exec("INSERT INTO JISY07001C公 (NENDO, TCD, HCD, DIV, J5222) VALUES (?, 38, 999, 0, 777)", 年度)
        TestDb.Exec("INSERT INTO JISY01公 (NENDO, TCD, HCD, DIV) VALUES (?, 38, 999, 0)", 年度)
        TestDb.Exec("INSERT INTO 状況県F (NENDO, TCD, HCD, DIV, 保険者F, ﾁｪｯｸF, ﾁｪｯｸ未F, 集計F, 印刷F, ﾌﾛｯﾋﾟｨF, 完了F) VALUES (?, 38, 0, 'J', 1, 1, 0, 1, 0, 0, 0)", 年度)
        ' Prefecture users log in with HCD 0 and reach the form through JMENU3 mode 3.
        Dim w As WebForm = Open("JMENU3", 0, 3, "様06B", "J0600B公画")
        Assert.Equal("777", w.Value("J5222"))
        Assert.DoesNotContain("name=""ﾁｪｯｸボタン""", w.Html)
        ' Worked values: J5225 = 1500 − 400 = 1100 and J5214 = 10 + 20 = 30; the screen then shows
        ' the reloaded 1,100 with its comma.
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{"J5222", "1,500"}, {"J5223", "400"}, {"J5211", "10"}, {"J5212", "20"}})
        Assert.Contains("入力したデータを登録しました", w.Html)
        Dim sel As String = " FROM JISY07001C公 WHERE TCD = 38 AND HCD = 999"
        Assert.Equal(1100D, CDec(TestDb.Value("SELECT J5225" & sel)))
        Assert.Equal(30D, CDec(TestDb.Value("SELECT J5214" & sel)))
        Assert.Equal("1,100", w.Value("J5225"))
        ' Form 1's total copies the new difference, so J0062 also becomes 1100.
        Assert.Equal(1100D, CDec(TestDb.Value("SELECT J0062 FROM JISY01公 WHERE TCD = 38 AND HCD = 999")))
        w.Post("仕様ボタン")
        Assert.Contains("PDF/J06000BT_2024.pdf", w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/TALBETRA/JMENU3.aspx", w.Url.AbsolutePath)
        Assert.Equal(0, CInt(TestDb.Value("SELECT 集計F FROM 状況県F WHERE TCD = 38 AND HCD = 0 AND DIV = 'J'")))
    End Sub

    ''' <summary>
    ''' 事業名設定（附表設定J）：附表に J0001 が NULL の行（入力画面が先に作った行）があっても、様式を選ぶと続く行の事業名を
    ''' 読み込む（県 59・保険者 591 の行を使う）
    ''' </summary>
    <Fact>
    Public Sub 附表設定J_J0001がNULLの行があっても後の行を読む()
        ' Uses TCD 59 and user59 so it never meets the TCD 38 fixtures; the same rows are deleted
        ' before the test and again in Finally.
        TestDb.Exec("DELETE FROM JISY08F121 WHERE TCD = 59")
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 59")
        TestDb.Exec("DELETE FROM 地単名称ﾏｽﾀ WHERE CD = '590100'")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (59, 591, ?)", "テスト市５９")
        TestDb.Exec("INSERT INTO 地単名称ﾏｽﾀ (CD, 事業名) VALUES ('590100', ?)", "テスト事業５９")
        ' DIV 1 has a NULL J0001 and comes ahead of DIV 2, which carries code 590100.
        TestDb.Exec("INSERT INTO JISY08F121 (NENDO, TCD, HCD, DIV, J0001) VALUES (?, 59, 591, 1, NULL), (?, 59, 591, 2, '590100')", 年度, 年度)
        Try
            Dim w As New WebForm
            w.Get("/KLKYO/login.aspx")
            w.Post("LOGIN", New Dictionary(Of String, String) From {
                {"USERID", "user59"}, {"TCD", "59"}, {"HCD", "591"}, {"NENGETSU", "2025/03/01"}, {"NENDO", "2024/01/01"}})
            w.Get("/TALBETRA/JMENU1.aspx")
            w.Post("事業名設定")
            Assert.Equal("/TALBETRA/附表設定J.aspx", Uri.UnescapeDataString(w.Url.AbsolutePath))
            w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "様式名"}, {"様式名", "070101"}})
            Assert.DoesNotContain("alert(", w.Html)
            ' Within the select 事業名1_02, an option with value 5901 must be selected, showing the
            ' DIV 2 name was read past the NULL row; the absence of an alert means no error was
            ' shown.
            Assert.Matches("(?s)name=""事業名1_02""[^>]*>(?:(?!</select>).)*<option selected=""selected"" value=""5901"">", w.Html)
        Finally
            TestDb.Exec("DELETE FROM JISY08F121 WHERE TCD = 59")
            TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 59")
            TestDb.Exec("DELETE FROM 地単名称ﾏｽﾀ WHERE CD = '590100'")
        End Try
    End Sub

End Class
