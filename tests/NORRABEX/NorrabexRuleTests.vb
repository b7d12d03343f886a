' Calls ClsCheck and ClsSum directly on the kokuho database for Kyoto union 383, without going
' through pages. The constructor fixes the thread culture and clears the 383 rows before each
' test. Check runs one check routine between clearing and copying the work table, then reads HJERR
' back. The tests seed only the columns a rule uses and compare the verdicts.
Imports NORRABEX

''' <summary>
''' 業務がよりどころにする決まり：ClsCheck のエラー判定、ClsSum の集計（平均の丸めと期正）。
''' NORRABEX のクラスをテスト用データベースで直に呼ぶ。京都府（26）の組合 383 を使う。
''' </summary>
<Collection("NORRABEX")>
Public Class NorrabexRuleTests

    Private ReadOnly 年度 As New Date(2024, 1, 1)

    Public Sub New()
        'クラスは日付を文字にして SQL に入れる（サーバーと同じ ja-JP で yyyy/MM/dd）
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        For Each t As String In {"HENKT01", "HENKT02", "HENKT22", "HENKT222", "HENKT223", "HENKT224", "HENKT225",
                                 "JISKT22", "JISKT222", "JISKT223", "JISKT224", "JISKT225"}
            ' Only 383 rows are removed, so these tests leave the 381 and 382 data of the job
            ' tests alone.
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 26 AND HCD = 383")
        Next
    End Sub

    ''' <summary>ClsCheck を開いて HJERRW を空にし、run を走らせて HJERR に写し、HJERR の 正誤 を ERRCD ごとに返す</summary>
    Private Function Check(ByVal run As Action(Of ClsCheck), ByVal kaisu As Integer) As Dictionary(Of String, String)
        Dim c As New ClsCheck With {.gBack = True}
        c.Open("kokuho")
        Try
            ' HJERRW削2 runs only after year, prefecture and insurer are set, and run sees the
            ' cleared work table.
            c.HJERRW削()
            c.gﾈﾝﾄﾞ = 年度
            c.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 26
            c.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 383
            c.HJERRW削2()
            run(c)
            c.HJERR作(kaisu)
        Finally
            c.Close()
        End Try
        Dim r As New Dictionary(Of String, String)
        Using d As New OdbcDbIf
            d.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Blank error codes are skipped; for a repeated ERRCD the last row read wins.
            For Each row As DataRow In d.ExecuteParam("SELECT ERRCD, 正誤 FROM HJERR WHERE TCD = 26 AND HCD = 383 AND ERRCD <> ''").Rows
                r(row("ERRCD").ToString) = row("正誤").ToString
            Next
        End Using
        Return r
    End Function

    ''' <summary>別添２（変更申請）：繰越額 H0061 は 別添２－２ の H0013 + H0023 と等しい（EHB2006）</summary>
    <Fact>
    Public Sub HT02CHK4_繰越額は別添２の２の和と等しい()
        TestDb.Exec("INSERT INTO HENKT02 (NENDO, TCD, HCD, H0061, H0071) VALUES (?, 26, 383, 30, 5)", 年度)
        TestDb.Exec("INSERT INTO HENKT22 (NENDO, TCD, HCD, H0013, H0023, H0053) VALUES (?, 26, 383, 10, 20, 6)", 年度)
        Dim r As Dictionary(Of String, String) = Check(Sub(c) c.HT02CHK4(0), 8)
        ' 10 + 20 = 30 equals H0061, so the rule passes.
        Assert.Equal("○", r("EHB2006"))
        Assert.Equal("×", r("EHB2007"))    'H0071 = 5 と H0053 = 6
    End Sub

    ''' <summary>別添２－２（１）（実績報告）：J0011 = J0251 なら ○（EJB2201）、J0012 と J0253 が違えば ×（EJB2202）</summary>
    <Fact>
    Public Sub JT22CHK41_項目の一致()
        TestDb.Exec("INSERT INTO JISKT22 (NENDO, TCD, HCD, J0011, J0251, J0012, J0253) VALUES (?, 26, 383, 4, 4, 1, 2)", 年度)
        For Each t As String In {"JISKT222", "JISKT223", "JISKT224", "JISKT225"}
            ' Key rows in the other four tables give the check something to read there.
            TestDb.Exec("INSERT INTO " & t & " (NENDO, TCD, HCD) VALUES (?, 26, 383)", 年度)
        Next
        ' This check is run with 35 as kaisu.
        Dim r As Dictionary(Of String, String) = Check(Sub(c) c.JT22CHK41(0), 35)
        Assert.Equal("○", r("EJB2201"))
        Assert.Equal("×", r("EJB2202"))
    End Sub

    ''' <summary>
    ''' ClsSum.HT02集6：被保険者数 H0005 は期間（3～10 月）の H0004 の平均を銀行丸め（100.5 → 100）、
    ''' 期正の H0061 は 10 月 + 3 月 - 2 月
    ''' </summary>
    <Fact>
    Public Sub HT02集6_平均の丸めと期正()
        ' The stored period is 2024/03 to 2024/10, eight months.
        TestDb.Exec("INSERT INTO HENKT02 (NENDO, TCD, HCD, STUKI, ETUKI) VALUES (?, 26, 383, ?, ?)", 年度, New Date(2024, 3, 1), New Date(2024, 10, 1))
        For m As Integer = 2 To 10
            ' H0004 is 100 except 104 in October, and H0061 is month × 10.
            TestDb.Exec("INSERT INTO HENKT01 (NENDO, TUKI, TCD, HCD, H0004, H0061) VALUES (?, ?, 26, 383, ?, ?)", 年度, New Date(2024, m, 1), If(m = 10, 104, 100), m * 10)
        Next
        Dim s As New ClsSum With {.gﾈﾝﾄﾞ = 年度, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 26, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 383}
        s.Open()
        s.HT02集6(0)
        s.Close()
        ' (7 × 100 + 104) / 8 = 804 / 8 = 100.5, rounded to even gives 100.
        Assert.Equal(100D, TestDb.Value("SELECT H0005 FROM HENKT02 WHERE TCD = 26 AND HCD = 383"))
        Assert.Equal(104D, TestDb.Value("SELECT H0004 FROM HENKT02 WHERE TCD = 26 AND HCD = 383"))
        ' 100 (October) + 30 (March) − 20 (February) = 110.
        Assert.Equal(110D, TestDb.Value("SELECT H0061 FROM HENKT02 WHERE TCD = 26 AND HCD = 383"))
    End Sub

End Class
