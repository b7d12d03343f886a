' Drives the ZALVANEX web screens through WebForm the way a user would, for prefecture code 24
' with insurers 241 and 242 and the prefecture total (HCD 0) in May 2024, then checks the database
' rows or the downloaded file each flow leaves behind. The constructor wipes every TCD 24 row and
' the '三重テスト' CSV setting, then reseeds the masters and one monthly row per insurer in each GETU
' table, so each test starts from the same data. Open24 gives each test a logged-in session on a
' menu, and 状況 reads the insurer 241 flags those flows set.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Tests.ZalvanexMenu

''' <summary>
''' 一括チェックの終了画面から県への報告、県から国への出力（報告選択GF で選んだ保険者だけ）、CSV設定の項目から作る月報ＣＳＶを、
''' 三重県（24）の市 241・町 242 と県計の 2024 年 5 月の月報で、利用者と同じ手順で動かす（画面の手順は ZalvanexMenu）。
''' </summary>
<Collection("ZALVANEX")>
Public Class ZalvanexReportJobTests

    ''' <summary>
    ''' xUnit builds a new instance per Fact, so this reset and reseed runs before every test.
    ''' </summary>
    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        For Each t As String In {"保険者マスタ", "報告マスタ", "状況F", "状況県F", "月年有無表", "GETUA0", "GETUB0", "GETUB02", "GETUC0", "GETUC02", "GETUC03",
                                 "GETUC04", "GETUC05", "GETUE0", "GETUF0", "GETUF02", "GETUF03", "GETUF04", "GETUF05"}
            ' Rows are cleared table by table before the inserts below, so reruns do not duplicate
            ' rows.
            Exec("DELETE FROM " & t & " WHERE TCD = 24")
        Next
        ' Item rows go first because the subquery finds them through CSV_TBLNM; deleting the name
        ' first would leave them unreachable.
        Exec("DELETE FROM CSV_TBLITEM WHERE SEQ IN (SELECT SEQ FROM CSV_TBLNM WHERE TITLE = '三重テスト')")
        Exec("DELETE FROM CSV_TBLNM WHERE TITLE = '三重テスト'")
        Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (24, 241, ?), (24, 242, ?)", "三重テスト市", "三重テスト町")
        ' The two insurers differ here only in G_FPD (241 gets 1, 242 gets 0).
        Exec("INSERT INTO 報告マスタ (TCD, HCD, G_FPD, G_ADD) VALUES (24, 241, 1, 1), (24, 242, 0, 1)")
        'Ａ表の G0A005・Ｂ表の G0B023 は 保険者番号 × 10 + 1（県計は 1）
        For Each h As Integer In {0, 241, 242}
            ' For example HCD 241 stores 2411 and the prefecture total stores 1; the CSV test
            ' expects 2411 in its output row.
            Exec("INSERT INTO GETUA0 (NENDO, TUKI, TCD, HCD, DIV, SEL, G0A005) VALUES ('2024/01/01', '2024/05/01', 24, ?, 0, 0, ?)", h, h * 10 + 1)
            Exec("INSERT INTO GETUB0 (NENDO, TUKI, TCD, HCD, DIV, SEL, G0B023) VALUES ('2024/01/01', '2024/05/01', 24, ?, 0, 0, ?)", h, h * 10 + 1)
            For Each t As String In {"GETUB02", "GETUC0", "GETUC02", "GETUC03", "GETUC04", "GETUC05", "GETUE0", "GETUF0", "GETUF02", "GETUF03", "GETUF04", "GETUF05"}
                ' GETUC and GETUF tables are keyed with NENDO 2023/01/01, the others with
                ' 2024/01/01.
                Exec("INSERT INTO " & t & " (NENDO, TUKI, TCD, HCD, DIV, SEL) VALUES (?, '2024/05/01', 24, ?, 0, 0)",
                     If(t.StartsWith("GETUC") OrElse t.StartsWith("GETUF"), "2023/01/01", "2024/01/01"), h)
            Next
        Next
    End Sub

    ''' <summary>三重県でログインしてメニューを開く（hcd 0 は県）</summary>
    Private Shared Function Open24(ByVal menu As String, ByVal hcd As Integer) As WebForm
        ' The WebForm instance carries the session, so every later Get or Post runs as this login.
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user24"}, {"TCD", "24"}, {"HCD", hcd.ToString}, {"NENGETSU", "2024/05/01"}, {"NENDO", "2024/01/01"}, {"GOPT1", "0"}})
        w.Get("/ZALVANEX/" & menu & ".aspx")
        Return w
    End Function

    Private Shared Function 状況(ByVal col As String) As Integer
        ' Always reads the insurer 241 row for DIV 'G' in May 2024.
        Return CInt(Value("SELECT " & col & " FROM 状況F WHERE TCD = 24 AND HCD = 241 AND TUKI = '2024/05/01' AND DIV = 'G'"))
    End Function

    ''' <summary>一括チェックの終わりにチェック完了で 状況F の 印刷F・ﾌﾛｯﾋﾟｨF が立ち（GSCK1）、データ入出力のネットワーク報告ができる</summary>
    <Fact>
    Public Sub 一括チェック_チェック完了で県へ報告できる()
        Dim w As WebForm = Open24("GMENU11", 241)
        ' The flag is written straight to the database, and the menu is fetched again afterwards
        ' so the page is built with it in place.
        Exec("UPDATE 状況F SET ﾁｪｯｸF = 1 WHERE TCD = 24 AND HCD = 241 AND TUKI = '2024/05/01' AND DIV = 'G'")
        w.Get("/ZALVANEX/GMENU11.aspx")
        処理(w, "処理2")
        w.Post("一括処理")
        Tick(w)
        Assert.EndsWith("/ZALVANEX/GNERR様.aspx", Page(w))
        w.Post("終了")
        Assert.EndsWith("/ZALVANEX/GSCK1.aspx", Page(w))
        ' Posting 終了 with the チェック完了 box ticked is what the assertions below expect to raise 印刷F
        ' and ﾌﾛｯﾋﾟｨF to 1.
        w.Post("終了", New Dictionary(Of String, String) From {{"チェック完了", "on"}})
        Assert.EndsWith("/ZALVANEX/GMENU11.aspx", Page(w))
        Assert.Equal(1, 状況("印刷F"))
        Assert.Equal(1, 状況("ﾌﾛｯﾋﾟｨF"))
        w.Post("データ入出力")
        ' Picks 出力先1 as the output destination before the report steps.
        w.Post("事業月報保険者", New Dictionary(Of String, String) From {{"出力先_G", "出力先1"}})
        w.Post("Button2")
        w.Post("Button3")
        w.Post("Button3")
        Assert.Contains("ネットワーク報告が完了しました", w.Html)
        Assert.Equal(1, 状況("完了F"))
    End Sub

    ''' <summary>
    ''' 県→国のデータ出力：報告選択GF はチェックの済んだ（印刷F の立った）保険者を選ばせ、出力は県計と選んだ保険者（241）の記録だけを書き、
    ''' 選ばない 242 は書かない
    ''' </summary>
    <Fact>
    Public Sub 国へのデータ出力_選ばない保険者は書かない()
        ' Both insurers get identical flags, so the seeded G_FPD value is the only thing
        ' separating 241 from 242 in this flow.
        Exec("INSERT INTO 状況F (NENDO, TUKI, TCD, HCD, DIV, 印刷F, ﾌﾛｯﾋﾟｨF, 完了F) VALUES ('2024/01/01', '2024/05/01', 24, 241, 'G', 1, 1, 1), ('2024/01/01', '2024/05/01', 24, 242, 'G', 1, 1, 1)")
        Dim w As WebForm = Open24("GMENU31", 0)
        w.Post("データ入出力")
        w.Post("事業月報保険者")
        Assert.Contains("G_FPD101", w.Html)                                  '報告選択GF（Server.Transfer）
        w.Post("実行ボタン")
        ' Button3 is posted while 処理 still reads 出力処理, capped at 300 rounds so a stuck job ends
        ' the loop and the DWNAME check below fails instead of hanging.
        For i As Integer = 1 To 300
            If w.Value("処理") <> "出力処理" Then Exit For
            w.Post("Button3")
        Next
        ' For example /dg24101202405.lzh passes: three digits after the prefecture code, then the
        ' year and month.
        Assert.Matches("^/dg24\d{3}202405\.lzh$", w.Value("DWNAME"))
        w.Post("Button3")
        ' A GUID in the temp file name keeps reruns from colliding.
        Dim lzh As String = Path.Combine(Path.GetTempPath(), "dg24_" & Guid.NewGuid.ToString("N") & ".lzh")
        File.WriteAllBytes(lzh, w.Bytes)
        ' lha writes the archived records to standard output, decoded as code page 932.
        Dim psi As New ProcessStartInfo("lha", "pq """ & lzh & """") With {.UseShellExecute = False, .RedirectStandardOutput = True,
            .StandardOutputEncoding = Text.Encoding.GetEncoding(932)}
        Dim recs As String
        Using p As Process = Process.Start(psi)
            ' Reading the output before waiting for exit keeps a full output pipe from blocking
            ' the child process.
            recs = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
        End Using
        File.Delete(lzh)
        'レコードの 9～11 桁目が保険者番号
        Dim hcds = Regex.Matches(recs, "^.{6}24(\d{3})", RegexOptions.Multiline).Cast(Of Match).Select(Function(m) m.Groups(1).Value).Distinct.ToList
        ' The prefecture total, HCD 0, appears as 000.
        Assert.Contains("000", hcds)
        Assert.Contains("241", hcds)
        Assert.DoesNotContain("242", hcds)
    End Sub

    ''' <summary>CSV設定：Ｂ１表の項目（項目名）を並べ、選んだ列の CSV を作って落とすと、見出しにツリーの項目名、行に保険者の数字が出る</summary>
    <Fact>
    Public Sub CSV設定の項目でCSVを作る()
        Dim w As WebForm = Open24("GMENU11", 241)
        w.Post("CSV出力")
        w.Post("新規")
        w.Post("BtnB")
        ' The label starts with G0B023 in full-width letters, then a full-width space.
        Assert.Contains(StrConv("G0B023", VbStrConv.Wide) & "　:テーブル1.①上期決算事業年度始期", w.Html)
        ' lstIN names the item as table and column, lower case.
        w.Post("BtnR", New Dictionary(Of String, String) From {{"lstIN", "getub0,g0b023"}})
        w.Post("保存", New Dictionary(Of String, String) From {{"設定名", "三重テスト"}})
        w.Post("Button2")
        w.Post("Button3")
        Assert.Contains("三重テスト", w.Html)                                '保存して CSV選択画面 へ（Server.Transfer）
        Dim seq As String = Value("SELECT SEQ FROM CSV_TBLNM WHERE TITLE = '三重テスト'").ToString
        '作成日（CDATE）の列も日付で書く
        Exec("INSERT INTO CSV_TBLITEM (KIND, SEQ, ITM_NO, TBL_NM, ITM_NM, ITM_DSP, USE, SEL, SRT, DSEQ, ISRT) SELECT KIND, SEQ, 2, 'getub0', 'cdate', 'CDATE', 1, 1, 2, 2, 2 FROM CSV_TBLNM WHERE TITLE = '三重テスト'")
        Exec("UPDATE GETUB0 SET CDATE = '2024/06/10' WHERE TCD = 24")
        w.Post("出力開始", New Dictionary(Of String, String) From {{"設定名", seq}, {"SEQ", seq}})
        Tick(w)
        Assert.Equal("CSVダウン", w.Value("処理"))
        w.Post("Button3")
        Dim csv As String = Text.Encoding.GetEncoding(932).GetString(w.Bytes)
        Assert.Contains(StrConv("G0B023", VbStrConv.Wide) & "　:テーブル1.①上期決算事業年度始期", csv)
        ' Expected columns: NENDO, CDATE, TUKI, quoted TCD, HCD and name, then the seeded G0B023
        ' value 2411.
        Assert.Contains("2024/01/01,2024/06/10,2024/05/01,""24"",""241"",""三重テスト市"",2411", csv)
    End Sub

    ''' <summary>CSV選択画面：項目が１頁（88 項目）に収まる設定で次頁を押しても頁は進まず、同じ項目を２頁目として出さない</summary>
    <Fact>
    Public Sub CSV選択_１頁に収まる設定は次頁で進まない()
        ' Uses TCD 46 and SEQ 4646, which the constructor cleanup does not touch, so leftovers are
        ' removed here first.
        Exec("DELETE FROM CSV_TBLITEM WHERE KIND = 'G' AND SEQ = 4646")
        Exec("DELETE FROM CSV_TBLNM WHERE KIND = 'G' AND SEQ = 4646")
        Exec("INSERT INTO CSV_TBLNM (KIND, SEQ, TITLE) VALUES ('G', 4646, ?)", "鹿児島テスト")
        Exec("INSERT INTO CSV_TBLITEM (KIND, SEQ, ITM_NO, TBL_NM, ITM_NM, ITM_DSP, USE, SEL, SRT, DSEQ, ISRT) VALUES ('G', 4646, 1, 'getub0', 'g0b023', 'G0B023', 1, 1, 1, 1, 1)")
        Try
            Dim w As New WebForm
            w.Get("/KLKYO/login.aspx")
            w.Post("LOGIN", New Dictionary(Of String, String) From {
                {"USERID", "user46"}, {"TCD", "46"}, {"HCD", "101"}, {"NENGETSU", "2024/05/01"}, {"NENDO", "2024/01/01"}, {"GOPT1", "0"}})
            w.Get("/ZALVANEX/GMENU11.aspx")
            w.Post("CSV出力")
            ' Setting __EVENTTARGET to 設定名 makes the post act as a change of that list rather than
            ' a button click.
            w.Post(Nothing, New Dictionary(Of String, String) From {{"設定名", "4646"}, {"__EVENTTARGET", "設定名"}})
            Assert.Equal("4646", w.Value("SEQ"))
            w.Post("次頁")
            ' With one item, well under the 88 per page, the page number stays at 1.
            Assert.Equal("1", w.Value("NOW_PAGE"))
            Assert.Equal(StrConv("G0B023", VbStrConv.Wide) & "　:テーブル1.①上期決算事業年度始期", w.Value("G_NM101"))
        Finally
            ' Runs even when an assertion fails, so the 4646 rows never outlive the test.
            Exec("DELETE FROM CSV_TBLITEM WHERE KIND = 'G' AND SEQ = 4646")
            Exec("DELETE FROM CSV_TBLNM WHERE KIND = 'G' AND SEQ = 4646")
        End Try
    End Sub

End Class
