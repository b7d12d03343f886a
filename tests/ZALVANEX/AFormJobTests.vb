' Drives the ZALVANEX monthly-report entry screens for prefecture 23 through WebForm. The
' constructor clears the prefecture's rows and reseeds two insurers, and Open logs in for a given
' month and walks the menu to one form. Each test then posts inputs, checks the computed columns
' in the database, and presses check or return. Assertions read both the page (field values, ERR
' marks, print links) and the tables the screens wrote; Num reads one number through TestDb.
Imports System.Text.RegularExpressions

''' <summary>
''' 事業月報のＡ表（GA0画5/61/62/71/72）と 2018/03 までのＢ表（GB0画7）の入力画面、Ｆ表（２）の後の一括チェックを、ログイン（KLKYO）から
''' メニュー（GMENU11）を通して利用者と同じ操作で動かし、表の行・画面・状況F を読む。愛知県（23）の市 231・組合 323 を使う。
''' </summary>
<Collection("ZALVANEX")>
Public Class AFormJobTests

    Public Sub New()
        ' Clears each listed table for TCD 23; 保険者マスタ is then also cleared for 231 and 323 under
        ' any prefecture before both are inserted again.
        For Each t As String In {"GETUA0", "GETUB0", "GETUB02", "GETUE0", "GETUF0", "GETUF02", "GETUF03", "GETUF04", "GETUF05", "状況F", "月年有無表", "保険者マスタ"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 23")
        Next
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE HCD IN (231, 323)")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (23, 231, ?), (23, 323, ?)", "愛知テスト市", "愛知テスト組合")
    End Sub

    ''' <summary>KLKYO でログインし（愛知県、保険者 hcd、年月 ym）、GMENU11 で入力（処理１）を選んで様式ボタン button を押し、入力画面 page を開く</summary>
    Private Shared Function Open(ByVal hcd As Integer, ByVal ym As Date, ByVal button As String, ByVal page As String) As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        ' For a ym of 2024/05/01, this posts NENGETSU "2024/05/01" and NENDO "2024/01/01".
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user23"}, {"TCD", "23"}, {"HCD", hcd.ToString}, {"NENGETSU", ym.ToString("yyyy/MM/dd")}, {"NENDO", ym.Year & "/01/01"}})
        w.Get("/ZALVANEX/GMENU11.aspx")
        ' Process 1 is chosen by postback first, and the form button is pressed on the page that
        ' postback returns.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"処理_G", "処理1"}, {"__EVENTTARGET", "処理1"}})
        w.Post(button)
        'Mono は Location の日本語の名前を UTF-8 のまま送り、ヘルパーはそれを Latin-1 として読むので、読み直して開き直す
        Dim path As String = Uri.UnescapeDataString(w.Url.AbsolutePath)
        If path.Any(Function(c) AscW(c) > 127 AndAlso AscW(c) < 256) Then
            path = Text.Encoding.UTF8.GetString(Text.Encoding.GetEncoding(28591).GetBytes(path))
            w.Get(path)
        End If
        Assert.Equal("/ZALVANEX/" & page & ".aspx", path)
        Return w
    End Function

    Private Shared Function Num(ByVal sql As String, ByVal ParamArray values() As Object) As Decimal
        Return CDec(TestDb.Value(sql, values))
    End Function

    ''' <summary>
    ''' Ａ表（GA0画61）：月A で開くと GETUA0 の行があり、登録で計算項目（G0A036 = 016 − 020、G0A058 = 056 + 057）を求めて書き、
    ''' ﾁｪｯｸで GA0CHK6 の×（EGAC028：G0A020 が E表の請求額と違う）に ERR が付いてエラー印刷が開き、戻るで状況F が入力済になる
    ''' </summary>
    <Fact>
    Public Sub Ａ表_登録_チェック_戻る()
        Dim ym As New Date(2024, 5, 1)
        Dim w As WebForm = Open(231, ym, "月A", "GA0画61")
        ' Opening the form is enough to create the month's GETUA0 row.
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM GETUA0 WHERE TCD = 23 AND HCD = 231 AND TUKI = ?", ym)))
        Assert.Null(w.Value("A150"))                                              '計だけの項目は出ない

        ' "1,000" with a comma and "３００" in full-width digits exercise input parsing; the quote in
        ' the remark checks that it is stored exactly as typed.
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{"A16", "1,000"}, {"A20", "３００"}, {"A56", "5"}, {"A57", "7"}, {"備考01", "テスト'備考"}})
        Assert.Contains("入力したデータを登録しました", w.Html)
        ' 1000 − 300 = 700 for G0A036, and 5 + 7 = 12 for G0A058 on the next line.
        Assert.Equal(700D, Num("SELECT G0A036 FROM GETUA0 WHERE TCD = 23 AND HCD = 231 AND TUKI = ?", ym))
        Assert.Equal(12D, Num("SELECT G0A058 FROM GETUA0 WHERE TCD = 23 AND HCD = 231 AND TUKI = ?", ym))
        Assert.Equal("テスト'備考", TestDb.Value("SELECT MSG201 FROM GETUA0 WHERE TCD = 23 AND HCD = 231 AND TUKI = ?", ym))
        Assert.Equal("700", w.Value("A36"))

        w.Post("ﾁｪｯｸボタン")
        ' Nothing was entered for the E form, so G0A020 of 300 cannot equal its claim amount, and
        ' EGAC028 is ×.
        Assert.Equal("×", TestDb.Value("SELECT 正誤 FROM GNERR WHERE TCD = 23 AND HCD = 231 AND ERRCD = 'EGAC028'"))
        Assert.Matches("id=""A20MK""[^>]*>ERR<", w.Html)
        ' The check answers with a link to the error print rather than with the PDF itself.
        Assert.Contains("GPRINT.aspx?P=ERR1", w.Html)

        w.Post("戻るボタン")
        Assert.EndsWith("/ZALVANEX/GMENU11.aspx", w.Url.AbsolutePath)
        Assert.Equal(1, CInt(TestDb.Value("SELECT 画面F FROM 状況F WHERE TCD = 23 AND HCD = 231 AND TUKI = ? AND DIV = 'G'", ym)))
        ' The 1,000 typed earlier is stored as 1000.
        Assert.Equal(1000D, Num("SELECT G0A016 FROM GETUA0 WHERE TCD = 23 AND HCD = 231 AND TUKI = ?", ym))
    End Sub

    ''' <summary>
    ''' 2018/03 までのＢ表（GB0画7）：月B で開くと GETUB0・GETUB02 の行ができ、登録で両方の表と率（RITU01 = B97 ÷ (B96 − B101)）を書き、
    ''' ﾁｪｯｸで GB0CHK7 の×（EGBC019：G0B021 = G0B109 + G0B110）に ERR が付く
    ''' </summary>
    <Fact>
    Public Sub 旧Ｂ表_登録_チェック()
        ' May 2017 falls before the 2018/03 cut-off, so the old B form opens.
        Dim ym As New Date(2017, 5, 1)
        Dim w As WebForm = Open(231, ym, "月B", "GB0画7")
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM GETUB02 WHERE TCD = 23 AND HCD = 231 AND TUKI = ?", ym)))

        w.Post("登録ボタン", New Dictionary(Of String, String) From {{"B21", "10"}, {"B109", "4"}, {"B96", "1,000"}, {"B97", "250"}, {"B220", "7"}, {"YB7_1", "3"}})
        Assert.Contains("入力したデータを登録しました", w.Html)
        Assert.Equal(10D, Num("SELECT G0B021 FROM GETUB0 WHERE TCD = 23 AND HCD = 231 AND TUKI = ?", ym))
        Assert.Equal(3D, Num("SELECT GYB7_1 FROM GETUB0 WHERE TCD = 23 AND HCD = 231 AND TUKI = ?", ym))
        ' B101 is not posted, so 250 ÷ (1000 − 0) = 0.25, which is stored as 25.
        Assert.Equal(25D, Num("SELECT RITU01 FROM GETUB0 WHERE TCD = 23 AND HCD = 231 AND TUKI = ?", ym))
        Assert.Equal(7D, Num("SELECT G0B220 FROM GETUB02 WHERE TCD = 23 AND HCD = 231 AND TUKI = ?", ym))

        w.Post("ﾁｪｯｸボタン")
        ' G0B021 is 10, but G0B109 + G0B110 is 4 + 0, so EGBC019 is ×.
        Assert.Equal("×", TestDb.Value("SELECT 正誤 FROM GNERR WHERE TCD = 23 AND HCD = 231 AND ERRCD = 'EGBC019'"))
        Assert.Matches("id=""B21MK""[^>]*>ERR<", w.Html)
    End Sub

    ''' <summary>
    ''' 市町村の一括チェック：2026/03 までは Ｆ表（２）が最後の様式で、登録して戻ると状況F が入力済（ﾁｪｯｸF = 1）になり、
    ''' メニューの一括チェックが GCHECK へ進む
    ''' </summary>
    <Fact>
    Public Sub 市町村はＦ表２の後に一括チェックできる()
        Dim ym As New Date(2024, 5, 1)
        ' May 2024 is before 2026/03, so F form (2) is the last form, and registering it completes
        ' input.
        Dim w As WebForm = Open(231, ym, "月F2", "GF0画52")
        w.Post("登録ボタン")
        w.Post("戻るボタン")
        Assert.EndsWith("/ZALVANEX/GMENU11.aspx", w.Url.AbsolutePath)
        Assert.Equal(1, CInt(TestDb.Value("SELECT ﾁｪｯｸF FROM 状況F WHERE TCD = 23 AND HCD = 231 AND TUKI = ? AND DIV = 'G'", ym)))
        ' Switches to process 2 by postback before pressing the bulk-check button.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"処理_G", "処理2"}, {"__EVENTTARGET", "処理2"}})
        w.Post("一括処理")
        Assert.EndsWith("/ZALVANEX/GCHECK.aspx", w.Url.AbsolutePath)
    End Sub

End Class
