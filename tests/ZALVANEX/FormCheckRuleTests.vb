' Runs single check rules of ClsCheck and ClsCheckB1 against hand-made rows for prefecture 22 (46
' in one test) and reads the result rows back. Each test seeds the form tables and sets the check
' object's prefecture, insurer, month and fiscal-year fields. It then clears the work table, runs
' one check method and writes the results out. RunCheck holds that order for ClsCheck, and the
' ClsCheckB1 and TCD 46 tests spell it out inline. The constructor wipes the shared rows first,
' and the collection attribute keeps these tests from running alongside the other ZALVANEX tests
' that rewrite the same tables.
Imports ZALVANEX

''' <summary>
''' 入力画面のﾁｪｯｸが使う規則（ClsCheck → GNERR、ClsCheckB1 → HJERR）を、テスト DB の静岡県（22）の行で直接動かす。
''' 規則ごとに、合うもの（○）と合わないもの（× / △）を一つずつ確かめる。
''' </summary>
<Collection("ZALVANEX")>
Public Class FormCheckRuleTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this cleanup runs before every test; it
    ''' removes only TCD 22 rows, which is why the Ｂ表 test clears its own TCD 46 rows.
    ''' </summary>
    Public Sub New()
        For Each t As String In {"GETUE0", "GETUC0", "GETUC02", "GETUC03", "GETUC04", "GETUC05", "HENKT12", "HENKT122", "HENKT123", "HENKT124", "HENKT125"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 22")
        Next
        ' The test message row is also removed here, in case an earlier run stopped before its
        ' Finally block.
        TestDb.Exec("DELETE FROM GNERRMST2 WHERE エラー = 'EGEC050'")
    End Sub

    ''' <summary>ClsCheck で一つの様式のﾁｪｯｸを動かし、GETUERRW を GNERR に書く（入力画面の Data_Check と同じ順）</summary>
    Private Shared Sub RunCheck(ByVal ym As Date, ByVal hcd As Integer, ByVal check As Action(Of ClsCheck))
        Dim chk As New ClsCheck
        chk.Open()
        Try
            chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 22
            chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = hcd
            chk.gﾈﾝｹﾞﾂ = ym
            ' The fiscal year is January 1 of the same year, so 2024/05/01 gives 2024/01/01,
            ' matching the NENDO values the tests insert.
            chk.gﾈﾝﾄﾞ = New Date(ym.Year, 1, 1)
            ' Clearing the work table before the check keeps results of an earlier run out of what
            ' GNERR作 writes.
            chk.GERRW削()
            check(chk)
            chk.GNERR作(65)
        Finally
            ' Close runs even when the check throws, so a failing rule does not leave the object
            ' open.
            chk.Close()
        End Try
    End Sub

    Private Shared Function Err(ByVal code As String, ByVal col As String) As Object
        ' The column name is pasted into the SQL, so col must be one of the GNERR column literals
        ' used below; only the error code is a parameter.
        Return TestDb.Value("SELECT " & col & " FROM GNERR WHERE TCD = 22 AND ERRCD = ?", code)
    End Function

    ''' <summary>Ｅ表（GE0CHK6）：公費内訳（E60 = E61 + E63 + E64）は合い、一部負担金（E136 = E141）は合わない。内容は GNERRMST2 から</summary>
    <Fact>
    Public Sub Ｅ表_公費内訳は合い一部負担金は合わない()
        ' E60 = 100 and E61 + E63 + E64 = 60 + 40 + 0 = 100, so EGEC021 matches; E136 = 5 against
        ' E141 = 7 does not.
        TestDb.Exec("INSERT INTO GETUE0 (NENDO, TUKI, TCD, HCD, G0E060, G0E061, G0E063, G0E064, G0E136, G0E141) VALUES ('2024/01/01', '2024/05/01', 22, 101, 100, 60, 40, 0, 5, 7)")
        ' The message row must exist before the check runs, so that its 内容 and 様式 are carried into
        ' the GNERR row.
        TestDb.Exec("INSERT INTO GNERRMST2 (様式, エラー, 内容) VALUES ('事業月報Ｅ表', 'EGEC050', ?)", "一部負担金の確認")
        Try
            RunCheck(New Date(2024, 5, 1), 101, Sub(c) c.GE0CHK6(0))
        Finally
            TestDb.Exec("DELETE FROM GNERRMST2 WHERE エラー = 'EGEC050'")
        End Try
        Assert.Equal("○", Err("EGEC021", "正誤"))
        Assert.Equal("×", Err("EGEC050", "正誤"))
        ' The difference is 5 − 7 = −2, read back as text.
        Assert.Equal("-2", Err("EGEC050", "差額"))
        Assert.Equal("一部負担金の確認", Err("EGEC050", "ﾁｪｯｸ内容"))
        Assert.Equal("事業月報Ｅ表", Err("EGEC050", "様式"))
    End Sub

    ''' <summary>Ｃ表（２）（GC0CHK521）：前年同月比（C036）が 200% を超えると要注意（△）、10% 以上は○。C069 の内訳は合わない（×）</summary>
    <Fact>
    Public Sub Ｃ表２_前年同月比は要注意で内訳は合わない()
        ' Last year's C036 is 100 and this year's is 300, a 300% ratio. That is above 200%, giving
        ' △ for EGCC364, and at least 10%, giving ○ for EGCC365.
        TestDb.Exec("INSERT INTO GETUC0 (NENDO, TUKI, TCD, HCD, G0C036) VALUES ('2023/01/01', '2023/07/01', 22, 101, 100)")
        TestDb.Exec("INSERT INTO GETUC0 (NENDO, TUKI, TCD, HCD, G0C036, G0C069) VALUES ('2024/01/01', '2024/07/01', 22, 101, 300, 5)")
        ' The four sub-tables only need a row for the month to exist; their values stay at the
        ' table defaults.
        For Each t As String In {"GETUC02", "GETUC03", "GETUC04", "GETUC05"}
            TestDb.Exec("INSERT INTO " & t & " (NENDO, TUKI, TCD, HCD) VALUES ('2024/01/01', '2024/07/01', 22, 101)")
        Next
        RunCheck(New Date(2024, 7, 1), 101, Sub(c) c.GC0CHK521(0))
        Assert.Equal("△", Err("EGCC364", "正誤"))
        Assert.Equal("300", Err("EGCC364", "右辺"))
        Assert.Equal("○", Err("EGCC365", "正誤"))
        Assert.Equal("×", Err("EGCC313", "正誤"))
    End Sub

    ''' <summary>別添１－２（１）（HT012CHK31 → HJERR作）：H0011 = H0251 は○、H0012 = H0253 は×。使わない枠（16～20）は書かない</summary>
    <Fact>
    Public Sub 別添１_２_合うものと合わないもの_使わない枠は書かない()
        ' H0011 = H0251 = 7 gives ○ for EHB1221, while H0012 = 3 against H0253 = 0 gives × for
        ' EHB1222.
        TestDb.Exec("INSERT INTO HENKT12 (NENDO, TUKI, TCD, HCD, H0011, H0251, H0012, H0253) VALUES ('2024/01/01', '2024/05/01', 22, 301, 7, 7, 3, 0)")
        For Each t As String In {"HENKT122", "HENKT123", "HENKT124", "HENKT125"}
            TestDb.Exec("INSERT INTO " & t & " (NENDO, TUKI, TCD, HCD) VALUES ('2024/01/01', '2024/05/01', 22, 301)")
        Next
        ' The same order as RunCheck: set the context, clear the HJERR work table, run the rule,
        ' then write HJERR.
        Dim chk As New ClsCheckB1
        chk.Open()
        Try
            chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 22
            chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301
            chk.gﾈﾝｹﾞﾂ = New Date(2024, 5, 1)
            chk.gﾈﾝﾄﾞ = New Date(2024, 1, 1)
            chk.HJERRW削()
            chk.HT012CHK31(0)
            ' Twenty slots are passed, and the count below expects 15 rows, so nothing is written
            ' for the unused slots.
            chk.HJERR作(20)
        Finally
            chk.Close()
        End Try
        Assert.Equal("○", TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 22 AND ERRCD = 'EHB1221'"))
        Assert.Equal("×", TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 22 AND ERRCD = 'EHB1222'"))
        Assert.Equal(15, CInt(TestDb.Value("SELECT COUNT(*) FROM HJERR WHERE TCD = 22")))
    End Sub

    ''' <summary>Ｂ表（GB0CHK7）：EGBC024 は B81 を Ｅ表の４項目の和（E067 + E077 + E148 + E149）と比べる。２項目の和（E067 + E077）と比べない</summary>
    <Fact>
    Public Sub Ｂ表_EGBC024は４項目の和と比べる()
        ' TCD 46 rows are deleted here because the constructor only clears TCD 22.
        For Each t As String In {"GETUB0", "GETUB02", "GETUE0"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 46")
        Next
        TestDb.Exec("INSERT INTO GETUB0 (NENDO, TUKI, TCD, HCD, G0B081) VALUES ('2024/01/01', '2024/06/01', 46, 101, 10)")
        TestDb.Exec("INSERT INTO GETUB02 (NENDO, TUKI, TCD, HCD) VALUES ('2024/01/01', '2024/06/01', 46, 101)")
        ' The four E values sum to 4 + 3 + 2 + 1 = 10, equal to B81 = 10, so the rule gives ○; the
        ' two-term sum 4 + 3 = 7 would not match.
        TestDb.Exec("INSERT INTO GETUE0 (NENDO, TUKI, TCD, HCD, G0E067, G0E077, G0E148, G0E149) VALUES ('2024/01/01', '2024/06/01', 46, 101, 4, 3, 2, 1)")
        Dim chk As New ClsCheck
        chk.Open()
        Try
            chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 46
            chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 101
            chk.gﾈﾝｹﾞﾂ = New Date(2024, 6, 1)
            chk.gﾈﾝﾄﾞ = New Date(2024, 1, 1)
            chk.GERRW削()
            chk.GB0CHK7(0)
            chk.GNERR作(65)
        Finally
            chk.Close()
        End Try
        Assert.Equal("10", TestDb.Value("SELECT 右辺 FROM GNERR WHERE TCD = 46 AND ERRCD = 'EGBC024'"))
        Assert.Equal("○", TestDb.Value("SELECT 正誤 FROM GNERR WHERE TCD = 46 AND ERRCD = 'EGBC024'"))
    End Sub

End Class
