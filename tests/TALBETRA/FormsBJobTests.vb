' Web tests for the 様式 7 to 11 screens through WebForm, for TCD 33 in 2024. Some tests set up TCD
' 51 or TCD 53 data of their own. The constructor reseeds the two insurers, clears the TCD 33 rows
' of the listed tables and the user33 log, and seeds four HJERRMST codes for 2024. Open logs in
' and reaches a screen. Rows counts an insurer's rows, IsReadOnly reads an input's readonly
' attribute from the HTML, and Open53 rebuilds the TCD 53 data before logging in. Each test reuses
' one WebForm, so its steps build on each other in order.
Imports System.Text.RegularExpressions

''' <summary>
''' TALBETRA の様式７～１１の入力画面（様式・附表・附表続紙）を、ログイン（KLKYO）からメニュー（JMENU1 と K7xx）の
''' 処理２（入力）で開き、利用者と同じ操作（登録・仕様・ﾁｪｯｸ・戻る、入力xx）で動かして、表の行・画面・ログ・PDF を読む。
''' 岡山県（33）の市 133・組合 333 の 2024 年度を使う。
''' </summary>
<Collection("TALBETRA")>
Public Class FormsBJobTests

    Public Sub New()
        ' Rows are deleted by TCD 33 or by HCD 133/333, so those HCDs are removed under any TCD
        ' before the two rows are inserted.
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 33 OR HCD IN (133, 333)")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (33, 133, ?), (33, 333, ?)", "岡山テスト市", "岡山テスト組合")
        For Each t As String In {"実績有無表", "状況F", "KLSYSLOCK", "HJERR", "JISY082", "JISY08K7", "JISY08F11A", "JISY08F12A",
                                 "JISY08F121", "JISY08F122", "JISY08F21F", "JISY08F22F", "JISY08F21B", "JISY08F22B",
                                 "JISY08F31B", "JISY08F32B", "JISY08F41", "JISY08F42"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 33")
        Next
        TestDb.Exec("DELETE FROM log情報 WHERE id = 'user33'")
        TestDb.Exec("DELETE FROM HJERRMST WHERE NENDO = '2024/01/01' AND ERRCD IN ('EJ71567', 'EJ71A02', 'EJ71F01', 'EJ72F01')")
        ' unnest yields one row per array element. Each code is inserted with LEVEL 1 and also as
        ' its own 対象項目, and the ﾁｪｯｸ内容 text goes in as a parameter.
        TestDb.Exec("INSERT INTO HJERRMST (NENDO, ERRCD, LEVEL, 対象項目, ﾁｪｯｸ内容) SELECT '2024/01/01', c, 1, c, ?" &
                    " FROM unnest(ARRAY['EJ71567', 'EJ71A02', 'EJ71F01', 'EJ72F01']) AS c", "テストのﾁｪｯｸ")
    End Sub

    ''' <summary>ログインし（岡山県、保険者 hcd）、JMENU1（kmenu があればその K7xx メニュー）の処理２で button を押して page を開く</summary>
    Private Shared Function Open(ByVal kmenu As String, ByVal button As String, ByVal page As String, ByVal hcd As Integer) As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        ' No GOPT3 field is posted here, unlike the locked login in the 附表 test.
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user33"}, {"TCD", "33"}, {"HCD", hcd.ToString}, {"NENGETSU", "2025/03/01"}, {"NENDO", "2024/01/01"}})
        w.Get("/TALBETRA/JMENU1.aspx")
        ' When kmenu is set, that menu button is pressed first, so the mode and button posts act
        ' on the K7xx menu.
        If kmenu <> "" Then w.Post(kmenu)
        w.Post(Nothing, New Dictionary(Of String, String) From {{"処理_G", "処理2"}, {"__EVENTTARGET", "処理2"}})
        w.Post(button)
        Assert.Equal("/TALBETRA/" & page & ".aspx", Uri.UnescapeDataString(w.Url.AbsolutePath))
        Return w
    End Function

    Private Shared Function Rows(ByVal table As String, ByVal hcd As Integer) As Integer
        ' Counts every row of the table for TCD 33 and the insurer, whatever its DIV.
        Return CInt(TestDb.Value("SELECT COUNT(*) FROM " & table & " WHERE TCD = 33 AND HCD = ?", hcd))
    End Function

    Private Shared Function IsReadOnly(ByVal w As WebForm, ByVal name As String) As Boolean
        ' Takes the first input tag whose name matches exactly and looks for readonly anywhere in
        ' it. With no such tag, Value is empty and the result is False. name is used as regex text
        ' as it stands.
        Return Regex.Match(w.Html, "<input[^>]*name=""" & name & """[^>]*>").Value.Contains("readonly")
    End Function

    ''' <summary>
    ''' 開く（メニューが行を作る）、登録しないで戻ると行を消す。開き直して登録（UPDATE と更新処理）、仕様（PDF）、
    ''' ﾁｪｯｸ（HJERR の正誤、画面の印、エラー印刷）、戻る（状況とログ、メニューへ）。様式（JMENU1 と K711 から）・附表・附表続紙の代表
    ''' </summary>
    <Theory>
    <InlineData("", "様070150", "J07015画", 133, "JISY082", "J0011", "J070105", "EJ71567", "△", "J0011MK")>
    <InlineData("様07011K", "様070111", "J070111画", 333, "JISY08K7", "J0011", "J0701011", "EJ71A02", "○", "")>
    <InlineData("", "様070150F", "J07015F画", 133, "JISY08F11A", "J001124", "J070105F", "EJ71F01", "×", "J2090MK")>
    <InlineData("", "様070210FZ", "J07021FZ画", 133, "JISY08F21F", "J001101", "J070201FZ", "EJ72F01", "×", "J1010MK")>
    Public Sub 開く_登録_仕様_チェック_戻る(ByVal kmenu As String, ByVal button As String, ByVal page As String, ByVal hcd As Integer,
                                         ByVal table As String, ByVal field As String, ByVal pdf As String,
                                         ByVal errcd As String, ByVal mark As String, ByVal markId As String)
        ' JMENU1_K711 is the only K menu path, matching the one kmenu value in the data.
        Dim menu As String = "/TALBETRA/" & If(kmenu = "", "JMENU1", "JMENU1_K711") & ".aspx"
        Dim w As WebForm = Open(kmenu, button, page, hcd)
        ' Opening creates the rows, and 戻る without registering removes all of them.
        Assert.True(Rows(table, hcd) > 0)
        w.Post("戻るボタン")
        Assert.Equal(menu, w.Url.AbsolutePath)
        Assert.Equal(0, Rows(table, hcd))

        w = Open(kmenu, button, page, hcd)
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{field, "1,234"}})
        Assert.Contains("入力したデータを登録しました", w.Html)
        Assert.Equal("1,234", w.Value(field))
        ' A field longer than five characters carries its DIV after the column name. For example,
        ' J001124 is column J0011 in DIV 24, while J0011 alone adds no DIV filter.
        Dim div As String = If(field.Length > 5, " AND DIV = " & CInt(field.Substring(5)), "")
        Assert.Equal(1234D, CDec(TestDb.Value("SELECT " & field.Substring(0, 5) & " FROM " & table & " WHERE TCD = 33 AND HCD = ?" & div, hcd)))
        w.Post("仕様ボタン")
        Assert.Contains("PDF/" & pdf & "_2024.pdf", w.Html)
        w.Post("ﾁｪｯｸボタン")
        Assert.Contains("JPRINT.aspx?P=ERR1", w.Html)
        ' Each case fixes the expected 正誤 for errcd. The screen mark is checked only where markId
        ' is set: ERR for ×, CHK otherwise.
        Assert.Equal(mark, TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 33 AND HCD = ? AND ERRCD = ?", hcd, errcd))
        If markId <> "" Then Assert.Matches("id=""" & markId & """[^>]*>" & If(mark = "×", "ERR", "CHK") & "<", w.Html)

        w.Post("戻るボタン")
        Assert.Equal(menu, w.Url.AbsolutePath)
        ' After registering, 戻る keeps the rows.
        Assert.True(Rows(table, hcd) > 0)
        Assert.Equal(1, CInt(TestDb.Value("SELECT 画面F FROM 状況F WHERE TCD = 33 AND HCD = ? AND DIV = 'J'", hcd)))
        ' Exactly one such log entry is expected, for the registered visit. The cancelled first
        ' visit must not add a second one.
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM log情報 WHERE id = 'user33' AND 動作内容 NOT LIKE '%キャンセル%'")))
        w.Get("/TALBETRA/JPRINT.aspx?P=ERR1")
        w.Post(Nothing)
        ' The error print can still be reached after leaving the screen, and it returns a PDF.
        Assert.StartsWith("%PDF", w.Html)
    End Sub

    ''' <summary>
    ''' 附表（J07011F画）：事業のある行の入力13 を入れると調整後・事業費（J001813・J001913）が入力でき、登録すると値と入力フラグが
    ''' 残り、明細の合計が合計表（JISY08F122 の J1501・J1508・J1509）に入る。ロック中は登録とﾁｪｯｸがない
    ''' </summary>
    <Fact>
    Public Sub 附表_入力を入れて登録すると合計表に入る()
        ' A DIV 13 row with J0001 set gives the 附表 a row 13 to work on.
        TestDb.Exec("INSERT INTO JISY08F121 (NENDO, TCD, HCD, DIV, J0001) VALUES ('2024/01/01', 33, 133, 13, '010101')")
        Dim w As WebForm = Open("", "様070110F", "J07011F画", 133)
        ' Before 入力13 is ticked, J001813 is read-only. The postback on 入力13 opens both J001813 and
        ' J001913.
        Assert.True(IsReadOnly(w, "J001813"))
        w.Post(Nothing, New Dictionary(Of String, String) From {{"入力13", "on"}, {"__EVENTTARGET", "入力13"}})
        Assert.False(IsReadOnly(w, "J001813"))
        Assert.False(IsReadOnly(w, "J001913"))
        ' The trailing 13 in each field name is the DIV. The values entered are 100, 777 and 555.
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{"J001113", "100"}, {"J001813", "777"}, {"J001913", "555"}})
        Assert.Contains("入力したデータを登録しました", w.Html)
        Assert.Equal("777", w.Value("J1508"))
        ' Registering stores J0018 = 777 and 入力フラグ = 1 on DIV 13. It also carries 100, 777 and 555
        ' into J1501, J1508 and J1509 of JISY08F122.
        Assert.Equal(1, CInt(TestDb.Value("SELECT 入力フラグ FROM JISY08F121 WHERE TCD = 33 AND HCD = 133 AND DIV = 13")))
        Assert.Equal(777D, CDec(TestDb.Value("SELECT J0018 FROM JISY08F121 WHERE TCD = 33 AND HCD = 133 AND DIV = 13")))
        Assert.Equal(100D, CDec(TestDb.Value("SELECT J1501 FROM JISY08F122 WHERE TCD = 33 AND HCD = 133")))
        Assert.Equal(777D, CDec(TestDb.Value("SELECT J1508 FROM JISY08F122 WHERE TCD = 33 AND HCD = 133")))
        Assert.Equal(555D, CDec(TestDb.Value("SELECT J1509 FROM JISY08F122 WHERE TCD = 33 AND HCD = 133")))

        ' This locks the 2024 year for HCD 133 and ties user33 to it, then logs in again with
        ' GOPT3 "1".
        TestDb.Exec("INSERT INTO KLSYSLOCK (TCD, HCD, TALBETRA, TALBETRA_YM) VALUES (33, 133, 1, '2024')")
        TestDb.Exec("DELETE FROM KLUSER WHERE ID = 'user33'")
        TestDb.Exec("INSERT INTO KLUSER (ID, HCD) VALUES ('user33', 133)")
        w = New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user33"}, {"TCD", "33"}, {"HCD", "133"}, {"NENGETSU", "2025/03/01"}, {"NENDO", "2024/01/01"}, {"GOPT3", "1"}})
        w.Get("/TALBETRA/JMENU1.aspx")
        w.Post(Nothing, New Dictionary(Of String, String) From {{"処理_G", "処理2"}, {"__EVENTTARGET", "処理2"}})
        w.Post("様070110F")
        ' The registered 777 is still shown, but with no 登録 or ﾁｪｯｸ button.
        Assert.Equal("777", w.Value("J001813"))
        Assert.DoesNotContain("name=""登録ボタン""", w.Html)
        Assert.DoesNotContain("name=""ﾁｪｯｸボタン""", w.Html)
    End Sub

    ''' <summary>県 53：その行を消してログインし（保険者 hcd、2024 年度）、JMENU1 の処理２で button を押して page を開く</summary>
    Private Shared Function Open53(ByVal button As String, ByVal page As String, ByVal hcd As Integer) As WebForm
        ' Clears the TCD 53 rows and reseeds 都道府県ﾏｽﾀ and 保険者マスタ on every call, so each test using
        ' it starts from the same data.
        For Each t As String In {"状況F", "HJERR", "JISY082", "JISY08F12A", "JISY0912", "保険者マスタ", "都道府県ﾏｽﾀ"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 53")
        Next
        TestDb.Exec("INSERT INTO 都道府県ﾏｽﾀ (TCD, TNM) VALUES (53, ?)", "テスト県")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (53, ?, ?)", hcd, "テスト保険者")
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user53"}, {"TCD", "53"}, {"HCD", hcd.ToString}, {"NENGETSU", "2025/03/01"}, {"NENDO", "2024/01/01"}})
        w.Get("/TALBETRA/JMENU1.aspx")
        w.Post(Nothing, New Dictionary(Of String, String) From {{"処理_G", "処理2"}, {"__EVENTTARGET", "処理2"}})
        w.Post(button)
        Assert.Equal("/TALBETRA/" & page & ".aspx", Uri.UnescapeDataString(w.Url.AbsolutePath))
        Return w
    End Function

    ''' <summary>
    ''' ﾁｪｯｸを二度（J07015画）：附表の J0151 が様式の J0001 と合わない（EJ71501 ×）と J0001MK が ERR。附表を直して
    ''' もう一度ﾁｪｯｸすると印は消える
    ''' </summary>
    <Fact>
    Public Sub ﾁｪｯｸ_直して二度目は前の印が残らない()
        Dim w As WebForm = Open53("様070150", "J07015画", 153)
        ' 0.5 goes into JISY08F12A.J0151 after the screen has created its JISY082 row, so the
        ' first check finds the two unequal.
        TestDb.Exec("INSERT INTO JISY08F12A (NENDO, TCD, HCD, DIV, J0151) VALUES ('2024/01/01', 53, 153, 0, 0.5)")
        w.Post("ﾁｪｯｸボタン")
        Assert.Equal("×", TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 53 AND ERRCD = 'EJ71501'"))
        Assert.Matches("id=""J0001MK""[^>]*>ERR<", w.Html)

        ' Sets J0151 to the J0001 the screen stored, so the second check has nothing to flag.
        TestDb.Exec("UPDATE JISY08F12A SET J0151 = (SELECT J0001 FROM JISY082 WHERE TCD = 53 AND HCD = 153) WHERE TCD = 53")
        w.Post("ﾁｪｯｸボタン")
        Assert.Equal("○", TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 53 AND ERRCD = 'EJ71501'"))
        ' The ERR from the first check must not carry over into the second check's page.
        Assert.DoesNotMatch("id=""J0001MK""[^>]*>ERR<", w.Html)
    End Sub

    ''' <summary>
    ''' エラーと警告が同じ印に（J08021画、組合）：J0011 と J0012 の割合が目安外（EJ82163 △）で、J0012 を含む合計も合わない
    ''' （EJ82159 ×）とき、J0011MK は CHK、J0012MK は ERR のまま
    ''' </summary>
    <Fact>
    Public Sub ﾁｪｯｸ_エラーと警告が重なる欄はERRを示す()
        Dim w As WebForm = Open53("様080210", "J08021画", 353)
        ' J0011 = 10 with J0012 = 1 raises both the EJ82163 warning and the EJ82159 error.
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{"J0011", "10"}, {"J0012", "1"}})
        Assert.Contains("入力したデータを登録しました", w.Html)
        w.Post("ﾁｪｯｸボタン")
        Assert.Equal("×", TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 53 AND ERRCD = 'EJ82159'"))
        Assert.Equal("△", TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 53 AND ERRCD = 'EJ82163'"))
        Assert.Matches("id=""J0011MK""[^>]*>CHK<", w.Html)
        ' J0012 takes part in both checks and shows ERR, so the error wins over the warning. J0011
        ' takes part only in the warning and shows CHK.
        Assert.Matches("id=""J0012MK""[^>]*>ERR<", w.Html)
    End Sub

    ''' <summary>
    ''' 附表（J07013F画）：登録すると DIV 2 の行も書く。そのあと他の人が登録した（DIV 1 の UPDCHK が変わった）ら、登録は断られ、DIV 2 以降の行も
    ''' 書き換えない。テスト用の県（51）の市 151 を使う
    ''' </summary>
    <Fact>
    Public Sub 附表_他の人が先に登録したら登録は断られ他の行も書き換えない()
        ' TCD 51 gets its own insurer and cleared tables here.
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 51")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (51, 151, ?)", "テスト51市")
        For Each t As String In {"実績有無表", "状況F", "KLSYSLOCK", "JISY08F11C", "JISY08F12C"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 51")
        Next
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", New Dictionary(Of String, String) From {
            {"USERID", "user51"}, {"TCD", "51"}, {"HCD", "151"}, {"NENGETSU", "2025/03/01"}, {"NENDO", "2024/01/01"}})
        w.Get("/TALBETRA/JMENU1.aspx")
        w.Post(Nothing, New Dictionary(Of String, String) From {{"処理_G", "処理2"}, {"__EVENTTARGET", "処理2"}})
        w.Post("様070130F")
        Assert.Equal("/TALBETRA/J07013F画.aspx", Uri.UnescapeDataString(w.Url.AbsolutePath))
        ' J001102 is column J0011 in DIV 2, so registering writes the DIV 2 row as well.
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{"J001102", "3"}})
        Assert.Contains("入力したデータを登録しました", w.Html)
        Assert.Equal(3D, CDec(TestDb.Value("SELECT J0011 FROM JISY08F11C WHERE TCD = 51 AND HCD = 151 AND DIV = 2")))
        ' Changing UPDCHK on DIV 1 as another user would makes the screen's copy stale. J0011 = 5
        ' marks both rows.
        TestDb.Exec("UPDATE JISY08F11C SET UPDCHK = 'other', J0011 = 5 WHERE TCD = 51 AND HCD = 151 AND DIV IN (1, 2)")
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{"J001102", "9"}})
        ' The second register is refused, and DIV 2 keeps 5 instead of 9.
        Assert.Contains("他のユーザが処理しました", w.Html)
        Assert.Equal(5D, CDec(TestDb.Value("SELECT J0011 FROM JISY08F11C WHERE TCD = 51 AND HCD = 151 AND DIV = 2")))
    End Sub

    ''' <summary>
    ''' 附表（J07026F画・J07036F画）：登録すると DIV 2 の行も書く。そのあと他の人が登録した（DIV 1 の UPDCHK が変わった）ら、
    ''' 登録は断られ、DIV 2 の行も書き換えない
    ''' </summary>
    <Theory>
    <InlineData("様070260F", "J07026F画", "JISY08F21B")>
    <InlineData("様070360F", "J07036F画", "JISY08F31B")>
    Public Sub 附表_他の人が先に登録したら登録は断られDIV2も書き換えない(ByVal button As String, ByVal page As String, ByVal table As String)
        ' The same flow for two more 附表 screens under TCD 33/HCD 133.
        Dim w As WebForm = Open("", button, page, 133)
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{"J001102", "3"}})
        Assert.Contains("入力したデータを登録しました", w.Html)
        Assert.Equal(3D, CDec(TestDb.Value("SELECT J0011 FROM " & table & " WHERE TCD = 33 AND HCD = 133 AND DIV = 2")))
        TestDb.Exec("UPDATE " & table & " SET UPDCHK = 'other', J0011 = 5 WHERE TCD = 33 AND HCD = 133 AND DIV IN (1, 2)")
        w.Post("登録ボタン", New Dictionary(Of String, String) From {{"J001102", "9"}})
        Assert.Contains("他のユーザが処理しました", w.Html)
        Assert.Equal(5D, CDec(TestDb.Value("SELECT J0011 FROM " & table & " WHERE TCD = 33 AND HCD = 133 AND DIV = 2")))
    End Sub

    ''' <summary>
    ''' 附表（J07041F画）の事業名転記：前年度の行の事業名などを写す。引用符を含む名前も、空（NULL）の欄も写せる
    ''' </summary>
    <Fact>
    Public Sub 附表_事業名転記は引用符を含む名前と空の欄も前年度から写す()
        ' The screen is opened first; the 2023 rows it should copy from are inserted afterwards.
        Dim w As WebForm = Open("", "様070410F", "J07041F画", 133)
        ' The DIV 1 name contains an apostrophe. The DIV 2 row has NULL J0002 and J0017.
        TestDb.Exec("INSERT INTO JISY08F41 (NENDO, TCD, HCD, DIV, J0001, J0002, J0017) VALUES ('2023/01/01', 33, 133, 1, ?, ?, 1.5), ('2023/01/01', 33, 133, 2, ?, NULL, NULL)",
                    "O'Hara", "事業A", "事業B")
        w.Post("事業名転記")
        ' The page must stay on J07041F画 after the copy.
        Assert.Equal("/TALBETRA/J07041F画.aspx", Uri.UnescapeDataString(w.Url.AbsolutePath))
        ' The 2024 rows get the names exactly as stored. The NULL J0002 must read back as an empty
        ' string.
        Assert.Equal("O'Hara", TestDb.Value("SELECT J0001 FROM JISY08F41 WHERE NENDO = '2024/01/01' AND TCD = 33 AND HCD = 133 AND DIV = 1"))
        Assert.Equal("事業B", TestDb.Value("SELECT J0001 FROM JISY08F41 WHERE NENDO = '2024/01/01' AND TCD = 33 AND HCD = 133 AND DIV = 2"))
        Assert.Equal("", TestDb.Value("SELECT J0002 FROM JISY08F41 WHERE NENDO = '2024/01/01' AND TCD = 33 AND HCD = 133 AND DIV = 2"))
    End Sub

End Class
