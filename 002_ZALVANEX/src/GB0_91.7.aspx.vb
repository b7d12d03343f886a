' Page code for a monthly entry screen that saves numeric text boxes to the GETUB0 and GETUB02
' tables and handles the page's buttons. Update statements read every listed text box with
' Decimal.Parse and test UPDCHK: the WHERE clause needs the check value read earlier (gupdchk(2)
' for GETUB02, gupdchk(1) for GETUB0) and writes gupdchk(0), so a row changed in between is left
' alone. The register button runs Gamen_Check, then Data_Update, and clears 戻るボタン.OnClientClick on
' success. The return button checks that property: empty means a save happened, otherwise it
' deletes the month's GETUB0 and GETUB02 rows before redirecting. The insert builders fill prm in
' the same order as the ? placeholders.
Partial Public Class GB0画91
    Inherits System.Web.UI.Page

#Region " データ更新用SQL文 "
    ''' <summary>
    ''' データ更新用SQL文取得関数
    ''' </summary>
    ''' <returns>
    '''  Update SQL文
    ''' </returns>
    Private Function Sql_Update_Set_02() As String
        Dim mSQL As String

        ' Values are written into the statement text, so every Decimal.Parse below must succeed
        ' first; a blank or non-numeric box throws FormatException and no statement is returned.
        mSQL = "UPDATE GETUB02 SET "

        ' Parsing and then calling ToString normalises the entry under the current culture, e.g.
        ' "1,200" becomes 1200, so only a parsed number reaches the SQL.
        mSQL = mSQL & " G0B220 =  " & Decimal.Parse(B220.Text).ToString
        mSQL = mSQL & ",G0B231 =  " & Decimal.Parse(B231.Text).ToString
        mSQL = mSQL & ",G0B232 =  " & Decimal.Parse(B232.Text).ToString
        mSQL = mSQL & ",G0B221 =  " & Decimal.Parse(B221.Text).ToString
        mSQL = mSQL & ",G0B233 =  " & Decimal.Parse(B233.Text).ToString
        mSQL = mSQL & ",G0B246 =  " & Decimal.Parse(B246.Text).ToString
        mSQL = mSQL & ",G0B234 =  " & Decimal.Parse(B234.Text).ToString
        mSQL = mSQL & ",G0B235 =  " & Decimal.Parse(B235.Text).ToString
        mSQL = mSQL & ",G0B293 =  " & Decimal.Parse(B293.Text).ToString
        mSQL = mSQL & ",G0B294 =  " & Decimal.Parse(B294.Text).ToString
        mSQL = mSQL & ",G0B295 =  " & Decimal.Parse(B295.Text).ToString
        mSQL = mSQL & ",G0B305 =  " & Decimal.Parse(B305.Text).ToString                     '割復元
        mSQL = mSQL & ",G0B296 =  " & Decimal.Parse(B296.Text).ToString
        mSQL = mSQL & ",G0B306 =  " & Decimal.Parse(B306.Text).ToString                     '超粗大
        mSQL = mSQL & ",G0B473 =  " & Decimal.Parse(B473.Text).ToString
        mSQL = mSQL & ",G0B474 =  " & Decimal.Parse(B474.Text).ToString
        mSQL = mSQL & ",G0B475 =  " & Decimal.Parse(B475.Text).ToString
        mSQL = mSQL & ",G0B297 =  " & Decimal.Parse(B297.Text).ToString
        mSQL = mSQL & ",G0B298 =  " & Decimal.Parse(B298.Text).ToString
        mSQL = mSQL & ",G0B247 =  " & Decimal.Parse(B247.Text).ToString
        mSQL = mSQL & ",G0B299 =  " & Decimal.Parse(B299.Text).ToString
        mSQL = mSQL & ",G0B301 =  " & Decimal.Parse(B301.Text).ToString
        mSQL = mSQL & ",G0B302 =  " & Decimal.Parse(B302.Text).ToString
        mSQL = mSQL & ",G0B307 =  " & Decimal.Parse(B307.Text).ToString
        mSQL = mSQL & ",G0B308 =  " & Decimal.Parse(B308.Text).ToString
        mSQL = mSQL & ",G0B309 =  " & Decimal.Parse(B309.Text).ToString
        mSQL = mSQL & ",G0B310 =  " & Decimal.Parse(B310.Text).ToString
        mSQL = mSQL & ",G0B318 =  " & Decimal.Parse(B318.Text).ToString                     '業用プ
        mSQL = mSQL & ",G0B311 =  " & Decimal.Parse(B311.Text).ToString
        mSQL = mSQL & ",G0B319 =  " & Decimal.Parse(B319.Text).ToString                     '市町紙
        mSQL = mSQL & ",G0B300 =  " & Decimal.Parse(B300.Text).ToString
        mSQL = mSQL & ",G0B303 =  " & Decimal.Parse(B303.Text).ToString
        mSQL = mSQL & ",G0B304 =  " & Decimal.Parse(B304.Text).ToString
        mSQL = mSQL & ",G0B312 =  " & Decimal.Parse(B312.Text).ToString
        mSQL = mSQL & ",G0B320 =  " & Decimal.Parse(B320.Text).ToString                     '業用紙
        mSQL = mSQL & ",G0B313 =  " & Decimal.Parse(B313.Text).ToString
        mSQL = mSQL & ",G0B322 =  " & Decimal.Parse(B322.Text).ToString                     '合計
        mSQL = mSQL & ",G0B314 =  " & Decimal.Parse(B314.Text).ToString
        mSQL = mSQL & ",G0B321 =  " & Decimal.Parse(B321.Text).ToString
        mSQL = mSQL & ",G0B323 =  " & Decimal.Parse(B323.Text).ToString                     '有価
        mSQL = mSQL & ",G0B315 =  " & Decimal.Parse(B315.Text).ToString
        mSQL = mSQL & ",G0B254 =  " & Decimal.Parse(B254.Text).ToString
        mSQL = mSQL & ",G0B255 =  " & Decimal.Parse(B255.Text).ToString
        mSQL = mSQL & ",G0B316 =  " & Decimal.Parse(B316.Text).ToString
        mSQL = mSQL & ",G0B317 =  " & Decimal.Parse(B317.Text).ToString
        mSQL = mSQL & ",G0B259 =  " & Decimal.Parse(B259.Text).ToString
        mSQL = mSQL & ",G0B226 =  " & Decimal.Parse(B226.Text).ToString
        mSQL = mSQL & ",G0B244 =  " & Decimal.Parse(B244.Text).ToString
        mSQL = mSQL & ",G0B229 =  " & Decimal.Parse(B229.Text).ToString
        mSQL = mSQL & ",G0B256 =  " & Decimal.Parse(B256.Text).ToString
        mSQL = mSQL & ",G0B260 =  " & Decimal.Parse(B260.Text).ToString
        mSQL = mSQL & ",G0B257 =  " & Decimal.Parse(B257.Text).ToString
        mSQL = mSQL & ",G0B325 =  " & Decimal.Parse(B325.Text).ToString
        mSQL = mSQL & ",G0B278 =  " & Decimal.Parse(B278.Text).ToString
        mSQL = mSQL & ",G0B279 =  " & Decimal.Parse(B279.Text).ToString
        mSQL = mSQL & ",G0B280 =  " & Decimal.Parse(B280.Text).ToString
        mSQL = mSQL & ",G0B281 =  " & Decimal.Parse(B281.Text).ToString
        mSQL = mSQL & ",G0B282 =  " & Decimal.Parse(B282.Text).ToString
        ' The new check value is set in the same statement that tests the old one at the end of
        ' the WHERE clause, so the check and the write happen in one update.
        mSQL = mSQL & ",UPDCHK = '" & gupdchk(0) & "'"

        ' TCD and HCD are written as bare numbers, while NENDO and TUKI are quoted as text.
        mSQL = mSQL & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        mSQL = mSQL & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        mSQL = mSQL & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'"
        mSQL = mSQL & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        ' Only a row whose UPDCHK still equals gupdchk(2) is updated; if another save has changed
        ' it, the statement matches no row. The trailing semicolon lets the text be joined with
        ' other statements.
        mSQL = mSQL & " AND UPDCHK = '" & gupdchk(2) & "';"

        Return mSQL
    End Function
