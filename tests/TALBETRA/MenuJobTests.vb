' Runs menu jobs end to end over HTTP the way a user would: log in through KLKYO, open a menu,
' pick a processing number by postback, press a button and follow the resulting pages. Click,
' Menu, RunTimer and 有無 are the shared helpers. RunTimer keeps posting the timer event on pages
' that work in steps until the browser leaves them. After each job the tests check the page path,
' values on the page, generated files or PDFs, and the rows and flags written to the database. The
' constructor resets prefecture 31 through JMenuDb before each test.
Imports System.Text.RegularExpressions

''' <summary>
''' TALBETRA のメニューの業務を、ログイン（KLKYO）からメニューを通して利用者と同じ操作で動かし、できたもの
''' （表の行、画面、ファイル）を読む。鳥取県（31）の市町村 131・132、組合 331、2024 年度を使う。
''' </summary>
<Collection("TALBETRA")>
Public Class JMenuJobTests

    Public Sub New()
        JMenuDb.保険者を用意()
    End Sub

    ''' <summary>処理 n を選び（ポストバック）、使えるようになったボタンを押す</summary>
    Private Shared Sub Click(ByVal w As WebForm, ByVal button As String, ByVal n As Integer)
        ' The first post selects processing n, which decides which buttons the page enables. The
        ' button must then carry no disabled attribute before it is pressed, so a wrong processing
        ' number fails at the button.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "処理" & n}, {"処理_G", "処理" & n}})
        Assert.DoesNotContain("disabled", Regex.Match(w.Html, "<input[^>]*name=""" & button & """[^>]*>").Value)
        w.Post(button)
    End Sub

    Private Shared Function Menu(ByVal name As String, ByVal hcd As Integer) As WebForm
        Dim w As WebForm = JMenuDb.Login(hcd)
        w.Get("/TALBETRA/" & name & ".aspx")
        Return w
    End Function

    ''' <summary>タイマーで動く処理（JCHECK, JSUMM）を結果のページへ進むまで回す</summary>
    Private Shared Sub RunTimer(ByVal w As WebForm, ByVal page As String)
        ' The loop runs at most 60 rounds of 500 ms, about 30 seconds. It leaves as soon as the
        ' path no longer ends with the page; if that never happens it simply returns, and the
        ' caller's path assertion fails.
        For i As Integer = 1 To 60
            If Not JMenuDb.PagePath(w).EndsWith(page & ".aspx") Then Exit Sub
            Threading.Thread.Sleep(500)
            ' Posting Timer1 as the event target sends what the page's timer tick would post.
            w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "Timer1"}, {"__EVENTARGUMENT", ""}})
        Next
    End Sub

    Private Shared Function 有無(ByVal w As WebForm, ByVal id As String) As String
        ' Takes the text between the span's opening tag and the next '<'; when no span matches,
        ' the group is empty and the result is an empty string.
        Return Regex.Match(w.Html, "<span id=""" & id & """[^>]*>([^<]*)<").Groups(1).Value
    End Function

    ''' <summary>入力：様式のボタンで行を用意して入力画面へ。戻ると実績有無表（JAN更新）と状況F（JS作）が有を示す</summary>
    <Fact>
    Public Sub 入力_行を用意して入力画面へ_有無と状況()
        Dim w As WebForm = Menu("JMENU1", 331)
        ' Union 331 starts with no form 3 data because the constructor cleared prefecture 31.
        Assert.Equal("無", 有無(w, "有無Y03"))
        Click(w, "様03", 2)
        Assert.EndsWith("/TALBETRA/J03画.aspx", JMenuDb.PagePath(w))
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM JISY041 WHERE TCD = 31 AND HCD = 331 AND NENDO = '2024/01/01'")))
        w.Get("/TALBETRA/JMENU1.aspx")
        Assert.Equal("有", 有無(w, "有無Y03"))
        ' FLG01 is the form 3 flag, the same flag JAN更新 leaves at 0 in the rule tests when JISY041
        ' has no row.
        Assert.Equal(1, CInt(TestDb.Value("SELECT FLG01 FROM 実績有無表 WHERE TCD = 31 AND HCD = 331")))
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM 状況F WHERE TCD = 31 AND HCD = 331 AND DIV = 'J'")))
    End Sub

    ''' <summary>一括チェック：JCHECK → HJERR様（様式４の ×、詳細は JPRINT ?P=ERR2 の PDF）→ 終了 → JSCK1 → 状況F の印刷F</summary>
    <Fact>
    Public Sub 一括チェック_エラー一覧からJSCK1へ()
        ' The prepared data gives form 4 a total of 100 against 60 + 30 = 90 on form 3, so the
        ' check marks it ×.
        JMenuDb.様式４を用意(331)
        Dim w As WebForm = Menu("JMENU1", 331)
        ' The menu is loaded once before the flag is set and reloaded afterwards, so the page is
        ' rendered from the updated row.
        TestDb.Exec("UPDATE 状況F SET ﾁｪｯｸF = 1 WHERE TCD = 31 AND HCD = 331")
        w.Get("/TALBETRA/JMENU1.aspx")
        Click(w, "一括処理", 3)
        Assert.EndsWith("/TALBETRA/JCHECK.aspx", JMenuDb.PagePath(w))
        RunTimer(w, "JCHECK")
        Assert.Equal("/TALBETRA/HJERR様.aspx", JMenuDb.PagePath(w))
        Assert.Contains("実績報告チェック結果", w.Html)
        Assert.Equal("様式第４", w.Value("様式001"))
        Assert.Equal("×", w.Value("正誤001"))
        w.Post("詳細001")
        ' The detail button returns a page that refers to the PDF address; the test then fetches
        ' that address itself and posts once to receive the PDF bytes.
        Assert.Contains("JPRINT.aspx?P=ERR2", w.Html)
        w.Get("/TALBETRA/JPRINT.aspx?P=ERR2")
        w.Post(Nothing)
        Assert.StartsWith("%PDF", w.Html)
        w.Get("/TALBETRA/HJERR様.aspx")
        w.Post("終了")
        Assert.EndsWith("/TALBETRA/JSCK1.aspx", JMenuDb.PagePath(w))
        ' The completion box is ticked on the way out, after which the status row shows 印刷F = 1.
        w.Post("終了", New Dictionary(Of String, String) From {{"チェック完了", "on"}})
        Assert.EndsWith("/TALBETRA/JMENU1.aspx", JMenuDb.PagePath(w))
        Assert.Equal(1, CInt(TestDb.Value("SELECT 印刷F FROM 状況F WHERE TCD = 31 AND HCD = 331 AND DIV = 'J'")))
    End Sub

    ''' <summary>県から：複数保険者設定（複数選択）→ 複保で一括チェック → HCD選択 → HJERR様 → HCD選択 → JSCK2 → JMENU2</summary>
    <Fact>
    Public Sub 複数保険者の一括チェック()
        JMenuDb.様式４を用意(331)
        ' The union's status row is inserted directly for this prefecture-side flow; the test
        ' later reads 完了F from it.
        TestDb.Exec("INSERT INTO 状況F (NENDO, TCD, HCD, DIV) VALUES ('2024/01/01', 31, 331, 'J')")
        Dim w As WebForm = Menu("JMENU3", 0)
        w.Post("保険者処理")
        w.Post("複数保険者設定")
        Assert.Equal("/TALBETRA/複数選択.aspx", JMenuDb.PagePath(w))
        ' Posting item $2 with value 331 ticks the union in the list; the next assertions show the
        ' choice saved as SEL = 1 and the return to JMENU2.
        w.Post("設定", New Dictionary(Of String, String) From {{"HCDLIST$2", "331"}})
        Assert.EndsWith("/TALBETRA/JMENU2.aspx", JMenuDb.PagePath(w))
        Assert.Equal(1, CInt(TestDb.Value("SELECT SEL FROM 保険者マスタ WHERE TCD = 31 AND HCD = 331")))
        ' A postback on 複保 with the box ticked puts JMENU2 into selected-insurers mode before the
        ' bulk check starts.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "複保"}, {"複保", "on"}})
        Click(w, "一括処理", 3)
        RunTimer(w, "JCHECK")
        Assert.Equal("/TALBETRA/HCD選択.aspx", JMenuDb.PagePath(w))
        ' HtmlDecode undoes entity encoding so the plain text of insurer number, name and mark can
        ' be matched.
        Assert.Contains("331 鳥取テスト組合 ×", Net.WebUtility.HtmlDecode(w.Html))
        w.Post("表示", New Dictionary(Of String, String) From {{"HCDLIST", "331"}})
        Assert.Equal("/TALBETRA/HJERR様.aspx", JMenuDb.PagePath(w))
        Assert.Equal("様式第４", w.Value("様式001"))
        w.Post("終了")
        Assert.Equal("/TALBETRA/HCD選択.aspx", JMenuDb.PagePath(w))
        w.Post("終了")
        Assert.EndsWith("/TALBETRA/JSCK2.aspx", JMenuDb.PagePath(w))
        w.Post("終了", New Dictionary(Of String, String) From {{"チェック完了", "on"}})
        Assert.EndsWith("/TALBETRA/JMENU2.aspx", JMenuDb.PagePath(w))
        Assert.Equal(1, CInt(TestDb.Value("SELECT 完了F FROM 状況F WHERE TCD = 31 AND HCD = 331 AND DIV = 'J'")))
    End Sub

    ''' <summary>一括データ集計：月報Ｃ表（GETUC0）の 12 か月を年報Ｃ（JISNC11）へ転記する（ClsTenki）</summary>
    <Fact>
    Public Sub 一括データ集計_月報から年報へ転記()
        For m As Integer = 0 To 11
            ' Twelve months from May 2024 through April 2025, each with G0C002 = 10, so the yearly
            ' column J1011 should hold 12 × 10 = 120.
            TestDb.Exec("INSERT INTO GETUC0 (NENDO, TUKI, TCD, HCD, DIV, G0C002) VALUES ('2024/01/01', ?, 31, 331, 0, 10)", New Date(2024, 5, 1).AddMonths(m))
        Next
        Dim w As WebForm = Menu("JMENU1", 331)
        Click(w, "一括処理", 1)
        Assert.Contains("データ集計処理が終了しました。", w.Html)
        Assert.Equal(120D, TestDb.Value("SELECT J1011 FROM JISNC11 WHERE TCD = 31 AND HCD = 331"))
        Assert.Equal(1, CInt(TestDb.Value("SELECT 画面F FROM 状況F WHERE TCD = 31 AND HCD = 331 AND DIV = 'J'")))
    End Sub

    ''' <summary>
    ''' K メニューの CSV：附表を入力（処理2 で 60 行）したあと、処理5 で附表のボタン → Button3 で WorkPath\OUT_… に
    ''' Shift_JIS の CSV（FPDCLASSjcsv.JY070111F1CV）→ Button3 でダウンロード
    ''' </summary>
    <Fact>
    Public Sub Kメニューの附表のCSV出力()
        Dim w As WebForm = Menu("JMENU1", 331)
        ' This button opens the form 7 K menu, where the 附表 input button lives.
        w.Post("様07011K")
        Click(w, "様070111F", 2)
        Assert.EndsWith("/TALBETRA/J070111F画.aspx", JMenuDb.PagePath(w))
        ' Processing 2 prepares 60 detail rows under KBN '7111'.
        Assert.Equal(60, CInt(TestDb.Value("SELECT COUNT(*) FROM JISY08KF711 WHERE TCD = 31 AND HCD = 331 AND KBN = '7111'")))
        w.Get("/TALBETRA/JMENU1_K711.aspx")
        ' Processing 5 is chosen on the K menu page itself, and pressing the 附表 button then puts
        ' the page into 出力処理 mode.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "処理5"}, {"処理_G", "処理5"}})
        w.Post("様070111F")
        Assert.Equal("出力処理", w.Value("処理"))
        w.Post("Button3")
        Assert.Equal("ダウンロード", w.Value("処理"))
        ' Backslashes are turned into slashes so the file-name check works on the Windows path the
        ' page reports.
        Dim path As String = w.Value("DWPATH").Replace("\", "/")
        Assert.EndsWith("/実様7-1(1-1)附.csv", path)
        ' Code page 932 is Shift_JIS, the encoding the CSV is written in.
        Dim lines() As String = IO.File.ReadAllLines(path, Text.Encoding.GetEncoding(932))
        Assert.StartsWith("""年度"",""保険者番号"",""保険者名""", lines(0))
        ' The year 2024 appears as the era label 令和06年度, and the insurer number is not quoted.
        Assert.StartsWith("""令和06年度"",331,""鳥取テスト組合""", lines(1))
        ' The second Button3 press returns the file itself, so the response body starts with the
        ' quoted header and contains J1010.
        w.Post("Button3")
        Assert.StartsWith("""", w.Html)
        Assert.Contains("J1010", w.Html)
    End Sub

    ''' <summary>計算書（処理6）とヘルプは PDF の窓を開く（ツリーにない PDF は空白の PDF）</summary>
    <Fact>
    Public Sub 計算書とヘルプのPDF()
        Dim w As WebForm = Menu("JMENU1", 331)
        Click(w, "様04", 6)
        Assert.Contains("window.open('PDF/J040000_2024.pdf'", w.Html)
        w.Post("ヘルプ")
        Assert.Contains("window.open('PDF/HELP_KJ1_2024.pdf'", w.Html)
        ' A fresh WebForm with no login fetches the PDF, showing the file is served directly.
        Dim pdf As New WebForm
        pdf.Get("/TALBETRA/PDF/J040000_2024.pdf")
        Assert.StartsWith("%PDF", pdf.Html)
    End Sub

    ''' <summary>県の集計：JMENU3 の別紙６（１）市町村（処理2）→ JSUMM（ClsSumm.JB61集…）→ JMENU3。市町村計（HCD 999）と状況県F の集計F</summary>
    <Fact>
    Public Sub 県の集計_JSUMM()
        ' Marks 131 and 132 as reportable and finished, the state the prefecture totals start
        ' from.
        JMenuDb.報告済みにする()
        ' Both municipalities get form rows, so the total row HCD 999 draws on two insurers.
        TestDb.Exec("INSERT INTO JISY081 (NENDO, TCD, HCD, DIV, J0018, J0021, J0025) VALUES ('2024/01/01', 31, 131, 0, 2, 5, 1), ('2024/01/01', 31, 132, 0, 3, 7, 2)")
        Dim w As WebForm = Menu("JMENU3", 0)
        Click(w, "別0601市", 2)
        Assert.EndsWith("/TALBETRA/JSUMM.aspx", JMenuDb.PagePath(w))
        RunTimer(w, "JSUMM")
        Assert.EndsWith("/TALBETRA/JMENU3.aspx", JMenuDb.PagePath(w))
        Assert.Equal(5D, TestDb.Value("SELECT JB0021 FROM JB06011 WHERE TCD = 31 AND HCD = 999"))
        Assert.Equal(9D, TestDb.Value("SELECT JB0024 FROM JB06011 WHERE TCD = 31 AND HCD = 999"))
        Assert.Equal(1, CInt(TestDb.Value("SELECT 集計F FROM 状況県F WHERE TCD = 31 AND DIV = 'J'")))
    End Sub

    ''' <summary>県の一括チェック（本提出：基礎率のある年度）：JMENU3（処理1）→ JCHECK ?P=J3 → 選択保険者の HCD選択</summary>
    <Fact>
    Public Sub 県の一括チェック()
        JMenuDb.報告済みにする()
        ' Only 131 is marked selected, so the list shown after the check names it.
        TestDb.Exec("UPDATE 保険者マスタ SET SEL = 1 WHERE TCD = 31 AND HCD = 131")
        TestDb.Exec("DELETE FROM 基礎率 WHERE 年度 = '2024/01/01'")
        ' Rows in 基礎率 for the year make it a year with basis rates; Finally removes them again so
        ' the other tests see the year without them.
        TestDb.Exec("INSERT INTO 基礎率 (年度, 区分コード, 率, 高額使用) VALUES ('2024/01/01', 9, 0.8, 1), ('2024/01/01', 13, 0.8, 1)")
        Try
            Dim w As WebForm = Menu("JMENU3", 0)
            Click(w, "一括処理", 1)
            RunTimer(w, "JCHECK")
            Assert.Equal("/TALBETRA/HCD選択.aspx", JMenuDb.PagePath(w))
            Assert.Contains("131 鳥取テスト市", w.Html)
        Finally
            TestDb.Exec("DELETE FROM 基礎率 WHERE 年度 = '2024/01/01'")
        End Try
    End Sub

    ''' <summary>事業名設定（附表設定J）：様式を選び、事業名と調整率を選んで実行すると附表の J0001 に入る。終了でメニューへ</summary>
    <Fact>
    Public Sub 附表の事業名設定()
        ' Both name master rows are replaced so the dropdowns offer the test entries with known
        ' codes.
        TestDb.Exec("DELETE FROM 地単名称ﾏｽﾀ WHERE CD = '990100'")
        TestDb.Exec("INSERT INTO 地単名称ﾏｽﾀ (CD, 事業名) VALUES ('990100', ?)", "テスト事業")
        TestDb.Exec("DELETE FROM 附表事業名 WHERE NENDO = '2024/01/01' AND 小CD = '01'")
        TestDb.Exec("INSERT INTO 附表事業名 (NENDO, CD, 中名称, 区分, 小CD, 市組区分, 調整率) VALUES ('2024/01/01', '9901', ?, 2, '01', 0, 0.5)", "テスト")
        Dim w As WebForm = Menu("JMENU1", 331)
        w.Post("事業名設定")
        Assert.Equal("/TALBETRA/附表設定J.aspx", JMenuDb.PagePath(w))
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "様式名"}, {"様式名", "070101"}})
        Assert.Equal("一般分", w.Value("被保区分"))
        ' Choosing name 9901 and rate 01 for row 1 yields J0001 = '990101' on DIV 1 of JISY08F121,
        ' the name code followed by the rate code.
        w.Post("実行", New Dictionary(Of String, String) From {{"事業名1_01", "9901"}, {"調整率1_01", "01"}})
        Assert.Equal("/TALBETRA/附表設定J.aspx", JMenuDb.PagePath(w))
        Assert.Equal("990101", TestDb.Value("SELECT J0001 FROM JISY08F121 WHERE TCD = 31 AND HCD = 331 AND DIV = 1"))
        Assert.Contains("<option selected=""selected"" value=""9901"">", w.Html)
        w.Post("終了")
        Assert.EndsWith("/TALBETRA/JMENU1.aspx", JMenuDb.PagePath(w))
    End Sub

    ''' <summary>K メニューの保険者番号の欄に Integer を超える数を入れると、エラー画面へ行かず今の保険者番号に戻る</summary>
    <Fact>
    Public Sub Kメニューの保険者番号に大きすぎる数()
        Dim w As WebForm = Menu("JMENU1", 331)
        w.Post("様07031K")
        ' 99999999999 exceeds Integer.MaxValue (2147483647); the page stays on the K menu and
        ' shows 331 again.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "HCD"}, {"HCD", "99999999999"}})
        Assert.EndsWith("/TALBETRA/JMENU1_K731.aspx", JMenuDb.PagePath(w))
        Assert.Equal("331", w.Value("HCD"))
    End Sub

End Class
