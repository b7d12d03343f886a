' Tests call FPDCLASSjH30 and FPDCLASSjcsv directly against the test database and check what they
' produce: the fixed-length FD records and CSV lines they write, the item arrays JISYFDW and
' JISYFDW2 they fill, and the rows they save. Each test first deletes and re-inserts the master
' and data rows for one TCD/HCD pair. Tests that need different data use their own TCD instead of
' the constructor's 35/103. Export methods run between Open("kokuho") and a Close in Finally. The
' readers DJIALL13, DJIY0701F01 and DJIY06011Z01 are called on instances that are never opened.
' Tests that compare date or era-year text set the thread culture to ja-JP before the call.
Imports System.IO
Imports System.Text
Imports TALBETRA

''' <summary>
''' FD ファイルの決まり（FPDCLASSjH30 をテストのデータベースで直接呼ぶ）：保存した様式の 1 行は 1024 バイトの固定長
''' （Shift_JIS、金額は符号＋12 桁）で、読込（DJIALL13）で同じ値に戻る。文字の項目は LenB（Shift_JIS のバイト数）で詰める。
''' 山口県（35）の市 103、令和４年度。
''' </summary>
<Collection("TALBETRA")>
Public Class FdRuleTests

    ''' <summary>
    ''' Code page 932 is Shift_JIS. Every byte count and decode here uses it, because record widths
    ''' are counted in its bytes and a full-width character takes two of them.
    ''' </summary>
    Private Shared ReadOnly SJIS As Encoding = Encoding.GetEncoding(932)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every one. It clears the four
    ''' tables for TCD 35/HCD 103 and leaves exactly one 保険者マスタ row and one 報告マスタ row (J_FPD = 1).
    ''' </summary>
    Public Sub New()
        ' Deleting before inserting means earlier tests and reruns leave no rows behind for this
        ' pair.
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 35 AND HCD = 103")
        TestDb.Exec("DELETE FROM 報告マスタ WHERE TCD = 35 AND HCD = 103")
        TestDb.Exec("DELETE FROM JISY01 WHERE TCD = 35 AND HCD = 103")
        TestDb.Exec("DELETE FROM JISY06 WHERE TCD = 35 AND HCD = 103")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM, TNM, DIV) VALUES (35, 103, ?, ?, 1)", "山口テスト村", "山口県")
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_FPD) VALUES (35, 103, 1)")
    End Sub

    ''' <summary>FD の 1 行を書き出す（export は出力先のファイル名を受け取る）</summary>
    Private Shared Function 書出(ByVal export As Action(Of FPDCLASSjH30, String)) As Byte()
        ' GetTempFileName creates an empty file for export to write into. The bytes are read only
        ' after Close has run in Finally, which also runs when export throws.
        Dim f As String = Path.GetTempFileName()
        Dim fd As New FPDCLASSjH30
        fd.Open("kokuho")
        Try
            export(fd, f)
        Finally
            fd.Close()
        End Try
        Return File.ReadAllBytes(f)
    End Function

    <Fact>
    Public Sub 様式5の行は1024バイトの固定長で読込で同じ値に戻る()
        TestDb.Exec("INSERT INTO JISY06 (NENDO, TCD, HCD, DIV, J0011, J0012) VALUES ('2022/01/01', 35, 103, 0, 111, -222)")
        Dim bytes() As Byte = 書出(Sub(fd, f) fd.DJOY0500("2022/01/01", "2022/01/01", f, "35", "103"))
        ' Splitting on CRLF with RemoveEmptyEntries drops the empty piece after the final CRLF, so
        ' recs holds one string per record.
        Dim recs() As String = SJIS.GetString(bytes).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(2, recs.Length)
        ' Each record is 1024 bytes plus a 2-byte CRLF, so two records give 2 × 1026 = 2052 bytes.
        Assert.Equal(2 * (1024 + 2), bytes.Length)
        ' Both heads carry the 35 and 103 passed in and differ only in their last two digits, 01
        ' and 02.
        Assert.Equal("223510301", recs(0).Substring(0, 9))
        Assert.Equal("223510302", recs(1).Substring(0, 9))
        ' Two signed 13-character amounts sit side by side from character 100. 111 becomes
        ' "0000000000111", with a 0 in the sign place. -222 becomes "-000000000222": a minus, then
        ' 12 digits.
        Assert.Equal("0000000000111-000000000222", recs(0).Substring(100, 26))

        ' The exported bytes go to a second temp file, so the reader sees exactly what the writer
        ' produced.
        Dim f2 As String = Path.GetTempFileName()
        File.WriteAllBytes(f2, bytes)
        Dim rd As New FPDCLASSjH30
        Assert.True(rd.DJIALL13(f2))
        ' JISYFDW2 is indexed by item, then by record. Items 8 and 9 of record 0 hold the two
        ' amount texts, and Val turns "-000000000222" back into -222.
        Assert.Equal({111D, -222D}, {Val(rd.JISYFDW2(8, 0)), Val(rd.JISYFDW2(9, 0))}.Select(Function(x) CDec(x)))
    End Sub

    <Fact>
    Public Sub 文字の項目はShift_JISのバイト数で詰める()
        ' "有" is one character but two Shift_JIS bytes, which is what makes byte and character
        ' widths differ here.
        TestDb.Exec("INSERT INTO JISY01 (NENDO, TCD, HCD, DIV, J0021, J0023_A) VALUES ('2022/01/01', 35, 103, 0, 5, ?)", "有")
        Dim bytes() As Byte = 書出(Sub(fd, f) fd.DJOY0100("2022/01/01", "2022/01/01", f, "35", "103"))
        Dim rec As String = SJIS.GetString(bytes).TrimEnd(ChrW(13), ChrW(10))
        ' There are 1024 bytes in 1023 characters; the one double-byte character takes the extra
        ' byte. Padding by character count would have given 1025 bytes.
        Assert.Equal(1024, SJIS.GetByteCount(rec))
        Assert.Equal(1023, rec.Length)
        ' J0021 = 5 appears as 13 digits at character 106. Up to here every character is one byte,
        ' so character and byte offsets agree.
        Assert.Equal("0000000000005", rec.Substring(106, 13))
        Assert.Equal("有", rec.Substring(132, 1))
    End Sub

    ''' <summary>様式９の３（DJOY08031F03）：内訳の行（DIV 11～16）がまだない保険者も、内訳の金額を 0 として書き出す</summary>
    <Fact>
    Public Sub 様式9の3は内訳の行がなくても0で書き出す()
        ' The constructor does not clear JISY09F31, so this test clears it for the pair itself.
        TestDb.Exec("DELETE FROM JISY09F31 WHERE TCD = 35 AND HCD = 103")
        ' Only the DIV 10 row exists, with J0011 = 7. No DIV 11 to 16 rows are inserted.
        TestDb.Exec("INSERT INTO JISY09F31 (NENDO, TCD, HCD, DIV, J0001, J0011) VALUES ('2022/01/01', 35, 103, 10, '1', 7)")
        Dim fd As New FPDCLASSjH30
        fd.Open("kokuho")
        Try
            ' DJOY08031F03 takes no file name. It fills fd.JISYFDW, and the test reads the record
            ' column numbered fd.OUTCNT after the call.
            Assert.True(fd.DJOY08031F03("2022/01/01", "2022/01/01", "35", "103"))
            ' Item 77 carries the 7 from the DIV 10 row. Item 86 depends on the absent breakdown
            ' rows and must be thirteen zeros, not blank.
            Assert.Equal("0000000000007", fd.JISYFDW(77, fd.OUTCNT))
            Assert.Equal("0000000000000", fd.JISYFDW(86, fd.OUTCNT))
        Finally
            fd.Close()
        End Try
    End Sub

    ''' <summary>CSV の 1 行：ClsMaej.JIS前 が作ったキー行（文字の列は既定の空文字）に値を入れると、様式１の行にその値が並ぶ</summary>
    <Fact>
    Public Sub 様式1のCSVの行はキー行の値を持つ()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")  '和暦と日付の文字列はサーバーと同じ
        Dim mae As New ClsMaej
        mae.Open()
        ' JIS前 adds the JISY01 key row that the UPDATE below fills. The UPDATE changes nothing if
        ' that row is absent.
        mae.JIS前("JISY01", #1/1/2022#, 35, 103, 0, 0, 1, 887)
        mae.Close()
        TestDb.Exec("UPDATE JISY01 SET J0021 = 5, J0031 = 6 WHERE TCD = 35 AND HCD = 103")
        Dim f As String = Path.GetTempFileName()
        Dim csv As New FPDCLASSjcsv
        ' FPDCLASSjcsv is not opened the way FPDCLASSjH30 is. It uses its DBJ connection,
        ' connected here and disconnected in Finally.
        csv.DBJ.Connect("kokuho", "kokuho", "kokuho", -1)
        Try
            csv.JY01CV(0, f, "2022/01/01", "35", "103")
        Finally
            csv.DBJ.Disconnect()
        End Try
        Dim lines() As String = File.ReadAllLines(f, SJIS)
        Assert.Equal(2, lines.Length)
        ' The checked line starts with the era year in quotes (2022/01/01 under ja-JP gives
        ' 令和04年度). Then come HCD 103 unquoted, the quoted name, J0021 = 5, J0031 = 6, two zeros,
        ' an empty field for a text column left at its default, and 0.
        Assert.StartsWith("""令和04年度"",103,""山口テスト村"",5,6,0,0,,0,", lines(1))
    End Sub

    ''' <summary>様式1の CSV（JY01CV）：保険者名の中の " は "" として書き、後の項目はずれない（TCD 78）</summary>
    <Fact>
    Public Sub 様式1のCSVは名前の中の引用符を重ねて書く()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 78 AND HCD = 103")
        TestDb.Exec("DELETE FROM JISY01 WHERE TCD = 78 AND HCD = 103")
        ' The VB literal makes HNM テスト"村", with two double quotes inside the value.
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM, TNM, DIV) VALUES (78, 103, ?, ?, 1)", "テスト""村""", "テスト県")
        TestDb.Exec("INSERT INTO JISY01 (NENDO, TCD, HCD, DIV, J0021, J0031) VALUES ('2022/01/01', 78, 103, 0, 5, 6)")
        Dim f As String = Path.GetTempFileName()
        Dim csv As New FPDCLASSjcsv
        csv.DBJ.Connect("kokuho", "kokuho", "kokuho", -1)
        Try
            csv.JY01CV(0, f, "2022/01/01", "78", "103")
        Finally
            csv.DBJ.Disconnect()
        End Try
        ' In the CSV the name is written as "テスト""村""": each inner quote is doubled and the whole
        ' field is quoted. The 5 and 6 still follow as the next two fields.
        Assert.StartsWith("""令和04年度"",103,""テスト""""村"""""",5,6,", File.ReadAllLines(f, SJIS)(1))
    End Sub

    ''' <summary>65 の市 665 を 保険者マスタ・報告マスタ（J_FPD = 1）に置き、tables の行を消す</summary>
    Private Shared Sub 県65の保険者(ByVal ParamArray tables() As String)
        ' Concat appends the two master tables, so they are always cleared after the caller's
        ' tables, before both master rows are inserted again.
        For Each t As String In tables.Concat({"保険者マスタ", "報告マスタ"})
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 65 AND HCD = 665")
        Next
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM, TNM, DIV) VALUES (65, 665, ?, ?, 1)", "テスト市", "テスト県")
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_FPD) VALUES (65, 665, 1)")
    End Sub

    ''' <summary>JPC の様式（DJON0C037 → DJON0C038）：書いた 1 行は JISCNT に 1 と数える（0 なら画面は「出力対象のデータが有りませんでした」）</summary>
    <Fact>
    Public Sub JPCの様式は書いた行の数をJISCNTに足す()
        県65の保険者("JISNC13")
        TestDb.Exec("INSERT INTO JISNC13 (NENDO, TCD, HCD, DIV, J7011) VALUES ('2022/01/01', 65, 665, 0, 5)")
        Dim f As String = Path.GetTempFileName()
        Dim fd As New FPDCLASSjH30
        fd.Open("kokuho")
        Try
            ' The counters are set by hand before the two calls. DJON0C037 prepares the data and
            ' DJON0C038 writes it to f. JISCNT must rise from 0 to 1 for the one line.
            fd.OUTCNT = -1
            fd.JISCNT = 0
            Assert.True(fd.DJON0C037("2022/01/01", "2022/01/01", "65", "665"))
            Assert.True(fd.DJON0C038("2022/01/01", "2022/01/01", f, "65", "665"))
            Assert.Equal(1, File.ReadAllLines(f).Length)
            Assert.Equal(1, fd.JISCNT)
        Finally
            fd.Close()
        End Try
    End Sub

    ''' <summary>様式6（DJOY060032）：JISY07002 に明細の行（DIV 2）がない保険者も、106 番の金額を 0 として書き出す（TCD 66 の市 103）</summary>
    <Fact>
    Public Sub 様式6は明細の行がなくても0で書き出す()
        For Each t As String In {"保険者マスタ", "報告マスタ", "JISY07001", "JISY07002"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 66 AND HCD = 103")
        Next
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM, TNM, DIV) VALUES (66, 103, ?, ?, 1)", "テスト市", "テスト県")
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_FPD) VALUES (66, 103, 1)")
        ' Only the JISY07001 DIV 2 row with J2201 = 7 is inserted; JISY07002 stays empty for the
        ' pair.
        TestDb.Exec("INSERT INTO JISY07001 (NENDO, TCD, HCD, DIV, J2201) VALUES ('2022/04/01', 66, 103, 2, 7)")
        Dim fd As New FPDCLASSjH30
        fd.Open("kokuho")
        Try
            Assert.True(fd.DJOY060032("2022/04/01", "2022/04/01", "66", "103"))
            ' Item 106, which depends on the absent JISY07002 row, must be thirteen zeros. Item
            ' 107 shows the 7 from JISY07001.
            Assert.Equal("0000000000000", fd.JISYFDW(106, fd.OUTCNT))
            Assert.Equal("0000000000007", fd.JISYFDW(107, fd.OUTCNT))
        Finally
            fd.Close()
        End Try
    End Sub

    ''' <summary>様式１の読込（DJIY01001）を 2 ファイル続けると、2 つ目は 1 つ目の末尾の改行で空いた列の後ではなく続きに入り、保存（DJIY01002）で 2 つ目の保険者も JISY01 に入る（TCD 61）</summary>
    <Fact>
    Public Sub 様式1を2ファイル続けて読むと2つ目の保険者も保存される()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        TestDb.Exec("DELETE FROM JISY01 WHERE TCD = 61 AND HCD IN (611, 612)")
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 61 AND HCD IN (611, 612)")
        ' SEL = 1 on both insurers. JISY01 was cleared above, so the counts at the end see only
        ' what DJIY01002 saves.
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM, TNM, DIV, SEL) VALUES (61, 611, ?, ?, 1, 1), (61, 612, ?, ?, 1, 1)", "テスト市", "テスト県", "テスト町", "テスト県")
        Dim files As New List(Of String)
        For Each hcd As String In {"611", "612"}
            Dim f As String = Path.GetTempFileName()
            ' Each file holds one record: "2261", the three-digit HCD and 793 zeros make 4 + 3 +
            ' 793 = 800 ASCII characters, followed by CRLF.
            File.WriteAllText(f, "2261" & hcd & New String("0"c, 800 - 7) & vbCrLf, SJIS)
            files.Add(f)
        Next
        Dim fd As New FPDCLASSjH30
        fd.Open("kokuho")
        Try
            ' WORK_SET comes first. Both reads then accumulate into the same instance, and only
            ' after that does DJIY01002 save for TCD 61.
            fd.WORK_SET()
            Assert.True(fd.DJIY01001(files(0)))
            Assert.True(fd.DJIY01001(files(1)))
            Assert.True(fd.DJIY01002("2022/01/01", "2022/01/02", "61"))
        Finally
            fd.Close()
        End Try
        ' Each HCD must have exactly one row: the second file's insurer is saved, and neither
        ' insurer is saved twice.
        Assert.Equal(1L, CLng(TestDb.Value("SELECT COUNT(*) FROM JISY01 WHERE TCD = 61 AND HCD = 611")))
        Assert.Equal(1L, CLng(TestDb.Value("SELECT COUNT(*) FROM JISY01 WHERE TCD = 61 AND HCD = 612")))
    End Sub

    ''' <summary>様式７の１（DJIY0701F01）：事業所の名称（84 バイト）に全角の文字があっても、後の項目はバイトの位置から読む（TCD 62）</summary>
    <Fact>
    Public Sub 様式7の1は名称が全角でも後の項目をバイトの位置で読む()
        ' Eight full-width characters take 16 Shift_JIS bytes. The field therefore gets 84 − 16 =
        ' 68 spaces: 76 characters but 84 bytes.
        Dim name As String = "テスト事業所６２"
        ' 7 + 2 + 6 + 1 = 16 ASCII characters come before the name. After it come digit fields of
        ' 13, 10 and 13 characters, ending at byte 136.
        Dim rec As String = "2262103" & "01" & "000001" & "1" & name & Space(84 - SJIS.GetByteCount(name)) & "0000000000005" & "1234567890" & "0000000000111"
        ' Zeros pad by byte count to 1024, here 1024 − 136 = 888 zeros. A reader cutting by
        ' characters would start every field after the name 8 characters late.
        rec &= New String("0"c, 1024 - SJIS.GetByteCount(rec))
        Dim f As String = Path.GetTempFileName()
        File.WriteAllBytes(f, SJIS.GetBytes(rec & vbCrLf))
        Dim rd As New FPDCLASSjH30
        Assert.True(rd.DJIY0701F01(f))
        ' Item 6 must equal the name with its 68 padding spaces removed.
        Assert.Equal(name, rd.JISYFDW2(6, 0))
        Assert.Equal({"0000000000005", "1234567890", "0000000000111"}, {rd.JISYFDW2(78, 0), rd.JISYFDW2(8, 0), rd.JISYFDW2(9, 0)})
    End Sub

    ''' <summary>様式（DJOY060313）：JISY07032 に行がない保険者も、J2191 を 0 として書き出す（TCD 67）</summary>
    <Fact>
    Public Sub 様式JISY07032の行がなくても0で書き出す()
        For Each t As String In {"保険者マスタ", "報告マスタ", "JISY07031", "JISY07032"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 67 AND HCD = 104")
        Next
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM, TNM, DIV) VALUES (67, 104, ?, ?, 1)", "テスト市", "テスト県")
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_FPD) VALUES (67, 104, 1)")
        TestDb.Exec("INSERT INTO JISY07031 (NENDO, TCD, HCD, DIV) VALUES ('2022/04/01', 67, 104, 0)")
        Dim fd As New FPDCLASSjH30
        fd.Open("kokuho")
        Try
            Assert.True(fd.DJOY060313("2022/04/01", "2022/04/01", "67", "104"))
            ' Item 83 depends on the absent JISY07032 row and must be thirteen zeros.
            Assert.Equal("0000000000000", fd.JISYFDW(83, fd.OUTCNT))
        Finally
            fd.Close()
        End Try
    End Sub

    ''' <summary>様式（DJOY070221F04）：JISY08KF721 の DIV 18 の行も JISY08KF722 の行もない保険者も、金額を 0 として書き出す（TCD 68）</summary>
    <Fact>
    Public Sub 様式JISY08KF722の行がなくても0で書き出す()
        For Each t As String In {"保険者マスタ", "報告マスタ", "JISY08KF721", "JISY08KF722"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 68 AND HCD = 104")
        Next
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM, TNM, DIV) VALUES (68, 104, ?, ?, 1)", "テスト市", "テスト県")
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_FPD) VALUES (68, 104, 1)")
        ' Only a DIV 17 row with KBN 7221 exists, so there is no DIV 18 row and no JISY08KF722
        ' row.
        TestDb.Exec("INSERT INTO JISY08KF721 (NENDO, TCD, HCD, DIV, KBN, J0001) VALUES ('2022/04/01', 68, 104, 17, '7221', '12345')")
        Dim fd As New FPDCLASSjH30
        fd.Open("kokuho")
        Try
            Assert.True(fd.DJOY070221F04("2022/04/01", "2022/04/01", "7221", "68", "104"))
            Assert.Equal({"0000000000000", "0000000000000"}, {fd.JISYFDW(86, fd.OUTCNT), fd.JISYFDW(95, fd.OUTCNT)})
        Finally
            fd.Close()
        End Try
    End Sub

    ''' <summary>様式8の1（DJOY0801F04）：JIS前 が足した所属長名（J0001）のない行も、名前を空白 10 文字として書き出す（TCD 71）</summary>
    <Fact>
    Public Sub 様式8の1は所属長名がなくても空白で書き出す()
        For Each t As String In {"保険者マスタ", "報告マスタ", "JISY09F11"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 71 AND HCD = 104")
        Next
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM, TNM, DIV) VALUES (71, 104, ?, ?, 1)", "テスト市", "テスト県")
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_FPD) VALUES (71, 104, 1)")
        TestDb.Exec("INSERT INTO JISY09F11 (NENDO, TCD, HCD, DIV) VALUES ('2022/04/01', 71, 104, 23)")
        Dim fd As New FPDCLASSjH30
        fd.Open("kokuho")
        Try
            Assert.True(fd.DJOY0801F04("2022/04/01", "2022/04/01", "71", "104"))
            ' Item 47 must be exactly ten spaces, not an empty or shorter string.
            Assert.Equal(Space(10), fd.JISYFDW(47, fd.OUTCNT))
        Finally
            fd.Close()
        End Try
    End Sub

    ''' <summary>様式7の1の読込（DJIY07011F12）：保険者マスタで選ばれた 887 より上の保険者（901）の行も、入力フラグを 0 として保存する（TCD 76）</summary>
    <Fact>
    Public Sub 保険者番号が887より上の行も入力フラグを0で保存する()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 76 AND HCD = 901")
        TestDb.Exec("DELETE FROM JISY08F121 WHERE TCD = 76 AND HCD = 901")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM, TNM, DIV, SEL) VALUES (76, 901, ?, ?, 1, 1)", "テスト組合", "テスト県")
        ' w(200, 3) holds items 0 to 200 for four records. Items 8 to 200 become "0", and items 4
        ' to 6 stay Nothing.
        Dim w(200, 3) As String
        For j As Integer = 0 To 3
            For k As Integer = 8 To 200
                w(k, j) = "0"
            Next
            ' Every record carries 76, 901 and Y07011F in items 1, 2 and 7. Only item 3 changes,
            ' taking 04, 05, 06 and 13.
            w(0, j) = "22" : w(1, j) = "76" : w(2, j) = "901" : w(3, j) = {"04", "05", "06", "13"}(j) : w(7, j) = "Y07011F"
        Next
        Dim fd As New FPDCLASSjH30
        fd.Open("kokuho")
        Try
            fd.WORK_SET()
            ' JISYFDW2 is assigned after WORK_SET, which hands the prepared records to
            ' DJIY07011F12 instead of reading a file.
            fd.JISYFDW2 = w
            Assert.True(fd.DJIY07011F12("2022/01/01", "2022/01/01", "76"))
        Finally
            fd.Close()
        End Try
        ' The four records are expected to give 15 JISY08F121 rows, all with 入力フラグ = 0.
        Assert.Equal(15L, CLng(TestDb.Value("SELECT COUNT(*) FROM JISY08F121 WHERE TCD = 76 AND HCD = 901 AND 入力フラグ = 0")))
    End Sub

    ''' <summary>検査値の読込（DJIY06011Z01）：途中の行が短くて読めなければ False を返し、表はその読込の前の行数に戻る</summary>
    <Fact>
    Public Sub 読めない行のある読込は表を前の行数に戻す()
        Dim good As String = Path.GetTempFileName(), bad As String = Path.GetTempFileName()
        File.WriteAllText(good, New String("1"c, 567) & vbCrLf, SJIS)
        ' The bad file has a full line followed by a two-character line, too short to read.
        File.WriteAllText(bad, New String("2"c, 567) & vbCrLf & "22" & vbCrLf, SJIS)
        Dim fd As New FPDCLASSjH30
        Assert.True(fd.DJIY06011Z01(good))
        Assert.False(fd.DJIY06011Z01(bad))
        ' Only the good file's one record remains; the bad file's readable first record is not
        ' kept.
        Assert.Equal(1, fd.JISYFDW2.GetLength(1))
        ' Item 0 of that record is "11", the first two characters of the good line.
        Assert.Equal("11", fd.JISYFDW2(0, 0))
    End Sub

End Class
