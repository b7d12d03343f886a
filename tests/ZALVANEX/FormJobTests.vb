' Drives the ZALVANEX entry pages over HTTP the way a user does. Menu logs in through KLKYO and
' picks a processing mode, Open adds the form button, and AtPage confirms, and if needed repairs,
' the redirect to the Japanese-named page. Each test then posts field values and buttons on the
' returned WebForm and checks the resulting table rows, page markup or PDF bytes. The constructor
' resets every TCD 22 table the pages touch and re-creates the two insurer rows, so the pages
' create their own rows when opened.
Imports ZALVANEX

''' <summary>
''' ZALVANEX の入力画面（事業月報Ｂ・Ｃ・Ｅ・Ｆ表、別添１）と印刷ページを、ログイン（KLKYO）からメニュー
''' （GMENU11 / GMENU31 / B1MENU11）を通して利用者と同じ操作で動かし、表の行・画面・PDF を読む。
''' 静岡県（22）の市 101・組合 301 を使う。GNERR / HJERR はチェックのたびに全部消されるので、一つずつ動かす（Collection）。
''' </summary>
<Collection("ZALVANEX")>
Public Class FormJobTests

    ''' <summary>
    ''' Runs before each test. Besides the TCD 22 data, it clears rows for insurers 101 and 301
    ''' under any prefecture before re-inserting them under 22.
    ''' </summary>
    Public Sub New()
        For Each t As String In {"GETUB0", "GETUB02", "GETUC0", "GETUC02", "GETUC03", "GETUC04", "GETUC05", "GETUE0",
                                 "GETUF0", "GETUF02", "GETUF03", "GETUF04", "GETUF05", "HENKT12", "HENKT122", "HENKT123", "HENKT124", "HENKT125",
                                 "状況F", "保険者マスタ"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 22")
        Next
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE HCD IN (101, 301)")
        ' Log rows are matched by insurer name, so clearing them lets the cancel test expect
        ' exactly one log entry.
        TestDb.Exec("DELETE FROM log情報 WHERE hnm IN (?, ?)", "静岡テスト市", "静岡テスト組合")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (22, 101, ?), (22, 301, ?)", "静岡テスト市", "静岡テスト組合")
    End Sub

    ''' <summary>KLKYO でログインし（静岡県、保険者 hcd、年月 ym）、メニュー menu で処理 mode を選ぶ</summary>
    Private Function Menu(ByVal menuName As String, ByVal hcd As Integer, ByVal ym As Date, Optional ByVal mode As Integer = 1) As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user22"}, {"TCD", "22"}, {"HCD", hcd.ToString}, {"NENGETSU", ym.ToString("yyyy/MM/dd")}, {"NENDO", ym.Year & "/01/01"}})
        ' The prefecture menu GMENU31 is opened directly; GMENU11 and B1MENU11 both start from
        ' GMENU11.
        w.Get("/ZALVANEX/" & If(menuName = "GMENU31", "GMENU31", "GMENU11") & ".aspx")
        ' B1MENU11 is reached only through the 別添1 button on GMENU11.
        If menuName = "B1MENU11" Then w.Post("別添1")
        Assert.EndsWith("/ZALVANEX/" & menuName & ".aspx", w.Url.AbsolutePath)
        ' Setting __EVENTTARGET to the radio id makes the page treat the post as that radio's
        ' change event. This selects 処理1 by default, 処理2 in the prefecture test and 処理3 for
        ' printing.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"処理_G", "処理" & mode}, {"__EVENTTARGET", "処理" & mode}})
        Return w
    End Function

    ''' <summary>メニューの様式ボタン button で入力画面 page を開く</summary>
    Private Function Open(ByVal hcd As Integer, ByVal ym As Date, ByVal button As String, ByVal page As String, Optional ByVal menuName As String = "GMENU11") As WebForm
        Dim w As WebForm = Menu(menuName, hcd, ym)
        w.Post(button)
        AtPage(w, page)
        Return w
    End Function

    ''' <summary>
    ''' 日本語の名前のページ page へリダイレクトされたことを確かめる。Mono は Location の名前を UTF-8 のまま送り、
    ''' ヘルパー（HttpClient）はそれを Latin-1 として読んで違うアドレスを開くので、名前を読み直して開き直す。
    ''' </summary>
    Private Shared Sub AtPage(ByVal w As WebForm, ByVal page As String)
        Dim path As String = Uri.UnescapeDataString(w.Url.AbsolutePath)
        ' After unescaping, characters between 128 and 255 mean the UTF-8 bytes of the name were
        ' read as Latin-1. A name that arrived correctly has characters above 255 and is left
        ' alone.
        If path.Any(Function(c) AscW(c) > 127 AndAlso AscW(c) < 256) Then
            ' Code page 28591 is ISO-8859-1, so encoding with it turns each character back into
            ' its original byte. Decoding those bytes as UTF-8 restores the name, and the page is
            ' then requested again under the right address.
            path = Text.Encoding.UTF8.GetString(Text.Encoding.GetEncoding(28591).GetBytes(path))
            w.Get(path)
        End If
        ' The decoded path is compared in both cases, so the assertion holds whether or not the
        ' repair ran.
        Assert.Equal("/ZALVANEX/" & page & ".aspx", path)
    End Sub

    Private Shared Function Values(ByVal ParamArray kv() As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        ' Arguments come as name, value pairs. An odd count fails at kv(i + 1), and a repeated
        ' name keeps its last value.
        For i As Integer = 0 To kv.Length - 1 Step 2
            d(kv(i)) = kv(i + 1)
        Next
        Return d
    End Function

    ''' <summary>ﾁｪｯｸで開く窓（GPRINT）を開いて、エラー一覧の PDF ができることを確かめる</summary>
    Private Shared Sub ErrorPrint(ByVal w As WebForm, ByVal p As String)
        ' The check response must name the popup URL before it is fetched. p selects the error
        ' list: ERR1 for the monthly forms and ERR3 for 別添.
        Assert.Contains("GPRINT.aspx?P=" & p, w.Html)
        w.Get("/ZALVANEX/GPRINT.aspx?P=" & p)
        ' The popup builds the PDF on its own postback, so the body starts with %PDF only after
        ' this post.
        w.Post(Nothing)
        Assert.StartsWith("%PDF", w.Html)
    End Sub

    ''' <summary>Ｂ表（GB0画101）：開く（GETUB0・GETUB02 の行）、登録、ﾁｪｯｸ（GNERR、ERR 印、エラー印刷）、仕様、戻る（状況とログ）</summary>
    <Fact>
    Public Sub Ｂ表_開く_登録_チェック_仕様_戻る()
        Dim ym As New Date(2024, 5, 1)
        Dim w As WebForm = Open(101, ym, "月B", "GB0画101")
        ' Opening the form already creates its rows, one GETUB02 row for the month, before
        ' anything is registered.
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM GETUB02 WHERE TCD = 22 AND HCD = 101 AND TUKI = ?", ym)))

        ' "4,321" carries a thousands comma and the note carries a single quote; both must reach
        ' the table as 4321 and as the exact text.
        w.Post("登録ボタン", Values("B71", "4,321", "B220", "5", "備考01", "テスト'備考"))
        Assert.Contains("入力したデータを登録しました", w.Html)
        Assert.Equal(4321D, CDec(TestDb.Value("SELECT G0B071 FROM GETUB0 WHERE TCD = 22 AND HCD = 101 AND TUKI = ?", ym)))
        Assert.Equal("テスト'備考", TestDb.Value("SELECT MSG101 FROM GETUB0 WHERE TCD = 22 AND HCD = 101 AND TUKI = ?", ym))
        ' After 登録 both tables carry the same UPDCHK value, which the concurrency test relies on.
        Assert.Equal(TestDb.Value("SELECT UPDCHK FROM GETUB0 WHERE TCD = 22 AND HCD = 101"), TestDb.Value("SELECT UPDCHK FROM GETUB02 WHERE TCD = 22 AND HCD = 101"))

        w.Post("ﾁｪｯｸボタン")
        ' Only B220 = 5 is entered, so the rule B220 = B231 fails and the screen marks B220 with
        ' ERR.
        Assert.Equal("×", TestDb.Value("SELECT 正誤 FROM GNERR WHERE TCD = 22 AND HCD = 101 AND ERRCD = 'EGBC155'"))     'B220 = B231
        Assert.Matches("id=""B220MK""[^>]*>ERR<", w.Html)
        ErrorPrint(w, "ERR1")

        ' Reopening reads the stored row. Registering again without new values and then leaving
        ' through 戻る must keep G0B071 at 4321 and set 画面F to 1 in 状況F.
        w = Open(101, ym, "月B", "GB0画101")
        w.Post("登録ボタン")
        w.Post("仕様ボタン")
        Assert.Contains("PDF/GB0画101.pdf", w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/ZALVANEX/GMENU11.aspx", w.Url.AbsolutePath)
        Assert.Equal(1, CInt(TestDb.Value("SELECT 画面F FROM 状況F WHERE TCD = 22 AND HCD = 101 AND TUKI = ? AND DIV = 'G'", ym)))
        Assert.Equal(4321D, CDec(TestDb.Value("SELECT G0B071 FROM GETUB0 WHERE TCD = 22 AND HCD = 101 AND TUKI = ?", ym)))
    End Sub

    ''' <summary>登録：読んだあとに他の利用者が登録した行（UPDCHK が変わった行）は更新しない</summary>
    <Fact>
    Public Sub 登録_他の利用者が先に登録した画面は更新しない()
        Dim ym As New Date(2024, 6, 1)
        Dim a As WebForm = Open(101, ym, "月B", "GB0画101")
        ' Both sessions open the same row before either registers, so they hold the same UPDCHK.
        Dim b As WebForm = Open(101, ym, "月B", "GB0画101")
        b.Post("登録ボタン", Values("B71", "1"))
        ' b's 登録 changed UPDCHK, so a's update is refused with the other-user message and the
        ' stored value stays at b's 1.
        a.Post("登録ボタン", Values("B71", "2"))
        Assert.Contains("他のユーザが処理しました", a.Html)
        Assert.Equal(1D, CDec(TestDb.Value("SELECT G0B071 FROM GETUB0 WHERE TCD = 22 AND HCD = 101 AND TUKI = ?", ym)))
    End Sub

    ''' <summary>戻る：登録しないで戻ると、開いたときに作った行（Ｆ表の５つの表）を消してログに残す</summary>
    <Fact>
    Public Sub 戻る_登録しないと開いたときの行を消す()
        Dim ym As New Date(2024, 7, 1)
        ' Opening Ｆ表（２） creates the month's rows in all five F tables, as the GETUF05 count shows.
        Dim w As WebForm = Open(101, ym, "月F2", "GF0画52")
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM GETUF05 WHERE TCD = 22 AND HCD = 101 AND TUKI = ?", ym)))
        w.Post("戻るボタン")
        Assert.EndsWith("/ZALVANEX/GMENU11.aspx", w.Url.AbsolutePath)
        ' Both counts are taken without a month filter, so no F row of insurer 101 may remain
        ' after cancelling.
        Assert.Equal(0, CInt(TestDb.Value("SELECT COUNT(*) FROM GETUF0 WHERE TCD = 22 AND HCD = 101")))
        Assert.Equal(0, CInt(TestDb.Value("SELECT COUNT(*) FROM GETUF05 WHERE TCD = 22 AND HCD = 101")))
        ' Exactly one log entry is expected, which holds because the constructor cleared this
        ' insurer's log rows.
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM log情報 WHERE hnm = ? AND 動作内容 = ?", "静岡テスト市", "入力処理　Ｆ表（２）（キャンセル）")))
    End Sub

    ''' <summary>Ｃ表（２）（GC0画52）：登録すると合計（C036）を求め、ﾁｪｯｸで前年同月比の要注意（△）に CHK が付いてエラー印刷が開く</summary>
    <Fact>
    Public Sub Ｃ表２_登録_チェックで要注意に印が付く()
        ' Last year's C036 is 100, so this year's total of 250 + 50 = 300 is a 300% ratio, over
        ' 200%. The check therefore marks C36 with CHK and counts one error.
        TestDb.Exec("INSERT INTO GETUC0 (NENDO, TUKI, TCD, HCD, G0C036) VALUES ('2023/01/01', '2023/07/01', 22, 101, 100)")
        Dim w As WebForm = Open(101, New Date(2024, 7, 1), "月C2", "GC0画52")
        w.Post("登録ボタン", Values("C031", "250", "C032", "50"))
        Assert.Equal(300D, CDec(TestDb.Value("SELECT G0C036 FROM GETUC0 WHERE TCD = 22 AND HCD = 101 AND TUKI = '2024/07/01'")))
        w.Post("ﾁｪｯｸボタン")
        Assert.Matches("id=""C36MK""[^>]*>CHK<", w.Html)
        Assert.Contains("エラー　1 件", w.Html)
        Assert.Equal("△", TestDb.Value("SELECT 正誤 FROM GNERR WHERE TCD = 22 AND ERRCD = 'EGCC364'"))
        Assert.Contains("GPRINT.aspx?P=ERR1", w.Html)
    End Sub

    ''' <summary>Ｅ表（GE0画6）：登録で計算項目（合計・率）を求めて書き、仕様は様式のPDF</summary>
    <Fact>
    Public Sub Ｅ表_登録で計算項目を求める()
        Dim ym As New Date(2024, 5, 1)
        Dim w As WebForm = Open(101, ym, "月E", "GE0画6")
        ' Amounts may carry thousands commas, as E48 shows.
        w.Post("登録ボタン", Values("E12", "10", "E16", "20", "E48", "1,000", "E49", "250", "E66", "100", "E67", "30", "E68", "5", "E69", "2"))
        ' The page shows E率1 with two decimals (25.00), while RITU01 stores the plain number 25.
        Assert.Equal("30", w.Value("E20"))
        Assert.Equal("25.00", w.Value("E率1"))
        Assert.Equal(77D, CDec(TestDb.Value("SELECT G0E070 FROM GETUE0 WHERE TCD = 22 AND HCD = 101 AND TUKI = ?", ym)))
        Assert.Equal(25D, CDec(TestDb.Value("SELECT RITU01 FROM GETUE0 WHERE TCD = 22 AND HCD = 101 AND TUKI = ?", ym)))
        w.Post("仕様ボタン")
        Assert.Contains("PDF/GE0画6.pdf", w.Html)
    End Sub

    ''' <summary>Ｆ表（１）（GF0画61）：開く、登録、ﾁｪｯｸ、戻る</summary>
    <Fact>
    Public Sub Ｆ表１_開く_登録_チェック_戻る()
        Dim ym As New Date(2024, 7, 1)
        Dim w As WebForm = Open(101, ym, "月F1", "GF0画61")
        ' Only F01 is entered. The check then finds at least one failing EGF rule and marks a
        ' field with ERR.
        w.Post("登録ボタン", Values("F01", "12"))
        Assert.Equal(12D, CDec(TestDb.Value("SELECT G0F001 FROM GETUF0 WHERE TCD = 22 AND HCD = 101 AND TUKI = ?", ym)))
        w.Post("ﾁｪｯｸボタン")
        Assert.True(CInt(TestDb.Value("SELECT COUNT(*) FROM GNERR WHERE TCD = 22 AND ERRCD LIKE 'EGF%'")) > 0)
        Assert.Matches(">ERR</span>", w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/ZALVANEX/GMENU11.aspx", w.Url.AbsolutePath)
        ' Unlike in the cancel test, a registered form keeps its GETUF0 row after 戻る.
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM GETUF0 WHERE TCD = 22 AND HCD = 101")))
    End Sub

    ''' <summary>別添１－２（１）（HT012画51）：B1MENU11 から開く、登録、ﾁｪｯｸ（HJERR とエラー印刷）、戻る</summary>
    <Fact>
    Public Sub 別添１_２_開く_登録_チェック_戻る()
        Dim ym As New Date(2024, 5, 1)
        Dim w As WebForm = Open(301, ym, "別01021", "HT012画51", "B1MENU11")
        w.Post("登録ボタン", Values("H011", "7"))
        Assert.Equal(7D, CDec(TestDb.Value("SELECT H0011 FROM HENKT12 WHERE TCD = 22 AND HCD = 301 AND TUKI = ?", ym)))
        w.Post("ﾁｪｯｸボタン")
        ' No HJERR row may have an empty error code, which is what writing the unused slots would
        ' produce.
        Assert.Equal(0, CInt(TestDb.Value("SELECT COUNT(*) FROM HJERR WHERE TCD = 22 AND COALESCE(ERRCD, '') = ''")))
        Assert.True(CInt(TestDb.Value("SELECT COUNT(*) FROM HJERR WHERE TCD = 22 AND ERRCD LIKE 'EHB%'")) > 0)
        ErrorPrint(w, "ERR3")
        ' Reopening and registering before 戻る sets 画面F for DIV 'B', the 別添 status row, not for
        ' 'G'.
        w = Open(301, ym, "別01021", "HT012画51", "B1MENU11")
        w.Post("登録ボタン")
        w.Post("戻るボタン")
        Assert.EndsWith("/ZALVANEX/B1MENU11.aspx", w.Url.AbsolutePath)
        Assert.Equal(1, CInt(TestDb.Value("SELECT 画面F FROM 状況F WHERE TCD = 22 AND HCD = 301 AND DIV = 'B'")))
    End Sub

    ''' <summary>県のメニュー（GMENU31）：市計（999）のＢ表を入力する。仕様は県計用（…S.pdf）</summary>
    <Fact>
    Public Sub 県_市計のＢ表を入力する()
        Dim ym As New Date(2024, 5, 1)
        ' hcd 0 logs in as the prefecture itself, and mode 2 is the entry mode of GMENU31.
        Dim w As WebForm = Menu("GMENU31", 0, ym, 2)
        ' Choosing 市計 makes the entry pages store rows under HCD 999, as the G0B071 check shows.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"県計_G", "市計"}, {"__EVENTTARGET", "市計"}})
        w.Post("月B")
        ' Menu only confirmed GMENU31, so the redirect to the form page is confirmed here.
        AtPage(w, "GB0画101")
        w.Post("登録ボタン", Values("B71", "55"))
        Assert.Equal(55D, CDec(TestDb.Value("SELECT G0B071 FROM GETUB0 WHERE TCD = 22 AND HCD = 999 AND TUKI = ?", ym)))
        w.Post("仕様ボタン")
        Assert.Contains("PDF/GB0画101S.pdf", w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/ZALVANEX/GMENU31.aspx", w.Url.AbsolutePath)
    End Sub

    ''' <summary>
    ''' 印刷：登録した値が、印刷ページ（GB0印101）と、メニューの印刷（処理３ → GPRINT が ClsPrint で作って結合した PDF）に出る
    ''' </summary>
    <Fact>
    Public Sub 印刷_登録した値がPDFに出る()
        Dim ym As New Date(2024, 5, 1)
        Dim w As WebForm = Open(101, ym, "月B", "GB0画101")
        w.Post("登録ボタン", Values("B71", "4321"))
        ' A new login in print mode 3; the value registered above must appear in the PDF.
        w = Menu("GMENU11", 101, ym, 3)
        w.Post("月B")
        Assert.Contains("GPRINT.aspx?P=G", w.Html)
        w.Get("/ZALVANEX/GPRINT.aspx?P=G")
        ' The GPRINT postback redirects to the combined PDF under /pdfout/.
        w.Post(Nothing)
        Assert.StartsWith("/pdfout/", w.Url.AbsolutePath)
        Dim text As String = PrintJobTests.PdfText(w.Bytes)
        Assert.Contains("GB0印101", text)
        ' The extracted text holds the page name and each field as name=value, so 4321 here is the
        ' registered value.
        Assert.Contains("tb1_g0b071=4321", text)
        w.Get("/ZALVANEX/GB0印101.aspx")
        Assert.StartsWith("%PDF", w.Html)
    End Sub

    ''' <summary>時間切れの印刷ページ（GB0印822）はログインへ戻し、空の Param を残さないので、同じセッションで開くメニューもログインへ戻る</summary>
    <Fact>
    Public Sub 印刷_時間切れのあとメニューもログインへ戻る()
        ' A new WebForm has no login cookie, so the session starts as expired.
        Dim w As New WebForm
        w.Get("/ZALVANEX/GB0印822.aspx")
        Assert.EndsWith("/KLKYO/login.aspx", w.Url.AbsolutePath)
        ' Opening the menu afterwards must still redirect to the login page.
        w.Get("/ZALVANEX/GMENU11.aspx")
        Assert.EndsWith("/KLKYO/login.aspx", w.Url.AbsolutePath)
    End Sub

End Class
