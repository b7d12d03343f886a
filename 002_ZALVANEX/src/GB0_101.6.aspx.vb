' Runs the entry page for table B of the monthly business report. Its buttons check the input,
' save it, copy values between paired boxes, open a formula PDF and return to the menu. Saving
' writes GETUB0 and GETUB02 rows keyed by prefecture number, insurer number, year and month, and
' each UPDATE only matches a row whose UPDCHK still holds the value read earlier. A successful
' save clears the return button's OnClientClick; the return handler reads that empty value as a
' finished entry and any other value as a cancel, which deletes the key rows. Option Strict Off
' lets the code read .Text from Object values and apply Left to non-string values by late binding.
Option Strict Off
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class GB0画101
    Inherits System.Web.UI.Page

    '----------------------------------------------------------------------
    '　UPDATE文（テキスト設定）
    '----------------------------------------------------------------------
    Private Function Sql_Update_Set_02() As String
        ' Builds the GETUB02 update as one literal string. Every box goes through Decimal.Parse,
        ' so an empty or non-numeric box throws FormatException before any SQL exists. The parsed
        ' value's ToString is spliced in unquoted. SET writes the new check value gupdchk(0),
        ' while WHERE requires the current UPDCHK to equal gupdchk(2), so the row changes only if
        ' it still holds that value.
        Dim s = "UPDATE GETUB02 SET "
        s &= " G0B220 =  " & Decimal.Parse(Me.B220.Text).ToString
        s &= ",G0B231 =  " & Decimal.Parse(Me.B231.Text).ToString
        s &= ",G0B232 =  " & Decimal.Parse(Me.B232.Text).ToString
        s &= ",G0B221 =  " & Decimal.Parse(Me.B221.Text).ToString
        s &= ",G0B233 =  " & Decimal.Parse(Me.B233.Text).ToString
        s &= ",G0B246 =  " & Decimal.Parse(Me.B246.Text).ToString
        s &= ",G0B234 =  " & Decimal.Parse(Me.B234.Text).ToString
        s &= ",G0B235 =  " & Decimal.Parse(Me.B235.Text).ToString
        s &= ",G0B293 =  " & Decimal.Parse(Me.B293.Text).ToString
        s &= ",G0B294 =  " & Decimal.Parse(Me.B294.Text).ToString
        s &= ",G0B295 =  " & Decimal.Parse(Me.B295.Text).ToString
        s &= ",G0B305 =  " & Decimal.Parse(Me.B305.Text).ToString
        s &= ",G0B296 =  " & Decimal.Parse(Me.B296.Text).ToString
        s &= ",G0B306 =  " & Decimal.Parse(Me.B306.Text).ToString
        s &= ",G0B473 =  " & Decimal.Parse(Me.B473.Text).ToString
        s &= ",G0B474 =  " & Decimal.Parse(Me.B474.Text).ToString
        s &= ",G0B475 =  " & Decimal.Parse(Me.B475.Text).ToString
        s &= ",G0B476 =  " & Decimal.Parse(Me.B476.Text).ToString
        s &= ",G0B477 =  " & Decimal.Parse(Me.B477.Text).ToString
        s &= ",G0B297 =  " & Decimal.Parse(Me.B297.Text).ToString
        s &= ",G0B298 =  " & Decimal.Parse(Me.B298.Text).ToString
        s &= ",G0B247 =  " & Decimal.Parse(Me.B247.Text).ToString
        s &= ",G0B299 =  " & Decimal.Parse(Me.B299.Text).ToString
        s &= ",G0B301 =  " & Decimal.Parse(Me.B301.Text).ToString
        s &= ",G0B302 =  " & Decimal.Parse(Me.B302.Text).ToString
        s &= ",G0B307 =  " & Decimal.Parse(Me.B307.Text).ToString
        s &= ",G0B308 =  " & Decimal.Parse(Me.B308.Text).ToString
        s &= ",G0B309 =  " & Decimal.Parse(Me.B309.Text).ToString
        s &= ",G0B310 =  " & Decimal.Parse(Me.B310.Text).ToString
        s &= ",G0B318 =  " & Decimal.Parse(Me.B318.Text).ToString
        s &= ",G0B311 =  " & Decimal.Parse(Me.B311.Text).ToString
        s &= ",G0B319 =  " & Decimal.Parse(Me.B319.Text).ToString
        s &= ",G0B300 =  " & Decimal.Parse(Me.B300.Text).ToString
        s &= ",G0B303 =  " & Decimal.Parse(Me.B303.Text).ToString
        s &= ",G0B304 =  " & Decimal.Parse(Me.B304.Text).ToString
        s &= ",G0B312 =  " & Decimal.Parse(Me.B312.Text).ToString
        s &= ",G0B320 =  " & Decimal.Parse(Me.B320.Text).ToString
        s &= ",G0B313 =  " & Decimal.Parse(Me.B313.Text).ToString
        s &= ",G0B322 =  " & Decimal.Parse(Me.B322.Text).ToString
        s &= ",G0B314 =  " & Decimal.Parse(Me.B314.Text).ToString
        s &= ",G0B321 =  " & Decimal.Parse(Me.B321.Text).ToString
        s &= ",G0B323 =  " & Decimal.Parse(Me.B323.Text).ToString
        s &= ",G0B315 =  " & Decimal.Parse(Me.B315.Text).ToString
        s &= ",G0B254 =  " & Decimal.Parse(Me.B254.Text).ToString
        s &= ",G0B255 =  " & Decimal.Parse(Me.B255.Text).ToString
        s &= ",G0B316 =  " & Decimal.Parse(Me.B316.Text).ToString
        s &= ",G0B317 =  " & Decimal.Parse(Me.B317.Text).ToString
        s &= ",G0B259 =  " & Decimal.Parse(Me.B259.Text).ToString
        s &= ",G0B226 =  " & Decimal.Parse(Me.B226.Text).ToString
        s &= ",G0B244 =  " & Decimal.Parse(Me.B244.Text).ToString
        s &= ",G0B229 =  " & Decimal.Parse(Me.B229.Text).ToString
        s &= ",G0B256 =  " & Decimal.Parse(Me.B256.Text).ToString
        s &= ",G0B260 =  " & Decimal.Parse(Me.B260.Text).ToString
        s &= ",G0B257 =  " & Decimal.Parse(Me.B257.Text).ToString
        s &= ",G0B325 =  " & Decimal.Parse(Me.B325.Text).ToString
        s &= ",G0B278 =  " & Decimal.Parse(Me.B278.Text).ToString
        s &= ",G0B279 =  " & Decimal.Parse(Me.B279.Text).ToString
        s &= ",G0B280 =  " & Decimal.Parse(Me.B280.Text).ToString
        s &= ",G0B281 =  " & Decimal.Parse(Me.B281.Text).ToString
        s &= ",G0B282 =  " & Decimal.Parse(Me.B282.Text).ToString
        s &= ",UPDCHK = '" & gupdchk(0) & "'"                               '更新チェック
        s &= "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString            '道府県番号
        s &= "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString                 '保健者番号
        s &= "  and  NENDO = '" & gﾈﾝﾄﾞ & "'"
        s &= "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        s &= " AND UPDCHK = '" & gupdchk(2) & "';"                 '画面チェック用
        Return s
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Saving runs only when Gamen_Check passes. If Data_Update returns False the handler
        ' leaves with OnClientClick untouched, so a later return still takes the cancel path.
        If Gamen_Check() Then
            If Data_Update() = False Then Exit Sub
            ' An empty OnClientClick is the saved marker that 戻るボタン_Click tests before deciding
            ' whether to delete the key rows.
            Me.戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            Me.戻るボタン.Focus()
        End If
    End Sub

    Protected Sub 転記ボタン_Click(sender As Object, e As EventArgs) Handles 転記ボタン.Click
        '転記

        B186.Text = B175.Text
        ' Copies each source box's text into its paired box: B175 to B186, B177 to B188, B220 to
        ' B231, B221 to B233, B310 to B318, B311 to B319 and B313 to B322. The text is copied
        ' without parsing, so a bad value only fails later when saving.
        B188.Text = B177.Text
        B231.Text = B220.Text
        B233.Text = B221.Text
        B318.Text = B310.Text
        B319.Text = B311.Text
        B322.Text = B313.Text
    End Sub
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' A locked screen can only navigate away. Response.Redirect ends the response by default,
        ' so nothing below runs in that case, and an empty gmenu falls back to GMENU11.aspx.
        If pm.gLock = 1 Then
            'ロック中の場合は戻るしかない
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' Empty means the entry was saved, or the property was empty to begin with; any other
        ' value is handled as a cancel.
        If Me.戻るボタン.OnClientClick = "" Then
            Dim ckp As New GanClass
            ' Insurer numbers 1 to 887 go to GS画 with a final argument of 0. Any other number goes
            ' to GSK戻, which receives no insurer number.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                ckp.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                ckp.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, Me.HNM.Text, "事業月報", "入力処理　Ｂ表", "")
        Else        'キャンセル時の処理
            Dim db As OdbcDbIf = New OdbcDbIf
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then

                ' Both deletes sit in one semicolon-separated string and run in a single
                ' ExecuteSql5 call. They remove this year, month, prefecture and insurer's rows
                ' from GETUB0 and GETUB02. For insurer numbers outside 1 to 887 nothing is
                ' deleted.
                Dim Sql = "Delete From GETUB0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                Sql &= "Delete From GETUB02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                ' For April and May, when the first four characters of gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ differ,
                ' the FLG07 flag of 月年有無表 decides; every other case uses FLG02. The rows are
                ' deleted only when Refer2 returns 0 for that flag with DIV = 1.
                If (gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05") And Left(gﾈﾝﾄﾞ, 4) <> Left(gﾈﾝｹﾞﾂ, 4) Then
                    If cm.Refer2("月年有無表", "FLG07", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        db.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
                        ' Finally closes and disposes the connection even if the delete throws,
                        ' and the exception still propagates to the caller.
                        Try
                            db.ExecuteSql5(Sql, -1)
                        Finally
                            db.Disconnect()
                            db.Dispose()
                        End Try
                    End If
                Else
                    If cm.Refer2("月年有無表", "FLG02", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        db.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
                        Try
                            db.ExecuteSql5(Sql, -1)
                        Finally
                            db.Disconnect()
                            db.Dispose()
                        End Try
                    End If
                End If
            End If
            ' The cancel is logged whether or not the delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, Me.HNM.Text, "事業月報", "入力処理　Ｂ表（キャンセル）", "")
        End If
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The same insurer range 1 to 887 picks GB0画101.pdf; other numbers get the S variant.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Window_Open("PDF/GB0画101.pdf", "計算式表示")
        Else
            Window_Open("PDF/GB0画101S.pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Opens pName in a new browser window named pTitle by registering a startup script. Quotes
    ''' inside pName or pTitle are not escaped.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim typeCS As Type = Me.GetType
        Dim cName As String
        Dim cs As ClientScriptManager = Page.ClientScript
        ' A random key name such as Key00042 (i = 42) lets several startup scripts register in one
        ' request, because a repeated type and key would be ignored. Keys range from Key00000 to
        ' Key99998, and two equal draws still collide.
        Dim r As Random = New Random()
        Dim i As Integer = r.Next(99999)
        cName = "Key" + i.ToString("00000")
        cs.RegisterStartupScript(typeCS, cName, "<script type='text/javascript'>" &
                                 "window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim CS As ClientScriptManager = Page.ClientScript
        ' Removing CR, LF and both quote characters keeps pMsg2 from breaking the JavaScript
        ' string literal. pMsg1 is inserted unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' The fixed key Mess1 means only the first alert registered in a request is emitted; later
        ' calls with the same key are ignored.
        CS.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
    ''' <summary>
    ''' GETUB0 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_01(ByRef prm As Object()) As String
        ' The caller gets the filled parameter array back through prm.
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
        ' Each row pairs a GETUB0 column with a value. A TextBox is parsed as Decimal by
        ' Sql_Update_Prm, and anything else, such as the three 備考 strings, is passed as is. Row
        ' order fixes the order of the placeholders and prm entries. The expected old check value
        ' here is gupdchk(1).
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
        ' These six values follow the order of the six ? placeholders. SEL is always 0 and CDATE
        ' comes from the database's now().
        prm = New Object() {gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv, gchkkey}
        Return "INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())"
    End Function

    ''' <summary>
    ''' 表 tbl の項目（列名, テキストボックス＝数値 または 文字列）を更新する UPDATE。値は prm に入る。
    ''' UPDCHK が読んだとき（oldchk）のままの行だけを新しい UPDCHK（gupdchk(0)）にし、その行を返す（0 行は他のユーザが更新済）
    ''' </summary>
    Private Function Sql_Update_Prm(ByVal tbl As String, ByVal 項目(,) As Object, ByVal oldchk As String, ByRef prm As Object()) As String
        ' The UPDATE sits inside a data-modifying WITH clause with RETURNING, so the statement
        ' returns one UPDCHK row per updated row. An empty result means no row matched the keys
        ' with the expected old UPDCHK.
        Dim Sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
        ' The first placeholder is the new check value gupdchk(0).
        Dim p As New List(Of Object) From {gupdchk(0)}
        For i As Integer = 0 To 項目.GetUpperBound(0)
            Sql &= ", " & 項目(i, 0) & " = ?"
            ' A TextBox value is parsed to Decimal through late-bound .Text, so an empty or
            ' non-numeric box throws FormatException here. Other values pass through unchanged.
            p.Add(If(TypeOf 項目(i, 1) Is TextBox, Decimal.Parse(項目(i, 1).Text), 項目(i, 1)))
        Next
        Sql &= " WHERE TCD = ? AND HCD = ? AND NENDO = ? AND TUKI = ? AND UPDCHK = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        ' The five key values follow the item values in the order of the WHERE placeholders. For
        ' example, with 3 items the SQL has 1 + 3 + 5 = 9 placeholders and prm gets 9 values.
        p.AddRange(New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, oldchk})
        prm = p.ToArray
        Return Sql
    End Function

End Class
