' Tests drive the TALBETRA screens over HTTP with WebForm, as a user would. Each test logs in at
' /KLKYO/login.aspx, opens a menu, posts the mode selection and presses a button to reach a
' screen. It then presses that screen's buttons and checks the URL, the HTML and the rows through
' TestDb. The steps of a test build on each other through one WebForm, so their order matters. The
' constructor clears the TCD 32 rows in the tables the screens touch and the userA32 log and
' KLUSER rows. It then reseeds the two insurers and the four HJERRMST codes the check steps look
' for.
Imports System.Text.RegularExpressions

''' <summary>
''' TALBETRA の入力画面（様式１～６、続紙、年報、県の画面）を、ログイン（KLKYO）からメニュー（JMENU1 の入力、JMENU3 の確認）を
''' 通して利用者と同じ操作で動かし、表の行・画面を読む。島根県（32）の市 101・組合 301、年度 2023 を使う。
''' </summary>
<Collection("TALBETRA")>
Public Class FormsAJobTests

    ''' <summary>
    ''' This runs before each test, so every test starts with no TCD 32 rows in these tables except
    ''' the two insurer rows.
    ''' </summary>
    Public Sub New()
        For Each t As String In {"JISY012", "JISY07001", "JISY07002", "JISY07031", "JISY07032", "JISNC11", "JISNC11A", "JISNC13",
                                 "JB05000", "JBNC11", "JBNC11A", "JISY01公", "状況F", "実績有無表", "HJERR", "保険者マスタ", "KLSYSLOCK"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 32")
        Next
        TestDb.Exec("DELETE FROM log情報 WHERE id = 'userA32'")
        TestDb.Exec("DELETE FROM KLUSER WHERE id = 'userA32'")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (32, 101, ?), (32, 301, ?)", "島根テスト市", "島根テスト組合")
        'HJERR作 はその年度のｴﾗｰマスタにあるｺｰﾄﾞだけを書く
        TestDb.Exec("DELETE FROM HJERRMST WHERE NENDO = '2023/01/01' AND ERRCD IN ('EJ01210', 'EJ06141', 'EJ06101', 'EJ0C031')")
        ' One INSERT adds all four codes for 2023. EJ06101 gets LEVEL 2; the others get LEVEL 1.
        TestDb.Exec("INSERT INTO HJERRMST (NENDO, ERRCD, LEVEL, 対象項目, ﾁｪｯｸ内容) VALUES ('2023/01/01', 'EJ01210', 1, '計', ''), " &
                    "('2023/01/01', 'EJ06141', 1, '計', ''), ('2023/01/01', 'EJ06101', 2, '明細', ''), ('2023/01/01', 'EJ0C031', 1, '計', '')")
    End Sub

    ''' <summary>KLKYO でログインし（島根県、保険者 hcd、年度 2023）、メニュー menuName で処理 mode を選ぶ</summary>
    Private Shared Function Menu(ByVal menuName As String, ByVal hcd As Integer, ByVal mode As Integer, Optional ByVal opt3 As String = "0") As WebForm
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        ' The login sends NENGETSU 2024/03/01 with NENDO 2023/01/01. GOPT3 comes from opt3, which
        ' only the locked-year test sets to "1".
        w.Post("LOGIN", Values("USERID", "userA32", "TCD", "32", "HCD", hcd.ToString, "NENGETSU", "2024/03/01", "NENDO", "2023/01/01", "GOPT3", opt3))
        w.Get("/TALBETRA/" & menuName & ".aspx")
        ' Setting __EVENTTARGET to 処理 plus mode makes ASP.NET raise that control's postback event,
        ' the same request a user's selection sends. 処理_G carries the same value.
        w.Post(Nothing, Values("処理_G", "処理" & mode, "__EVENTTARGET", "処理" & mode))
        Return w
    End Function

    ''' <summary>メニューのボタン button で画面 page を開く</summary>
    Private Shared Function Open(ByVal menuName As String, ByVal hcd As Integer, ByVal mode As Integer, ByVal button As String, ByVal page As String) As WebForm
        Dim w As WebForm = Menu(menuName, hcd, mode)
        w.Post(button)
        ' Page names contain Japanese characters, which the URL path carries percent-encoded, so
        ' the path is unescaped before the comparison.
        Assert.Equal("/TALBETRA/" & page & ".aspx", Uri.UnescapeDataString(w.Url.AbsolutePath))
        Return w
    End Function

    ''' <summary>
    ''' Turns a flat key, value, key, value list into form fields. kv must have an even length, and
    ''' a repeated key keeps its last value.
    ''' </summary>
    Private Shared Function Values(ByVal ParamArray kv() As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For i As Integer = 0 To kv.Length - 1 Step 2
            d(kv(i)) = kv(i + 1)
        Next
        Return d
    End Function

    ''' <summary>
    ''' 保険者の入力画面（様式１～５、様式６、続紙、年報）：入力で開くと行ができ（ClsMaej.JIS前）、登録で書いて計算項目を
    ''' 求め直し（ClsKousin）、他の人が変えた値でﾁｪｯｸすると HJERR に書いてｴﾗｰ印とエラー印刷、仕様は PDF、戻るで状況とログ。
    ''' 登録しないで戻ると開いたときの行を消す。given は先にある行（続紙は様式６（１）の行に足す）。
    ''' </summary>
    <Theory>
    <InlineData("様0102", "J0102画", 301, "", "JISY012", 0, "J0082", "J0072", "UPDATE JISY012 SET J0072 = 1 WHERE TCD = 32", "EJ01210", "J0072MK", "J010200")>
    <InlineData("様060010", "J06001画", 101, "", "JISY07002", 0, "J3191", "J5191", "UPDATE JISY07002 SET J5191 = 1 WHERE TCD = 32", "EJ06141", "J5191MK", "J060001")>
    <InlineData("様060010Z", "J06001Z画", 101, "INSERT INTO JISY07001 (NENDO, TCD, HCD, DIV) VALUES ('2023/01/01', 32, 101, 0)", "JISY07001", 4, "J104201", "J1202", "UPDATE JISY07001 SET J104001 = '病院', J104201 = 0 WHERE TCD = 32 AND DIV = 4", "EJ06101", "J1042MK", "J060001Z")>
    <InlineData("年C3", "TALRORA13画", 301, "", "JISNC13", 0, "J1011", "J1041", "INSERT INTO JISNC11 (NENDO, TCD, HCD, DIV, J1011) VALUES ('2023/01/01', 32, 301, 0, 5)", "EJ0C031", "J1083MK", "J0C0003")>
    Public Sub 入力画面_開く_登録_チェック_仕様_戻る(ByVal button As String, ByVal page As String, ByVal hcd As Integer, ByVal given As String, ByVal table As String,
                                        ByVal div As Integer, ByVal field As String, ByVal derived As String, ByVal change As String, ByVal errcd As String, ByVal mark As String, ByVal pdf As String)
        If given <> "" Then TestDb.Exec(given)
        Dim rows As String = "SELECT COUNT(*) FROM " & table & " WHERE TCD = 32 AND HCD = " & hcd & " AND DIV = " & div
        Dim w As WebForm = Open("JMENU1", hcd, 2, button, page)
        ' Opening the screen creates exactly one row for the insurer and DIV; leaving with 戻る
        ' without registering removes it.
        Assert.Equal(1, CInt(TestDb.Value(rows)))
        w.Post("戻るボタン")
        Assert.Equal(0, CInt(TestDb.Value(rows)))

        w = Open("JMENU1", hcd, 2, button, page)
        ' The value is entered with a thousands comma. The screen must echo "1,234" while the row
        ' holds 1234.
        w.Post("登録ボタン", Values(field, "1,234"))
        Assert.Contains("入力したデータを登録しました", w.Html)
        Assert.Equal("1,234", w.Value(field))
        Dim sel As String = " FROM " & table & " WHERE TCD = 32 AND HCD = " & hcd & " AND DIV = " & div
        Assert.Equal(1234D, CDec(TestDb.Value("SELECT " & field & sel)))
        ' derived is recalculated on register, so with only field entered it also becomes 1234.
        Assert.Equal(1234D, CDec(TestDb.Value("SELECT " & derived & sel)))
        Assert.NotEqual("", CStr(TestDb.Value("SELECT UPDCHK" & sel)))

        ' change alters the row behind the screen's back. The check then finds errcd not ○ and
        ' marks the mark element with ERR or CHK.
        TestDb.Exec(change)
        w.Post("ﾁｪｯｸボタン")
        Assert.NotEqual("○", TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 32 AND HCD = ? AND ERRCD = ?", hcd, errcd))
        Assert.Matches("id=""" & mark & """[^>]*>(ERR|CHK)<", w.Html)
        Assert.Contains("JPRINT.aspx?P=ERR1", w.Html)
        ' The error print link is followed with a GET and a postback, and the response body must
        ' start with %PDF.
        w.Get("/TALBETRA/JPRINT.aspx?P=ERR1")
        w.Post(Nothing)
        Assert.StartsWith("%PDF", w.Html)

        w = Open("JMENU1", hcd, 2, button, page)
        ' Registering again recalculates derived from field and undoes change, which is why the
        ' two are found equal below.
        w.Post("登録ボタン")
        w.Post("仕様ボタン")
        Assert.Contains("PDF/" & pdf & "_2023.pdf", w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/TALBETRA/JMENU1.aspx", w.Url.AbsolutePath)
        Assert.Equal(1, CInt(TestDb.Value("SELECT 画面F FROM 状況F WHERE TCD = 32 AND HCD = ? AND DIV = 'J'", hcd)))
        Assert.Equal(CDec(TestDb.Value("SELECT " & field & sel)), CDec(TestDb.Value("SELECT " & derived & sel)))
        ' At least one input-process log entry must exist without キャンセル. This separates the
        ' registered visits from the cancelled one.
        Assert.True(CInt(TestDb.Value("SELECT COUNT(*) FROM log情報 WHERE id = 'userA32' AND 動作内容 LIKE '入力処理%' AND 動作内容 NOT LIKE '%キャンセル%'")) > 0)
    End Sub

    ''' <summary>転記：様式６（２）は様式６（１）から、様式６－３（２）は様式６－３（１）から、同じ保険者の値を画面に写して登録する</summary>
    <Theory>
    <InlineData("様060010", "J06001画", "様060020", "J06002画", 101, "JISY07001")>
    <InlineData("様060310", "J06031画", "様060320", "J06032画", 301, "JISY07031")>
    Public Sub 転記_その１の値を写して登録する(ByVal srcButton As String, ByVal srcPage As String, ByVal button As String, ByVal page As String, ByVal hcd As Integer, ByVal table As String)
        Dim w As WebForm = Open("JMENU1", hcd, 2, srcButton, srcPage)
        w.Post("登録ボタン", Values("J0011", "5,000"))
        w = Open("JMENU1", hcd, 2, button, page)
        ' Part 2 shows "0" before the copy.
        Assert.Equal("0", w.Value("J0011"))
        w.Post("転記")
        ' The copied value arrives without a comma. Registering it stores 5000 in the DIV 1 row.
        Assert.Equal("5000", w.Value("J0011"))
        w.Post("登録ボタン")
        Assert.Contains("入力したデータを登録しました", w.Html)
        Assert.Equal(5000D, CDec(TestDb.Value("SELECT J0011 FROM " & table & " WHERE TCD = 32 AND HCD = ? AND DIV = 1", hcd)))
    End Sub

    ''' <summary>
    ''' 県の画面（JMENU3 の確認）：集計（JSUMM）が書いた県計・市計の行を見せ、登録で書いて合計を求め直し、仕様は PDF、戻るは JMENU3
    ''' </summary>
    <Theory>
    <InlineData("別0501", "JB51画", 0, "JB05000", "JB0012", "JB0011", "JB50001")>
    <InlineData("年C1市", "JBC11画", 999, "JBNC11", "JB1011", "JB1091", "JBC0001")>
    <InlineData("様01", "J01公画", 999, "JISY01公", "J0082", "J0072", "J010000T")>
    Public Sub 県の画面_集計の値を見せて登録する(ByVal button As String, ByVal page As String, ByVal hcd As Integer, ByVal table As String,
                                  ByVal field As String, ByVal total As String, ByVal pdf As String)
        ' The row JSUMM would write is inserted directly, with HCD 0 or 999 depending on the
        ' screen and field = 777.
        TestDb.Exec("INSERT INTO " & table & " (NENDO, TCD, HCD, DIV, " & field & ") VALUES ('2023/01/01', 32, ?, 0, 777)", hcd)
        ' The JBNC11 screen also reads a JBNC11A row, so one is seeded for HCD 999.
        If table = "JBNC11" Then TestDb.Exec("INSERT INTO JBNC11A (NENDO, TCD, HCD, DIV) VALUES ('2023/01/01', 32, 999, 0)")
        ' The prefecture screens are opened from JMENU3 in mode 3, logging in with HCD 0.
        Dim w As WebForm = Open("JMENU3", 0, 3, button, page)
        Assert.Equal("777", w.Value(field))
        w.Post("登録ボタン", Values(field, "1,500"))
        Assert.Contains("入力したデータを登録しました", w.Html)
        ' The table holds only this one TCD 32 row, so after registering 1,500 its total column
        ' equals 1500.
        Assert.Equal(1500D, CDec(TestDb.Value("SELECT " & total & " FROM " & table & " WHERE TCD = 32")))
        w.Post("仕様ボタン")
        Assert.Contains("PDF/" & pdf & "_2023.pdf", w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/TALBETRA/JMENU3.aspx", w.Url.AbsolutePath)
    End Sub

    ''' <summary>締めた年度（KLSYSLOCK）：画面は登録した値を見せるだけで、登録・ﾁｪｯｸのボタンがなく、戻っても行は残る</summary>
    <Fact>
    Public Sub 締めた年度は読むだけ()
        TestDb.Exec("INSERT INTO JISY012 (NENDO, TCD, HCD, DIV, J0082) VALUES ('2023/01/01', 32, 301, 0, 55)")
        TestDb.Exec("INSERT INTO KLUSER (ID, HCD) VALUES ('userA32', 301)")
        ' This locks TALBETRA for TCD 32/HCD 301 for 2023. The KLUSER row above ties userA32 to
        ' HCD 301, and Menu logs in with GOPT3 "1".
        TestDb.Exec("INSERT INTO KLSYSLOCK (TCD, HCD, TALBETRA, TALBETRA_YM) VALUES (32, 301, 1, '2023')")
        Dim w As WebForm = Menu("JMENU1", 301, 2, "1")
        w.Post("様0102")
        Assert.Equal("/TALBETRA/J0102画.aspx", Uri.UnescapeDataString(w.Url.AbsolutePath))
        Assert.Equal("55", w.Value("J0082"))
        Assert.DoesNotContain("name=""登録ボタン""", w.Html)
        Assert.DoesNotContain("name=""ﾁｪｯｸボタン""", w.Html)
        w.Post("戻るボタン")
        Assert.EndsWith("/TALBETRA/JMENU1.aspx", w.Url.AbsolutePath)
        ' The row that existed before opening is still there after 戻る.
        Assert.Equal(1, CInt(TestDb.Value("SELECT COUNT(*) FROM JISY012 WHERE TCD = 32")))
    End Sub

    ''' <summary>
    ''' 金額に Decimal に入らない数（1e40）を入れて登録すると、エラー画面でなく入力チェックの知らせが出て、その欄は 0 になり
    ''' 行には書かない（様式６－３（１）、都道府県 52）
    ''' </summary>
    <Fact>
    Public Sub 金額に桁あふれの数を入れると入力チェックで0にする()
        ' This test uses its own TCD 52 and user, clearing their rows first.
        For Each t As String In {"JISY07031", "状況F", "実績有無表", "保険者マスタ"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 52")
        Next
        TestDb.Exec("DELETE FROM log情報 WHERE id = 'userA52'")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM) VALUES (52, 301, ?)", "テスト組合52")
        Dim w As New WebForm
        w.Get("/KLKYO/login.aspx")
        w.Post("LOGIN", Values("USERID", "userA52", "TCD", "52", "HCD", "301", "NENGETSU", "2024/03/01", "NENDO", "2023/01/01", "GOPT3", "0"))
        w.Get("/TALBETRA/JMENU1.aspx")
        w.Post(Nothing, Values("処理_G", "処理2", "__EVENTTARGET", "処理2"))
        w.Post("様060310")
        Assert.Equal("/TALBETRA/J06031画.aspx", Uri.UnescapeDataString(w.Url.AbsolutePath))
        ' 1e40 is beyond the range of Decimal (about 7.9 × 10^28), so it cannot be stored as an
        ' amount.
        w.Post("登録ボタン", Values("J0011", "1e40"))
        Assert.Equal("/TALBETRA/J06031画.aspx", Uri.UnescapeDataString(w.Url.AbsolutePath))
        Assert.Contains("入力内容を確認して下さい", w.Html)
        ' The page stays on J06031画 with the check message, and the field is reset to "0".
        Assert.Equal("0", w.Value("J0011"))
        Assert.DoesNotContain("入力したデータを登録しました", w.Html)
    End Sub

End Class
