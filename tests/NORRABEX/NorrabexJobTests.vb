' Runs the NORRABEX jobs end to end against a shared database. The constructor wipes the Kyoto
' (26) data and seeds fifteen months of source rows for union 381. Menu logs in and opens a menu
' page, and Mode builds the 処理_G choice the menu buttons read. RunCheck polls the check timer, and
' AtPage normalises redirects to Japanese page names. Each test then reads the page through
' WebForm and the tables through TestDb. Some tests seed their own prefecture (42, 43, 44, 51) so
' their rows never mix with the 26 data.
Imports System.Text.RegularExpressions
Imports NORRABEX

''' <summary>
''' NORRABEX（別添２）の業務を、ログイン（KLKYO）からメニューを通して利用者と同じ操作で動かし、
''' できたもの（表の行、画面、ファイル、PDF）を読む。京都府（26）の組合 381・382 を使う。
''' HJERR は一括チェックごとに全部消されるので、NORRABEX のテストは一つずつ動かす（Collection）。
''' </summary>
<Collection("NORRABEX")>
Public Class NorrabexJobTests

    Public Sub New()
        ' Matching by HCD as well removes rows for 381 or 382 stored under another prefecture, so
        ' name lookups find only the two rows inserted next.
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 26 OR HCD IN (381, 382)")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, TNM, HNM) VALUES (26, 381, '京都府', ?), (26, 382, '京都府', ?)", "京都テスト組合", "京都第二組合")
        ' Earlier tests leave aggregation results, 状況F flags and input rows in these tables, so
        ' every test starts from none for prefecture 26.
        For Each t As String In {"HENKT01", "HENKT12", "HENKT122", "HENKT123", "HENKT124", "HENKT125", "HENKT02", "HENKT22", "HENKT222", "HENKT223",
                                 "HENKT224", "HENKT225", "JISKT02", "JISKT22", "JISKT222", "JISKT223", "JISKT224", "JISKT225", "状況F"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 26")
        Next
        '別添１（ZALVANEX の表）の月の値：2024/02～2025/04、H0004 は月 × 10、H0011 は 7
        For m As Integer = 0 To 14
            ' m = 0 gives 2024/02 and m = 14 gives 2025/04, fifteen months all stored under NENDO
            ' 2024.
            Dim tuki As Date = New Date(2024, 2, 1).AddMonths(m)
            ' H0061 is month × 100, so 2024/10 stores 1000 and 2025/03 stores 300.
            TestDb.Exec("INSERT INTO HENKT01 (NENDO, TUKI, TCD, HCD, H0004, H0061) VALUES (?, ?, 26, 381, ?, ?)", New Date(2024, 1, 1), tuki, tuki.Month * 10, tuki.Month * 100)
            TestDb.Exec("INSERT INTO HENKT12 (NENDO, TUKI, TCD, HCD, H0011) VALUES (?, ?, 26, 381, 7)", New Date(2024, 1, 1), tuki)
            For Each t As String In {"HENKT122", "HENKT123", "HENKT124", "HENKT125"}
                ' These rows carry only keys, so the aggregation finds a row for every month in
                ' these tables too.
                TestDb.Exec("INSERT INTO " & t & " (NENDO, TUKI, TCD, HCD) VALUES (?, ?, 26, 381)", New Date(2024, 1, 1), tuki)
            Next
        Next
    End Sub

    ''' <summary>KLKYO でログインし（京都府、保険者 hcd、年度 nendo）、メニューを開く</summary>
    Private Function Menu(ByVal name As String, Optional ByVal hcd As Integer = 381, Optional ByVal nendo As Integer = 2024) As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        ' nendo 2025 logs in with NENGETSU 2025/04/01 and NENDO 2025/01/01.
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user26"}, {"TCD", "26"}, {"HCD", hcd.ToString}, {"NENGETSU", nendo & "/04/01"}, {"NENDO", nendo & "/01/01"}})
        w.Get("/NORRABEX/" & name & ".aspx")
        ' No separate login assertion here: if the login failed, the menu redirects to login and
        ' this EndsWith fails.
        Assert.EndsWith("/NORRABEX/" & name & ".aspx", w.Url.AbsolutePath)
        Return w
    End Function

    ''' <summary>
    ''' Mode(3) gives {"処理_G", "処理3"}. In these tests 1 aggregates, 2 opens input, 3 starts the
    ''' union check, 4 prints, 5 writes CSV and 6 opens the formula PDF.
    ''' </summary>
    Private Shared Function Mode(ByVal n As Integer) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {{"処理_G", "処理" & n}}
    End Function

    ''' <summary>一括チェック（BCHECK）のタイマーを結果のページへ進むまで回す</summary>
    Private Shared Sub RunCheck(ByVal w As WebForm)
        ' At most 30 polls of 0.5 s, about 15 s. If the page is still BCHECK after that, the sub
        ' returns quietly and the caller's AtPage fails.
        For i As Integer = 1 To 30
            If Not w.Url.AbsolutePath.EndsWith("BCHECK.aspx") Then Exit Sub
            Threading.Thread.Sleep(500)
            ' A postback with __EVENTTARGET Timer1 does what the browser's timer tick would do.
            w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "Timer1"}, {"__EVENTARGUMENT", ""}})
        Next
    End Sub

    ''' <summary>
    ''' 日本語の名前のページ page へリダイレクトされたことを確かめる。Mono は Location の名前を UTF-8 のまま送り、
    ''' ヘルパー（HttpClient）はそれを Latin-1 として読んで違うアドレスを開くので、名前を読み直して開き直す。
    ''' </summary>
    Private Shared Sub AtPage(ByVal w As WebForm, ByVal page As String)
        ' Unescape first, so %xx sequences become the characters the server actually sent.
        Dim path As String = Uri.UnescapeDataString(w.Url.AbsolutePath)
        ' Characters from 128 to 255 appear only when UTF-8 bytes were read one byte per
        ' character. ASCII paths and correctly decoded Japanese (above 255) skip the reload.
        If path.Any(Function(c) AscW(c) > 127 AndAlso AscW(c) < 256) Then
            ' 28591 is ISO-8859-1: turning each character back into its byte and decoding those
            ' bytes as UTF-8 restores the Japanese name.
            path = Text.Encoding.UTF8.GetString(Text.Encoding.GetEncoding(28591).GetBytes(path))
            w.Get(path)
        End If
        Assert.Equal("/NORRABEX/" & page & ".aspx", path)
    End Sub

    <Fact>
    Public Sub 一括集計_変更申請()
        Dim w As WebForm = Menu("B2MENU11")
        w.Post("一括処理", Mode(1))
        Assert.Contains("一括集計処理が完了しました", w.Html)
        ' 100 is 10 × 10 from the seeded H0004.
        Assert.Equal(100D, TestDb.Value("SELECT H0004 FROM HENKT02 WHERE TCD = 26 AND HCD = 381"))   '10 月の値
        ' Eight months of H0011 = 7 gives 8 × 7 = 56.
        Assert.Equal(56D, TestDb.Value("SELECT H0011 FROM HENKT22 WHERE TCD = 26 AND HCD = 381"))    '5～12 月の和
        ' After aggregation the change-request status row (DIV K) has 画面F = 1.
        Assert.Equal(1, CInt(TestDb.Value("SELECT 画面F FROM 状況F WHERE TCD = 26 AND HCD = 381 AND DIV = 'K'")))
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM HENKT225 WHERE TCD = 26 AND HCD = 381")))
    End Sub

    <Fact>
    Public Sub 一括集計_実績報告()
        Dim w As WebForm = Menu("B2MENU61")
        w.Post("一括処理", Mode(1))
        Assert.Contains("一括集計処理が完了しました", w.Html)
        ' Twelve months × 7 = 84.
        Assert.Equal(84D, TestDb.Value("SELECT J0011 FROM JISKT22 WHERE TCD = 26 AND HCD = 381"))    '5 月～翌 4 月の和
        ' The report's end month is stored as 2025/02.
        Assert.Equal(Date.Parse("2025/02/01"), TestDb.Value("SELECT ETUKI FROM JISKT02 WHERE TCD = 26 AND HCD = 381"))
        Assert.Equal(1, CInt(TestDb.Value("SELECT 画面F FROM 状況F WHERE TCD = 26 AND HCD = 381 AND DIV = 'S'")))
    End Sub

    ''' <summary>入力画面：開く（行ができる）、登録、ﾁｪｯｸ（HJERR とエラー印刷）、仕様、戻る</summary>
    <Theory>
    <InlineData("B2MENU11", "別02", 2024, "HT02画6", "H061", "HENKT02", "H0061")>
    <InlineData("B2MENU11", "別02", 2025, "HT02画7", "H061", "HENKT02", "H0061")>
    <InlineData("B2MENU61", "別02", 2024, "JT02画6", "J061", "JISKT02", "J0061")>
    <InlineData("B2MENU61", "別02", 2025, "JT02画7", "J061", "JISKT02", "J0061")>
    <InlineData("B2MENU61", "別02021", 2024, "JT022画61", "J011", "JISKT22", "J0011")>
    <InlineData("B2MENU61", "別02022", 2024, "JT022画62", "J674", "JISKT222", "J0674")>
    <InlineData("B2MENU61", "別02023", 2024, "JT022画63", "J841", "JISKT223", "J0841")>
    Public Sub 入力(ByVal menuName As String, ByVal form As String, ByVal nendo As Integer, ByVal page As String, ByVal box As String, ByVal table As String, ByVal col As String)
        Dim w As WebForm = Menu(menuName, 381, nendo)
        w.Post(form, Mode(2))
        AtPage(w, page)
        ' The comma-formatted input "1,234" must be saved as the number 1234, as the next
        ' assertion checks.
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{box, "1,234"}})
        Assert.Contains("入力したデータを登録しました", w.Html)
        ' The NENDO filter picks the row for this theory case's year, so the 2024 and 2025 cases
        ' do not see each other's value.
        Assert.Equal(1234D, TestDb.Value("SELECT " & col & " FROM " & table & " WHERE TCD = 26 AND HCD = 381 AND NENDO = ?", New Date(nendo, 1, 1)))
        If page <> "JT022画62" Then   '62 にはﾁｪｯｸボタンがない
            w.Post("ﾁｪｯｸボタン")
            Assert.Contains("BPRINT.aspx?P=ERR1", w.Html)
            Assert.True(CInt(TestDb.Value("SELECT COUNT(*) FROM HJERR WHERE TCD = 26 AND HCD = 381")) > 0)
        End If
        w.Post("仕様ボタン")
        ' The 2025 page shares the 2024 spec PDF, e.g. HT02画7 expects PDF/HT02画6.
        Assert.Contains("PDF/" & page.Replace("画7", "画6"), w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/NORRABEX/" & menuName & ".aspx", w.Url.AbsolutePath)
        ' 画面F becomes 1 only after a successful registration followed by 戻る.
        Assert.Equal(1, CInt(TestDb.Value("SELECT 画面F FROM 状況F WHERE TCD = 26 AND HCD = 381 AND NENDO = ?", New Date(nendo, 1, 1))))
        If page <> "JT022画62" Then
            'ﾁｪｯｸで開いたエラー印刷の窓
            w.Get("/NORRABEX/BPRINT.aspx?P=ERR1")
            ' Posting the print page's own form returns the PDF bytes, which start with the %PDF
            ' header.
            w.Post(Nothing)
            Assert.StartsWith("%PDF", w.Html)
        End If
    End Sub

    <Fact>
    Public Sub 登録_他の利用者が先に登録した画面は更新しない()
        Dim a As WebForm = Menu("B2MENU11")
        a.Post("別02", Mode(2))
        AtPage(a, "HT02画6")
        ' A second WebForm logs in separately, so a and b both read the row before either
        ' registers.
        Dim b As WebForm = Menu("B2MENU11")
        b.Post("別02", Mode(2))
        AtPage(b, "HT02画6")
        a.Post("登録ボタン", New Dictionary(Of String, String) From {{"H061", "1"}})
        ' a's registration changed the row after b opened it, so b is refused and the stored value
        ' stays a's 1.
        b.Post("登録ボタン", New Dictionary(Of String, String) From {{"H061", "2"}})
        Assert.Contains("他のユーザが処理しました", b.Html)
        Assert.Equal(1D, TestDb.Value("SELECT H0061 FROM HENKT02 WHERE TCD = 26 AND HCD = 381"))
    End Sub

    ''' <summary>一括チェック → BCHECK → エラー一覧 HJERR様（詳細は BPRINT）→ 終了 → BSCK1 → 状況F のﾁｪｯｸ日付</summary>
    <Theory>
    <InlineData("B2MENU11", "K", "変更申請")>
    <InlineData("B2MENU61", "S", "実績報告")>
    Public Sub 一括チェック(ByVal menuName As String, ByVal div As String, ByVal title As String)
        Dim w As WebForm = Menu(menuName)
        ' Aggregation creates the 状況F rows that the next UPDATE marks.
        w.Post("一括処理", Mode(1))
        '一括チェックは 別添２－２（３）の入力が済んでから（ﾁｪｯｸF = 1）
        TestDb.Exec("UPDATE 状況F SET ﾁｪｯｸF = 1 WHERE TCD = 26 AND HCD = 381")
        ' The menu is reloaded so it reads the new ﾁｪｯｸF before the check is started.
        w.Get("/NORRABEX/" & menuName & ".aspx")
        w.Post("一括処理", Mode(3))
        RunCheck(w)
        AtPage(w, "HJERR様")
        Assert.Contains(title & "チェック結果", w.Html)
        Assert.Equal("組合特定(別添２)", w.Value("様式001"))
        ' The detail button for the first form answers with a script that opens the ERR2 print.
        w.Post("詳細001")
        Assert.Contains("BPRINT.aspx?P=ERR2", w.Html)
        w.Get("/NORRABEX/BPRINT.aspx?P=ERR2")
        w.Post(Nothing)
        Assert.StartsWith("%PDF", w.Html)
        ' The test left the result page to fetch the PDF, so it is reopened before posting 終了.
        w.Get("/NORRABEX/HJERR様.aspx")
        w.Post("終了")
        Assert.EndsWith("/NORRABEX/BSCK1.aspx", w.Url.AbsolutePath)
        ' Ticking チェック完了 on BSCK1 is what stamps today's date as ﾁｪｯｸ日付 for this DIV.
        w.Post("終了", New Dictionary(Of String, String) From {{"チェック完了", "on"}})
        Assert.EndsWith("/NORRABEX/" & menuName & ".aspx", w.Url.AbsolutePath)
        Assert.Equal(Date.Today, TestDb.Value("SELECT ﾁｪｯｸ日付 FROM 状況F WHERE TCD = 26 AND HCD = 381 AND DIV = ?", div))
    End Sub

    ''' <summary>県のメニュー：複数保険者設定（SEL）→ 複保で一括チェック → HCD選択 → HJERR様 → HCD選択 → BSCK2</summary>
    <Fact>
    Public Sub 複数保険者の一括チェック()
        Dim w As WebForm = Menu("B2MENU11", 382)
        ' Aggregating as 382 creates its 状況F rows, so the prefecture-wide update below reaches it.
        w.Post("一括処理", Mode(1))
        ' hcd 0 opens the prefecture menu, which shows the first union, 381.
        w = Menu("B2MENU21", 0)
        Assert.Equal("京都テスト組合", w.Value("HNM"))
        TestDb.Exec("UPDATE 状況F SET ﾁｪｯｸF = 1 WHERE TCD = 26")
        w.Get("/NORRABEX/B2MENU21.aspx")
        w.Post("複数保険者設定")
        AtPage(w, "複数選択")
        ' Only 382 is posted as checked, and the SEL flag in 保険者マスタ records the choice.
        w.Post("設定", New Dictionary(Of String, String) From {{"HCDLIST$1", "382"}})
        Assert.Equal(1, CInt(TestDb.Value("SELECT SEL FROM 保険者マスタ WHERE TCD = 26 AND HCD = 382")))
        ' Postback on the 複保 checkbox switches the menu to the selected-insurers mode.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "複保"}, {"複保", "on"}})
        ' On the prefecture menu, Mode(2) with 一括処理 starts the check.
        w.Post("一括処理", Mode(2))
        RunCheck(w)
        AtPage(w, "HCD選択")
        Assert.Contains("382 京都第二組合", w.Html)
        w.Post("表示", New Dictionary(Of String, String) From {{"HCDLIST", "382"}})
        AtPage(w, "HJERR様")
        Assert.Contains("京都第二組合", w.Html)
        w.Post("終了")
        AtPage(w, "HCD選択")
        w.Post("終了")
        Assert.EndsWith("/NORRABEX/BSCK2.aspx", w.Url.AbsolutePath)
        w.Post("終了", New Dictionary(Of String, String) From {{"チェック完了", "on"}})
        Assert.EndsWith("/NORRABEX/B2MENU21.aspx", w.Url.AbsolutePath)
        Assert.Equal(Date.Today, TestDb.Value("SELECT ﾁｪｯｸ日付 FROM 状況F WHERE TCD = 26 AND HCD = 382 AND DIV = 'K'"))
        ' 381 was not selected, so its check date stays NULL.
        Assert.True(IsDBNull(TestDb.Value("SELECT ﾁｪｯｸ日付 FROM 状況F WHERE TCD = 26 AND HCD = 381 AND DIV = 'K'")))
    End Sub

    ''' <summary>一括印刷：BPRINT が選ばれた様式（PriSel）を ClsPrint で PDF にして結合し、その PDF へ進む</summary>
    <Theory>
    <InlineData("B2MENU11", "K")>
    <InlineData("B2MENU61", "S")>
    Public Sub 一括印刷(ByVal menuName As String, ByVal p As String)
        Dim w As WebForm = Menu(menuName)
        ' Aggregating first gives the print rows and the 状況F row that stores 印刷日付.
        w.Post("一括処理", Mode(1))
        w.Post("一括処理", Mode(4))
        Assert.Contains("BPRINT.aspx?P=" & p, w.Html)
        Assert.Equal(Date.Today, TestDb.Value("SELECT 印刷日付 FROM 状況F WHERE TCD = 26 AND HCD = 381"))
        w.Get("/NORRABEX/BPRINT.aspx?P=" & p)
        w.Post(Nothing)
        ' BPRINT redirects to the merged file under /pdfout, named for insurer 381.
        Assert.StartsWith("/pdfout/Pdfg381", w.Url.AbsolutePath)
        Assert.StartsWith("%PDF", w.Html)
        ' \b keeps /Pages from matching, so only the four page objects count.
        Assert.Equal(4, Regex.Matches(w.Html, "/Type\s*/Page\b").Count)
    End Sub

    ''' <summary>CSV 出力（hidden の 処理 = 出力処理 → Button3）とダウンロード（処理 = ダウンロード → Button3）</summary>
    <Theory>
    <InlineData("B2MENU11", "変別2.csv")>
    <InlineData("B2MENU61", "実別2.csv")>
    Public Sub CSV出力(ByVal menuName As String, ByVal file As String)
        Dim w As WebForm = Menu(menuName)
        w.Post("別02", Mode(1))
        w.Post("別02", Mode(5))
        ' Mode 5 leaves the hidden 処理 at 出力処理, so Button3 writes the file. After that 処理 becomes
        ' ダウンロード, and the same button sends the file.
        Assert.Equal("出力処理", w.Value("処理"))
        w.Post("Button3")
        Assert.Equal("ダウンロード", w.Value("処理"))
        Assert.Equal(file, w.Value("DWNAME"))
        ' DWPATH is a server path. The test reads it directly, which assumes the server runs on
        ' the same machine, and it swaps backslashes for slashes.
        Dim path As String = w.Value("DWPATH").Replace("\", "/")
        Dim lines() As String = IO.File.ReadAllLines(path, Text.Encoding.GetEncoding("shift_jis"))
        ' A header line plus one data row for union 381.
        Assert.Equal(2, lines.Length)
        Assert.StartsWith("""令和06年度"",381,""京都テスト組合"",", lines(1))
        w.Post("Button3")
        ' The download answer starts with the CSV's first quote instead of HTML.
        Assert.StartsWith("""", w.Html)   'ページでなく CSV が返る
    End Sub

    <Fact>
    Public Sub 計算式とヘルプの_PDF()
        Dim w As WebForm = Menu("B2MENU11")
        ' Mode(6) answers with a window.open script for the formula PDF, not a new page.
        w.Post("別02021", Mode(6))
        Assert.Contains("window.open('PDF/HT022画21.pdf'", w.Html)
        w.Post("ヘルプ")
        Assert.Contains("window.open('PDF/HELP_KB21.pdf'", w.Html)
        w.Get("/NORRABEX/PDF/HELP_KB21.pdf")
        Assert.StartsWith("%PDF", w.Html)
    End Sub

    <Fact>
    Public Sub 保険者の切り替え()
        Dim w As WebForm = Menu("B2MENU11")
        ' A postback from the HCD field with 382 switches the insurer without logging in again.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "HCD"}, {"HCD", "382"}})
        Assert.Equal("京都第二組合", w.Value("HNM"))
    End Sub

    ''' <summary>印 ページ：その年度・保険者の様式を ReportViewer（代わり）で PDF にして返す</summary>
    <Theory>
    <InlineData("HT02印6", 2024)>
    <InlineData("HT02印7", 2025)>
    <InlineData("HT022印22", 2024)>
    <InlineData("JT02印6", 2024)>
    <InlineData("JT02印7", 2025)>
    <InlineData("JT022印61", 2024)>
    <InlineData("JT022印62", 2024)>
    <InlineData("JT022印63", 2024)>
    Public Sub 印ページ(ByVal page As String, ByVal nendo As Integer)
        ' Pages starting with H belong to the change-request menu, the others to the report menu.
        Dim w As WebForm = Menu(If(page.StartsWith("H"), "B2MENU11", "B2MENU61"), 381, nendo)
        ' Aggregation first, so the year's rows exist for the PDF.
        w.Post("一括処理", Mode(1))
        w.Get("/NORRABEX/" & page & ".aspx")
        Assert.StartsWith("%PDF", w.Html)
    End Sub

    <Fact>
    Public Sub 共通エラーからログインへ()
        ' No login: ComErr must open without a session.
        Dim w As New WebForm
        w.Get("/NORRABEX/ComErr.aspx")
        Assert.Contains("ログインし直して下さい", w.Html)
        w.Post("戻るボタン")
        ' 戻る leads to another application's login with mode=error.
        Assert.Equal("/VELDANIA/login.aspx", w.Url.AbsolutePath)
        Assert.Equal("?mode=error", w.Url.Query)
    End Sub

    ''' <summary>同じセッションの二つの窓で一括チェック（変更申請、続けて実績報告）を始めても、先の窓は自分の結果（変更申請）へ進む（長崎県 42）</summary>
    <Fact>
    Public Sub 二つの窓の一括チェック()
        ' Prefecture 42 is used only here, so the 26 data and the other tests stay untouched.
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 42")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, TNM, HNM) VALUES (42, 742, '長崎県', ?)", "長崎テスト組合")
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user42"}, {"TCD", "42"}, {"HCD", "742"}, {"NENGETSU", "2024/04/01"}, {"NENDO", "2024/01/01"}})
        w.Get("/NORRABEX/B2MENU11.aspx")
        ' The same tick is posted to both windows to start each check.
        Dim tick As New Dictionary(Of String, String) From {{"__EVENTTARGET", "Timer1"}, {"__EVENTARGUMENT", ""}}
        w.Get("/NORRABEX/BCHECK.aspx?P=K1,1,1,0")
        w.Post(Nothing, tick)
        ' Keeps the first window's page, because the one WebForm (one session) is reused for the
        ' second window.
        Dim aHtml As String = w.Html, aUrl As Uri = w.Url
        w.Get("/NORRABEX/BCHECK.aspx?P=S1,1,1,0")
        w.Post(Nothing, tick)
        ' Restoring the first window's HTML and URL makes RunCheck post from that window's form.
        w.Html = aHtml
        w.Url = aUrl
        RunCheck(w)
        AtPage(w, "HJERR様")
        ' The first window must reach its own change-request result, not the report check started
        ' after it.
        Assert.Contains("変更申請チェック結果", w.Html)
    End Sub

    ''' <summary>
    ''' 一括集計（実績報告）JT02集8：計 J0065 ＝ J0061 − J0062 ＋ J0063 ＋ J0064（査定減を含み、前の行から持ち越さない）。
    ''' 熊本県（43）の組合 343 を使う。
    ''' </summary>
    <Fact>
    Public Sub 一括集計_実績報告_計は査定減を含む()
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 43")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, TNM, HNM) VALUES (43, 343, '熊本県', ?)", "熊本テスト組合")
        ' Prefecture 43 gets its own source rows, so the sum depends only on the values inserted
        ' below.
        For Each t As String In {"HENKT01", "HENKT12", "HENKT125", "JISKT02", "JISKT22", "JISKT222", "JISKT223", "JISKT224", "JISKT225", "状況F"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 43")
        Next
        'H0061 は月 × 100、査定減 H0064 は月
        For m As Integer = 0 To 14
            Dim tuki As Date = New Date(2024, 2, 1).AddMonths(m)
            ' H0064 is the month itself, e.g. 2024/03 stores 3, beside H0061 = 300.
            TestDb.Exec("INSERT INTO HENKT01 (NENDO, TUKI, TCD, HCD, H0061, H0064) VALUES (?, ?, 43, 343, ?, ?)", New Date(2024, 1, 1), tuki, tuki.Month * 100, tuki.Month)
        Next
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user43"}, {"TCD", "43"}, {"HCD", "343"}, {"NENGETSU", "2024/04/01"}, {"NENDO", "2024/01/01"}})
        w.Get("/NORRABEX/B2MENU61.aspx")
        w.Post("一括処理", Mode(1))
        Assert.Contains("一括集計処理が完了しました", w.Html)
        '2025/02 ＋ 2024/03 − 2024/02 の月：J0061 = 200 + 300 − 200、J0064 = 2 + 3 − 2
        Assert.Equal(300D, TestDb.Value("SELECT J0061 FROM JISKT02 WHERE TCD = 43 AND HCD = 343"))
        Assert.Equal(3D, TestDb.Value("SELECT J0064 FROM JISKT02 WHERE TCD = 43 AND HCD = 343"))
        ' J0062 and J0063 are not seeded and add nothing, so J0065 = 300 + 3 = 303.
        Assert.Equal(303D, TestDb.Value("SELECT J0065 FROM JISKT02 WHERE TCD = 43 AND HCD = 343"))
    End Sub

    ''' <summary>大分県（44）の組合 441 で nendo 年度にログインし、メニュー menuName の様式 form を入力モードで開く</summary>
    Private Shared Function 入力画面44(ByVal menuName As String, ByVal form As String, ByVal nendo As Integer, ByVal page As String) As WebForm
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 44")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, TNM, HNM) VALUES (44, 441, '大分県', ?)", "大分テスト組合")
        ' Only prefecture 44 is cleared, so each call starts with no input rows or 状況F for union
        ' 441.
        For Each t As String In {"HENKT02", "JISKT02", "JISKT22", "JISKT222", "JISKT223", "JISKT224", "JISKT225", "状況F"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 44")
        Next
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user44"}, {"TCD", "44"}, {"HCD", "441"}, {"NENGETSU", nendo & "/04/01"}, {"NENDO", nendo & "/01/01"}})
        w.Get("/NORRABEX/" & menuName & ".aspx")
        ' Mode(2) opens the form in input mode; the row is created on opening.
        w.Post(form, Mode(2))
        AtPage(w, page)
        Return w
    End Function

    ''' <summary>開始月・終了月が NULL の行（BET前 だけが作ったキー行）でも入力画面が読み込めて、登録できる</summary>
    <Theory>
    <InlineData("B2MENU11", "別02", 2024, "HT02画6", "HENKT02", "H061", "H0061")>
    <InlineData("B2MENU11", "別02", 2025, "HT02画7", "HENKT02", "H061", "H0061")>
    <InlineData("B2MENU61", "別02", 2024, "JT02画6", "JISKT02", "J061", "J0061")>
    <InlineData("B2MENU61", "別02", 2025, "JT02画7", "JISKT02", "J061", "J0061")>
    <InlineData("B2MENU61", "別02022", 2024, "JT022画62", "JISKT22", "J674", "J0674")>
    Public Sub 入力_開始月と終了月がない行(ByVal menuName As String, ByVal form As String, ByVal nendo As Integer, ByVal page As String, ByVal table As String, ByVal box As String, ByVal col As String)
        Dim w As WebForm = 入力画面44(menuName, form, nendo, page)
        ' The row exists from opening the page; its period is nulled afterwards, so the reload
        ' must cope with NULL months.
        TestDb.Exec("UPDATE " & table & " SET STUKI = NULL, ETUKI = NULL WHERE TCD = 44")
        w.Get("/NORRABEX/" & page & ".aspx")
        ' The reloaded page must not contain Data_Set text.
        Assert.DoesNotContain("Data_Set", w.Html)
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{box, "12"}})
        Assert.Contains("入力したデータを登録しました", w.Html)
        ' For JT022画62 the months are nulled in JISKT22, but the entered J0674 is stored in
        ' JISKT222.
        Dim t As String = If(page = "JT022画62", "JISKT222", table)
        Assert.Equal(12D, TestDb.Value("SELECT " & col & " FROM " & t & " WHERE TCD = 44 AND HCD = 441"))
    End Sub

    ''' <summary>登録が断られた（他の利用者が先に登録した）あとの戻るは、登録済みとして状況F の画面F を進めない</summary>
    <Theory>
    <InlineData("B2MENU11", 2024, "HT02画6", "HENKT02", "H061")>
    <InlineData("B2MENU11", 2025, "HT02画7", "HENKT02", "H061")>
    <InlineData("B2MENU61", 2024, "JT02画6", "JISKT02", "J061")>
    <InlineData("B2MENU61", 2025, "JT02画7", "JISKT02", "J061")>
    Public Sub 登録が断られたあとの戻るは登録済みにしない(ByVal menuName As String, ByVal nendo As Integer, ByVal page As String, ByVal table As String, ByVal box As String)
        Dim w As WebForm = 入力画面44(menuName, "別02", nendo, page)
        ' Changing UPDCHK after the page read it makes the registration look like another user's
        ' earlier update.
        TestDb.Exec("UPDATE " & table & " SET UPDCHK = 'x' WHERE TCD = 44")
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{box, "5"}})
        Assert.Contains("他のユーザが処理しました", w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/NORRABEX/" & menuName & ".aspx", w.Url.AbsolutePath)
        ' COALESCE counts a missing row as 0; any value other than 1 passes.
        Assert.NotEqual(1, CInt(TestDb.Value("SELECT COALESCE(MAX(画面F), 0) FROM 状況F WHERE TCD = 44 AND HCD = 441")))
    End Sub

    ''' <summary>
    ''' 別添２－２（１）：登録が断られた（他の利用者が先に登録した）ら登録済みの印を付けず、戻るは取り消しとして入力の行を消し、
    ''' 状況F の画面F を進めない。テスト用の県（51）の組合 551 を使う
    ''' </summary>
    <Fact>
    Public Sub 別添2の2の1_登録が断られたあとの戻るは取り消しになる()
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 51")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (51, 551, ?)", "テスト51組合")
        For Each t As String In {"JISKT22", "JISKT222", "JISKT223", "JISKT224", "JISKT225", "状況F"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 51")
        Next
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user51"}, {"TCD", "51"}, {"HCD", "551"}, {"NENGETSU", "2024/04/01"}, {"NENDO", "2024/01/01"}})
        w.Get("/NORRABEX/B2MENU61.aspx")
        w.Post("別02021", Mode(2))
        AtPage(w, "JT022画61")
        ' Opening the input page created exactly one row.
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM JISKT22 WHERE TCD = 51 AND HCD = 551")))
        TestDb.Exec("UPDATE JISKT22 SET UPDCHK = 'x' WHERE TCD = 51")
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{"J011", "5"}})
        Assert.Contains("他のユーザが処理しました", w.Html)
        Assert.DoesNotContain("入力したデータを登録しました", w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/NORRABEX/B2MENU61.aspx", w.Url.AbsolutePath)
        ' 戻る after the refusal deletes the row that opening created.
        Assert.Equal(0, CInt(TestDb.Value("SELECT COUNT(*) FROM JISKT22 WHERE TCD = 51 AND HCD = 551")))
        Assert.NotEqual(1, CInt(TestDb.Value("SELECT COALESCE(MAX(画面F), 0) FROM 状況F WHERE TCD = 51 AND HCD = 551")))
    End Sub

End Class
