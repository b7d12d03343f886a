' Pins down the rules of ClsCommon, LenB and OdbcDbIf against live data in the GENGO table and DSN
' kokuho; parallel test runs are disabled for the whole assembly so classes sharing the database
' do not interleave.
Imports System.Globalization
Imports System.Threading
Imports NORRABEX

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>共有クラス（ClsCommon, modString, OdbcDbIf）の決まりごと。GENGO 表と DSN kokuho を使う。</summary>
Public Class SharedClassTests

    Private ReadOnly cm As New ClsCommon

    Public Sub New()
        'アプリと同じく ja-JP（日付の文字列は yyyy/MM/dd）
        Thread.CurrentThread.CurrentCulture = New CultureInfo("ja-JP")
    End Sub

    <Fact>
    Public Sub GetWareki_元号の切り替わりと呼び出し側の形()
        ' 2019/04/30 is the last Heisei date and 2019/05/01 the first Reiwa one; the result is two
        ' spaces, era and two-digit year.
        Assert.Equal("  平成 31", cm.GetWareki("20190430"))
        Assert.Equal("  令和 01", cm.GetWareki("20190501"))
        Assert.Equal("  令和 01", cm.GetWareki("2019/05/01"))
        ' Under ja-JP, CStr of a Date gives yyyy/MM/dd, which GetWareki accepts just like
        ' yyyyMMdd.
        Assert.Equal("  平成 31", cm.GetWareki(CStr(#4/30/2019#)))
        Assert.Equal("  令和 02", cm.GetWareki(#4/1/2020#.ToString("yyyyMMdd")))
    End Sub

    <Fact>
    Public Sub SanitizeSQL_引用符を重ねる()
        Assert.Equal("O''Brien", cm.SanitizeSQL("O'Brien"))
    End Sub

    <Fact>
    Public Sub Round_区分ごとの端数処理()
        ' 2.5 gives 2 for division 0, 3 for 1, 2 for 2, while 2.6 gives 3 for 2, and division 3 at
        ' one digit cuts 2.19 to 2.1.
        Assert.Equal(2D, cm.Round(2.5D, 0, 0))
        Assert.Equal(3D, cm.Round(2.5D, 0, 1))
        Assert.Equal(2D, cm.Round(2.5D, 0, 2))
        Assert.Equal(3D, cm.Round(2.6D, 0, 2))
        Assert.Equal(2.1D, cm.Round(2.19D, 1, 3))
    End Sub

    <Fact>
    Public Sub LenB_StrCut_全角は２バイト()
        ' Three full-width characters count 6 bytes, plus 3 for abc, giving 9.
        Assert.Equal(9, LenB("日本語abc"))
        ' あい fills 4 bytes; adding う would reach 6, past the limit of 5, so it is dropped.
        Assert.Equal("あい", cm.StrCut("あいうえ", 5))
        Assert.Equal("aあ", cm.StrCut("aあい", 4))
    End Sub

    <Fact>
    Public Sub OdbcDbIf_トランザクションの確定と取消し()
        Dim db As New OdbcDbIf
        db.Connect("kokuho", "kokuho", "kokuho", -1)
        Try
            ' Old trn rows are cleared first so the count below is exactly one.
            db.ExecuteSql("DELETE FROM log情報 WHERE id LIKE 'trn%';", -1)
            db.BeginTransaction()
            db.ExecuteParam("INSERT INTO log情報 (id) VALUES (?)", "trn-rollback")
            db.RollbackTransaction()
            db.BeginTransaction()
            db.ExecuteParam("INSERT INTO log情報 (id) VALUES (?)", "trn-commit")
            db.CommitTransaction()
        Finally
            db.Dispose()
        End Try
        Assert.Equal("trn-commit", cm.Refer("log情報", "id", "id LIKE 'trn%'"))
        ' Only the committed row survives, so the count is 1.
        Assert.Equal(1D, cm.Refer2("log情報", "count(*) + 0", "id LIKE 'trn%'"))
    End Sub

End Class
