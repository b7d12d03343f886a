' Shared setup and navigation for the prefecture 45 menu tests, plus tests of the three top menus.
' 準備 deletes and re-creates insurers 181, 182 and 381, with 2024/05 rows in the monthly form
' tables. Open, Page, 処理, Opened, Print and Tick are the steps the job tests chain after 準備: log
' in and open a menu, pick a mode, follow popups and wait out timer pages. ZalvanexMenuTests calls
' 準備 in its constructor and checks the names each menu shows and where its 終了 leads.
Imports System.Text.RegularExpressions
Imports System.Threading
Imports NORRABEX
Imports Tests.ZalvanexMenu

''' <summary>
''' 事業月報のメニューのテストの準備と手順：宮崎県（45）の市 181・町 182・組合 381、2024 年 5 月の月報を作り直す。
''' 画面は KLKYO のログイン（クッキー klparam）から開く。
''' </summary>
Public NotInheritable Class ZalvanexMenu

    Public Const TCD As Integer = 45

    Public Shared Sub 準備()
        ' The test thread uses Japanese culture, so date and number conversions in the tests
        ' follow Japanese formatting.
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        ' Insurer rows with these numbers are removed in every prefecture, so the inserts below
        ' are the only rows with them.
        Exec("DELETE FROM 保険者マスタ WHERE TCD = 45 OR HCD IN (181, 182, 381)")
        Exec("DELETE FROM 報告マスタ WHERE TCD = 45")
        For Each t As String In {"状況F", "状況県F", "月年有無表", "GETUA0", "GETUB0", "GETUB02", "GETUC0", "GETUC02", "GETUC03", "GETUC04", "GETUC05",
                                 "GETUE0", "GETUF0", "GETUF02", "GETUF03", "GETUF04", "GETUF05", "HENKT01", "HENKT12", "HENKT122", "HENKT123",
                                 "HENKT124", "HENKT125", "MEMO", "訂正報", "ﾈｯﾄﾜｰｸＦ"}
            Exec("DELETE FROM " & t & " WHERE TCD = 45")
        Next
        Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (45, 181, ?), (45, 182, ?), (45, 381, ?)", "宮崎テスト市", "宮崎テスト町", "宮崎テスト組合")
        ' The 組合 381 gets flags of 0, unlike the two municipalities.
        Exec("INSERT INTO 報告マスタ (TCD, HCD, G_FPD, G_ADD) VALUES (45, 181, 1, 1), (45, 182, 1, 1), (45, 381, 0, 0)")
        '月報（Ｃ表・Ｆ表は前年度）：Ａ表の被保険者数 G0A005 は 保険者番号 × 10
        For Each h As Integer In {181, 182, 381}
            ' G0A005 is h × 10, giving 1810, 1820 and 3810.
            Exec("INSERT INTO GETUA0 (NENDO, TUKI, TCD, HCD, DIV, SEL, G0A005) VALUES ('2024/01/01', '2024/05/01', 45, ?, 0, 0, ?)", h, h * 10)
            For Each t As String In {"GETUB0", "GETUB02", "GETUC0", "GETUC02", "GETUC03", "GETUC04", "GETUC05", "GETUE0", "GETUF0", "GETUF02", "GETUF03", "GETUF04", "GETUF05"}
                ' Insurers numbered above 299, here only 381, get no Ｅ or Ｆ rows.
                If h > 299 AndAlso (t.StartsWith("GETUE") OrElse t.StartsWith("GETUF")) Then Continue For
                Exec("INSERT INTO " & t & " (NENDO, TUKI, TCD, HCD, DIV, SEL) VALUES (?, '2024/05/01', 45, ?, 0, 0)",
                     If(t.StartsWith("GETUC") OrElse t.StartsWith("GETUF"), "2023/01/01", "2024/01/01"), h)
            Next
        Next
    End Sub

    ''' <summary>KLKYO でログインしてメニューを開く（hcd 0 は県）。gopt1 は訂正報・メモの表示</summary>
    Public Shared Function Open(ByVal menu As String, ByVal hcd As Integer, Optional ByVal gopt1 As String = "0") As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user45"}, {"TCD", TCD.ToString}, {"HCD", hcd.ToString}, {"NENGETSU", "2024/05/01"}, {"NENDO", "2024/01/01"}, {"GOPT1", gopt1}})
        w.Get("/ZALVANEX/" & menu & ".aspx")
        ' Page decodes the path, so Japanese menu names compare correctly.
        Assert.EndsWith("/ZALVANEX/" & menu & ".aspx", Page(w))
        Return w
    End Function

    ''' <summary>今の画面のパス（日本語の画面名はデコードする）</summary>
    Public Shared Function Page(ByVal w As WebForm) As String
        Return Uri.UnescapeDataString(w.Url.AbsolutePath)
    End Function

    ''' <summary>処理の選択（ラジオボタン）</summary>
    Public Shared Sub 処理(ByVal w As WebForm, ByVal id As String)
        ' The radio id is sent both as the group value and as __EVENTTARGET, so the page raises
        ' that radio's change event.
        w.Post(Nothing, New Dictionary(Of String, String) From {{"処理_G", id}, {"__EVENTTARGET", id}})
    End Sub

    ''' <summary>ページが window.open で開く画面</summary>
    Public Shared Function Opened(ByVal w As WebForm) As List(Of String)
        ' Captures the single-quoted URL of each window.open call, in page order.
        Return Regex.Matches(w.Html, "window\.open\('([^']*)'").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToList
    End Function

    ''' <summary>印刷の別窓（GPRINT）を開き、自分へのポストで印刷して結合 PDF へ移る。その PDF の本体（w.Html）を返す</summary>
    Public Shared Function Print(ByVal w As WebForm, ByVal url As String) As String
        w.Get("/ZALVANEX/" & url)
        ' GPRINT builds the PDF on its own postback and redirects to /pdfout/, whose body is
        ' returned.
        w.Post(Nothing)
        Assert.StartsWith("/pdfout/", Page(w))
        Assert.StartsWith("%PDF", w.Html)
        Return w.Html
    End Function

    ''' <summary>タイマーで動く一括チェック・CSV出力の画面を、終わって次の画面へ移るまで進める</summary>
    Public Shared Sub Tick(ByVal w As WebForm)
        Dim page As String = w.Url.AbsolutePath
        ' Each post fires the timer once, and the page has finished when its response no longer
        ' contains the Timer1 element. After 90 posts, with a one-second pause after each
        ' unfinished one, the wait fails with the starting path in the message.
        For i As Integer = 1 To 90
            w.Post(Nothing, New Dictionary(Of String, String) From {{"__EVENTTARGET", "Timer1"}})
            If Not w.Html.Contains("id=""Timer1""") Then Exit Sub
            Thread.Sleep(1000)
        Next
        Throw New TimeoutException(page)
    End Sub

