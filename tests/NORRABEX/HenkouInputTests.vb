' End-to-end tests that drive the NORRABEX change-application input screens and the progress PDF
' over HTTP through a WebForm client. The constructor resets prefecture 27 and unions 471/472 in
' the database; xUnit builds a new instance for each Fact, so every test starts clean. Menu logs
' in through KLKYO and opens a menu, and Open switches that menu to input mode and follows it to
' an input page. The shared "NORRABEX" collection keeps these tests from running in parallel with
' the others in that collection on the same database.
Imports System.Text.RegularExpressions

''' <summary>
''' 別添２－２（変更申請）の入力画面 HT022画21／22／23 と進行状況確認（進行状況BH）を、ログインからメニューを通して動かす。
''' 大阪府（27）の組合 471・472 を使う。
''' </summary>
<Collection("NORRABEX")>
Public Class HenkouInputTests

    Public Sub New()
        ' Master rows for 471/472 are deleted in every prefecture, not only 27, so the insert
        ' below cannot clash on those codes.
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 27 OR HCD IN (471, 472)")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, TNM, HNM) VALUES (27, 471, '大阪府', ?), (27, 472, '大阪府', ?)", "大阪テスト組合", "大阪第二組合")
        ' Every prefecture-27 row in the input tables and 状況F is cleared, so no earlier input or
        ' check flag carries over.
        For Each t As String In {"HENKT02", "HENKT22", "HENKT222", "HENKT223", "HENKT224", "HENKT225", "状況F"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 27")
        Next
    End Sub

    ''' <summary>KLKYO でログインし（大阪府、保険者 hcd、2024 年度）、メニューを開く</summary>
    Private Shared Function Menu(ByVal name As String, ByVal hcd As Integer) As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user27"}, {"TCD", "27"}, {"HCD", hcd.ToString}, {"NENGETSU", "2024/04/01"}, {"NENDO", "2024/01/01"}})
        w.Get("/NORRABEX/" & name & ".aspx")
        Return w
    End Function

    ''' <summary>メニューの入力モードで様式 form を押し、入力画面 page を開く（Mono が送る UTF-8 の Location を読み直す）</summary>
    Private Shared Sub Open(ByVal w As WebForm, ByVal form As String, ByVal page As String)
        w.Post(form, New Dictionary(Of String, String) From {{"処理_G", "処理2"}})
        Dim path As String = Uri.UnescapeDataString(w.Url.AbsolutePath)
        ' Characters between 128 and 255 mean the client read the UTF-8 bytes as Latin-1.
        ' Re-encoding with code page 28591 (ISO-8859-1) restores the bytes, which are then decoded
        ' as UTF-8 and fetched again.
        If path.Any(Function(c) AscW(c) > 127 AndAlso AscW(c) < 256) Then
            path = Text.Encoding.UTF8.GetString(Text.Encoding.GetEncoding(28591).GetBytes(path))
            w.Get(path)
        End If
        Assert.Equal("/NORRABEX/" & page & ".aspx", path)
    End Sub

    Private Shared Function Rows(ByVal table As String) As Integer
        ' Only union 471 is counted; 472 exists solely for the PDF test.
        Return CInt(TestDb.Value("SELECT COUNT(*) FROM " & table & " WHERE TCD = 27 AND HCD = 471"))
    End Function

    ''' <summary>
    ''' 入力（２）を登録せずに戻ると、来るときにできた行が消える。入力（１）で登録（計算項目も）、ﾁｪｯｸ（HJERR と ERR 印、
    ''' エラー印刷）、入力（３）の登録と戻るで ﾁｪｯｸF = 1、それで一括チェック（変更申請）が BCHECK から HJERR様 へ進む。
    ''' </summary>
    <Fact>
    Public Sub 入力_別添２の２_変更申請()
        Dim w As WebForm = Menu("B2MENU11", 471)
        Open(w, "別02022", "HT022画22")
        ' Opening 入力(2) creates one HENKT224 row, and this screen has no check button.
        Assert.Equal(1, Rows("HENKT224"))
        Assert.DoesNotContain("ﾁｪｯｸボタン", w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/NORRABEX/B2MENU11.aspx", w.Url.AbsolutePath)
        Assert.Equal(0, Rows("HENKT22") + Rows("HENKT224"))

        Open(w, "別02021", "HT022画21")
        Assert.Equal("大阪テスト組合", Regex.Match(w.Html, "id=""HNM"">([^<]*)<").Groups(1).Value)
        ' "1,234" and the full-width "９００" check that the screen normalises input. 800 = 900 −
        ' 100, since H017 is not entered.
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{"H011", "1,234"}, {"H012", "９００"}, {"H013", "100"}, {"H1001", "5"}})
        Assert.Contains("入力したデータを登録しました", w.Html)
        Assert.Equal(1234D, TestDb.Value("SELECT H0011 FROM HENKT22 WHERE TCD = 27 AND HCD = 471"))
        Assert.Equal(800D, TestDb.Value("SELECT H0014 FROM HENKT22 WHERE TCD = 27 AND HCD = 471"))     'H012 - H013 - H017
        Assert.Equal(5D, TestDb.Value("SELECT H1001 FROM HENKT225 WHERE TCD = 27 AND HCD = 471"))
        Assert.Equal("800", w.Value("H014"))
        w.Post("ﾁｪｯｸボタン")
        Assert.Contains("BPRINT.aspx?P=ERR1", w.Html)
        ' EHB2201 is flagged "×" because H0011 (1234) differs from H0251, which has not been
        ' entered yet.
        Assert.Equal("×", TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 27 AND HCD = 471 AND ERRCD = 'EHB2201'"))   'H0011 ≠ H0251
        Assert.Matches("id=""H11MK"">ERR<", w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/NORRABEX/B2MENU11.aspx", w.Url.AbsolutePath)
        ' After checking with errors, 状況F.ﾁｪｯｸF for DIV 'K' is still 0. Only the return from 入力(3)
        ' sets it to 1.
        Assert.Equal(0, CInt(TestDb.Value("SELECT ﾁｪｯｸF FROM 状況F WHERE TCD = 27 AND HCD = 471 AND DIV = 'K'")))

        Open(w, "別02023", "HT022画23")
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{"H181", "7"}})
        Assert.Equal("7", w.Value("H251"))                                                               'H211 + H221 + H241
        w.Post("戻るボタン")
        Assert.Equal(1, CInt(TestDb.Value("SELECT ﾁｪｯｸF FROM 状況F WHERE TCD = 27 AND HCD = 471 AND DIV = 'K'")))

        w.Post("一括処理", New Dictionary(Of String, String) From {{"処理_G", "処理3"}})
        ' The batch page is polled up to 30 times at 500 ms (about 15 s), each time posting the
        ' postback that Timer1 would send, until the URL leaves BCHECK.
        For i As Integer = 1 To 30
            If Not w.Url.AbsolutePath.EndsWith("BCHECK.aspx") Then Exit For
            Threading.Thread.Sleep(500)
            w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "Timer1"}, {"__EVENTARGUMENT", ""}})
        Next
        Assert.Contains("HJERR", Uri.UnescapeDataString(w.Url.AbsolutePath))
        Assert.True(CInt(TestDb.Value("SELECT COUNT(*) FROM HJERR WHERE TCD = 27 AND HCD = 471 AND ERRCD LIKE 'EHB22%'")) > 0)
    End Sub

    ''' <summary>同じ組合の入力（２）を二つの画面で開き、先に登録した値が残って、後の登録は UPDCHK で断られる</summary>
    <Fact>
    Public Sub 入力_別添２の２_他のユーザが先に登録()
        Dim w1 As WebForm = Menu("B2MENU11", 471)
        Open(w1, "別02022", "HT022画22")
        Dim w2 As WebForm = Menu("B2MENU11", 471)
        Open(w2, "別02022", "HT022画22")
        ' Both windows opened the same row. The first registration wins, and the second is refused
        ' instead of overwriting it.
        w1.Post("登録ボタン", New Dictionary(Of String, String) From {{"H092", "10"}})
        Assert.Contains("入力したデータを登録しました", w1.Html)
        w2.Post("登録ボタン", New Dictionary(Of String, String) From {{"H092", "20"}})
        Assert.Contains("他のユーザが処理しました。メニューに戻ってください。", w2.Html)
        Assert.Equal(10D, TestDb.Value("SELECT H0092 FROM HENKT22 WHERE TCD = 27 AND HCD = 471"))
    End Sub

    ''' <summary>県のメニューの進行状況確認：組合ごとの状況F（変更申請）の PDF</summary>
    <Fact>
    Public Sub 進行状況確認()
        ' 472's row has DIV 'S', not 'K', so the change-application report should leave it out.
        ' The date is passed twice, once for each placeholder.
        TestDb.Exec("INSERT INTO 状況F (NENDO, TCD, HCD, DIV, 画面F, ﾁｪｯｸF) VALUES (?, 27, 471, 'K', 1, 1), (?, 27, 472, 'S', 1, 0)", New Date(2024, 1, 1), New Date(2024, 1, 1))
        Dim w As WebForm = Menu("B2MENU21", 0)
        w.Post("進行状況確認")
        Assert.Contains("window.open('進行状況BH.aspx'", w.Html)
        w.Get("/NORRABEX/進行状況BH.aspx")
        Dim text As String = PrintJobTests.PdfText(w.Bytes)
        Assert.Contains("大阪テスト組合", text)
        Assert.Contains("ﾁｪｯｸf=1", text)
        Assert.DoesNotContain("大阪第二組合", text)
    End Sub

End Class
