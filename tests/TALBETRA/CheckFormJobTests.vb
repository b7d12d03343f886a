' Runs TALBETRA input forms for Kagawa (37) through the KLKYO login and the JMENU1 menu in fiscal
' 2021. The constructor uses a PostgreSQL DO block to empty prefecture 37 from every table with a
' tcd column, except the two masters. It then reseeds the city and the union and clears the user's
' log. Click posts the 処理 radio postback, then the button. Page and Alert read the result: the
' decoded path and the first alert text.
Imports System.Text.RegularExpressions

''' <summary>
''' TALBETRA の入力画面のうち、J09003画 の形で書いた様式１（市町村）・９（３）・９（５）・９－２（１）・９－２（２）を、ログイン（KLKYO）から
''' メニュー（JMENU1 の入力）を通して利用者と同じ操作で動かし、表の行・画面・状況を読む。香川県（37）の市 271・組合 571、令和３年度（2021）。
''' </summary>
<Collection("TALBETRA")>
Public Class CheckFormJobTests

    Private Shared ReadOnly 年度 As New Date(2021, 1, 1)

    Public Sub New()
        TestDb.Exec("DO $$ DECLARE t text; BEGIN" &
                    " FOR t IN SELECT table_name FROM information_schema.columns WHERE table_schema = 'public' AND column_name = 'tcd'" &
                    " AND table_name NOT IN ('都道府県ﾏｽﾀ', '保険者マスタ') LOOP EXECUTE format('DELETE FROM %I WHERE tcd = 37', t); END LOOP; END $$")
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 37 OR HCD IN (271, 571)")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, TNM, HNM) VALUES (37, 271, '香川県', ?), (37, 571, '香川県', ?)", "香川テスト市", "香川テスト組合")
        ' The log is cleared because a later assertion counts this user's entries.
        TestDb.Exec("DELETE FROM log情報 WHERE id = 'user37'")
    End Sub

    ''' <summary>ログインし（香川県、保険者 hcd、2021 年度）、JMENU1 を開く</summary>
    Private Shared Function Menu(ByVal hcd As Integer) As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        ' NENGETSU 2022/03 is the last month of fiscal 2021.
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user37"}, {"TCD", "37"}, {"HCD", hcd.ToString}, {"NENGETSU", "2022/03/01"}, {"NENDO", "2021/01/01"}})
        w.Get("/TALBETRA/JMENU1.aspx")
        Return w
    End Function

    ''' <summary>メニューで処理 n を選び、button を押す</summary>
    Private Shared Sub Click(ByVal w As WebForm, ByVal button As String, ByVal n As Integer)
        ' The first post does what the radio's autopostback does, so the menu knows the chosen 処理
        ' before the button is pressed.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "処理" & n}, {"処理_G", "処理" & n}})
        w.Post(button)
    End Sub

    Private Shared Function Page(ByVal w As WebForm) As String
        Return Uri.UnescapeDataString(w.Url.AbsolutePath)
    End Function

    Private Shared Function Alert(ByVal w As WebForm) As String
        ' Captures the text up to the first single quote. Without an alert, Groups(1).Value is an
        ' empty string.
        Return Regex.Match(w.Html, "alert\('([^']*)'").Groups(1).Value
    End Function

    ''' <summary>
    ''' 様式１（市町村、本提出）：一括チェックは様式１の入力が済むまで断られる。入力で開くとメニューが行を作って計算し（J01更1）、
    ''' 登録しないで戻ると行を消す。開き直して登録すると計算項目も求め直す。開いている間に他の様式が変わるとﾁｪｯｸは × を
    ''' ERR で示しエラー印刷を開く。仕様は PDF。登録して戻ると状況F の ﾁｪｯｸF が立ち、一括チェック（JCHECK）へ進める
    ''' </summary>
    <Fact>
    Public Sub 様式１_登録してﾁｪｯｸし戻ると一括チェックへ進める()
        ' This row is keyed by year, not by prefecture, so the constructor does not clear it and
        ' the Finally block removes it.
        TestDb.Exec("INSERT INTO 基礎率 (年度, 区分コード, 率) VALUES (?, 9, 1)", 年度)
        TestDb.Exec("INSERT INTO JISY10 (NENDO, TCD, HCD, DIV, J0533) VALUES (?, 37, 271, 0, 300), (?, 37, 271, 1, 20)", 年度, 年度)
        TestDb.Exec("INSERT INTO JISY11 (NENDO, TCD, HCD, DIV, J0062) VALUES (?, 37, 271, 0, 100)", 年度)
        Try
            Dim w As WebForm = Menu(271)
            Click(w, "一括処理", 3)
            Assert.Contains("「様式第１」の入力処理を行って下さい。", Alert(w))

            Click(w, "様0100", 2)
            Assert.Equal("/TALBETRA/J01画1.aspx", Page(w))
            ' 320 is the two seeded J0533 values added: 300 + 20.
            Assert.Equal("320", w.Value("J0061"))
            w.Post("戻るボタン")
            Assert.Equal("/TALBETRA/JMENU1.aspx", Page(w))
            ' Going back without registering removes the row the menu created.
            Assert.Equal(0, CInt(TestDb.Value("SELECT COUNT(*) FROM JISY01 WHERE TCD = 37")))

            Click(w, "様0100", 2)
            ' The comma and the full-width digit are both accepted; J0066 is stored as 5.
            w.Post("登録ボタン", New Dictionary(Of String, String) From {{"J0082", "1,234"}, {"J0066", "５"}})
            Assert.Contains("入力したデータを登録しました。", Alert(w))
            Assert.Equal("1,234", w.Value("J0072"))
            ' 1134 = 1,234 − the seeded J0062 of 100.
            Assert.Equal(1134D, CDec(TestDb.Value("SELECT J0084 FROM JISY01 WHERE TCD = 37 AND HCD = 271")))
            Assert.Equal(5D, CDec(TestDb.Value("SELECT J0066 FROM JISY01 WHERE TCD = 37 AND HCD = 271")))
            w.Post("仕様ボタン")
            Assert.Contains("PDF/J010000S_2021.pdf", w.Html)

            ' Changing another form's source while this page is open makes the check below fail.
            TestDb.Exec("UPDATE JISY11 SET J0062 = 150 WHERE TCD = 37")
            w.Post("ﾁｪｯｸボタン")
            Assert.Contains("JPRINT.aspx?P=ERR1", w.Html)
            ' The marker element beside J0081 shows ERR.
            Assert.Matches("id=""J0081MK""[^>]*>ERR<", w.Html)
            Assert.Equal("×", TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 37 AND ERRCD = 'EJ01006'"))
            Assert.Equal("△", TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 37 AND ERRCD = 'EJ01027'"))

            w.Post("戻るボタン")
            Assert.Equal("/TALBETRA/JMENU1.aspx", Page(w))
            Assert.Equal(1, CInt(TestDb.Value("SELECT ﾁｪｯｸF FROM 状況F WHERE TCD = 37 AND HCD = 271 AND DIV = 'J'")))
            ' Exactly one log entry for the input of form 1.
            Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM log情報 WHERE id = 'user37' AND 動作内容 = '入力処理　様式１'")))
            Click(w, "一括処理", 3)
            Assert.Equal("/TALBETRA/JCHECK.aspx", Page(w))
            'チェックが終わるまでタイマーを回す（裏の処理を次のテストに残さない）
            For i As Integer = 1 To 60
                If Page(w) <> "/TALBETRA/JCHECK.aspx" Then Exit For
                Threading.Thread.Sleep(500)
                w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "Timer1"}, {"__EVENTARGUMENT", ""}})
            Next
            Assert.NotEqual("/TALBETRA/JCHECK.aspx", Page(w))
        Finally
            TestDb.Exec("DELETE FROM 基礎率 WHERE 年度 = ? AND 区分コード = 9", 年度)
        End Try
    End Sub

    ''' <summary>
    ''' 更新チェック（様式９－２（１）、JISY102 の UPDCHK）：二人が同じ画面を開き、先の登録は入力から計算項目を求め直す（J09021更）。
    ''' 後の人の登録は「他のユーザが処理しました」で断られ、行は先の値のまま。先の人はそのまま続けて登録できる
    ''' </summary>
    <Fact>
    Public Sub 更新チェック_先に登録されると後の登録は断られる()
        Dim a As WebForm = Menu(571)
        Click(a, "様090210", 2)
        ' A second login on its own WebForm, so both users hold the page before either registers.
        Dim b As WebForm = Menu(571)
        Click(b, "様090210", 2)
        Assert.Equal("/TALBETRA/J09021画.aspx", Page(b))

        a.Post("登録ボタン", New Dictionary(Of String, String) From {{"J0611", "100"}, {"J0621", "100"}, {"J0633", "50"}})
        Assert.Contains("入力したデータを登録しました。", Alert(a))
        ' 50 / (100 + 100) = 0.25.
        Assert.Equal("0.25000000", a.Value("J0632"))
        b.Post("登録ボタン", New Dictionary(Of String, String) From {{"J0633", "90"}})
        Assert.Contains("他のユーザが処理しました。", Alert(b))
        ' b's 90 is refused; the row keeps a's 50.
        Assert.Equal(50D, CDec(TestDb.Value("SELECT J0633 FROM JISY102 WHERE TCD = 37 AND HCD = 571 AND DIV = 0")))
        a.Post("登録ボタン", New Dictionary(Of String, String) From {{"J0633", "80"}})
        Assert.Contains("入力したデータを登録しました。", Alert(a))
        ' a's second post changes only J0633, and J0611 and J0621 stay 100: 80 / 200 = 0.4.
        Assert.Equal(0.4D, CDec(TestDb.Value("SELECT J0632 FROM JISY102 WHERE TCD = 37 AND HCD = 571 AND DIV = 0")))
    End Sub

End Class
