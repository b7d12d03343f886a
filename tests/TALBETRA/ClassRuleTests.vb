''' <summary>
''' 事業年報の業務がよりどころにする決まり：ClsTenki の転記、ClsKousin の再計算と SQL 文字列、ClsSumm の県計、ClsCheck のﾁｪｯｸ。
''' TALBETRA のクラスをテスト用データベースで直に呼ぶ。徳島県（36）、年度 2024/04/01 の行を使う。
''' </summary>
<Collection("TALBETRA")>
Public Class ClassRuleTests

    ''' <summary>
    ''' Every ClsTenki, ClsKousin, ClsSumm and ClsCheck call below gets this date as gﾈﾝﾄﾞ, and the
    ''' inserted rows use the matching '2024/04/01' literal for NENDO.
    ''' </summary>
    Private ReadOnly 年度 As New Date(2024, 4, 1)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this culture setup and cleanup run before
    ''' every test in the class.
    ''' </summary>
    Public Sub New()
        'クラスは日付を文字にして SQL に入れる（サーバーと同じ ja-JP で yyyy/MM/dd）
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        ' The list covers the tables that the TCD 36 tests write or read. Tests that use TCD 60,
        ' 64 or 65 delete their own rows at the start of the test.
        For Each t As String In {"GETUC05", "JISNC13", "JISY08F221", "JISY08KF721", "JISY07WK", "JISY06", "JISY10", "JISY10公",
                                 "報告マスタ", "保険者マスタ", "HJERR"}
            ' Rows with these HCDs are removed in every prefecture, not only TCD 36. Then no row
            ' for the same insurer number, left in another prefecture, is picked up by a lookup.
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 36 OR HCD IN (101, 102, 301, 999)")
        Next
    End Sub

    ''' <summary>ClsTenki.TALRORA13転5（一括データ集計）：組合（300～）は年度の 4～15 か月後の月報 GETUC05 を足して年報 JISNC13 に写す</summary>
    <Fact>
    Public Sub 転記_月報の12か月を年報に写す()
        ' The target JISNC13 row must exist first, because the assertions read J6011 and J6073
        ' from it.
        TestDb.Exec("INSERT INTO JISNC13 (NENDO, TCD, HCD, DIV) VALUES ('2024/04/01', 36, 301, 0)")
        ' Of the three month rows, 2024/08 and 2025/07 are the first and last months in the 4–15
        ' month window. 2024/07 is only 3 months after the year start, so its 5000 must not be
        ' counted.
        TestDb.Exec("INSERT INTO GETUC05 (NENDO, TUKI, TCD, HCD, G0C603, G0C623) VALUES " &
                    "('2024/04/01', '2024/08/01', 36, 301, 100, 7), ('2025/04/01', '2025/07/01', 36, 301, 20, 1), ('2024/04/01', '2024/07/01', 36, 301, 5000, 0)")
        Dim ten As New TALBETRA.ClsTenki
        ten.Open()
        Try
            ten.gﾈﾝﾄﾞ = 年度
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 36
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301
            ' The properties are set after Open and before the call. Close sits in Finally, so it
            ' runs even when the call throws. Every test below follows the same pattern.
            ten.TALRORA13転5(0)
        Finally
            ten.Close()
        End Try
        ' 100 from 2024/08 plus 20 from 2025/07 gives 120. The result would be 5120 if the 2024/07
        ' row were included.
        Assert.Equal(120D, CDec(TestDb.Value("SELECT J6011 FROM JISNC13 WHERE TCD = 36 AND HCD = 301")))
        ' G0C623 sums the same way: 7 + 1 = 8.
        Assert.Equal(8D, CDec(TestDb.Value("SELECT J6073 FROM JISNC13 WHERE TCD = 36 AND HCD = 301")))
    End Sub

    ''' <summary>ClsTenki.J0604転1～4（前年度の月報 GETUA0 を年報 JISY07041 に写す）：区分の行が２つある組合でも合計は１回だけ数え、別の年度の行は書き換えない</summary>
    <Fact>
    Public Sub 転記_区分が２行でも月報の合計は１回_別の年度はそのまま()
        TestDb.Exec("DELETE FROM JISY07041 WHERE TCD = 36")
        TestDb.Exec("DELETE FROM GETUA0 WHERE TCD = 36")
        ' Two DIV rows (0 and 1) for 2024 and one 2023 row that already holds 88.
        TestDb.Exec("INSERT INTO JISY07041 (NENDO, TCD, HCD, DIV, CHKKEY, J5291) VALUES " &
                    "('2024/04/01', 36, 301, 0, 'a', 0), ('2024/04/01', 36, 301, 1, 'b', 0), ('2023/04/01', 36, 301, 0, 'c', 88)")
        ' The two GETUA0 rows carry 5 and 6 for the same insurer. The expected total is 11.
        TestDb.Exec("INSERT INTO GETUA0 (NENDO, TUKI, TCD, HCD, G0A113) VALUES ('2022/04/01', '2022/03/01', 36, 301, 5), ('2022/04/01', '2022/04/01', 36, 301, 6)")
        Dim ten As New TALBETRA.ClsTenki
        ten.Open()
        Try
            ten.gﾈﾝﾄﾞ = 年度
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 36
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301
            ' The four steps run in this order with the same year, prefecture and insurer
            ' settings.
            ten.J0604転1(0)
            ten.J0604転2()
            ten.J0604転3()
            ten.J0604転4()
        Finally
            ten.Close()
        End Try
        ' The total is 11 (5 + 6), not 22. The month rows are added once, even though two
        ' JISY07041 rows match this insurer.
        Assert.Equal(11D, CDec(TestDb.Value("SELECT J5291 FROM JISY07041 WHERE TCD = 36 AND HCD = 301 AND NENDO = '2024/04/01' AND DIV = 0")))
        ' The 2023 row keeps its 88, so the update is limited to the year set in gﾈﾝﾄﾞ.
        Assert.Equal(88D, CDec(TestDb.Value("SELECT J5291 FROM JISY07041 WHERE TCD = 36 AND HCD = 301 AND NENDO = '2023/04/01'")))
    End Sub

    ''' <summary>ClsKousin.J060113更21（SqlTextQuoted）：引用符を含む事業名（J0010）も SQL を壊さずワーク JISY07WK に写る</summary>
    <Fact>
    Public Sub 引用符を含む事業名をそのまま写す()
        ' The name goes in as a parameter, so the test data itself needs no quote escaping. Only
        ' the class's own SQL text is under test.
        TestDb.Exec("INSERT INTO JISY08F221 (NENDO, TCD, HCD, DIV, J0001, J0010, J0011, J0014) VALUES ('2024/04/01', 36, 301, 1, '01', ?, 500, 100)", "O'Brien")
        Dim kou As New TALBETRA.ClsKousin
        kou.Open()
        Try
            kou.gﾈﾝﾄﾞ = 年度
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 36
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301
            ' Called with 0, like the other single-insurer calls in this file.
            kou.J060113更21(0)
        Finally
            kou.Close()
        End Try
        ' The apostrophe comes through unchanged in the work row.
        Assert.Equal("O'Brien", TestDb.Value("SELECT J0040 FROM JISY07WK WHERE TCD = 36 AND HCD = 301"))
        ' The expected 400 equals J0011 500 minus J0014 100 from the inserted row.
        Assert.Equal(400D, CDec(TestDb.Value("SELECT J0041SORT FROM JISY07WK WHERE TCD = 36 AND HCD = 301")))
    End Sub

    ''' <summary>ClsKousin.J06031更33（保健指導）：ワーク JISY07WK の引用符を含む事業名（J0040）も SQL を壊さず JISY07032 に写る。県 60 の保険者 601</summary>
    <Fact>
    Public Sub 保健指導_引用符を含む事業名を写す()
        ' TCD 60 is not covered by the constructor cleanup, so this test clears its own work and
        ' target rows.
        TestDb.Exec("DELETE FROM JISY07WK WHERE TCD = 60")
        TestDb.Exec("DELETE FROM JISY07032 WHERE TCD = 60")
        TestDb.Exec("INSERT INTO JISY07032 (NENDO, TCD, HCD, DIV) VALUES ('2024/04/01', 60, 601, 0)")
        ' The work row carries J0041 5, J0044 6 and J0045 7. Only the name and J0041 are checked
        ' below.
        TestDb.Exec("INSERT INTO JISY07WK (NENDO, TCD, HCD, DIV, J0001, J0040, J0041, J0044, J0045) VALUES ('2024/04/01', 60, 601, 1, '01', ?, 5, 6, 7)", "O'Brien")
        Dim kou As New TALBETRA.ClsKousin
        kou.Open()
        Try
            kou.gﾈﾝﾄﾞ = 年度
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 60
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 601
            kou.J06031更33(0)
        Finally
            kou.Close()
        End Try
        ' The name lands in J304001 of the existing DIV 0 row.
        Assert.Equal("O'Brien", TestDb.Value("SELECT J304001 FROM JISY07032 WHERE TCD = 60 AND HCD = 601"))
        ' J0041's 5 appears as J304101.
        Assert.Equal(5D, CDec(TestDb.Value("SELECT J304101 FROM JISY07032 WHERE TCD = 60 AND HCD = 601")))
    End Sub

    ''' <summary>ClsKousin.J060114更43：ワーク JISY07WK の引用符を含む事業名（J0040）と J0341・J0641 も JISY07012 の DIV 12 行に写る。県 64 の保険者 641</summary>
    <Fact>
    Public Sub 更新_ワークの引用符とJ0341J0641を写す()
        TestDb.Exec("DELETE FROM JISY07WK WHERE TCD = 64")
        TestDb.Exec("DELETE FROM JISY07012 WHERE TCD = 64")
        ' Only the DIV 12 row is seeded, and every assertion reads from it.
        TestDb.Exec("INSERT INTO JISY07012 (NENDO, TCD, HCD, DIV) VALUES ('2024/04/01', 64, 641, 12)")
        ' The work values are J0041 10, J0044 2, J0341 7 and J0641 9, traced in the assertions
        ' below.
        TestDb.Exec("INSERT INTO JISY07WK (NENDO, TCD, HCD, DIV, J0001, J0040, J0041, J0044, J0341, J0641) VALUES ('2024/04/01', 64, 641, 1, '01', ?, 10, 2, 7, 9)", "O'Brien")
        Dim kou As New TALBETRA.ClsKousin
        kou.Open()
        Try
            kou.gﾈﾝﾄﾞ = 年度
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 64
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 641
            kou.J060114更43(0)
        Finally
            kou.Close()
        End Try
        Assert.Equal("O'Brien", TestDb.Value("SELECT J404001 FROM JISY07012 WHERE TCD = 64 AND HCD = 641"))
        ' J434101 takes J0341's 7.
        Assert.Equal(7D, CDec(TestDb.Value("SELECT J434101 FROM JISY07012 WHERE TCD = 64 AND HCD = 641")))
        ' The expected 14 equals J0341 7 times J0044 2.
        Assert.Equal(14D, CDec(TestDb.Value("SELECT J434501 FROM JISY07012 WHERE TCD = 64 AND HCD = 641")))
        ' J464101 takes J0641's 9.
        Assert.Equal(9D, CDec(TestDb.Value("SELECT J464101 FROM JISY07012 WHERE TCD = 64 AND HCD = 641")))
    End Sub

    ''' <summary>ClsKousin.J06003更13：ワーク JISY07WK の引用符を含む事業名（J0040）も SQL を壊さず JISY07001 の DIV 02 行に写る。県 64 の保険者 642</summary>
    <Fact>
    Public Sub 更新_引用符を含む事業名をJISY07001に写す()
        TestDb.Exec("DELETE FROM JISY07WK WHERE TCD = 64")
        TestDb.Exec("DELETE FROM JISY07001 WHERE TCD = 64")
        TestDb.Exec("INSERT INTO JISY07001 (NENDO, TCD, HCD, DIV) VALUES ('2024/04/01', 64, 642, 2)")
        TestDb.Exec("INSERT INTO JISY07WK (NENDO, TCD, HCD, DIV, J0001, J0040, J0041, J0044) VALUES ('2024/04/01', 64, 642, 1, '01', ?, 5, 2)", "O'Brien")
        Dim kou As New TALBETRA.ClsKousin
        kou.Open()
        Try
            kou.gﾈﾝﾄﾞ = 年度
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 64
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 642
            kou.J06003更13(0)
        Finally
            kou.Close()
        End Try
        Assert.Equal("O'Brien", TestDb.Value("SELECT J104001 FROM JISY07001 WHERE TCD = 64 AND HCD = 642"))
        ' The expected 10 equals J0041 5 times J0044 2. This is the same relation as 7 × 2 = 14 in
        ' the DIV 12 test.
        Assert.Equal(10D, CDec(TestDb.Value("SELECT J104501 FROM JISY07001 WHERE TCD = 64 AND HCD = 642")))
    End Sub

    ''' <summary>ClsKousin.J06004更33：ワーク JISY07WK の文字列項目が NULL でも止まらず、空文字として JISY07002 の DIV 03 行に写る。県 64 の保険者 643</summary>
    <Fact>
    Public Sub 更新_ワークのNULL文字列は空で写す()
        TestDb.Exec("DELETE FROM JISY07WK WHERE TCD = 64")
        TestDb.Exec("DELETE FROM JISY07002 WHERE TCD = 64")
        TestDb.Exec("INSERT INTO JISY07002 (NENDO, TCD, HCD, DIV) VALUES ('2024/04/01', 64, 643, 3)")
        ' J0001 is NULL and J0040 has a value, so only the NULL string path is tested.
        TestDb.Exec("INSERT INTO JISY07WK (NENDO, TCD, HCD, DIV, J0001, J0040, J0041, J0044) VALUES ('2024/04/01', 64, 643, 1, NULL, 'A', 5, 2)")
        Dim kou As New TALBETRA.ClsKousin
        kou.Open()
        Try
            kou.gﾈﾝﾄﾞ = 年度
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 64
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 643
            kou.J06004更33(0)
        Finally
            kou.Close()
        End Try
        ' The NULL J0001 turns into an empty string rather than stopping the run or writing NULL.
        Assert.Equal("", TestDb.Value("SELECT J300101 FROM JISY07002 WHERE TCD = 64 AND HCD = 643"))
        Assert.Equal(5D, CDec(TestDb.Value("SELECT J304101 FROM JISY07002 WHERE TCD = 64 AND HCD = 643")))
    End Sub

    ''' <summary>ClsSumm.J09001公集1（JSUMM）：報告マスタ.J_ADD = 1 の二つの保険者の様式９を県計（HCD 999）に足す</summary>
    <Fact>
    Public Sub 県計_二つの保険者を足す()
        ' Both insurers are flagged with J_ADD = 1, so both count toward the prefecture total.
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_ADD) VALUES (36, 101, 1), (36, 102, 1)")
        TestDb.Exec("INSERT INTO JISY10 (NENDO, TCD, HCD, DIV, J0111, J0511, J0521) VALUES ('2024/04/01', 36, 101, 0, 1000, 10, 5), ('2024/04/01', 36, 102, 0, 234, 1, 0)")
        Dim sm As New TALBETRA.ClsSumm
        sm.Open()
        Try
            sm.gﾈﾝﾄﾞ = 年度
            sm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 36
            sm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            ' gdiv chooses the DIV of the total row that is written and read back (DIV = 0 below).
            ' HCD 999 is the total row.
            sm.gdiv = 0
            sm.J09001公集1()
        Finally
            sm.Close()
        End Try
        ' 1000 + 234 = 1234.
        Assert.Equal(1234D, CDec(TestDb.Value("SELECT J0111 FROM JISY10公 WHERE TCD = 36 AND HCD = 999 AND DIV = 0")))
        ' J0531 takes J0511 and J0521 from both insurers: (10 + 5) + (1 + 0) = 16.
        Assert.Equal(16D, CDec(TestDb.Value("SELECT J0531 FROM JISY10公 WHERE TCD = 36 AND HCD = 999 AND DIV = 0")))
    End Sub

    ''' <summary>ClsKousin.J09001更（様式９の登録）：J0051 = 様式６の DIV 00 − DIV 01、J0071 = J0051 + J0061、J0082 = J0081 / 2（四捨五入）</summary>
    <Fact>
    Public Sub 再計算_様式９の派生項目()
        ' Only J0081 is seeded in JISY10. The other checked fields are computed by J09001更.
        TestDb.Exec("INSERT INTO JISY10 (NENDO, TCD, HCD, DIV, J0081) VALUES ('2024/04/01', 36, 101, 0, 5)")
        TestDb.Exec("INSERT INTO JISY06 (NENDO, TCD, HCD, DIV, J0151, J0154, J0162) VALUES ('2024/04/01', 36, 101, 0, 100, 30, 20), ('2024/04/01', 36, 101, 1, 10, 0, 0)")
        Dim kou As New TALBETRA.ClsKousin
        kou.Open()
        Try
            kou.gﾈﾝﾄﾞ = 年度
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 36
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 101
            ' J0051 and J0061 are computed from the two JISY06 DIV rows.
            kou.J09001更(0)
        Finally
            kou.Close()
        End Try
        ' The expected values are 60 for J0051 and 80 for J0071. This leaves J0061 as 20.
        Assert.Equal(60D, CDec(TestDb.Value("SELECT J0051 FROM JISY10 WHERE TCD = 36 AND HCD = 101")))
        Assert.Equal(80D, CDec(TestDb.Value("SELECT J0071 FROM JISY10 WHERE TCD = 36 AND HCD = 101")))
        ' 5 / 2 = 2.5 becomes 3, so the half rounds up instead of to even.
        Assert.Equal(3D, CDec(TestDb.Value("SELECT J0082 FROM JISY10 WHERE TCD = 36 AND HCD = 101")))
    End Sub

    ''' <summary>ClsCheck.J09001CHK → HJERR作（様式９のﾁｪｯｸ、選択した保険者）：EJ09102（J0051 = 様式６の差）は合う保険者で○、合わない保険者で×</summary>
    <Fact>
    Public Sub ﾁｪｯｸ_合うものと合わないもの()
        ' Both insurers are SEL = 1, so the check covers 102 as well, even though gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
        ' 101.
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, SEL) VALUES (36, 101, 1), (36, 102, 1)")
        TestDb.Exec("INSERT INTO JISY10 (NENDO, TCD, HCD, DIV, J0051) VALUES ('2024/04/01', 36, 101, 0, 70), ('2024/04/01', 36, 102, 0, 69)")
        TestDb.Exec("INSERT INTO JISY06 (NENDO, TCD, HCD, DIV, J0151) VALUES ('2024/04/01', 36, 101, 0, 70), ('2024/04/01', 36, 102, 0, 70)")
        ' HJERRMST is not in the constructor cleanup. The check row is replaced here and removed
        ' again in Finally.
        TestDb.Exec("DELETE FROM HJERRMST WHERE ERRCD = 'EJ09102'")
        TestDb.Exec("INSERT INTO HJERRMST (NENDO, ERRCD, LEVEL, 対象項目, ﾁｪｯｸ内容) VALUES ('2024/04/01', 'EJ09102', 1, 'J0051', ?)", "職員拠出金の確認")
        Dim chk As New TALBETRA.ClsCheck
        chk.Open()
        Try
            chk.gﾈﾝﾄﾞ = 年度
            chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 36
            chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 101
            ' Order matters. The work rows are cleared first, then J09001CHK records results, then
            ' HJERR作 writes them to HJERR.
            chk.HJERRW削()
            chk.J09001CHK(1)
            chk.HJERR作(26)
        Finally
            chk.Close()
            ' Deleted even when the test fails, so the stub check master does not leak into other
            ' runs.
            TestDb.Exec("DELETE FROM HJERRMST WHERE ERRCD = 'EJ09102'")
        End Try
        ' For 101, J0051 70 equals J0151 70, so the result is ○.
        Assert.Equal("○", TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 36 AND HCD = 101 AND ERRCD = 'EJ09102'"))
        ' For 102, J0051 69 differs from J0151 70, so the result is ×.
        Assert.Equal("×", TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 36 AND HCD = 102 AND ERRCD = 'EJ09102'"))
        Assert.Equal("職員拠出金の確認", TestDb.Value("SELECT ﾁｪｯｸ内容 FROM HJERR WHERE TCD = 36 AND HCD = 102 AND ERRCD = 'EJ09102'"))
    End Sub

    ''' <summary>ClsSumm.J07031公集1（JSUMM 県計）：合計が NULL の列があって読めないとき、前の県計（HCD 999）は消さずに残す。県 65</summary>
    <Fact>
    Public Sub 県計_読めない合計では前の県計を残す()
        For Each t As String In {"JISY0813", "JISY0813公", "報告マスタ"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 65")
        Next
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_ADD) VALUES (65, 151, 1)")
        TestDb.Exec("INSERT INTO JISY0813 (NENDO, TCD, HCD, DIV, J0011) VALUES ('2024/04/01', 65, 151, 0, 11)")
        Dim sm As New TALBETRA.ClsSumm
        sm.Open()
        Try
            sm.gﾈﾝﾄﾞ = 年度
            sm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 65
            sm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            sm.gdiv = 0
            ' The first run succeeds and creates a total row with J0011 = 11.
            sm.J07031公集1()
            ' A NULL in one column makes the next total unreadable.
            TestDb.Exec("UPDATE JISY0813 SET J0012 = NULL WHERE TCD = 65")
            ' Any exception type passes. The test only requires the second run to fail.
            Assert.ThrowsAny(Of Exception)(Sub() sm.J07031公集1())
        Finally
            sm.Close()
        End Try
        ' Because the 11 from the first run survives, the failed run did not delete the old total
        ' before it failed.
        Assert.Equal(11D, CDec(TestDb.Value("SELECT J0011 FROM JISY0813公 WHERE TCD = 65 AND HCD = 999")))
    End Sub

    ''' <summary>ClsSumm.JB401集（JSUMM 別表４ 第１区分）：様式１（JISY01）の金額が NULL の団体は 0 として入り、続く JB4集2・JB4集3 まで通る。県 65</summary>
    <Fact>
    Public Sub 別表４_NULLの金額は0で足す()
        For Each t As String In {"JISY01", "JB04001", "JB04002", "報告マスタ", "都道府県ﾏｽﾀ"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 65")
        Next
        TestDb.Exec("INSERT INTO 都道府県ﾏｽﾀ (TCD, TNM) VALUES (65, 'テスト県')")
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_ADD) VALUES (65, 151, 1), (65, 152, 1)")
        ' Insurer 151 has a NULL J0061. Insurer 152 supplies 4 and 5.
        TestDb.Exec("INSERT INTO JISY01 (NENDO, TCD, HCD, DIV, J0061, J0062) VALUES ('2024/04/01', 65, 151, 0, NULL, 3), ('2024/04/01', 65, 152, 0, 4, 5)")
        Dim sm As New TALBETRA.ClsSumm
        sm.Open()
        Try
            sm.gﾈﾝﾄﾞ = 年度
            sm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 65
            ' HCD 0 and gdiv 1 are used here instead of 999 and 0.
            sm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            sm.gdiv = 1
            ' JB4集0 runs before JB401集, and both run before JB4集2 and JB4集3, all on the same
            ' instance.
            sm.JB4集0()
            sm.JB401集()
            sm.JB4集2(1)
            sm.JB4集3(1)
        Finally
            sm.Close()
            TestDb.Exec("DELETE FROM 都道府県ﾏｽﾀ WHERE TCD = 65")
        End Try
        ' NULL + 4 counts as 0 + 4 = 4.
        Assert.Equal(4D, CDec(TestDb.Value("SELECT JB001201 FROM JB04002 WHERE TCD = 65")))
        ' J0062 is 3 + 5 = 8.
        Assert.Equal(8D, CDec(TestDb.Value("SELECT JB001501 FROM JB04002 WHERE TCD = 65")))
    End Sub

    ''' <summary>ClsSumm.JB53集1（JSUMM の総括報告）：報告対象の保険者の JISY07001 の項目（J1041nn ≠ 0）がワーク JISY07WK に 1 行ずつ写る</summary>
    <Fact>
    Public Sub 県計_JB53集1_項目をワークに写す()
        TestDb.Exec("DELETE FROM JISY07001 WHERE TCD = 36")
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_ADD) VALUES (36, 101, 1)")
        ' J104101 is 2, which is non-zero, so this item is copied. J100201 'A1' becomes the key
        ' read back as J0002.
        TestDb.Exec("INSERT INTO JISY07001 (NENDO, TCD, HCD, DIV, J100201, J104101, J104501) VALUES ('2024/04/01', 36, 101, 0, 'A1', 2, 1)")
        Dim sm As New TALBETRA.ClsSumm
        sm.Open()
        Try
            sm.gﾈﾝﾄﾞ = 年度
            sm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 36
            sm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            sm.gdiv = 0
            sm.JB53集1()
        Finally
            sm.Close()
            ' Runs in Finally, so the JISY07001 rows are removed even when an assertion above
            ' fails.
            TestDb.Exec("DELETE FROM JISY07001 WHERE TCD = 36")
        End Try
        ' The work row is found by the copied J0002 'A1', and its J0041 holds J104101's 2.
        Assert.Equal(2D, CDec(TestDb.Value("SELECT J0041 FROM JISY07WK WHERE TCD = 36 AND HCD = 101 AND J0002 = 'A1'")))
    End Sub

End Class