#End Region

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        ' Runs Data_Check only; nothing is written to the database here.
        Call Data_Check()

    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        'データチェック
        If Gamen_Check() = True Then
            ' When Data_Update returns False the handler exits before OnClientClick is cleared, so
            ' the return button still treats leaving as a cancel and deletes the month's rows.
            If Data_Update() = False Then Exit Sub
            戻るボタン.OnClientClick = ""
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Insurer numbers 1 to 887 get GB0画91.pdf; any other number, including 0, gets the S
        ' variant.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Call Window_Open("PDF/GB0画91.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GB0画91S.pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        'メニュー画面からの遷移の場合
        If pm.gLock = 1 Then
            ' When pm.gLock is 1 the page leaves at once; Response.Redirect with one argument ends
            ' the response, so neither the log nor the deletes below run. An empty gmenu falls
            ' back to GMENU11.aspx.
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty OnClientClick is the mark left by a successful register click; any other value
        ' makes this visit a cancel.
        If 戻るボタン.OnClientClick = "" Then
            Dim gs As New GanClass
            ' Uses the same 1 to 887 split as 仕様ボタン_Click to choose between GS画 and GSK戻.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                gs.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                gs.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表", "")
        Else
            '入力値 取消時の処理
            Dim db As New OdbcDbIf  'ODBCインターフェース生成

            ' Rows are deleted only for insurer numbers 1 to 887; other numbers go straight to the
            ' cancel log.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Dim msql As String

                ' Both DELETE statements share one string, separated by semicolons, and go out in
                ' a single ExecuteSql5 call, so GETUB0 and GETUB02 lose this month's rows
                ' together.
                msql = "Delete From GETUB0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "'"
                msql = msql & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                msql = msql & "Delete From GETUB02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "'"
                msql = msql & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

                '年度末の４月５月データ
                If (gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05") And Left(gﾈﾝﾄﾞ, 4) <> Left(gﾈﾝｹﾞﾂ, 4) Then
                    ' April or May of a month whose first four characters differ from the fiscal
                    ' year's is checked against FLG07; any other month is checked against FLG02.
                    ' The rows are deleted only when cm.Refer2 returns 0, and any other result
                    ' keeps them.
                    If cm.Refer2("月年有無表", "FLG07", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        ' The connection is opened only when a delete will run, and the Finally
                        ' closes and disposes it even if ExecuteSql5 throws.
                        db.Connect("kokuho", "kokuho", "kokuho", -1)       'ODBCデータベースへのオープン
                        Try
                            db.ExecuteSql5(msql, -1)                   'データの更新
                        Finally
                            db.Disconnect()                            'ODBCデータベースへクローズ
                            db.Dispose()
                        End Try
                    End If
                Else
                    If cm.Refer2("月年有無表", "FLG02", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        db.Connect("kokuho", "kokuho", "kokuho", -1)       'ODBCデータベースへのオープン
                        Try
                            db.ExecuteSql5(msql, -1)                   'データの更新
                        Finally
                            db.Disconnect()                            'ODBCデータベースへクローズ
                            db.Dispose()
                        End Try
                    End If
                End If

            End If
            ' This cancel entry is logged for every insurer number, including those where nothing
            ' was deleted.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表（キャンセル）", "")
        End If
        'メニュー画面からの遷移の場合
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
            Exit Sub
        Else
            Response.Redirect(gmenu)
            Exit Sub
        End If
    End Sub

    Protected Sub 転記ボタン_Click(sender As Object, e As EventArgs) Handles 転記ボタン.Click
        ' Copies seven boxes into their partners as text only, with no parsing or saving. B231,
        ' B233, B318, B319 and B322 are GETUB02 columns and B186 and B188 are GETUB0 columns, so
        ' the next register click stores the copied values.
        B186.Text = B175.Text
        B188.Text = B177.Text
        B231.Text = B220.Text
        B233.Text = B221.Text
        B318.Text = B310.Text
        B319.Text = B311.Text
        B322.Text = B313.Text
    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim rInt As New System.Random
        ' Next(99999) gives 0 to 99998, formatted as e.g. "Key00042", so several scripts can be
        ' registered in one response; a repeated key is ignored by RegisterStartupScript. pTitle
        ' is also the window name, so a second open with the same title reuses that window.
        Dim mWindowName As Integer = rInt.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & mWindowName.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both quote kinds are removed so the message cannot end the JavaScript
        ' string. Because the key "Mess1" is fixed, only the first alert registered in a response
        ' is shown.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
    ''' <summary>
    ''' GETUB0 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_01(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUB0", prm)
    End Function

    ''' <summary>
    ''' GETUB02 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_02(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUB02", prm)
    End Function

    ''' <summary>
    ''' GETUB0 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01(ByRef prm As Object()) As String
        ' Each pair holds a column name and its source. A TextBox source is parsed to Decimal,
        ' while the three 備考 entries pass their Text as strings. GETUB0 is matched on gupdchk(1),
        ' whereas Sql_Update_Set_02 tests gupdchk(2) for GETUB02.
        Return Sql_Update_Prm("GETUB0", New Object(,) {
            {"G0B174", B174},
            {"G0B071", B71},
            {"G0B072", B72},
            {"G0B175", B175},
            {"G0B186", B186},
            {"G0B073", B73},
            {"G0B021", B21},
            {"G0B187", B187},
            {"G0B074", B74},
            {"G0B176", B176},
            {"G0B075", B75},
            {"G0B177", B177},
            {"G0B188", B188},
            {"G0B152", B152},
            {"G0B022", B22},
            {"G0B189", B189},
            {"G0B154", B154},
            {"G0B023", B23},
            {"G0B190", B190},
            {"G0B077", B77},
            {"G0B030", B30},
            {"G0B078", B78},
            {"G0B079", B79},
            {"G0B080", B80},
            {"G0B081", B81},
            {"G0B082", B82},
            {"G0B207", B207},
            {"G0B156", B156},
            {"G0B083", B83},
            {"G0B033", B33},
            {"G0B084", B84},
            {"G0B208", B208},
            {"G0B210", B210},
            {"G0B085", B85},
            {"G0B209", B209},
            {"G0B211", B211},
            {"GYB4_2", YB4_2},
            {"GYB5_2", YB5_2},
            {"GYB6_2", YB6_2},
            {"G0B035", B35},
            {"G0B037", B37},
            {"G0B039", B39},
            {"G0B090", B90},
            {"G0B091", B91},
            {"G0B093", B93},
            {"G0B201", B201},
            {"G0B036", B36},
            {"G0B185", B185},
            {"G0B038", B38},
            {"G0B094", B94},
            {"G0B040", B40},
            {"G0B092", B92},
            {"G0B095", B95},
            {"G0B041", B41},
            {"G0B042", B42},
            {"G0B043", B43},
            {"G0B044", B44},
            {"G0B096", B96},
            {"G0B097", B97},
            {"G0B098", B98},
            {"G0B099", B99},
            {"G0B100", B100},
            {"G0B101", B101},
            {"G0B102", B102},
            {"G0B103", B103},
            {"G0B104", B104},
            {"G0B105", B105},
            {"G0B106", B106},
            {"G0B107", B107},
            {"G0B108", B108},
            {"G0B109", B109},
            {"G0B110", B110},
            {"G0B111", B111},
            {"G0B112", B112},
            {"G0B113", B113},
            {"G0B114", B114},
            {"G0B115", B115},
            {"G0B116", B116},
            {"G0B117", B117},
            {"G0B118", B118},
            {"G0B119", B119},
            {"G0B120", B120},
            {"G0B121", B121},
            {"G0B122", B122},
            {"G0B123", B123},
            {"G0B124", B124},
            {"G0B125", B125},
            {"G0B126", B126},
            {"G0B127", B127},
            {"G0B128", B128},
            {"G0B129", B129},
            {"G0B130", B130},
            {"G0B131", B131},
            {"G0B132", B132},
            {"G0B133", B133},
            {"G0B134", B134},
            {"G0B135", B135},
            {"G0B136", B136},
            {"G0B137", B137},
            {"G0B138", B138},
            {"G0B159", B159},
            {"G0B160", B160},
            {"G0B161", B161},
            {"G0B162", B162},
            {"G0B163", B163},
            {"G0B139", B139},
            {"G0B140", B140},
            {"G0B141", B141},
            {"G0B142", B142},
            {"G0B143", B143},
            {"RITU01", B率1},
            {"RITU02", B率2},
            {"RITU03", B率3},
            {"GYB7_1", YB7_1},
            {"GYB7_2", YB7_2},
            {"GYB8_1", YB8_1},
            {"GYB8_2", YB8_2},
            {"GYB9_1", YB9_1},
            {"MSG101", 備考01.Text},
            {"MSG102", 備考02.Text},
            {"MSG103", 備考03.Text}}, gupdchk(1), prm)
    End Function

    ''' <summary>
    ''' 表 tbl にキー行（年度・年月・都道府県・保険者・区分・チェックキー）を追加する INSERT。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Prm(ByVal tbl As String, ByRef prm As Object()) As String
        ' The order matches the six ? marks: year, month, TCD, HCD, gdiv, gchkkey. SEL and CDATE
        ' are fixed in the SQL text as 0 and now(), and any array passed in is replaced.
        prm = New Object() {gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv, gchkkey}
        Return "INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())"
    End Function

    ''' <summary>
    ''' 表 tbl の項目（列名, テキストボックス＝数値 または 文字列）を更新する UPDATE。値は prm に入る。
    ''' UPDCHK が読んだとき（oldchk）のままの行だけを新しい UPDCHK（gupdchk(0)）にし、その行を返す（0 行は他のユーザが更新済）
    ''' </summary>
    Private Function Sql_Update_Prm(ByVal tbl As String, ByVal 項目(,) As Object, ByVal oldchk As String, ByRef prm As Object()) As String
        ' The UPDATE runs inside a WITH clause whose RETURNING rows feed the outer SELECT, so the
        ' caller sees one UPDCHK per row actually changed.
        Dim Sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
        ' Placeholders are positional, so p must follow the order of the ? marks: the new UPDCHK
        ' first, then one value per column in array order, then the five WHERE values.
        Dim p As New List(Of Object) From {gupdchk(0)}
        For i As Integer = 0 To 項目.GetUpperBound(0)
            Sql &= ", " & 項目(i, 0) & " = ?"
            ' .Text is a late-bound call on Object. A blank TextBox throws FormatException here,
            ' before any SQL runs. Any other source, such as a string, is passed through
            ' unchanged.
            p.Add(If(TypeOf 項目(i, 1) Is TextBox, Decimal.Parse(項目(i, 1).Text), 項目(i, 1)))
        Next
        Sql &= " WHERE TCD = ? AND HCD = ? AND NENDO = ? AND TUKI = ? AND UPDCHK = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        ' The WHERE values are TCD, HCD, NENDO, TUKI and the old check value; for example, two
        ' columns give 1 + 2 + 5 = 8 parameters.
        p.AddRange(New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, oldchk})
        prm = p.ToArray
        Return Sql
    End Function

End Class
