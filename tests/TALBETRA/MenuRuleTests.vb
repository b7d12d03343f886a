' Calls ClsJan and ClsSumm directly against the test database to pin down the rules the menu jobs
' build on, without going through the web pages. After the constructor resets prefecture 31, each
' test inserts the few source rows it needs. It then runs the methods in the order shown and reads
' the results with Row or TestDb.Value.
Imports TALBETRA

''' <summary>
''' メニューの業務がよりどころにする決まり：実績有無表と状況F（ClsJan）、県の集計の別紙５(2)（ClsSumm.JB52集9）。
''' TALBETRA のクラスをテスト用データベースで直に呼ぶ。鳥取県（31）、2024 年度。
''' </summary>
<Collection("TALBETRA")>
Public Class JMenuRuleTests

    Private ReadOnly 年度 As New Date(2024, 1, 1)

    Public Sub New()
        JMenuDb.保険者を用意()
    End Sub

    ''' <summary>実績有無表：台帳（JISY05 = 様式４）に行がある様式だけ FLG = 1、ない様式（JISY041 = 様式３）は 0</summary>
    <Fact>
    Public Sub JAN更新_台帳に行がある様式だけ有()
        ' Only form 4 gets a ledger row, so FLG02 becomes 1 while FLG01 for form 3 stays 0.
        TestDb.Exec("INSERT INTO JISY05 (NENDO, TCD, HCD, DIV) VALUES ('2024/01/01', 31, 331, 0)")
        Dim jan As New ClsJan
        ' JAN作成 creates the row and JAN更新 then sets the flags; both must report True.
        Assert.True(jan.JAN作成(年度, 31, 331, 0, 1, 887))
        Assert.True(jan.JAN更新(年度, 31, 331, 0, 1, 887))
        Assert.Equal(1, CInt(TestDb.Value("SELECT FLG02 FROM 実績有無表 WHERE TCD = 31 AND HCD = 331")))
        Assert.Equal(0, CInt(TestDb.Value("SELECT FLG01 FROM 実績有無表 WHERE TCD = 31 AND HCD = 331")))
    End Sub

    ''' <summary>状況F：入力し直す（JS画）と画面F = 1、チェック済み（ﾁｪｯｸF）は残し、印刷・完了は戻す</summary>
    <Fact>
    Public Sub JS画_入力で後の段階を戻しﾁｪｯｸFは残す()
        Dim jan As New ClsJan
        Assert.True(jan.JS作(年度, 31, 331, 0, 1, 887))
        ' Every later stage is marked done first, so the test can see which flags JS画 resets and
        ' which it keeps.
        TestDb.Exec("UPDATE 状況F SET ﾁｪｯｸF = 1, 印刷F = 1, 完了F = 1 WHERE TCD = 31 AND HCD = 331")
        jan.JS画(年度, 31, 331, 0, 0, 1, 887)
        Dim r As DataRow = Row("SELECT 画面F, ﾁｪｯｸF, 印刷F, 完了F FROM 状況F WHERE TCD = 31 AND HCD = 331 AND DIV = 'J'")
        Assert.Equal({1, 1, 0, 0}, {CInt(r(0)), CInt(r(1)), CInt(r(2)), CInt(r(3))})
    End Sub

    ''' <summary>
    ''' 県の集計（JSUMM の別紙５(2) 単独特便：JB52集1 → JB52集9）：報告対象の組合の様式７－３(1)（JISY07031 DIV 0）の第１区分を
    ''' J0020・J0019 の組ごとに足し、組の欄（組 1-0 は JB1031～）と総計（JB050012 の JB1281～）へ書く。合計は Jb215 を含まない
    ''' </summary>
    <Fact>
    Public Sub JB52集9_組合の第１区分を組と総計に足す()
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_FPD, J_ADD) VALUES (31, 331, 1, 1)")
        ' J0020 = 1 and J0019 = 0 put this row in group 1-0. J1021 100, J1031 50 and J104101 7 add
        ' up to 157 in JB1031 and in the grand total JB1281, and each also lands in its own
        ' column. J1215 = 9 goes to JB1039 but is not part of 157.
        TestDb.Exec("INSERT INTO JISY07031 (NENDO, TCD, HCD, DIV, J0020, J0019, J1021, J1031, J100401, J104101, J1215) VALUES ('2024/01/01', 31, 331, 0, 1, 0, 100, 50, '18', 7, 9)")
        ' gBack is set in the initializer, before Open is called.
        Dim s As New ClsSumm With {.gBack = True}
        s.Open("kokuho")
        Try
            s.gﾈﾝﾄﾞ = 年度
            s.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 31
            s.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            s.gdiv = 1
            s.JB52集1()
            s.JB52集9()
        Finally
            s.Close()
        End Try
        Dim r As DataRow = Row("SELECT JB1031, JB1032, JB1033, JB1035, JB1039 FROM JB05001 WHERE TCD = 31 AND CHKKEY = '20240000003100001'")
        Assert.Equal({157D, 100D, 50D, 7D, 9D}, {r(0), r(1), r(2), r(3), r(4)})
        Assert.Equal(157D, Row("SELECT JB1281 FROM JB050012 WHERE TCD = 31 AND CHKKEY = '20240000003100001'")(0))
    End Sub

    ''' <summary>
    ''' Rows(0) throws when the query returns no rows, so a missing row fails the test here.
    ''' </summary>
    Private Shared Function Row(ByVal sql As String) As DataRow
        Using d As New OdbcDbIf
            d.Connect("kokuho", "kokuho", "kokuho", -1)
            Return d.ExecuteParam(sql).Rows(0)
        End Using
    End Function

End Class
