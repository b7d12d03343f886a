' Runs the ZALVANEX special check and the 別添１ bulk check the way a user does, through the
' ZalvanexMenu helpers (Open, Page, Tick, Exec, Value and others), then calls ClsTokuCheck
' directly for one form. The constructor calls 準備 before each test, and each test adds or changes
' only the prefecture 45 rows it needs. Results are read from the error tables GNERR and HJERR and
' from the pages shown.
Imports ZALVANEX
Imports Tests.ZalvanexMenu

''' <summary>
''' 特殊チェック（GCHK4 → GCHECK P=G4 → GNERR様）と別添１の一括チェック（B1MENU11 → BCHECK → HTERR様）を
''' 利用者と同じ手順で動かし、ClsTokuCheck の規則を直接確かめる（準備と手順は ZalvanexMenu）。
''' </summary>
<Collection("ZALVANEX")>
Public Class CheckJobTests

    Public Sub New()
        準備()
    End Sub

    ''' <summary>特殊チェック（一括）：GNERR にｴﾗｰｺｰﾄﾞ付きで書き、権限 0 は状況F の集計F（GS特）を立て、結果一覧から GCHK4・GMENU11 へ戻る</summary>
    <Fact>
    Public Sub 特殊チェック_一括で結果一覧からメニューへ戻る()
        ' G0A008 5 is not below G0A016 3, so EGA1019 comes out △; the UPDATE changes only a May
        ' row that already exists.
        Exec("UPDATE GETUA0 SET G0A008 = 5, G0A016 = 3 WHERE TCD = 45 AND HCD = 181")
        Dim w As WebForm = Open("GMENU11", 181)
        w.Post("特殊チェック")
        Assert.EndsWith("/ZALVANEX/GCHK4.aspx", Page(w))
        w.Post("一括処理")
        Assert.EndsWith("/ZALVANEX/GCHECK.aspx", Page(w))
        ' GCHECK needs ticks before it ends on the result list.
        Tick(w)
        Assert.EndsWith("/ZALVANEX/GNERR様.aspx", Page(w))
        Assert.Contains("事業月報Ａ表 △", w.Html)
        Assert.Equal("△", Value("SELECT 正誤 FROM GNERR WHERE TCD = 45 AND HCD = 181 AND ERRCD = 'EGA1019'"))
        Assert.Equal(1, CInt(Value("SELECT 集計F FROM 状況F WHERE TCD = 45 AND HCD = 181 AND TUKI = '2024/05/01' AND DIV = 'G'")))
        ' Each 終了 steps back one screen: first to GCHK4, then to the menu.
        w.Post("終了")
        Assert.EndsWith("/ZALVANEX/GCHK4.aspx", Page(w))
        w.Post("終了")
        Assert.EndsWith("/ZALVANEX/GMENU11.aspx", Page(w))
    End Sub

    ''' <summary>別添１の一括チェック：別添１－２ の ×（EHB1222）を HJERR に書き（内容は別添１－２の年度の HJERRMST）、結果一覧からエラー一覧（ERR4）を印刷し、終了でチェック終了画面（HTCK1）へ</summary>
    <Fact>
    Public Sub 別添1一括チェック_結果一覧とエラー一覧の印刷()
        ' Insurer 381 gets a 2023 NENDO row for the month of May 2024, and the four companion
        ' tables get rows with the keys only.
        Exec("INSERT INTO HENKT12 (NENDO, TUKI, TCD, HCD, H0011, H0251, H0012, H0253) VALUES ('2023/01/01', '2024/05/01', 45, 381, 7, 7, 3, 0)")
        For Each t As String In {"HENKT122", "HENKT123", "HENKT124", "HENKT125"}
            Exec("INSERT INTO " & t & " (NENDO, TUKI, TCD, HCD) VALUES ('2023/01/01', '2024/05/01', 45, 381)")
        Next
        ' Deleting every EHB1222 row first leaves exactly one master row, for 2023, whose ﾁｪｯｸ内容
        ' must be copied into HJERR.
        Exec("DELETE FROM HJERRMST WHERE ERRCD = 'EHB1222'")
        Exec("INSERT INTO HJERRMST (NENDO, ERRCD, LEVEL, 対象項目, ﾁｪｯｸ内容) VALUES ('2023/01/01', 'EHB1222', 0, 'H0012', ?)", "保険料の確認")
        Dim w As WebForm = Open("GMENU11", 381)
        w.Post("別添1")
        Assert.EndsWith("/ZALVANEX/B1MENU11.aspx", Page(w))
        ' The flag is set after B1MENU11 is open, and the menu is fetched again so that it reads
        ' the change.
        Exec("UPDATE 状況F SET ﾁｪｯｸF = 1 WHERE TCD = 45 AND HCD = 381 AND TUKI = '2024/05/01' AND DIV = 'B'")
        w.Get("/ZALVANEX/B1MENU11.aspx")
        処理(w, "処理2")
        w.Post("一括処理")
        Assert.EndsWith("/ZALVANEX/BCHECK.aspx", Page(w))
        Tick(w)
        Assert.EndsWith("/ZALVANEX/HTERR様.aspx", Page(w))
        ' The HTML is decoded so that character references in the page compare as plain text.
        Assert.Contains("別添１－２（１） ×", Net.WebUtility.HtmlDecode(w.Html))
        Assert.Equal("×", Value("SELECT 正誤 FROM HJERR WHERE TCD = 45 AND HCD = 381 AND ERRCD = 'EHB1222'"))
        Assert.Equal("保険料の確認", Value("SELECT ﾁｪｯｸ内容 FROM HJERR WHERE TCD = 45 AND HCD = 381 AND ERRCD = 'EHB1222'"))
        w.Post("全エラー2")
        Assert.Equal({"GPRINT.aspx?P=ERR4"}, Opened(w))
        Print(w, "GPRINT.aspx?P=ERR4")                                      '×の行があるので PDF になる（なければ「印刷データが有りません」）
        w.Get("/ZALVANEX/HTERR様.aspx")
        w.Post("終了")
        Assert.EndsWith("/ZALVANEX/HTCK1.aspx", Page(w))
    End Sub

    ''' <summary>
    ''' Ａ表の特殊チェック（CHKGA11_4 → CHKGN作）：前月からの増減（EGA1031：G0A016 = 前月 G0A016 + G0A042 − G0A048）は合い（○）、
    ''' EGA1019（G0A008 &lt; G0A016）は合わない（△、差額は左辺 − 右辺）。ｴﾗｰｺｰﾄﾞは GNERRMST2 になくても書く
    ''' </summary>
    <Fact>
    Public Sub Ａ表特殊チェック_前月からの増減は合い大小は合わない()
        ' The April row, with G0A016 100, is the previous month for EGA1031.
        Exec("INSERT INTO GETUA0 (NENDO, TUKI, TCD, HCD, DIV, SEL, G0A016) VALUES ('2024/01/01', '2024/04/01', 45, 182, 0, 0, 100)")
        ' 100 + 15 − 5 = 110 equals this month's G0A016, so EGA1031 is ○ with 右辺 110; G0A008 120
        ' is not below 110, so EGA1019 is △ with 差額 120 − 110 = 10.
        Exec("UPDATE GETUA0 SET G0A008 = 120, G0A016 = 110, G0A042 = 15, G0A048 = 5 WHERE TCD = 45 AND HCD = 182 AND TUKI = '2024/05/01'")
        Dim chk As New ClsTokuCheck
        chk.Open("kokuho")
        ' The key properties are set before the checks run, and Close in Finally releases the
        ' connection even if a check throws.
        Try
            chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 45
            chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 182
            chk.gﾈﾝｹﾞﾂ = New Date(2024, 5, 1)
            chk.gﾈﾝﾄﾞ = New Date(2024, 1, 1)
            chk.GERRW削()
            chk.CHKGA11_4(0)
            ' The results are written to GNERR only after CHKGN作, so the assertions follow this
            ' call.
            chk.CHKGN作(65)
        Finally
            chk.Close()
        End Try
        Assert.Equal("○", Value("SELECT 正誤 FROM GNERR WHERE TCD = 45 AND HCD = 182 AND ERRCD = 'EGA1031'"))
        Assert.Equal("110", Value("SELECT 右辺 FROM GNERR WHERE TCD = 45 AND HCD = 182 AND ERRCD = 'EGA1031'"))
        Assert.Equal("△", Value("SELECT 正誤 FROM GNERR WHERE TCD = 45 AND HCD = 182 AND ERRCD = 'EGA1019'"))
        Assert.Equal("10", Value("SELECT 差額 FROM GNERR WHERE TCD = 45 AND HCD = 182 AND ERRCD = 'EGA1019'"))
    End Sub

End Class