End Class

''' <summary>
''' ZALVANEX（事業月報）のトップメニュー：ログイン（KLKYO）で書いたクッキー klparam で開くと保険者名（県は都道府県名）が出て、
''' 終了で KLMENU へ（GMENU21 は GMENU31 へ）戻る。
''' </summary>
<Collection("ZALVANEX")>
Public Class ZalvanexMenuTests

    Public Sub New()
        準備()
    End Sub

    <Fact>
    Public Sub GMENU11_保険者名を出し終了でKLMENUへ()
        Dim w As WebForm = Open("GMENU11", 181)
        Assert.Equal("宮崎テスト市", w.Value("HNM"))
        ' For an insurer login, TNM shows the prefecture name next to the insurer name.
        Assert.Equal("宮崎県", w.Value("TNM"))
        w.Post("終了")
        Assert.EndsWith("/KLKYO/KLMENU.aspx", Page(w))
        Assert.Contains("GMENU11", w.Html)
    End Sub

    <Fact>
    Public Sub GMENU21_保険者名を出し終了でGMENU31へ()
        ' GMENU21, opened here for the 組合 381, returns to the prefecture menu GMENU31 on 終了.
        Dim w As WebForm = Open("GMENU21", 381)
        Assert.Equal("宮崎テスト組合", w.Value("HNM"))
        w.Post("終了")
        Assert.EndsWith("/ZALVANEX/GMENU31.aspx", Page(w))
    End Sub

    <Fact>
    Public Sub GMENU31_県名を出し保険者処理から戻り終了でKLMENUへ()
        Dim w As WebForm = Open("GMENU31", 0)
        Assert.Equal("宮崎県", w.Value("TNM"))
        w.Post("保険者処理")
        ' 保険者処理 leads to GMENU21, whose 終了 goes back to GMENU31; a second 終了 then reaches KLMENU.
        Assert.EndsWith("/ZALVANEX/GMENU21.aspx", Page(w))
        w.Post("終了")
        Assert.EndsWith("/ZALVANEX/GMENU31.aspx", Page(w))
        w.Post("終了")
        Assert.EndsWith("/KLKYO/KLMENU.aspx", Page(w))
    End Sub

End Class
