' Runs end-to-end menu jobs for prefecture 45 through the helpers of ZalvanexMenu. 準備 rebuilds the
' data before each test, and Open logs in and lands on a menu. 処理 picks the processing mode,
' Opened reads the window.open targets, Print follows a GPRINT popup to its PDF, and Tick drives
' timer pages to completion. Several tests first use 状況 to set 状況F flags, putting an insurer in a
' finished state before checking, output or reporting. Expected numbers come from 準備's G0A005 =
' insurer number × 10, so 181 gives 1810 and 182 gives 1820.
Imports System.Text.RegularExpressions
Imports Tests.ZalvanexMenu

''' <summary>
''' 事業月報のメニューのジョブを利用者と同じ手順で動かし、画面・行・ファイルを見る（準備と手順は ZalvanexMenu）。
''' </summary>
<Collection("ZALVANEX")>
Public Class ZalvanexMenuJobTests

    ''' <summary>
    ''' Each test rebuilds the TCD 45 data, because the jobs below rewrite status flags, memos,
    ''' settings and GETUA0 values.
    ''' </summary>
    Public Sub New()
        準備()
    End Sub

    Private Shared Function Values(ByVal ParamArray kv() As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For i As Integer = 0 To kv.Length - 1 Step 2
            d(kv(i)) = kv(i + 1)
        Next
        Return d
    End Function

    ''' <summary>保険者の入力・チェックが済んだ状態（状況F）にする</summary>
    Private Shared Sub 状況(ByVal hcd As Integer, ByVal sets As String)
        ' sets is pasted into the SQL as given, so callers pass literal assignments. Only the
        ' insurer number is a parameter, and the row changed is the 2024/05 'G' status row.
        Exec("UPDATE 状況F SET " & sets & " WHERE TCD = 45 AND HCD = ? AND TUKI = '2024/05/01' AND DIV = 'G'", hcd)
    End Sub

    <Fact>
    Public Sub 保険者と年月の切替()
        Dim w As WebForm = Open("GMENU11", 181)
        ' Changing the HCD dropdown with __EVENTTARGET set to HCD makes the menu reload for
        ' insurer 182.
        w.Post(Nothing, Values("HCD", "182", "__EVENTTARGET", "HCD"))
        Assert.Equal("宮崎テスト町", w.Value("HNM"))
        w.Post(Nothing, Values("NenGetsuM", "6", "__EVENTTARGET", "NenGetsuM"))
        Assert.Equal("2024/06", w.Value("開始月"))
        ' 準備 deleted every TCD 45 状況F row, so this June row exists only because switching the
        ' month created it.
        Assert.Equal(1, CInt(Value("SELECT COUNT(*) FROM 状況F WHERE TCD = 45 AND HCD = 182 AND TUKI = '2024/06/01' AND DIV = 'G'")))
    End Sub

    <Fact>
    Public Sub 様式の入力画面を開く()
        ' Each pair is a menu button and the page it must open. A new login is used for each pair
        ' because the button leaves the menu.
        For Each b As String() In {({"月B", "GB0画101"}), ({"月C1", "GC0画61"}), ({"月C2", "GC0画52"}), ({"月C3", "GC0画53"}),
                                    ({"月E", "GE0画6"}), ({"月F1", "GF0画61"}), ({"月F2", "GF0画52"})}
            Dim w As WebForm = Open("GMENU11", 181)
            w.Post(b(0))
            Assert.EndsWith("/ZALVANEX/" & b(1) & ".aspx", Page(w))
            Assert.Contains("宮崎テスト市", w.Html)
        Next
    End Sub

    <Fact>
    Public Sub 一括印刷_全様式の結合PDFと印刷日時()
        Dim w As WebForm = Open("GMENU11", 181)
        処理(w, "処理3")
        w.Post("一括処理")
        ' Only one popup is opened, the combined GPRINT job.
        Assert.Equal({"GPRINT.aspx?P=G"}, Opened(w))
        Dim pdf As String = Print(w, "GPRINT.aspx?P=G")
        ' The pattern counts page objects but not /Pages tree nodes, because /Page must be
        ' followed by a character other than s.
        Assert.Equal(9, Regex.Matches(pdf, "/Type\s*/Page[^s]").Count)      'A, B（101・812）, C1–C3, E, F1, F2
        ' Printing records 印刷日付 in the insurer's status row.
        Assert.NotNull(Value("SELECT 印刷日付 FROM 状況F WHERE TCD = 45 AND HCD = 181 AND TUKI = '2024/05/01' AND DIV = 'G'"))
    End Sub

    <Fact>
    Public Sub 一般分印刷_計算式_ヘルプ()
        Dim w As WebForm = Open("GMENU11", 181)
        ' The 月C般 popup is printed first. The menu is then reloaded and switched to mode 4, where
        ' a form button opens that form's PDF and ヘルプ opens the help PDF.
        w.Post("月C般")
        Print(w, Opened(w)(0))
        w.Get("/ZALVANEX/GMENU11.aspx")
        処理(w, "処理4")
        w.Post("月B")
        Assert.Equal({"PDF/GB0画101.pdf"}, Opened(w))
        w.Post("ヘルプ")
        Assert.Equal({"PDF/HELP_KG1.pdf"}, Opened(w))
        w.Get("/ZALVANEX/PDF/HELP_KG1.pdf")
        Assert.StartsWith("%PDF", w.Html)
    End Sub

    <Fact>
    Public Sub 一括チェック_結果一覧から訂正報の登録と履歴()
        ' gopt1 "1" shows the correction and memo items on the menu.
        Dim w As WebForm = Open("GMENU11", 181, "1")
        状況(181, "ﾁｪｯｸF = 1")
        ' The menu is reloaded so it reads the ﾁｪｯｸF flag set just above.
        w.Get("/ZALVANEX/GMENU11.aspx")
        処理(w, "処理2")
        w.Post("一括処理")
        Assert.EndsWith("/ZALVANEX/GCHECK.aspx", Page(w))
        ' The check runs on a timer page, and Tick posts until the page moves on to the result
        ' list.
        Tick(w)
        Assert.EndsWith("/ZALVANEX/GNERR様.aspx", Page(w))
        Assert.Contains("事業月報Ｂ表", w.Html)
        ' The batch check writes its results for this insurer with KBN 21.
        Assert.True(CInt(Value("SELECT COUNT(*) FROM GNERR WHERE TCD = 45 AND HCD = 181 AND KBN = 21")) > 0)
        w.Post("全エラー1")
        Assert.Equal({"GPRINT.aspx?P=ERR2"}, Opened(w))
        w.Post("終了")
        Assert.EndsWith("/ZALVANEX/H_CHK完.aspx", Page(w))
        ' A correction entry for form Ａ is filed with 印刷F on. Afterwards 状況F has ﾌﾛｯﾋﾟｨF = 1, and
        ' the 訂正報履歴 list contains the entry.
        w.Post("終了ボタン", Values("youshiki01", "事業月報Ａ表", "kategori01", "タイプミス", "koumoku01", "A005", "naiyou01", "被保険者数の訂正", "印刷F", "on"))
        Assert.EndsWith("/ZALVANEX/GMENU11.aspx", Page(w))
        Assert.Equal(1, CInt(Value("SELECT ﾌﾛｯﾋﾟｨF FROM 状況F WHERE TCD = 45 AND HCD = 181 AND TUKI = '2024/05/01' AND DIV = 'G'")))
        w.Post("訂正報履歴")
        Assert.EndsWith("/ZALVANEX/H_訂正報一覧.aspx", Page(w))
        Assert.Contains("被保険者数の訂正", w.Html)
    End Sub

    <Fact>
    Public Sub メモ_登録するとメニューに有()
        Dim w As WebForm = Open("GMENU11", 181, "1")
        w.Post("メモ")
        ' The memo page is a popup, so it is opened by its own GET.
        Assert.Equal({"月報メモ.aspx"}, Opened(w))
        w.Get("/ZALVANEX/月報メモ.aspx")
        w.Post("登録ボタン", Values("MOJI", "六月に訂正予定"))
        ' After saving, the popup scripts its opener's form to resubmit so the menu refreshes.
        Assert.Contains("window.opener.form1.submit()", w.Html)
        Assert.Equal("六月に訂正予定", Value("SELECT MOJI FROM MEMO WHERE TCD = 45 AND HCD = 181"))
        w.Get("/ZALVANEX/GMENU11.aspx")
        Assert.Equal("メモ　有", w.Value("メモ"))
    End Sub

    ''' <summary>データ入出力：月報データを作って落とす（dg＋都道府県＋保険者＋年月.lzh）</summary>
    <Fact>
    Public Sub データ出力_圧縮ファイルを落とす()
        Dim w As WebForm = Open("GMENU11", 181)
        状況(181, "ﾁｪｯｸF = 1, 印刷F = 1, ﾌﾛｯﾋﾟｨF = 1")
        w.Post("データ入出力")
        ' 出力先2 picks the file download path; 出力先1 in the next test picks the network report.
        w.Post("事業月報保険者", Values("出力先_G", "出力先2"))
        w.Post("Button2")
        w.Post("Button3")
        ' The file name joins dg, prefecture 45, insurer 181 and year-month 202405.
        Assert.Equal("dg45181202405.lzh", w.Value("DWNAME"))
        w.Post("Button3")
        ' The second Button3 returns the archive itself; "-lh5-" is the LHA compression method id
        ' in its header.
        Assert.Contains("-lh5-", w.Html)
    End Sub

    ''' <summary>保険者のネットワーク報告を、県が NET読選G で選んで読み込む（値が報告のときに戻る）</summary>
    <Fact>
    Public Sub ネットワーク報告を県が読み込む()
        Dim w As WebForm = Open("GMENU11", 181)
        状況(181, "ﾁｪｯｸF = 1, 印刷F = 1, ﾌﾛｯﾋﾟｨF = 1")
        w.Post("データ入出力")
        w.Post("事業月報保険者", Values("出力先_G", "出力先1"))
        w.Post("Button2")
        w.Post("Button3")
        w.Post("Button3")
        Assert.Contains("ネットワーク報告が完了しました", w.Html)
        Assert.Equal(1, CInt(Value("SELECT 完了F FROM 状況F WHERE TCD = 45 AND HCD = 181 AND TUKI = '2024/05/01' AND DIV = 'G'")))

        ' GETUA0 is changed to 9 after the report, so that reading the report back has something
        ' to overwrite.
        Exec("UPDATE GETUA0 SET G0A005 = 9 WHERE TCD = 45 AND HCD = 181")
        w = Open("GMENU31", 0)
        w.Post("保険者処理")
        w.Post("データ入出力")
        w.Post(Nothing, Values("入出_G", "入出2", "__EVENTTARGET", "入出2"))
        w.Post("事業月報保険者")
        ' The list row of insurer 181 is found from the id of the field whose value is 181, and
        ' the matching 読込Ｆ checkbox is then ticked.
        Dim row As Match = Regex.Match(w.Html, "value=""181""[^>]*id=""HCD(\d{3})""")
        Assert.True(row.Success)
        w.Post("実行ボタン", Values("読込Ｆ" & row.Groups(1).Value, "on"))
        Assert.Equal("読込処理", w.Value("処理"))
        w.Post("Button3")
        ' The reported 1810 (181 × 10) replaces the 9, which shows the values came from the
        ' report.
        Assert.Equal(1810D, CDec(Value("SELECT G0A005 FROM GETUA0 WHERE TCD = 45 AND HCD = 181")))
    End Sub

    <Fact>
    Public Sub CSV出力_設定を作って出力し落とす()
        ' Settings with this title left by an earlier run are deleted, items first, so the title
        ' lookup below finds one SEQ.
        Exec("DELETE FROM CSV_TBLITEM WHERE SEQ IN (SELECT SEQ FROM CSV_TBLNM WHERE TITLE = '宮崎テスト')")
        Exec("DELETE FROM CSV_TBLNM WHERE TITLE = '宮崎テスト'")
        Dim w As WebForm = Open("GMENU11", 181)
        w.Post("CSV出力")
        w.Post("新規")
        ' Moves the G0A005 column of GETUA0 into the output list before the setting is saved under
        ' the test title.
        w.Post("BtnR", Values("lstIN", "getua0,g0a005"))
        w.Post("保存", Values("設定名", "宮崎テスト"))
        w.Post("Button2")
        w.Post("Button3")
        Dim seq As String = Value("SELECT SEQ FROM CSV_TBLNM WHERE TITLE = '宮崎テスト'").ToString
        Assert.Contains("宮崎テスト", w.Html)
        ' The saved setting is chosen by its SEQ. The export runs on a timer page, and Tick waits
        ' until the download step is reached.
        w.Post("出力開始", Values("設定名", seq, "SEQ", seq))
        Tick(w)
        Assert.Equal("CSVダウン", w.Value("処理"))
        w.Post("Button3")
        ' Each CSV row starts with the fiscal year, the month and the quoted prefecture and
        ' insurer, and holds G0A005 = 1810.
        Assert.Contains("2024/01/01,2024/05/01,""45"",""181""", w.Html)
        Assert.Contains(",1810", w.Html)
    End Sub

    <Fact>
    Public Sub 別添1_印刷とCSV()
        ' In 準備, insurer 381 gets no Ｅ or Ｆ rows and has 報告マスタ flags of 0.
        Dim w As WebForm = Open("GMENU11", 381)
        w.Post("別添1")
        Assert.EndsWith("/ZALVANEX/B1MENU11.aspx", Page(w))
        w.Post("別01")
        Assert.EndsWith("/ZALVANEX/HT01画8.aspx", Page(w))
        ' 準備 deleted all HENKT01 rows for prefecture 45, so opening HT01画8 must have created this
        ' one.
        Assert.Equal(1, CInt(Value("SELECT COUNT(*) FROM HENKT01 WHERE TCD = 45 AND HCD = 381")))
        w.Get("/ZALVANEX/B1MENU11.aspx")
        処理(w, "処理3")
        w.Post("一括処理")
        Print(w, Opened(w)(0))
        w.Get("/ZALVANEX/B1MENU11.aspx")
        処理(w, "処理4")
        ' In B1MENU11 mode 4, the 別01 button leads to a CSV download named 別1.csv whose content
        ' includes the H0014 column.
        w.Post("別01")
        w.Post("Button3")
        Assert.Equal("別1.csv", w.Value("DWNAME"))
        w.Post("Button3")
        Assert.Contains("""H0014""", w.Html)
        w.Get("/ZALVANEX/B1MENU11.aspx")
        w.Post("終了")
        Assert.EndsWith("/ZALVANEX/GMENU11.aspx", Page(w))
    End Sub

    ''' <summary>県の集計：報告選択GS で選んだ保険者（181, 182）だけが県計・市町村計に入る</summary>
    <Fact>
    Public Sub 集計_選んだ保険者の県計()
        Dim w As WebForm = Open("GMENU31", 0)
        ' Both insurers are marked complete before the total is built, and the menu is reloaded to
        ' read the flags.
        Exec("UPDATE 状況F SET 完了F = 1 WHERE TCD = 45 AND TUKI = '2024/05/01' AND DIV = 'G'")
        w.Get("/ZALVANEX/GMENU31.aspx")
        w.Post("月A")
        Assert.EndsWith("/ZALVANEX/報告選択GS.aspx", Page(w))
        ' Only 181 and 182 are selected, so both the prefecture row (HCD 0) and HCD 999 hold 1810
        ' + 1820 = 3630; 381's 3810 is left out.
        w.Post("実行ボタン", Values("HCDLIST$0", "181", "HCDLIST$1", "182"))
        Assert.EndsWith("/ZALVANEX/GMENU31.aspx", Page(w))
        Assert.Equal(3630D, CDec(Value("SELECT G0A005 FROM GETUA0 WHERE TCD = 45 AND HCD = 0")))
        Assert.Equal(3630D, CDec(Value("SELECT G0A005 FROM GETUA0 WHERE TCD = 45 AND HCD = 999")))
        Assert.Equal(0D, CDec(Value("SELECT G0A005 FROM GETUA0 WHERE TCD = 45 AND HCD = 888")))
        '県計の印刷
        処理(w, "処理4")
        w.Post("月A")
        Print(w, Opened(w)(0))
    End Sub

    ''' <summary>県→保険者処理：複数保険者を選び一括チェック、保険者選択から結果一覧へ</summary>
    <Fact>
    Public Sub 複数保険者の一括チェック()
        Dim w As WebForm = Open("GMENU31", 0)
        w.Post("保険者処理")
        w.Post("複数保険者設定")
        Assert.EndsWith("/ZALVANEX/複数選択.aspx", Page(w))
        ' Maps each insurer number to the name of its checkbox, so the posts below do not depend
        ' on the checkbox order on the page.
        Dim boxes = Regex.Matches(w.Html, "name=""(HCDLIST\$\d+)""[^>]*value=""(\d+)""").Cast(Of Match).ToDictionary(Function(m) m.Groups(2).Value, Function(m) m.Groups(1).Value)
        w.Post("設定", Values(boxes("181"), "181", boxes("182"), "182"))
        ' 設定 stores the selection in 保険者マスタ.SEL.
        Assert.Equal(1, CInt(Value("SELECT SEL FROM 保険者マスタ WHERE TCD = 45 AND HCD = 182")))
        ' With 複保 on, the batch check covers the selected insurers, and the result step offers a
        ' choice among them in HCD選択.
        w.Post(Nothing, Values("複保", "on", "__EVENTTARGET", "複保"))
        処理(w, "処理2")
        w.Post("一括処理")
        Tick(w)
        Assert.EndsWith("/ZALVANEX/HCD選択.aspx", Page(w))
        Assert.Contains("182 宮崎テスト町", w.Html)
        w.Post("表示", Values("HCDLIST", "182"))
        Assert.EndsWith("/ZALVANEX/GNERR様.aspx", Page(w))
        Assert.Contains("宮崎テスト町", w.Html)
        w.Post("終了")
        ' 終了 on a result list returns to the insurer choice, not to the menu.
        Assert.EndsWith("/ZALVANEX/HCD選択.aspx", Page(w))
    End Sub

    ''' <summary>Ｃ表の集計（沖縄県 47）：県計・市町村計の GETUC0 行がなければ作り、選んだ市（147）の数字が入る</summary>
    <Fact>
    Public Sub 集計_Ｃ表の県計行を作る()
        ' This test uses prefecture 47 with its own data, so it clears those rows itself; 準備 only
        ' touches 45.
        For Each t As String In {"保険者マスタ", "報告マスタ", "状況F", "GETUC0", "GETUC02", "GETUC03", "GETUC04", "GETUC05"}
            Exec("DELETE FROM " & t & " WHERE TCD = 47")
        Next
        Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (47, 147, ?)", "沖縄テスト市")
        Exec("INSERT INTO 報告マスタ (TCD, HCD, G_FPD, G_ADD) VALUES (47, 147, 1, 1)")
        For Each t As String In {"GETUC0", "GETUC02", "GETUC03", "GETUC04", "GETUC05"}
            ' The C rows carry fiscal year 2023 with month 2024/05, the same layout 準備 uses for
            ' the C tables.
            Exec("INSERT INTO " & t & " (NENDO, TUKI, TCD, HCD, DIV, SEL) VALUES ('2023/01/01', '2024/05/01', 47, 147, 0, 0)")
        Next
        Exec("UPDATE GETUC0 SET G0C001 = 1471 WHERE TCD = 47")
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", Values("USERID", "user47", "TCD", "47", "HCD", "0", "NENGETSU", "2024/05/01", "NENDO", "2024/01/01", "GOPT1", "0"))
        ' The menu is visited before the UPDATE so that the 状況F rows for prefecture 47, deleted
        ' above, exist when they are marked complete.
        w.Get("/ZALVANEX/GMENU31.aspx")
        Exec("UPDATE 状況F SET 完了F = 1 WHERE TCD = 47 AND TUKI = '2024/05/01' AND DIV = 'G'")
        w.Get("/ZALVANEX/GMENU31.aspx")
        w.Post("月C1")
        Assert.EndsWith("/ZALVANEX/報告選択GS.aspx", Page(w))
        w.Post("実行ボタン", Values("HCDLIST$0", "147"))
        Assert.EndsWith("/ZALVANEX/GMENU31.aspx", Page(w))
        ' No HCD 0 or 999 GETUC0 row was inserted, so both totals come from rows the aggregation
        ' created, holding 147's 1471.
        Assert.Equal(1471D, CDec(Value("SELECT G0C001 FROM GETUC0 WHERE TCD = 47 AND HCD = 0")))
        Assert.Equal(1471D, CDec(Value("SELECT G0C001 FROM GETUC0 WHERE TCD = 47 AND HCD = 999")))
    End Sub

    ''' <summary>CSV作成（県 30）：lstOUT の先頭行を選んで項目を足すと、末尾でなく選んだ行のすぐ後に入る</summary>
    <Fact>
    Public Sub CSV作成_選んだ行の後に項目が入る()
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", Values("USERID", "user30", "TCD", "30", "HCD", "181", "NENGETSU", "2024/05/01", "NENDO", "2024/01/01", "GOPT1", "0"))
        w.Get("/ZALVANEX/GMENU11.aspx")
        w.Post("CSV出力")
        w.Post("新規")
        w.Post("BtnR", Values("lstIN", "getua0,g0a005"))
        ' Reads the value of the first option in lstOUT, the item added just before.
        Dim first As String = Regex.Match(w.Html, "id=""lstOUT""[\s\S]*?<option[^>]*value=""([^""]*)""").Groups(1).Value
        ' Posting lstOUT with that value selects the option while the next item is added.
        w.Post("BtnR", Values("lstIN", "getua0,g0a006", "lstOUT", first))
        ' Collects the option values inside the lstOUT select element in page order.
        Dim outs = Regex.Matches(Regex.Match(w.Html, "id=""lstOUT""[\s\S]*?</select>").Value, "value=""([^""]*)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToList
        Assert.Equal(first, outs(0))
        Assert.Equal("getua0,g0a006", outs(1))
    End Sub

    ''' <summary>CSV作成（県 30）：修正で別名保存を取り消してから保存すると、新しい設定を作らずその設定を上書きする</summary>
    <Fact>
    Public Sub CSV作成_別名保存を取り消した後の保存は上書き()
        ' Leftovers from an earlier run are removed here, and the test removes its rows again at
        ' the end.
        Exec("DELETE FROM CSV_TBLITEM WHERE SEQ IN (SELECT SEQ FROM CSV_TBLNM WHERE TITLE = 'TCD30別名')")
        Exec("DELETE FROM CSV_TBLNM WHERE TITLE = 'TCD30別名'")
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", Values("USERID", "user30", "TCD", "30", "HCD", "181", "NENGETSU", "2024/05/01", "NENDO", "2024/01/01", "GOPT1", "0"))
        w.Get("/ZALVANEX/GMENU11.aspx")
        w.Post("CSV出力")
        w.Post("新規")
        w.Post("BtnR", Values("lstIN", "getua0,g0a005"))
        w.Post("保存", Values("設定名", "TCD30別名"))
        w.Post("Button2")
        w.Post("Button3")
        Dim seq As String = Value("SELECT SEQ FROM CSV_TBLNM WHERE TITLE = 'TCD30別名'").ToString
        ' 修正 opens the saved setting by its SEQ. 別名保存 is then cancelled with Button4 before saving
        ' under the same title.
        w.Post("修正", Values("設定名", seq, "SEQ", seq))
        w.Post("別名保存")
        w.Post("Button4")
        w.Post("保存", Values("設定名", "TCD30別名"))
        w.Post("Button2")
        w.Post("Button3")
        ' Only one setting with this title may exist, so the save overwrote the opened setting.
        Assert.Equal(1, CInt(Value("SELECT COUNT(*) FROM CSV_TBLNM WHERE TITLE = 'TCD30別名'")))
        Exec("DELETE FROM CSV_TBLITEM WHERE SEQ IN (SELECT SEQ FROM CSV_TBLNM WHERE TITLE = 'TCD30別名')")
        Exec("DELETE FROM CSV_TBLNM WHERE TITLE = 'TCD30別名'")
    End Sub

    ''' <summary>一括印刷の期間：開始月を０なしで「2024/5」と入れても、後の終了月 2024/10 は開始月に戻されない</summary>
    <Fact>
    Public Sub 一括印刷_０なしの開始月でも終了月はそのまま()
        Dim w As WebForm = Open("GMENU11", 181)
        処理(w, "処理3")
        ' The start month is entered without a leading zero, and the page must still leave the end
        ' month as entered.
        w.Post("一括処理", Values("開始月", "2024/5", "終了月", "2024/10"))
        Assert.Equal("2024/10", w.Value("終了月"))
    End Sub

End Class
