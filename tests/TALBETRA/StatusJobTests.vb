' Drives the TALBETRA status and totals screens through real HTTP sessions with WebForm and checks
' the results in both the returned HTML and the database through TestDb. The constructor clears
' and reseeds prefecture 39 before each test. Menu logs in and opens a menu page, Click selects a
' numbered process and presses a button, and RunTimer keeps sending timer ticks while a
' long-running page is still showing. Each test seeds rows, walks the screens in the order a user
' would, then asserts on page paths, field values and table contents.
Imports System.Text.RegularExpressions

''' <summary>
''' TALBETRA の状況と集計の業務を、ログイン（KLKYO）からメニューを通して利用者と同じ操作で動かす：集計保険者（報告選択JS）、
''' 進行状況確認（進行状況J）、事前提出の市町村の一括チェック、附表の事業名転記、チェックのエラー一覧（HJERR様）。
''' 高知県（39）の市町村 196・197 と組合 396、2021 年度（基礎率がないので事前提出）を使う。
''' </summary>
<Collection("TALBETRA")>
Public Class StatusJobTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this reset runs before every test; the
    ''' Collection attribute keeps these tests from running in parallel with others in the same
    ''' collection that share the database.
    ''' </summary>
    Public Sub New()
        ' Fixes the culture to ja-JP so that date and number formatting in the test process does
        ' not depend on the machine.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        ' PostgreSQL block that deletes the TCD 39 rows from every public table with a tcd column,
        ' so rows seeded by earlier tests never leak in; the two master tables are skipped here,
        ' and 保険者マスタ is rebuilt explicitly below.
        TestDb.Exec("DO $$ DECLARE t text; BEGIN" &
                    " FOR t IN SELECT table_name FROM information_schema.columns WHERE table_schema = 'public' AND column_name = 'tcd'" &
                    " AND table_name NOT IN ('都道府県ﾏｽﾀ', '保険者マスタ') LOOP EXECUTE format('DELETE FROM %I WHERE tcd = 39', t); END LOOP; END $$")
        ' Also removes 196, 197 and 396 under any other prefecture, so the inserts below never sit
        ' beside other rows using the same insurer numbers.
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 39 OR HCD IN (196, 197, 396)")
        ' HCD 0 carries the prefecture name alongside the three test insurers, whose names are
        ' passed as parameters.
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, TNM, HNM) VALUES (39, 0, '高知県', '高知県'), (39, 196, '高知県', ?), (39, 197, '高知県', ?), (39, 396, '高知県', ?)",
                    "高知テスト市", "高知第二市", "高知テスト組合")
    End Sub

    ''' <summary>KLKYO でログインし（高知県、保険者 hcd、2021 年度）、メニューを開く</summary>
    Private Shared Function Menu(ByVal name As String, ByVal hcd As Integer) As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        ' Every row the tests seed uses this same NENDO, 2021/01/01.
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user39"}, {"TCD", "39"}, {"HCD", hcd.ToString}, {"NENGETSU", "2021/04/01"}, {"NENDO", "2021/01/01"}})
        w.Get("/TALBETRA/" & name & ".aspx")
        Assert.Equal("/TALBETRA/" & name & ".aspx", JMenuDb.PagePath(w))
        Return w
    End Function

    ''' <summary>処理 n を選び（ポストバック）、button を押す</summary>
    Private Shared Sub Click(ByVal w As WebForm, ByVal button As String, ByVal n As Integer)
        ' A post with no button and __EVENTTARGET set to the process radio mimics the automatic
        ' postback when the user picks process n; 処理_G carries the chosen value of the group.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "処理" & n}, {"処理_G", "処理" & n}})
        ' The button is pressed on the page returned by that postback, so its hidden state already
        ' includes the new selection.
        w.Post(button)
    End Sub

    ''' <summary>タイマーで動く処理（JCHECK, JSUMM）を結果のページへ進むまで回す</summary>
    Private Shared Sub RunTimer(ByVal w As WebForm, ByVal page As String)
        ' At most 60 rounds of 500 ms, which is about 30 seconds; if the page is still showing
        ' after that, the loop just ends and the caller's path assertion fails.
        For i As Integer = 1 To 60
            ' This is checked before each tick, so nothing is posted to a page that has already
            ' moved on.
            If Not JMenuDb.PagePath(w).EndsWith(page & ".aspx") Then Exit Sub
            Threading.Thread.Sleep(500)
            w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "Timer1"}, {"__EVENTARGUMENT", ""}})
        Next
    End Sub

    ''' <summary>市町村 196・197 がチェック済み（状況F の印刷F）で報告済み。集計保険者（J_ADD）は 197 だけ</summary>
    Private Shared Sub 報告済み()
        ' 197 starts with J_ADD 1 and 196 with 0, so the first test can see the selection swap.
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
        ' J0018 is 2 for 196 and 3 for 197; with only 196 selected, the prefecture total is 2,
        ' whereas the old selection would give 3 and both together would give 5.
        TestDb.Exec("INSERT INTO JISY081 (NENDO, TCD, HCD, DIV, J0018) VALUES ('2021/01/01', 39, 196, 0, 2), ('2021/01/01', 39, 197, 0, 3)")
        Dim w As WebForm = Menu("JMENU3", 0)
        w.Post("集計保険者")
        Assert.Equal("/TALBETRA/報告選択JS.aspx", JMenuDb.PagePath(w))
        Assert.Equal("196", w.Value("HCD101"))
        Assert.Equal("高知第二市", w.Value("HNM102"))
        Assert.Matches("<input[^>]*id=""J_FPD102""[^>]*checked", w.Html)
        ' Row 101 is 196 and row 102 is 197, as the assertions above show; J_FPD102 is sent empty
        ' to override the checked state that the form would otherwise resubmit.
        w.Post("実行ボタン", New Dictionary(Of String, String) From {{"J_FPD101", "on"}, {"J_FPD102", ""}})
        Assert.Equal("/TALBETRA/JMENU3.aspx", JMenuDb.PagePath(w))
        Assert.Equal(1, CInt(TestDb.Value("SELECT J_ADD FROM 報告マスタ WHERE TCD = 39 AND HCD = 196")))
        Assert.Equal(0, CInt(TestDb.Value("SELECT J_ADD FROM 報告マスタ WHERE TCD = 39 AND HCD = 197")))
        ' The checkbox named J_FPD on the page writes J_ADD, and the J_FPD column itself stays 0.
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
        ' The button answers only with a window.open script, which the helper never runs, so the
        ' test fetches that window's page itself.
        Assert.Contains("window.open('進行状況J.aspx'", w.Html)
        w.Get("/TALBETRA/進行状況J.aspx")
        ' The PDF is read from Bytes, because Html is just those bytes decoded as text.
        Dim pdf As String = PrintJobTests.PdfText(w.Bytes)
        Assert.Contains("hm1_hcd=196  hm1_hnm=高知テスト市", pdf)
        Assert.Contains("tb1_完了f=1", pdf)
        Assert.Contains("件子=1  件母=1", pdf)
    End Sub

    ''' <summary>
    ''' 事前提出の市町村：様式７－４（１）（J07041画）を登録して戻ると状況F のﾁｪｯｸF が立ち、一括チェック（処理3）が JCHECK へ進む
    ''' </summary>
    <Fact>
    Public Sub 市町村は様式7_4_1のあと一括チェックへ進む()
        ' 196 has no 状況F row yet, because the constructor cleared all of prefecture 39.
        Dim w As WebForm = Menu("JMENU1", 196)
        Click(w, "様070410", 2)
        Assert.Equal("/TALBETRA/J07041画.aspx", JMenuDb.PagePath(w))
        w.Post("登録ボタン")
        Assert.Contains("入力したデータを登録しました。", w.Html)
        w.Post("戻るボタン")
        Assert.Equal("/TALBETRA/JMENU1.aspx", JMenuDb.PagePath(w))
        Assert.Equal(1, CInt(TestDb.Value("SELECT ﾁｪｯｸF FROM 状況F WHERE TCD = 39 AND HCD = 196 AND DIV = 'J'")))
        Click(w, "一括処理", 3)
        Assert.DoesNotContain("入力処理を行って下さい。", w.Html)
        Assert.Equal("/TALBETRA/JCHECK.aspx", JMenuDb.PagePath(w))
    End Sub

    ''' <summary>附表の事業名転記（J07022F画）：前年度の行がない DIV も転記でき（事業名は空、調整率は 0）、ある DIV は前年度の事業名と調整率になる</summary>
    <Fact>
    Public Sub 事業名転記は前年度の行がなくても通る()
        ' Only DIV 1 has a previous-year row, with J0017 0.5; DIV 2 covers the case with no row at
        ' all.
        TestDb.Exec("INSERT INTO JISY08F21C (NENDO, TCD, HCD, DIV, J0001, J0002, J0003, J0004, J0010, J0017) VALUES ('2020/01/01', 39, 196, 1, '990101', '', '', '', ?, 0.5)", "前年の事業")
        Dim w As WebForm = Menu("JMENU1", 196)
        Click(w, "様070220F", 2)
        Assert.Equal("/TALBETRA/J07022F画.aspx", JMenuDb.PagePath(w))
        w.Post("事業名転記")
        Assert.DoesNotContain("J07022F事", w.Html)
        Assert.Equal("前年の事業", TestDb.Value("SELECT J0010 FROM JISY08F21C WHERE NENDO = '2021/01/01' AND TCD = 39 AND HCD = 196 AND DIV = 1"))
        Assert.Equal(0.5D, TestDb.Value("SELECT J0017 FROM JISY08F21C WHERE NENDO = '2021/01/01' AND TCD = 39 AND HCD = 196 AND DIV = 1"))
        Assert.Equal(0D, TestDb.Value("SELECT J0017 FROM JISY08F21C WHERE NENDO = '2021/01/01' AND TCD = 39 AND HCD = 196 AND DIV = 2"))
    End Sub

    ''' <summary>
    ''' 一括チェックのエラー：様式４の計が様式３と合わない組合は、出荷のエラーマスタ（HJERRMST）のコードで HJERR に残り、
    ''' HJERR様 に × で出る
    ''' </summary>
    <Fact>
    Public Sub 一括チェックのエラーがHJERR様に出る()
        ' Seeds 100 against 60 and 30 for insurer 396, so the form figures do not agree and the
        ' bulk check records an error.
        TestDb.Exec("INSERT INTO JISY05 (NENDO, TCD, HCD, DIV, J0219) VALUES ('2021/01/01', 39, 396, 0, 100)")
        TestDb.Exec("INSERT INTO JISY041 (NENDO, TCD, HCD, DIV, J0011, J0021) VALUES ('2021/01/01', 39, 396, 0, 60, 30)")
        Dim w As WebForm = Menu("JMENU1", 396)
        ' The UPDATE can only change an existing row, and the constructor removed every TCD 39
        ' row, so it runs after the menu is opened; the menu is then fetched again so that it
        ' reads the new flag.
        TestDb.Exec("UPDATE 状況F SET ﾁｪｯｸF = 1 WHERE TCD = 39 AND HCD = 396")
        w.Get("/TALBETRA/JMENU1.aspx")
        Click(w, "一括処理", 3)
        ' JCHECK also runs on timer ticks and ends on HJERR様.
        RunTimer(w, "JCHECK")
        Assert.Equal("/TALBETRA/HJERR様.aspx", JMenuDb.PagePath(w))
        Assert.Equal("様式第４", w.Value("様式001"))
        Assert.Equal("×", w.Value("正誤001"))
        Assert.Equal("EJ04001", TestDb.Value("SELECT ERRCD FROM HJERR WHERE TCD = 39 AND HCD = 396 AND 正誤 = '×'"))
    End Sub

    ''' <summary>
    ''' 組合の JMENU1：データ２１（KBN 7211～721A）の 30 の台帳（JISY08KF721 とその Z、JISY08K7）がそろうと有無Y07021K は「有」。
    ''' データ０７ の台帳（JISY08KF711 の 7116）がなくても変わらない
    ''' </summary>
    <Fact>
    Public Sub データ21の台帳がそろうと有無Y07021Kが有()
        ' Ten KBN codes, each written to JISY08KF721 with and without the Z suffix and once to
        ' JISY08K7, give the 30 rows: 10 × 2 + 10.
        For Each k As String In {"7211", "7212", "7213", "7214", "7215", "7216", "7217", "7218", "7219", "721A"}
            TestDb.Exec("INSERT INTO JISY08KF721 (NENDO, TCD, HCD, DIV, KBN) VALUES ('2021/01/01', 39, 396, 1, ?), ('2021/01/01', 39, 396, 1, ?)", k, k & "Z")
            TestDb.Exec("INSERT INTO JISY08K7 (NENDO, TCD, HCD, DIV, KBN) VALUES ('2021/01/01', 39, 396, 1, ?)", k)
        Next
        Dim w As WebForm = Menu("JMENU1", 396)
        ' No JISY08KF711 row is seeded, so this 有 does not depend on the data 07 ledger.
        Assert.Matches("<span id=""有無Y07021K""[^>]*>有</span>", w.Html)
    End Sub

End Class
