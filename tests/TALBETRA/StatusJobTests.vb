Imports System.Text.RegularExpressions

''' <summary>
''' TALBETRA の状況と集計の業務を、ログイン（KLKYO）からメニューを通して利用者と同じ操作で動かす：集計保険者（報告選択JS）、
''' 進行状況確認（進行状況J）、事前提出の市町村の一括チェック、附表の事業名転記、チェックのエラー一覧（HJERR様）。
''' 高知県（39）の市町村 196・197、2021 年度（基礎率がないので事前提出）を使う。
''' </summary>
<Collection("TALBETRA")>
Public Class StatusJobTests

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        TestDb.Exec("DO $$ DECLARE t text; BEGIN" &
                    " FOR t IN SELECT table_name FROM information_schema.columns WHERE table_schema = 'public' AND column_name = 'tcd'" &
                    " AND table_name NOT IN ('都道府県ﾏｽﾀ', '保険者マスタ') LOOP EXECUTE format('DELETE FROM %I WHERE tcd = 39', t); END LOOP; END $$")
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 39 OR HCD IN (196, 197)")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, TNM, HNM) VALUES (39, 0, '高知県', '高知県'), (39, 196, '高知県', ?), (39, 197, '高知県', ?)",
                    "高知テスト市", "高知第二市")
    End Sub

    ''' <summary>KLKYO でログインし（高知県、保険者 hcd、2021 年度）、メニューを開く</summary>
    Private Shared Function Menu(ByVal name As String, ByVal hcd As Integer) As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user39"}, {"TCD", "39"}, {"HCD", hcd.ToString}, {"NENGETSU", "2021/04/01"}, {"NENDO", "2021/01/01"}})
        w.Get("/TALBETRA/" & name & ".aspx")
        Assert.Equal("/TALBETRA/" & name & ".aspx", JMenuDb.PagePath(w))
        Return w
    End Function

    ''' <summary>処理 n を選び（ポストバック）、button を押す</summary>
    Private Shared Sub Click(ByVal w As WebForm, ByVal button As String, ByVal n As Integer)
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "処理" & n}, {"処理_G", "処理" & n}})
        w.Post(button)
    End Sub

    ''' <summary>タイマーで動く処理（JCHECK, JSUMM）を結果のページへ進むまで回す</summary>
    Private Shared Sub RunTimer(ByVal w As WebForm, ByVal page As String)
        For i As Integer = 1 To 60
            If Not JMenuDb.PagePath(w).EndsWith(page & ".aspx") Then Exit Sub
            Threading.Thread.Sleep(500)
            w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "Timer1"}, {"__EVENTARGUMENT", ""}})
        Next
    End Sub

    ''' <summary>市町村 196・197 がチェック済み（状況F の印刷F）で報告済み。集計保険者（J_ADD）は 197 だけ</summary>
    Private Shared Sub 報告済み()
        TestDb.Exec("INSERT INTO 報告マスタ (TCD, HCD, J_FPD, J_ADD) VALUES (39, 196, 0, 0), (39, 197, 0, 1)")
        TestDb.Exec("INSERT INTO 状況F (NENDO, TCD, HCD, DIV, ﾁｪｯｸF, 印刷F, 完了F) VALUES ('2021/01/01', 39, 196, 'J', 1, 1, 1), ('2021/01/01', 39, 197, 'J', 1, 1, 1)")
    End Sub

    ''' <summary>
    ''' JMENU3 の集計保険者 → 報告選択JS：196 に付け 197 を外して実行すると報告マスタ.J_ADD が変わり JMENU3 へ戻る。
    ''' そのあとの別紙６（１）の集計（JSUMM）は 196 だけを県計（HCD 999）に足す
    ''' </summary>
    <Fact>
    Public Sub 集計保険者を選ぶとJSUMMがその保険者だけ足す()
        報告済み()
        TestDb.Exec("INSERT INTO JISY081 (NENDO, TCD, HCD, DIV, J0018) VALUES ('2021/01/01', 39, 196, 0, 2), ('2021/01/01', 39, 197, 0, 3)")
        Dim w As WebForm = Menu("JMENU3", 0)
        w.Post("集計保険者")
        Assert.Equal("/TALBETRA/報告選択JS.aspx", JMenuDb.PagePath(w))
        Assert.Equal("196", w.Value("HCD101"))
        Assert.Equal("高知第二市", w.Value("HNM102"))
        Assert.Matches("<input[^>]*id=""J_FPD102""[^>]*checked", w.Html)
        w.Post("実行ボタン", New Dictionary(Of String, String) From {{"J_FPD101", "on"}, {"J_FPD102", ""}})
        Assert.Equal("/TALBETRA/JMENU3.aspx", JMenuDb.PagePath(w))
        Assert.Equal(1, CInt(TestDb.Value("SELECT J_ADD FROM 報告マスタ WHERE TCD = 39 AND HCD = 196")))
        Assert.Equal(0, CInt(TestDb.Value("SELECT J_ADD FROM 報告マスタ WHERE TCD = 39 AND HCD = 197")))
        Assert.Equal(0, CInt(TestDb.Value("SELECT J_FPD FROM 報告マスタ WHERE TCD = 39 AND HCD = 196")))
        Click(w, "別0601市", 2)
        RunTimer(w, "JSUMM")
        Assert.Equal("/TALBETRA/JMENU3.aspx", JMenuDb.PagePath(w))
        Assert.Equal(2D, TestDb.Value("SELECT JB0011 FROM JB06011 WHERE TCD = 39 AND HCD = 999"))
    End Sub

    ''' <summary>進行状況確認は進行状況J の窓を開き、県の保険者の状況F（報告済み・集計保険者の数）が PDF で返る</summary>
    <Fact>
    Public Sub 進行状況確認のPDF()
        報告済み()
        Dim w As WebForm = Menu("JMENU3", 0)
        w.Post("進行状況確認")
        Assert.Contains("window.open('進行状況J.aspx'", w.Html)
        w.Get("/TALBETRA/進行状況J.aspx")
        Dim pdf As String = PrintJobTests.PdfText(w.Bytes)
        Assert.Contains("hm1_hcd=196  hm1_hnm=高知テスト市", pdf)
        Assert.Contains("tb1_完了f=1", pdf)
        Assert.Contains("件子=1  件母=1", pdf)
    End Sub

End Class
