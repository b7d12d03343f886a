' Drives printing end to end. Each test logs in through KLKYO, opens a menu from KLMENU, switches
' it to print mode or runs a form check, then follows the JPRINT page the response opens and reads
' text from the returned PDF. PdfText, shared with the other test class, rebuilds that text by
' mapping two-byte glyph codes through the bfrange entries found in the file's streams, so
' assertions can look for field=value strings. The constructor resets TCD 34 rows and seeds the
' figures the prints must show. PrintRuleTests bypasses the web pages and calls ClsPrtput's
' print-work steps directly, checking the rows left in JISYFINP1 to JISYFINP4.
Imports System.Text.RegularExpressions
Imports TALBETRA

''' <summary>
''' TALBETRA の印刷を、ログイン（KLKYO）からメニューの印刷モード（処理4）または様式のﾁｪｯｸを通して動かし、
''' JPRINT が ClsPrtput（印刷ワーク JISYFINP1～4）と ClsPrintJ（ReportViewer の代わり）で作って結合した PDF を読む。
''' 広島県（34）の市 141・組合 341 を使う。
''' </summary>
<Collection("TALBETRA")>
Public Class PrintJobTests

    Private Shared ReadOnly 年度 As New Date(2024, 1, 1)

    ''' <summary>
    ''' Resets TCD 34 before each test and seeds the figures the assertions look for: JISY10 J0111
    ''' 12345, J0011 777 on the union's 7112 row, the first business row of the attachment with
    ''' amounts 11 to 19, and J1501 4321.
    ''' </summary>
    Public Sub New()
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 34")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, TNM, HNM) VALUES (34, 141, '広島県', ?), (34, 341, '広島県', ?)", "広島テスト市", "広島テスト組合")
        For Each t As String In {"JISY10", "JISY08F11C", "JISY08F12C", "JISY08K7", "JISY10公", "状況F", "状況県F"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 34")
        Next
        TestDb.Exec("INSERT INTO JISY10 (NENDO, TCD, HCD, DIV, J0111) VALUES (?, 34, 141, 0, 12345)", 年度)
        TestDb.Exec("INSERT INTO JISY08K7 (NENDO, TCD, HCD, DIV, KBN, J0011) VALUES (?, 34, 341, 0, '7112', 777)", 年度)
        '様式７－１（３）附表：事業ごとの行（DIV 1～）と合計の行
        TestDb.Exec("INSERT INTO JISY08F11C (NENDO, TCD, HCD, DIV, J0010, J0011, J0012, J0013, J0014, J0015, J0016, J0017, J0018, J0019)" &
                     " VALUES (?, 34, 141, 1, ?, 11, 12, 13, 14, 15, 16, 17, 18, 19)", 年度, "健康教室")
        TestDb.Exec("INSERT INTO JISY08F12C (NENDO, TCD, HCD, DIV, J1501) VALUES (?, 34, 141, 0, 4321)", 年度)
    End Sub

    ''' <summary>KLKYO でログインし（広島県、保険者 hcd）、KLMENU の m 番目のリンクからメニューを開く</summary>
    Private Function Menu(ByVal m As Integer, ByVal name As String, ByVal hcd As Integer, Optional ByVal nendo As Integer = 2024) As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        ' Besides the usual fields this posts DBNO 1 and derives both dates from nendo; for
        ' example, 2023 gives NENGETSU 2023/04/01 and NENDO 2023/01/01.
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user34"}, {"TCD", "34"}, {"HCD", hcd.ToString}, {"NENGETSU", nendo & "/04/01"}, {"NENDO", nendo & "/01/01"}, {"DBNO", "1"}})
        ' KLMENU redirects link m to a menu page, and the assert pins which one: in these tests 7
        ' gives JMENU1, 8 gives JMENU2 and 9 gives JMENU3.
        w.Get("/KLKYO/KLMENU.aspx?m=" & m)
        Assert.EndsWith("/TALBETRA/" & name & ".aspx", w.Url.AbsolutePath)
        Return w
    End Function

    ''' <summary>
    ''' Builds the form values for mode n and ticks each named checkbox with on, the value a browser
    ''' sends for a checked box; for example, Mode(4, "SEL_153") gives 処理_G = 処理4 and SEL_153 = on.
    ''' </summary>
    Private Shared Function Mode(ByVal n As Integer, ParamArray ticks() As String) As Dictionary(Of String, String)
        Dim v As New Dictionary(Of String, String) From {{"処理_G", "処理" & n}}
        For Each t As String In ticks
            v(t) = "on"
        Next
        Return v
    End Function

    ''' <summary>ページが開いた印刷画面（JPRINT.aspx?P=…）を開いて自分へポストし、結合 PDF の中身（ページの文字）を返す</summary>
    Private Shared Function Print(ByVal w As WebForm, ByVal p As String, ByVal hcd As Integer) As String
        Assert.Contains("window.open('JPRINT.aspx?P=" & p & "'", w.Html)
        w.Get("/TALBETRA/JPRINT.aspx?P=" & p)
        ' Posting JPRINT back to itself builds the merged PDF. The final URL must sit under
        ' /pdfout/Pdfg plus the insurer code in three digits, so 141 gives Pdfg141 and 999 gives
        ' Pdfg999.
        w.Post(Nothing)
        Assert.StartsWith("/pdfout/Pdfg" & hcd.ToString("000"), w.Url.AbsolutePath)
        Return PdfText(w.Bytes)
    End Function

    ''' <summary>PDF の文字：本文の ( … ) 文字列（グリフ番号２バイトずつ）を、埋め込みフォントの ToUnicode（bfrange）で文字に戻す</summary>
    Friend Shared Function PdfText(ByVal pdf As Byte()) As String
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(pdf, 0, 4))
        ' Code page 28591 maps each byte to the char of the same value, so AscW later recovers the
        ' raw byte and the hex regexes can run over binary streams.
        Dim latin As Text.Encoding = Text.Encoding.GetEncoding(28591)
        Dim r As New iTextSharp.text.pdf.PdfReader(pdf)
        Dim map As New Dictionary(Of Integer, Char)
        ' Every stream object is scanned for <xxxx> <xxxx> <xxxx> triples, the bfrange shape, and
        ' each range is expanded: <0003> <0005> <0041> maps glyphs 3, 4 and 5 to A, B and C. A
        ' later range overwrites an earlier one for the same glyph.
        For i As Integer = 1 To r.XrefSize - 1
            Dim st = TryCast(r.GetPdfObject(i), iTextSharp.text.pdf.PRStream)
            If st Is Nothing Then Continue For
            For Each m As Match In Regex.Matches(latin.GetString(iTextSharp.text.pdf.PdfReader.GetStreamBytes(st)), "<([0-9A-F]{4})>\s*<([0-9A-F]{4})>\s*<([0-9A-F]{4})>", RegexOptions.IgnoreCase)
                Dim g0 As Integer = Convert.ToInt32(m.Groups(1).Value, 16)
                For g As Integer = g0 To Convert.ToInt32(m.Groups(2).Value, 16)
                    map(g) = ChrW(Convert.ToInt32(m.Groups(3).Value, 16) + g - g0)
                Next
            Next
        Next
        Dim sb As New Text.StringBuilder
        For p As Integer = 1 To r.NumberOfPages
            ' Picks each ( … ) literal from the page content, allowing backslash escapes inside
            ' and stopping at the first unescaped closing parenthesis.
            For Each m As Match In Regex.Matches(latin.GetString(r.GetPageContent(p)), "\(((?:\\.|[^\\)])*)\)")
                Dim s As String = Regex.Replace(m.Groups(1).Value, "\\([0-7]{1,3}|.)", AddressOf Unescape)
                ' Each pair of chars is one big-endian glyph code, so bytes 00 03 give 3. Unmapped
                ' glyphs become ? and an odd trailing byte is dropped.
                For n As Integer = 0 To s.Length - 2 Step 2
                    Dim ch As Char
                    sb.Append(If(map.TryGetValue(AscW(s(n)) * 256 + AscW(s(n + 1)), ch), ch, "?"c))
                Next
            Next
        Next
        r.Close()
        Return sb.ToString
    End Function

    ''' <summary>文字列の \ の後：８進の数か、改行など１文字</summary>
    Private Shared Function Unescape(ByVal e As Match) As String
        ' Digits are read as octal, so \101 becomes char 65. Otherwise n, r, t, b and f map to
        ' their control chars, and anything else, such as ( or \, stands for itself.
        Dim c As String = e.Groups(1).Value
        If Char.IsDigit(c(0)) Then Return ChrW(Convert.ToInt32(c, 8))
        Dim k As Integer = "nrtbf".IndexOf(c)
        Return If(k >= 0, {vbLf, vbCr, vbTab, vbBack, vbFormFeed}(k), c)
    End Function

    ''' <summary>一つの様式の印刷：JMENU1 の様式９（１）、K メニュー（組合）の様式７－１（１－２）。状況F に印刷日付が入る</summary>
    <Theory>
    <InlineData(7, "JMENU1", 141, Nothing, "様090010", "tb1_j0111=12345")>
    <InlineData(8, "JMENU2", 141, Nothing, "様090010", "tb1_j0111=12345")>
    <InlineData(7, "JMENU1_K711", 341, "様07011K", "様070112", "tb1_j0011=777")>
    Public Sub 様式の印刷(ByVal m As Integer, ByVal menuName As String, ByVal hcd As Integer, ByVal subMenu As String, ByVal button As String, ByVal figure As String)
        ' When subMenu is set, the KLMENU link opens JMENU1, and posting subMenu in mode 1 moves
        ' on to menuName, here JMENU1_K711 for the union.
        Dim w As WebForm = Menu(m, If(subMenu Is Nothing, menuName, "JMENU1"), hcd)
        If subMenu IsNot Nothing Then
            w.Post(subMenu, Mode(1))
            Assert.EndsWith("/TALBETRA/" & menuName & ".aspx", w.Url.AbsolutePath)
        End If
        ' Pressing the form button in mode 4 prints it and must stamp today's date into 状況F for
        ' that insurer, checked before the PDF is read.
        w.Post(button, Mode(4))
        Assert.Equal(Date.Today, TestDb.Value("SELECT 印刷日付 FROM 状況F WHERE TCD = 34 AND HCD = ? AND DIV = 'J'", hcd))
        Assert.Contains(figure, Print(w, "J", hcd))
    End Sub

    ''' <summary>
    ''' 選択印刷（SEL_ のチェック：様式９（１）と様式７－１（３）附表）と一括印刷（チェックなし：全様式）。
    ''' 附表は ClsPrtput が印刷ワークに事業名と金額を写してから印刷される
    ''' </summary>
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub 選択印刷と一括印刷(ByVal selected As Boolean)
        Dim w As WebForm = Menu(7, "JMENU1", 141)
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "処理4"}, {"処理_G", "処理4"}})   'SEL_ が選べるようになる
        ' With selected, only SEL_171 and SEL_029 are ticked; without it nothing is ticked and
        ' everything prints. Both runs must still contain the same three figures.
        w.Post("一括処理", If(selected, Mode(4, "SEL_171", "SEL_029"), Mode(4)))
        Dim pdf As String = Print(w, "J", 141)
        ' Two ticked forms are expected to yield exactly two DataSet1 occurrences in the text.
        If selected Then Assert.Equal(2, Regex.Matches(pdf, "DataSet1").Count)
        Assert.Contains("tb1_j0111=12345", pdf)
        Assert.Contains("tb1_j101101=11", pdf)
        Assert.Contains("j1501=4321", pdf)
        Assert.Equal(Date.Today, TestDb.Value("SELECT 印刷日付 FROM 状況F WHERE TCD = 34 AND HCD = 141 AND DIV = 'J'"))
    End Sub

    ''' <summary>県の印刷（本提出：基礎率 区分 9・13 のある年度）：JMENU3 の様式９（１）→ JPRINT?P=JH → 県計（HCD 999）の J09001公印。状況県F に印刷日付</summary>
    <Fact>
    Public Sub 県の印刷()
        ' Uses 2023 with 基礎率 class 9 and 13 rows present; those rows are removed in Finally even
        ' if an assert fails.
        Dim nendo As New Date(2023, 1, 1)
        TestDb.Exec("DELETE FROM 基礎率 WHERE 年度 = ? AND 区分コード IN (9, 13)", nendo)
        TestDb.Exec("INSERT INTO 基礎率 (年度, 区分コード, 率) VALUES (?, 9, 1), (?, 13, 1)", nendo, nendo)
        TestDb.Exec("INSERT INTO JISY10公 (NENDO, TCD, HCD, DIV, J0111) VALUES (?, 34, 999, 0, 67890)", nendo)
        Try
            ' Logs in as the prefecture with HCD 0 for 2023; printing goes through P=JH and the
            ' file is named for the total, HCD 999.
            Dim w As WebForm = Menu(9, "JMENU3", 0, 2023)
            w.Post("様0901", Mode(4))
            Assert.Contains("tb1_j0111=67890", Print(w, "JH", 999))
            Assert.Equal(Date.Today, TestDb.Value("SELECT 印刷日付 FROM 状況県F WHERE TCD = 34 AND HCD = 0 AND DIV = 'J'"))
        Finally
            TestDb.Exec("DELETE FROM 基礎率 WHERE 年度 = ? AND 区分コード IN (9, 13)", nendo)
        End Try
    End Sub

    ''' <summary>様式の ﾁｪｯｸ → JPRINT?P=ERR1（HJERR印：エラーの一覧。エラーコードは HJERRMST から）</summary>
    <Fact>
    Public Sub エラーの印刷()
        ' Seeds error code EJ09102 in HJERRMST for the year and removes it again in Finally.
        TestDb.Exec("DELETE FROM HJERRMST WHERE NENDO = ? AND ERRCD = 'EJ09102'", 年度)
        TestDb.Exec("INSERT INTO HJERRMST (NENDO, ERRCD, LEVEL, 対象項目, ﾁｪｯｸ内容) VALUES (?, 'EJ09102', 1, ?, ?)", 年度, "項目", "内容")
        Try
            Dim w As WebForm = Menu(7, "JMENU1", 141)
            w.Post("様090010", Mode(2))
            ' The path is unescaped so that the expected page name, built with a character code,
            ' compares as text.
            Assert.EndsWith("/TALBETRA/J09001" & ChrW(&H753B) & ".aspx", Uri.UnescapeDataString(w.Url.AbsolutePath))
            w.Post("ﾁｪｯｸボタン")
            ' The error list printed through P=ERR1 must show TCD 34, HCD 141 and the seeded code,
            ' in that order.
            Assert.Matches("tb1_tcd=34  tb1_hcd=141  .*tb1_errcd=EJ09102", Print(w, "ERR1", 141))
        Finally
            TestDb.Exec("DELETE FROM HJERRMST WHERE NENDO = ? AND ERRCD = 'EJ09102'", 年度)
        End Try
    End Sub

    ''' <summary>
    ''' 印 ページ（003_TALBETRA/src の *印*.aspx すべて）：保険者の様式は JMENU1、県の様式（…公印、JB…）は JMENU3 が置いた
    ''' Session("Param") で開き、PDF が返る。様式９（１）と県計はその年度・保険者の数字を持つ
    ''' </summary>
    <Fact>
    Public Sub 印ページ()
        TestDb.Exec("INSERT INTO JISY10公 (NENDO, TCD, HCD, DIV, J0111) VALUES (?, 34, 999, 0, 67890)", 年度)
        Dim src As String = AppDomain.CurrentDomain.BaseDirectory
        ' Climbs from the test binaries' folder one parent at a time until a folder holding
        ' 003_TALBETRA is found, giving the source root.
        Do Until IO.Directory.Exists(IO.Path.Combine(src, "003_TALBETRA"))
            src = IO.Path.GetDirectoryName(src.TrimEnd("/"c, "\"c))
        Loop
        Dim pages = IO.Directory.GetFiles(IO.Path.Combine(src, "003_TALBETRA", "src"), "*印*.aspx").Select(Function(f) IO.Path.GetFileNameWithoutExtension(f)).ToList
        ' The page count is fixed at 192, so adding or removing a print page fails here until the
        ' number is updated.
        Assert.Equal(192, pages.Count)
        Dim 保険者 As WebForm = Menu(7, "JMENU1", 141)
        Dim 県 As WebForm = Menu(9, "JMENU3", 0)
        Dim failed As New List(Of String)
        For Each page As String In pages
            ' Names containing 公印 or starting with JB use the prefecture's JMENU3 session; all
            ' other pages use the insurer's JMENU1 session.
            Dim w As WebForm = If(page.Contains("公印") OrElse page.StartsWith("JB"), 県, 保険者)
            w.Get("/TALBETRA/" & Uri.EscapeDataString(page) & ".aspx")
            ' A reply shorter than four bytes or without the PDF header counts as a failure. It is
            ' recorded with the first 300 chars of its whitespace-collapsed HTML, so one run
            ' reports every bad page.
            If w.Bytes.Length < 4 OrElse Text.Encoding.ASCII.GetString(w.Bytes, 0, 4) <> "%PDF" Then
                failed.Add(page & ": " & Left(Regex.Replace(w.Html, "\s+", " "), 300))
            ElseIf page = "J09001印" Then
                Assert.Contains("tb1_j0111=12345", PdfText(w.Bytes))
            ElseIf page = "J09001公印" Then
                Assert.Contains("tb1_j0111=67890", PdfText(w.Bytes))
            End If
        Next
        Assert.True(failed.Count = 0, failed.Count & " pages:" & vbLf & String.Join(vbLf, failed))
    End Sub

    ''' <summary>J10印：2024 年度の和暦の見出しは前年度 令和05、翌年度 令和07</summary>
    <Fact>
    Public Sub J10印_前年度と翌年度の和暦()
        TestDb.Exec("DELETE FROM JISY11 WHERE TCD = 34")
        ' 2024 is Reiwa 6, so the headings must read 令和05 for the previous year and 令和07 for the
        ' next.
        TestDb.Exec("INSERT INTO JISY11 (NENDO, TCD, HCD, DIV, J0011) VALUES (?, 34, 141, 0, 111)", 年度)
        Dim w As WebForm = Menu(7, "JMENU1", 141)
        w.Get("/TALBETRA/" & Uri.EscapeDataString("J10印") & ".aspx")
        Dim pdf As String = PdfText(w.Bytes)
        Assert.Contains("tb1_j0011=111", pdf)
        Assert.Contains("wareki01=令和05", pdf)
        Assert.Contains("wareki1=令和07", pdf)
    End Sub

    ''' <summary>選択印刷の様式６（６）（SEL_153）：2024 年度の和暦の見出しは 令和04・05・06・07</summary>
    <Fact>
    Public Sub 選択印刷_様式６の前後の年度の和暦()
        TestDb.Exec("DELETE FROM JISY07001B WHERE TCD = 34")
        TestDb.Exec("DELETE FROM JISY07002B WHERE TCD = 34")
        TestDb.Exec("INSERT INTO JISY07001B (NENDO, TCD, HCD) VALUES (?, 34, 141)", 年度)
        TestDb.Exec("INSERT INTO JISY07002B (NENDO, TCD, HCD) VALUES (?, 34, 141)", 年度)
        Dim w As WebForm = Menu(7, "JMENU1", 141)
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "処理4"}, {"処理_G", "処理4"}})
        w.Post("一括処理", Mode(4, "SEL_153"))
        Dim pdf As String = Print(w, "J", 141)
        ' For 2024 the headings of this form run from 令和04 to 令和07; the test checks the two ends,
        ' wareki02 and wareki1.
        Assert.Contains("wareki02=令和04", pdf)
        Assert.Contains("wareki1=令和07", pdf)
    End Sub

End Class

''' <summary>ClsPrtput の印刷ワーク作成（附表）を直接呼ぶ</summary>
<Collection("TALBETRA")>
Public Class PrintRuleTests

    ''' <summary>様式７－１（３）附表：FS1 が保険者の行を作り、FS5 が附表の事業（DIV 1）の事業名と金額を印刷ワークの 1 番目の枠に写す</summary>
    <Fact>
    Public Sub J07013FS_附表の値が印刷ワークに入る()
        Dim nendo As New Date(2022, 1, 1)
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 34")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, TNM, HNM) VALUES (34, 141, '広島県', ?)", "広島テスト市")
        TestDb.Exec("DELETE FROM JISY08F11C WHERE TCD = 34")
        TestDb.Exec("INSERT INTO JISY08F11C (NENDO, TCD, HCD, DIV, J0010, J0011, J0012, J0013, J0014, J0015, J0016, J0017, J0018, J0019)" &
                     " VALUES (?, 34, 141, 1, ?, 31, 32, 33, 34, 35, 36, 37, 38, 39)", nendo, "健診")
        ' ClsPrtput is opened on the kokuho data source name and set to the same NENDO, TCD and
        ' HCD as the seeded rows. Close runs in Finally even if a step throws.
        Dim pt As New ClsPrtput With {.gdsn = "kokuho"}
        pt.Open()
        Try
            pt.gﾈﾝﾄﾞ = nendo
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 34
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 141
            pt.J07013FS1(0)
            pt.J07013FS5()
        Finally
            pt.Close()
        End Try
        Assert.Equal("健診", TestDb.Value("SELECT J101001 FROM JISYFINP1 WHERE TCD = 34 AND HCD = 141"))
        Assert.Equal(31D, CDec(TestDb.Value("SELECT J101101 FROM JISYFINP1 WHERE TCD = 34 AND HCD = 141")))
        ' J0011 31 lands in J101101, while J101102 is expected to read 0 rather than the source's
        ' 32.
        Assert.Equal(0D, CDec(TestDb.Value("SELECT J101102 FROM JISYFINP1 WHERE TCD = 34 AND HCD = 141")))
    End Sub

    ''' <summary>様式７－３（６）附表：事業名にアポストロフィのある行（FS7 → JISYFINP3）と金額が空の行（FS8 → JISYFINP4）も印刷ワークに写る</summary>
    <Fact>
    Public Sub J07036FS_アポストロフィの事業名と空の金額()
        Dim nendo As New Date(2022, 1, 1)
        TestDb.Exec("DELETE FROM JISY08F31B WHERE TCD = 66")
        TestDb.Exec("INSERT INTO JISY08F31B (NENDO, TCD, HCD, DIV) VALUES (?, 66, 141, 1)", nendo)
        ' DIV 1 is an empty row, DIV 19 carries a name with an apostrophe and amount 5, and DIV 28
        ' has a NULL amount. Both names must reach their work tables unchanged.
        TestDb.Exec("INSERT INTO JISY08F31B (NENDO, TCD, HCD, DIV, J0010, J0011) VALUES (?, 66, 141, 19, ?, 5), (?, 66, 141, 28, ?, NULL)", nendo, "O'Hara", nendo, "健診")
        Dim pt As New ClsPrtput With {.gdsn = "kokuho"}
        pt.Open()
        Try
            pt.gﾈﾝﾄﾞ = nendo
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 66
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 141
            pt.J07036FS3(0)
            pt.J07036FS4(0)
            pt.J07036FS7()
            pt.J07036FS8()
        Finally
            pt.Close()
            TestDb.Exec("DELETE FROM JISY08F31B WHERE TCD = 66")
        End Try
        Assert.Equal("O'Hara", TestDb.Value("SELECT J301001 FROM JISYFINP3 WHERE TCD = 66 AND HCD = 141"))
        Assert.Equal("健診", TestDb.Value("SELECT J401001 FROM JISYFINP4 WHERE TCD = 66 AND HCD = 141"))
    End Sub

    ''' <summary>J07011FZ（様070110F の Z 版）：FZS1 が保険者の行を作り、FZS5 が金額の空の事業（DIV 1）を印刷ワークに写す（空の金額は NULL）</summary>
    <Fact>
    Public Sub J07011FZS_空の金額の事業()
        Dim nendo As New Date(2022, 1, 1)
        TestDb.Exec("DELETE FROM JISY08F121Z WHERE TCD = 62")
        ' J0011 is NULL while J0012 is 12; the name and the 12 must still be copied, with 12
        ' landing in J101201.
        TestDb.Exec("INSERT INTO JISY08F121Z (NENDO, TCD, HCD, DIV, J0010, J0011, J0012) VALUES (?, 62, 141, 1, ?, NULL, 12)", nendo, "健診")
        Dim pt As New ClsPrtput With {.gdsn = "kokuho"}
        pt.Open()
        Try
            pt.gﾈﾝﾄﾞ = nendo
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 62
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 141
            pt.J07011FZS1(0)
            pt.J07011FZS5()
        Finally
            pt.Close()
            TestDb.Exec("DELETE FROM JISY08F121Z WHERE TCD = 62")
        End Try
        Assert.Equal("健診", TestDb.Value("SELECT J101001 FROM JISYFINP1 WHERE TCD = 62 AND HCD = 141"))
        Assert.Equal(12D, CDec(TestDb.Value("SELECT J101201 FROM JISYFINP1 WHERE TCD = 62 AND HCD = 141")))
    End Sub

    ''' <summary>様式７－３（２）・（５）附表の FS6：金額が空（NULL）の行も、事業名と他の金額が印刷ワーク JISYFINP2 に写る</summary>
    <Theory>
    <InlineData("JISY08F111")>
    <InlineData("JISY08F31A")>
    Public Sub FS6_空の金額の行も印刷ワークに写る(ByVal src As String)
        Dim nendo As New Date(2022, 1, 1)
        TestDb.Exec("DELETE FROM " & src & " WHERE TCD = 63")
        TestDb.Exec("INSERT INTO " & src & " (NENDO, TCD, HCD, DIV) VALUES (?, 63, 163, 1)", nendo)
        TestDb.Exec("INSERT INTO " & src & " (NENDO, TCD, HCD, DIV, J0010, J0011, J0012) VALUES (?, 63, 163, 10, ?, NULL, 7)", nendo, "健診")
        Dim pt As New ClsPrtput With {.gdsn = "kokuho"}
        pt.Open()
        Try
            pt.gﾈﾝﾄﾞ = nendo
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 63
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 163
            ' The two source tables take different method pairs, J07032 for JISY08F111 and J07035
            ' for JISY08F31A, each running its FS2 step before FS6.
            If src = "JISY08F111" Then
                pt.J07032FS2(0)
                pt.J07032FS6()
            Else
                pt.J07035FS2(0)
                pt.J07035FS6()
            End If
        Finally
            pt.Close()
            TestDb.Exec("DELETE FROM " & src & " WHERE TCD = 63")
        End Try
        Assert.Equal("健診", TestDb.Value("SELECT J201001 FROM JISYFINP2 WHERE TCD = 63 AND HCD = 163"))
        Assert.Equal(7D, CDec(TestDb.Value("SELECT J201201 FROM JISYFINP2 WHERE TCD = 63 AND HCD = 163")))
    End Sub

End Class
