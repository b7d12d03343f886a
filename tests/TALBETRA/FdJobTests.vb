' Logs into KLKYO and moves through the TALBETRA menus with WebForm posts, in the same order a
' user clicks, to test CSV output, FD archive output, network reporting and archive reading. Each
' test then checks the downloaded file, the archive members or the table rows. The constructor
' resets prefecture 35 and seeds the insurers, status and rate rows, and JISY01/JISY06 values that
' the tests trace back. The helpers below build fixed-length FD records, pack and unpack archives
' with the lha command, and drive the 実行中 page until a read finishes.
Imports System.IO
Imports System.Text
Imports System.Threading

''' <summary>
''' 実績報告のデータ入出力（CSV、FD 出力・ネットワーク報告・読込、県の FD 出力）を、ログイン（KLKYO）からメニューを通して
''' 利用者と同じ手順で動かし、落としたファイル・書庫の中・表の行を見る。山口県（35）の市 101・102 と組合 377、令和４年度（2022）。
''' 保険者マスタは保険者番号だけで引かれる（FPDCLASSjH30.保険者マスタ_READ）ので、ほかの県に同じ番号を置かない。
''' </summary>
<Collection("TALBETRA")>
Public Class FdJobTests

    ''' <summary>
    ''' Used both as the NENDO value in seeded rows and as the login NENDO, so pages and rows refer
    ''' to the same year.
    ''' </summary>
    Private Const 年度 As String = "2022/01/01"
    ''' <summary>
    ''' Code page 932 (Shift_JIS) is used both for the CSV and FD files this class reads and for the
    ''' ones it writes.
    ''' </summary>
    Private Shared ReadOnly SJIS As Encoding = Encoding.GetEncoding(932)

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        ' ClassRuleTests also inserts HCD 101 and 102 under TCD 36, so those numbers are cleared
        ' here too.
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 35 OR HCD IN (101, 102, 377)")
        For Each t As String In {"報告マスタ", "状況F", "状況県F", "ﾈｯﾄﾜｰｸＦ", "JISY01", "JISY06"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 35")
        Next
        ' The log is cleared by insurer name, so the count of 1 checked later comes only from the
        ' current test.
        TestDb.Exec("DELETE FROM log情報 WHERE hnm = ?", "山口テスト市")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM, TNM, DIV) VALUES (35, 101, ?, ?, 1), (35, 102, ?, ?, 1)", "山口テスト市", "山口県", "山口テスト町", "山口県")
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_FPD, J_ADD) VALUES (35, 101, 1, 1), (35, 102, 1, 1)")
        '市 101 は印刷・報告データ作成まで済み（報告選択JF で選べる）。高額療養費平均給付率があるので本提出（JIS01000 が要る）
        TestDb.Exec("INSERT INTO 状況F (NENDO, TCD, HCD, DIV, 印刷F, ﾌﾛｯﾋﾟｨF) VALUES (?, 35, 101, 'J', 1, 1)", 年度)
        TestDb.Exec("DELETE FROM 基礎率 WHERE 年度 = ?", 年度)
        TestDb.Exec("INSERT INTO 基礎率 (年度, 区分コード, 率, 高額使用) VALUES (?, 9, 0.8, 1), (?, 13, 0.8, 1)", 年度, 年度)
        ' These two amounts come back later: in the FD record (12345 and -678) and after the
        ' network round trip.
        TestDb.Exec("INSERT INTO JISY01 (NENDO, TCD, HCD, DIV, J0021, J0022) VALUES (?, 35, 101, 0, 12345, -678)", 年度)
        ' Insurer 102 has a JISY06 row only, which gives the multi-insurer CSV its third line.
        TestDb.Exec("INSERT INTO JISY06 (NENDO, TCD, HCD, DIV, J0011, J0012, J0021) VALUES (?, 35, 101, 0, 111, 222, 333), (?, 35, 102, 0, 444, 0, 0)", 年度, 年度)
        ' Old archives are deleted so that existence checks and the prefecture's file list show
        ' only this test's upload.
        For Each f As String In Directory.GetFiles(UpPath, "dj35*")
            File.Delete(f)
        Next
    End Sub

    ''' <summary>CSV：処理5 で様式５を一人の保険者と選択した保険者（複保）について書き、落とす</summary>
    <Fact>
    Public Sub CSV出力_様式5を落とす()
        Dim w As WebForm = Open("JMENU1", 101)
        w.Post(Nothing, Values("処理_G", "処理5", "__EVENTTARGET", "処理5"))
        w.Post("様0500")
        Assert.Equal("出力処理", w.Value("処理"))
        w.Post("Button3")
        Assert.Equal("実様5.csv", w.Value("DWNAME"))
        Dim lines() As String = File.ReadAllLines(w.Value("DWPATH"), SJIS)
        Assert.Equal(2, lines.Length)
        Assert.StartsWith("""令和04年度"",101,""山口テスト市"",111,222,0,0,333,", lines(1))
        w.Post("Button3")
        ' A second Button3 returns to the listing, which still shows insurer 101.
        Assert.Contains("101,", w.Html)

        ' Marking both insurers selected means the 複保 run below writes one line each for 101 and
        ' 102, plus the header.
        TestDb.Exec("UPDATE 保険者マスタ SET SEL = 1 WHERE TCD = 35")
        w = Open("JMENU1", 101)
        w.Post(Nothing, Values("処理_G", "処理5", "__EVENTTARGET", "処理5"))
        w.Post(Nothing, Values("複保", "on", "__EVENTTARGET", "複保"))
        w.Post("様0500")
        w.Post("Button3")
        lines = File.ReadAllLines(w.Value("DWPATH"), SJIS)
        Assert.Equal(3, lines.Length)
        Assert.StartsWith("""令和04年度"",102,""山口テスト町"",444,", lines(2))
    End Sub

    ''' <summary>保険者の FD 出力：固定長の FD ファイルを LHA32.EXE で書庫にして落とす。書庫の中に保存した値がある</summary>
    <Fact>
    Public Sub FD出力_書庫の中に保存した値()
        Dim w As WebForm = Open("JMENU1", 101)
        w.Post("データ入出力")
        w.Post("事業月報保険者", Values("出力先_G", "出力先2"))
        w.Post("Button2")
        Assert.Equal("ダウンロード", w.Value("処理"))
        ' The name is dj + TCD 35 + HCD 101 + year 2022 + .lzh.
        Assert.Equal("dj351012022.lzh", w.Value("DWNAME"))
        Dim lzh As String = w.Value("DWPATH")
        w.Post("Button3")
        ' The downloaded body contains the LHA method marker, which shows an archive was sent
        ' rather than a page.
        Assert.Contains("-lh5-", w.Html)
        Dim files As Dictionary(Of String, String) = 展開(lzh)
        ' After the 100-character header and six zeros, 12345 and -678 appear as two 13-character
        ' signed amounts.
        Assert.Equal("0000000012345-000000000678", files("JIS01000").Substring(106, 26))
        ' JIS05000 holds 111 (J0011) right after the header.
        Assert.Equal("0000000000111", files("JIS05000").Substring(100, 13))
    End Sub

    ''' <summary>組合の読込：手で作った FD ファイルの書庫を JFDMENU1 でアップロードし（読込チェック → NET読選 → 実行中）、JISY01・様式３（JISY041）と交付要綱４-５（JISK042）に読み込む</summary>
    <Fact>
    Public Sub FD読込_組合がアップロードした書庫を読む()
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM, TNM, DIV) VALUES (35, 377, ?, ?, 2)", "山口テスト組合", "山口県")
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_FPD, J_ADD) VALUES (35, 377, 1, 1)")
        TestDb.Exec("DELETE FROM JISY041 WHERE TCD = 35")
        TestDb.Exec("DELETE FROM JISK042 WHERE TCD = 35")
        Dim dir As String = Path.Combine(Path.GetTempPath(), "fd35_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        ' Each FD file is written with CRLF after every record, matching how 展開 callers split
        ' records.
        File.WriteAllText(Path.Combine(dir, "JIS01000"), 記録("377", "01", "000000", 金額(2468)) & vbCrLf, SJIS)
        File.WriteAllText(Path.Combine(dir, "JIS03000"), 記録("377", "01", 金額(777)) & vbCrLf, SJIS)
        ' Record 02 stores 共済 padded with spaces. The test expects the value read back trimmed.
        File.WriteAllText(Path.Combine(dir, "JIS00420"), 記録("377", "01", 金額(135)) & vbCrLf & 記録("377", "02", "共済" & Space(12)) & vbCrLf, SJIS)
        ' The three members are packed from the temporary folder, because Lha runs with that
        ' folder as its working directory.
        Lha("ao5", Path.Combine(dir, "up.lzh"), dir, "JIS01000", "JIS03000", "JIS00420")

        Dim w As WebForm = Open("JMENU1", 377)
        w.Post("データ入出力")
        w.Post(Nothing, Values("入出_G", "入出2", "__EVENTTARGET", "入出2"))
        ' The upload name follows the same dj + TCD + HCD + year pattern, here for insurer 377.
        w.PostFile("事業月報保険者", "FileUp市", "dj353772022.lzh", File.ReadAllBytes(Path.Combine(dir, "up.lzh")))
        Assert.Equal("読込選択", w.Value("YES処理"))
        w.Post("Button4")
        Assert.Contains("dj353772022.lzh", w.Html)
        w.Post("実行ボタン")
        実行中まで(w)
        Assert.Equal(2468D, CDec(TestDb.Value("SELECT J0021 FROM JISY01 WHERE TCD = 35 AND HCD = 377 AND NENDO = ?", 年度)))
        Assert.Equal(777D, CDec(TestDb.Value("SELECT J0011 FROM JISY041 WHERE TCD = 35 AND HCD = 377 AND NENDO = ?", 年度)))
        Assert.Equal(135D, CDec(TestDb.Value("SELECT J0011 FROM JISK042 WHERE TCD = 35 AND HCD = 377 AND NENDO = ?", 年度)))
        Assert.Equal("共済", CStr(TestDb.Value("SELECT J0002 FROM JISK042 WHERE TCD = 35 AND HCD = 377 AND NENDO = ?", 年度)))
        ' MIN requires that every 状況F row for 377 in this year is marked complete.
        Assert.Equal(1, CInt(TestDb.Value("SELECT MIN(完了F) FROM 状況F WHERE TCD = 35 AND HCD = 377 AND NENDO = ? AND DIV = 'J'", 年度)))
    End Sub

    ''' <summary>市の読込：JIS06300（第三表）の識別 01 の計（DATA63）が空白の書庫を読み終え、JISY07002 の J1191 を 0、J2191 を識別 02 の値にする</summary>
    <Fact>
    Public Sub FD読込_第三表の空白の計を0で読む()
        TestDb.Exec("DELETE FROM JISY07002 WHERE TCD = 35")
        Dim dir As String = Path.Combine(Path.GetTempPath(), "fd35_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "JIS01000"), 記録("101", "01", "000000", 金額(2468)) & vbCrLf, SJIS)
        File.WriteAllText(Path.Combine(dir, "JIS05000"), 記録("101", "01", 金額(111)) & vbCrLf, SJIS)
        ' Record 01 has 761 zero characters and then 13 blanks where the total sits. Record 02
        ' puts 39 after 467 zero characters. Records 03 and 04 are zero-filled.
        File.WriteAllText(Path.Combine(dir, "JIS06300"), 記録("101", "01", New String("0"c, 761) & Space(13)) & vbCrLf & 記録("101", "02", New String("0"c, 467) & 金額(39)) & vbCrLf &
                          記録("101", "03") & vbCrLf & 記録("101", "04") & vbCrLf, SJIS)
        Lha("ao5", Path.Combine(dir, "up.lzh"), dir, "JIS01000", "JIS05000", "JIS06300")

        Dim w As WebForm = Open("JMENU1", 101)
        w.Post("データ入出力")
        w.Post(Nothing, Values("入出_G", "入出2", "__EVENTTARGET", "入出2"))
        w.PostFile("事業月報保険者", "FileUp市", "dj351012022.lzh", File.ReadAllBytes(Path.Combine(dir, "up.lzh")))
        w.Post("Button4")
        w.Post("実行ボタン")
        実行中まで(w)
        ' The blank total is read as 0 instead of stopping the read.
        Assert.Equal(0D, CDec(TestDb.Value("SELECT J1191 FROM JISY07002 WHERE TCD = 35 AND HCD = 101 AND NENDO = ?", 年度)))
        Assert.Equal(39D, CDec(TestDb.Value("SELECT J2191 FROM JISY07002 WHERE TCD = 35 AND HCD = 101 AND NENDO = ?", 年度)))
    End Sub

    ''' <summary>往復：保険者がネットワーク報告した書庫を、空にした年度へ県が読み込むと同じ値に戻る</summary>
    <Fact>
    Public Sub FD往復_ネットワーク報告を読み戻す()
        Dim w As WebForm = Open("JMENU1", 101)
        w.Post("データ入出力")
        ' 出力先1 sends the archive as a network report instead of a download.
        w.Post("事業月報保険者", Values("出力先_G", "出力先1"))
        w.Post("Button2")
        w.Post("Button3")
        Assert.Contains("ネットワーク報告が完了しました", w.Html)
        ' The report leaves the archive in the server's upload folder, where 県読込 picks it up.
        Assert.True(File.Exists(Path.Combine(UpPath, "dj351012022.lzh")))
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM log情報 WHERE hnm = ? AND 動作内容 = '都道府県への報告（成功）'", "山口テスト市")))
        Assert.Equal(1, CInt(TestDb.Value("SELECT 完了F FROM 状況F WHERE TCD = 35 AND HCD = 101 AND NENDO = ? AND DIV = 'J'", 年度)))

        ' The source rows are emptied, so the asserted values can only come from reading the
        ' archive.
        TestDb.Exec("DELETE FROM JISY01 WHERE TCD = 35")
        TestDb.Exec("DELETE FROM JISY06 WHERE TCD = 35")
        県読込("dj351012022.lzh")
        Assert.Equal(12345D, CDec(TestDb.Value("SELECT J0021 FROM JISY01 WHERE TCD = 35 AND HCD = 101 AND NENDO = ?", 年度)))
        Assert.Equal(-678D, CDec(TestDb.Value("SELECT J0022 FROM JISY01 WHERE TCD = 35 AND HCD = 101 AND NENDO = ?", 年度)))
        Assert.Equal(333D, CDec(TestDb.Value("SELECT J0021 FROM JISY06 WHERE TCD = 35 AND HCD = 101 AND NENDO = ?", 年度)))
    End Sub

    ''' <summary>県の FD 出力：報告選択JF で保険者の報告を選び、県のデータを LHA32.EXE で書庫にして落とす</summary>
    <Fact>
    Public Sub 県FD出力_報告を選んで書庫を落とす()
        ' HCD 0 logs in as the prefecture.
        Dim w As WebForm = Open("JMENU3", 0)
        w.Post("データ出力")
        w.Post("実行ボタン")
        Assert.Equal("出力選択", w.Value("YES処理"))
        w.Post("Button4")
        Assert.Equal("101", w.Value("HCD101"))
        ' Posting J_FPD101 "on" keeps insurer 101 selected for output.
        w.Post("実行ボタン", Values("J_FPD101", "on"))
        Assert.Equal(1, CInt(TestDb.Value("SELECT J_FPD FROM 報告マスタ WHERE TCD = 35 AND HCD = 101")))
        ' At most 400 Button3 posts are made, and the loop stops as soon as the page leaves 出力処理.
        For i As Integer = 1 To 400
            If w.Value("処理") <> "出力処理" Then Exit For
            w.Post("Button3")
        Next
        Assert.Equal("", w.Value("MSG_STR"))
        ' The prefecture archive uses HCD 000 in its name.
        Assert.Equal("dj350002022.lzh", w.Value("DWNAME"))
        Dim files As Dictionary(Of String, String) = 展開(w.Value("DWPATH"))
        ' In the prefecture file, insurer 101's record starts with 2235101, and its first amount
        ' is 111.
        Assert.Contains(files("JIS05000").Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries), Function(r) r.StartsWith("2235101") AndAlso r.Substring(100, 13) = "0000000000111")
        w.Post("Button3")
        Assert.Contains("-lh5-", w.Html)
    End Sub

    '--- 手順 ---

    ''' <summary>KLKYO でログインしてメニューを開く（hcd 0 は県）</summary>
    Private Shared Function Open(ByVal menu As String, ByVal hcd As Integer) As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        ' The login fields set prefecture 35, the given HCD, and the year used by the seeded rows.
        w.Post("LOGIN", Values("USERID", "user35", "TCD", "35", "HCD", hcd.ToString, "NENGETSU", "2022/04/01", "NENDO", 年度, "DBNO", "1"))
        w.Get("/TALBETRA/" & menu & ".aspx")
        ' The path check fails the test if the login did not reach the requested menu.
        Assert.EndsWith("/TALBETRA/" & menu & ".aspx", w.Url.AbsolutePath)
        Return w
    End Function

    ''' <summary>県（JMENU3 → 保険者処理 → データ入出力）が UpPath の書庫 file を NET読選 で選び、実行中 で読み込む</summary>
    Private Shared Sub 県読込(ByVal file As String)
        Dim w As WebForm = Open("JMENU3", 0)
        w.Post("保険者処理")
        w.Post("データ入出力")
        ' 運用 must be "2" for the prefecture to read through the network-report path.
        Assert.Equal("2", w.Value("運用"))
        w.Post("事業月報保険者")
        Assert.Equal("読込選択", w.Value("YES処理"))
        w.Post("Button4")
        Assert.Contains(file, w.Html)
        w.Post("実行ボタン")
        実行中まで(w)
        ' A successful read removes the archive from the upload folder.
        Assert.False(IO.File.Exists(Path.Combine(UpPath, file)))
    End Sub

    ''' <summary>NET読選 から戻った JFDMENU1 で解凍（Button3）を進め、実行中 の Timer を回して JFDMENU1 に戻るまで</summary>
    Private Shared Sub 実行中まで(ByVal w As WebForm)
        ' Up to five Button3 posts are made, stopping when 処理 becomes empty.
        For i As Integer = 1 To 5
            If w.Value("処理") = "" Then Exit For
            w.Post("Button3")
        Next
        ' This is the URL-encoded path of 実行中.aspx.
        Assert.Contains("/TALBETRA/%E5%AE%9F%E8%A1%8C%E4%B8%AD.aspx", w.Url.AbsoluteUri)
        ' The Timer is posted about once a second, for at most 90 rounds, until the page no longer
        ' shows Timer1.
        For i As Integer = 1 To 90
            If Not w.Html.Contains("id=""Timer1""") Then Exit For
            w.Post(Nothing, Values("__EVENTTARGET", "Timer1"))
            Thread.Sleep(1000)
        Next
        Assert.EndsWith("/TALBETRA/JFDMENU1.aspx", w.Url.AbsolutePath)
        Assert.Equal("「実績報告」データ入力処理が完了しました。", w.Value("MSG_STR"))
    End Sub

    ''' <summary>FD の 1 レコード（年度 22・県 35・保険者 hcd・識別 rec、見出し 100 桁、続けて values、1024 桁まで 0）</summary>
    Private Shared Function 記録(ByVal hcd As String, ByVal rec As String, ByVal ParamArray values() As String) As String
        ' 2235 + 3-digit hcd + 2-digit rec + 000000 + 1 + 84 spaces makes the 100-character
        ' header. PadRight fills to 1024 but never shortens a longer string.
        Return ("2235" & hcd & rec & "000000" & "1" & New String(" "c, 84) & String.Concat(values)).PadRight(1024, "0"c)
    End Function

    Private Shared Function 金額(ByVal v As Decimal) As String
        ' A sign character plus 12 digits makes 13 characters. For example, -678 becomes
        ' "-000000000678" and 2468 becomes "0000000002468".
        Return If(v < 0, "-", "0") & Math.Abs(v).ToString("000000000000")
    End Function

    ''' <summary>書庫を一時フォルダに展開し、メンバー名と中身（Shift_JIS）を返す</summary>
    Private Shared Function 展開(ByVal lzh As String) As Dictionary(Of String, String)
        Dim dir As String = Path.Combine(Path.GetTempPath(), "fd35_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        ' The archive path is passed to lha with forward slashes.
        Lha("xfi", lzh.Replace("\", "/"), dir)
        ' Keys are member file names. Contents are read as Shift_JIS.
        Return Directory.GetFiles(dir).ToDictionary(Function(f) Path.GetFileName(f), Function(f) File.ReadAllText(f, SJIS))
    End Function

    Private Shared Sub Lha(ByVal cmd As String, ByVal lzh As String, ByVal dir As String, ByVal ParamArray names() As String)
        ' The archive path is quoted. Member names are joined with spaces unquoted, so they must
        ' not contain spaces.
        Dim psi As New ProcessStartInfo("lha", cmd & " """ & lzh & """ " & String.Join(" ", names)) With {
            .WorkingDirectory = dir, .UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(psi)
            ' Standard output is read to the end before WaitForExit, so a full output pipe cannot
            ' block lha.
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
        End Using
    End Sub

    ''' <summary>サーバーの UpPath（server/start が var/up にする）</summary>
    Private Shared ReadOnly Property UpPath As String
        Get
            Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            ' The search walks up from the test's base directory until it finds a folder that
            ' contains "server". The tests must therefore run below such a folder.
            Do Until Directory.Exists(Path.Combine(d.FullName, "server"))
                d = d.Parent
            Loop
            Return Path.Combine(d.FullName, "var", "up")
        End Get
    End Property

    Private Shared Function Values(ByVal ParamArray kv() As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        ' Arguments come in key/value pairs, so the count must be even. A repeated key keeps its
        ' last value.
        For i As Integer = 0 To kv.Length - 1 Step 2
            d(kv(i)) = kv(i + 1)
        Next
        Return d
    End Function

End Class
