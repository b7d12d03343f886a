' Drives the rule classes behind the form 7 to 11 entry screens directly against the test
' database. Each test builds its own rows for prefecture 33 and reads the outcome back with SQL.
' The constructor runs before every test: it clears prefecture 33 from the form and error tables
' and gives the insurer master three insurers marked SEL = 1, two in the 1 to 299 range and one
' outside it. Each test opens its class, sets the year, prefecture and insurer fields, calls the
' rule methods in order and closes before asserting.
Imports TALBETRA

''' <summary>
''' 様式７～１１の入力画面が使う規則（ClsMaej の行の準備、ClsKousin の附表合計、ClsCheck のﾁｪｯｸ）を、
''' テスト DB の岡山県（33）の 2024 年度の行で直接動かす。
''' </summary>
<Collection("TALBETRA")>
Public Class FormsBRuleTests

    ''' <summary>
    ''' Fiscal year as the code stores it, January 1 of 2024, matching the '2024/01/01' NENDO
    ''' literals in the inserted rows.
    ''' </summary>
    Private ReadOnly nendo As New Date(2024, 1, 1)

    Public Sub New()
        ' Emptying these four tables first means counts and sums see only what the current test
        ' inserts.
        For Each t As String In {"JISY082", "JISY08F11A", "JISY08F12A", "HJERR"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 33")
        Next
        ' The three insurer numbers are cleared in every prefecture, so the insert below cannot
        ' collide with leftover rows elsewhere.
        TestDb.Exec("DELETE FROM 保険者マスタ WHERE TCD = 33 OR HCD IN (133, 134, 333)")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM, SEL) VALUES (33, 133, 'a', 1), (33, 134, 'b', 1), (33, 333, 'c', 1)")
    End Sub

    ''' <summary>JIS前：選択した市（1～299）ごとに行がなければ１行作る（組合 333 は範囲外）。２度目は何も足さない</summary>
    <Fact>
    Public Sub 行の準備は範囲の保険者に一度だけ()
        Dim mae As New ClsMaej
        mae.Open()
        ' With 1 to 299 as the range, 133 and 134 get a row and 333 does not, which gives the
        ' count of 2; the repeated call shows that no duplicate is added.
        mae.JIS前("JISY082", nendo, 33, 133, 0, 1, 1, 299)
        mae.JIS前("JISY082", nendo, 33, 133, 0, 1, 1, 299)
        mae.Close()
        Assert.Equal(2, CInt(TestDb.Value("SELECT COUNT(*) FROM JISY082 WHERE TCD = 33")))
        ' This is the same key the check test inserts for insurer 133; the 134 row there differs
        ' only in the insurer digits.
        Assert.Equal("20240000003313300", TestDb.Value("SELECT CHKKEY FROM JISY082 WHERE TCD = 33 AND HCD = 133"))
    End Sub

    ''' <summary>附表の合計（J07015F更2）：明細を DIV 15 行ずつの組で合計表の組ごとの欄に入れる。gikbn1 = 0 は画面の保険者だけ</summary>
    <Fact>
    Public Sub 附表の明細を組ごとに合計する()
        ' Detail rows fall into groups of 15 DIV values. DIV 3 and 14 are in group 1, giving J1501
        ' = 10 + 5 = 15 and J1508 = 2. DIV 16 is in group 2, giving J2501 = 7. DIV 46 is in group
        ' 4, giving J4509 = 4. The 99 on insurer 134 must not reach any total.
        TestDb.Exec("INSERT INTO JISY08F11A (NENDO, TCD, HCD, DIV, J0011, J0018, J0019) VALUES ('2024/01/01', 33, 133, 3, 10, 0, 0)," &
                    " ('2024/01/01', 33, 133, 14, 5, 2, 0), ('2024/01/01', 33, 133, 16, 7, 0, 0), ('2024/01/01', 33, 133, 46, 0, 0, 4)," &
                    " ('2024/01/01', 33, 134, 1, 99, 0, 0)")
        ' Seeding -1 lets the last assertion show that insurer 134's total row was left untouched.
        TestDb.Exec("INSERT INTO JISY08F12A (NENDO, TCD, HCD, J1501) VALUES ('2024/01/01', 33, 133, -1), ('2024/01/01', 33, 134, -1)")
        Dim kou As New ClsKousin
        kou.Open()
        kou.gﾈﾝﾄﾞ = nendo
        kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 33
        kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 133
        kou.J07015F更2(0)
        kou.Close()
        Dim sums As DataTable = Nothing
        Using d As New NORRABEX.OdbcDbIf
            ' The four totals are read as one row, so a single assertion compares them in the
            ' selected order.
            d.Connect("kokuho", "kokuho", "kokuho", -1)
            sums = d.ExecuteParam("SELECT J1501, J1508, J2501, J4509 FROM JISY08F12A WHERE TCD = 33 AND HCD = 133")
        End Using
        Assert.Equal({15D, 2D, 7D, 4D}, sums.Rows(0).ItemArray.Select(Function(v) CDec(v)).ToArray)
        Assert.Equal(-1D, CDec(TestDb.Value("SELECT J1501 FROM JISY08F12A WHERE TCD = 33 AND HCD = 134")))
    End Sub

    ''' <summary>
    ''' 様式７－１（５）のﾁｪｯｸ（J07015CHK、選択した保険者）：J0021 は附表の合計 J1501 と同じなら○、違えば×（EJ71502）。
    ''' J0012 / J0011 は 0.60～0.79 なら○、外れると△（EJ71567）
    ''' </summary>
    <Fact>
    Public Sub 様式と附表の合計の突合と割合のチェック()
        ' J0021 is 300 and 250 against a J1501 total of 300 for both. J0012 / J0011 is 70 / 100 =
        ' 0.70 and 50 / 100 = 0.50. So insurer 133 passes both checks and 134 fails both.
        TestDb.Exec("INSERT INTO JISY082 (NENDO, TCD, HCD, DIV, CHKKEY, J0001, J0011, J0012, J0021) VALUES" &
                    " ('2024/01/01', 33, 133, 0, '20240000003313300', 0, 100, 70, 300), ('2024/01/01', 33, 134, 0, '20240000003313400', 0, 100, 50, 250)")
        TestDb.Exec("INSERT INTO JISY08F12A (NENDO, TCD, HCD, J1501) VALUES ('2024/01/01', 33, 133, 300), ('2024/01/01', 33, 134, 300)")
        TestDb.Exec("DELETE FROM HJERRMST WHERE NENDO = '2024/01/01' AND ERRCD IN ('EJ71502', 'EJ71567')")
        ' The message texts are passed as parameters; the last assertion shows that the EJ71502
        ' text is copied into the result row.
        TestDb.Exec("INSERT INTO HJERRMST (NENDO, ERRCD, LEVEL, 対象項目, ﾁｪｯｸ内容) VALUES ('2024/01/01', 'EJ71502', 1, 'J0021', ?), ('2024/01/01', 'EJ71567', 2, 'J0012', ?)",
                    "附表の合計と一致", "割合の確認")
        Dim c As New ClsCheck
        c.Open()
        c.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 33
        c.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 133
        c.gﾈﾝﾄﾞ = nendo
        c.gﾈﾝｹﾞﾂ = New Date(2025, 3, 1)
        ' The test calls these three methods in this order before reading HJERR, where the marks
        ' end up.
        c.HJERRW削2()
        ' Argument 1 checks the selected insurers, and the constructor set SEL = 1 on both, so
        ' both get result rows.
        c.J07015CHK(1)
        c.HJERR作(80)
        c.Close()
        Dim mark = Function(hcd As Integer, code As String) TestDb.Value("SELECT 正誤 FROM HJERR WHERE TCD = 33 AND HCD = ? AND ERRCD = ?", hcd, code)
        Assert.Equal("○", mark(133, "EJ71502"))
        Assert.Equal("×", mark(134, "EJ71502"))
        Assert.Equal("○", mark(133, "EJ71567"))
        Assert.Equal("△", mark(134, "EJ71567"))
        Assert.Equal("附表の合計と一致", TestDb.Value("SELECT ﾁｪｯｸ内容 FROM HJERR WHERE TCD = 33 AND HCD = 134 AND ERRCD = 'EJ71502'"))
    End Sub

    ''' <summary>
    ''' 附表の事業名（J07032F更1・J07046F更1、県 65）：事業名に引用符があっても J0010 に写し、処理は止まらない
    ''' </summary>
    <Fact>
    Public Sub 附表の更新は引用符を含む事業名も写す()
        ' Prefecture 65 is used so the constructor's cleanup of 33 does not touch these rows; this
        ' test clears them itself.
        For Each t As String In {"JISY08F111", "JISY08F41", "JISY08F41B", "保険者マスタ"}
            TestDb.Exec("DELETE FROM " & t & " WHERE TCD = 65")
        Next
        TestDb.Exec("DELETE FROM 附表事業名 WHERE CD = '650101'")
        TestDb.Exec("INSERT INTO 保険者マスタ (TCD, HCD, HNM, SEL) VALUES (65, 165, 'a', 1)")
        ' The apostrophe in the name tests that the value reaches J0010 unbroken through both
        ' updates.
        TestDb.Exec("INSERT INTO 附表事業名 (NENDO, CD, 中名称, 区分, 調整率) VALUES ('2024/01/01', '650101', ?, 2, 1)", "O'Hara")
        TestDb.Exec("INSERT INTO JISY08F111 (NENDO, TCD, HCD, DIV, J0001) VALUES ('2024/01/01', 65, 165, 1, '650101')")
        TestDb.Exec("INSERT INTO JISY08F41 (NENDO, TCD, HCD, DIV, J0001, J0010) VALUES ('2024/01/01', 65, 165, 1, '650101', ?)", "O'Hara")
        TestDb.Exec("INSERT INTO JISY08F41B (NENDO, TCD, HCD, DIV) VALUES ('2024/01/01', 65, 165, 1)")
        Dim kou As New ClsKousin
        kou.Open()
        kou.gﾈﾝﾄﾞ = nendo
        kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 65
        kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 165
        ' Finally makes sure Close runs even if an update throws, before the assertions decide the
        ' outcome.
        Try
            kou.J07032F更1(0)
            kou.J07046F更1(0)
        Finally
            kou.Close()
        End Try
        Assert.Equal("O'Hara", TestDb.Value("SELECT J0010 FROM JISY08F111 WHERE TCD = 65 AND HCD = 165"))
        Assert.Equal("O'Hara", TestDb.Value("SELECT J0010 FROM JISY08F41B WHERE TCD = 65 AND HCD = 165"))
        ' Removes the shared name row so that later tests do not see it.
        TestDb.Exec("DELETE FROM 附表事業名 WHERE CD = '650101'")
    End Sub

End Class
