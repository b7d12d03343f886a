''' <summary>
''' 入力画面の登録・ﾁｪｯｸがよりどころにする決まり：ClsKousin の再計算（様式１－２、様式６－３（２）、交付４－４別紙）と
''' ClsCheck の様式１－２のﾁｪｯｸ。TALBETRA のクラスをテスト用データベースで直に呼ぶ。島根県（32）、年度 2023 の行を使う。
''' </summary>
<Collection("TALBETRA")>
Public Class FormsARuleTests

    ''' <summary>
    ''' The NENDO that the tests insert as '2023/01/01', handed to each class as gﾈﾝﾄﾞ.
    ''' </summary>
    Private ReadOnly 年度 As New Date(2023, 1, 1)

    Public Sub New()
        'クラスは日付を文字にして SQL に入れる（サーバーと同じ ja-JP で yyyy/MM/dd）
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        ' The queries below filter only by TCD = 32, so these tables must hold no other TCD 32
        ' rows.
        For Each t As String In {"JISY012", "JISY12", "JISY07011", "JISY07021", "JISY07031", "JISY01", "JISK04B"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 32")
        Next
    End Sub

    ''' <summary>ClsKousin の再計算 name（gikbn1 = 0、組合 301）を走らせる</summary>
    Private Sub Kousin(ByVal name As String)
        Dim kou As New TALBETRA.ClsKousin
        kou.Open()
        Try
            ' The three properties are set after Open and before the recalculation runs.
            kou.gﾈﾝﾄﾞ = 年度
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 32
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301
            ' CallByName calls the method by name with the single argument 0, so a misspelt name
            ' fails only at run time.
            CallByName(kou, name, CallType.Method, 0)
        Finally
            kou.Close()
        End Try
    End Sub

    ''' <summary>J0102更：計（J0071）は様式１１の額、入力の計（J0072）との差は多い側だけに書く（J0073 = 200、J0074 = 0）</summary>
    <Fact>
    Public Sub 様式１の２_計と差を求める()
        TestDb.Exec("INSERT INTO JISY012 (NENDO, TCD, HCD, DIV, J0082) VALUES ('2023/01/01', 32, 301, 0, 100)")
        TestDb.Exec("INSERT INTO JISY12 (NENDO, TCD, HCD, DIV, J0084) VALUES ('2023/01/01', 32, 301, 0, 300)")
        ' J0071 takes the 300 from JISY12.J0084, and J0072 takes the 100 from J0082. Their
        ' difference, 300 − 100 = 200, goes to J0073, and J0074 stays 0.
        Kousin("J0102更")
        Assert.Equal(300D, CDec(TestDb.Value("SELECT J0071 FROM JISY012 WHERE TCD = 32")))
        Assert.Equal(100D, CDec(TestDb.Value("SELECT J0072 FROM JISY012 WHERE TCD = 32")))
        Assert.Equal(200D, CDec(TestDb.Value("SELECT J0073 FROM JISY012 WHERE TCD = 32")))
        Assert.Equal(0D, CDec(TestDb.Value("SELECT J0074 FROM JISY012 WHERE TCD = 32")))
    End Sub

    ''' <summary>J06032更51：明細の合計（J2201、J2205）と、様式６－１（２）・６－２（２）の額を足した計（J2211、J2215）</summary>
    <Fact>
    Public Sub 様式６の３の２_明細と転記元を足す()
        TestDb.Exec("INSERT INTO JISY07031 (NENDO, TCD, HCD, DIV, J204101, J204102, J204501) VALUES ('2023/01/01', 32, 301, 1, 100, 50, 30)")
        TestDb.Exec("INSERT INTO JISY07011 (NENDO, TCD, HCD, DIV, J2021) VALUES ('2023/01/01', 32, 301, 1, 10)")
        TestDb.Exec("INSERT INTO JISY07021 (NENDO, TCD, HCD, DIV, J2031) VALUES ('2023/01/01', 32, 301, 1, 5)")
        ' J2201 = 100 + 50 = 150 and J2211 = 150 + 10 + 5 = 165. J2215 = 30 + 10 + 5 = 45, so both
        ' source amounts go into each total.
        Kousin("J06032更51")
        Assert.Equal(150D, CDec(TestDb.Value("SELECT J2201 FROM JISY07031 WHERE TCD = 32")))
        Assert.Equal(165D, CDec(TestDb.Value("SELECT J2211 FROM JISY07031 WHERE TCD = 32")))
        Assert.Equal(45D, CDec(TestDb.Value("SELECT J2215 FROM JISY07031 WHERE TCD = 32")))
    End Sub

    ''' <summary>JK44B更：交付４－４別紙は様式１の額を写す（J0011 = J0061 + J0065、J0012 = J0081）</summary>
    <Fact>
    Public Sub 交付４の４別紙_様式１から写す()
        TestDb.Exec("INSERT INTO JISY01 (NENDO, TCD, HCD, DIV, J0061, J0065, J0081) VALUES ('2023/01/01', 32, 301, 0, 100, 20, 7)")
        TestDb.Exec("INSERT INTO JISK04B (NENDO, TCD, HCD, DIV) VALUES ('2023/01/01', 32, 301, 0)")
        ' J0011 = 100 + 20 = 120, and J0012 copies the 7.
        Kousin("JK44B更")
        Assert.Equal(120D, CDec(TestDb.Value("SELECT J0011 FROM JISK04B WHERE TCD = 32")))
        Assert.Equal(7D, CDec(TestDb.Value("SELECT J0012 FROM JISK04B WHERE TCD = 32")))
    End Sub

    ''' <summary>J0102CHK：入力の計（J0072）が明細の和と違えば EJ01210 が ×、計 J0071 = J0072 + J0073 － J0074 なら EJ01208 は ○</summary>
    <Fact>
    Public Sub 様式１の２のﾁｪｯｸ_合うものと合わないもの()
        ' J0071 = J0072 = 100 with J0073 and J0074 unset, while the only detail, J0082, is 40.
        TestDb.Exec("INSERT INTO JISY012 (NENDO, TCD, HCD, DIV, J0071, J0072, J0082) VALUES ('2023/01/01', 32, 301, 0, 100, 100, 40)")
        Dim chk As New TALBETRA.ClsCheck
        chk.Open()
        Try
            chk.gﾈﾝﾄﾞ = 年度
            chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 32
            chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301
            ' OUTCNT starts at -1, and the results are read from HJERRW column 0 afterwards.
            chk.OUTCNT = -1
            chk.J0102CHK(0)
        Finally
            chk.Close()
        End Try
        ' Scans rows 6 to 85 of column 0 for the code and reads the mark 240 rows further down.
        ' For example, a code at row 15 has its mark at row 255. First throws if the code is not
        ' found.
        Dim mark = Function(cd As String) chk.HJERRW(Enumerable.Range(6, 80).First(Function(j) chk.HJERRW(j, 0) = cd) + 240, 0)
        Assert.Equal("×", mark("EJ01210"))
        Assert.Equal("○", mark("EJ01208"))
    End Sub

    ''' <summary>JNB0CHK：EJ0B010 は J0011 を統計（JISNC11）の J1012 + J1032 と比べる。J1012 が NULL でも J1032 の値と比べて ○（県 63）</summary>
    <Fact>
    Public Sub 実績年報Bのﾁｪｯｸ_統計の片方がNULLでも残りと比べる()
        ' del runs before the inserts and again in Finally, so the TCD 63 rows do not outlive the
        ' test.
        Dim del = Sub()
                      TestDb.Exec("DELETE FROM JISNB WHERE TCD = 63")
                      TestDb.Exec("DELETE FROM JISNC11 WHERE TCD = 63")
                  End Sub
        del()
        TestDb.Exec("INSERT INTO JISNB (NENDO, TCD, HCD, DIV, J0011) VALUES ('2023/01/01', 63, 301, 0, 5)")
        ' With J1012 NULL and J1032 = 5, J0011 = 5 is compared with 5.
        TestDb.Exec("INSERT INTO JISNC11 (NENDO, TCD, HCD, DIV, J1012, J1032) VALUES ('2023/01/01', 63, 301, 0, NULL, 5)")
        Dim chk As New TALBETRA.ClsCheck
        chk.Open()
        Try
            chk.gﾈﾝﾄﾞ = 年度
            chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 63
            chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301
            chk.OUTCNT = -1
            chk.JNB0CHK(0)
        Finally
            chk.Close()
            del()
        End Try
        ' With a single check run, EJ0B010 sits in row 15 and its mark in row 255, the same
        ' 240-row offset used above.
        Assert.Equal("EJ0B010", chk.HJERRW(15, 0))
        Assert.Equal("○", chk.HJERRW(255, 0))
    End Sub

End Class
