' Code-behind for an ASP.NET input page that edits one record, split across tables GETUB0 and
' GETUB02, keyed by TCD, HCD, NENDO and TUKI. The update statements use UPDCHK as a version check:
' each statement matches only while UPDCHK still holds an earlier value from gupdchk, and sets it
' to gupdchk(0). The register button saves through Gamen_Check and Data_Update, then clears the
' back button's OnClientClick. The back handler reads that property to choose between a saved path
' and a cancel path, and the cancel path can delete the rows for the key. The other handlers copy
' fields between paired boxes, open a formula PDF, or show the check result.
Imports System.Data.Odbc

Partial Public Class GB0画81
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds a literal UPDATE for GETUB02 by concatenation; each box goes through Decimal.Parse,
    ''' so empty or non-numeric text throws FormatException before any SQL is returned.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Dim Sql As String

        Sql = "UPDATE GETUB02 SET "
        ' Parsing and then ToString normalises the text, for example " 12.50" becomes "12.50", so
        ' only numeric text reaches the SQL.
        Sql = Sql & " G0B220 =  " & Decimal.Parse(B220.Text).ToString
        Sql = Sql & ",G0B231 =  " & Decimal.Parse(B231.Text).ToString
        Sql = Sql & ",G0B232 =  " & Decimal.Parse(B232.Text).ToString
        Sql = Sql & ",G0B221 =  " & Decimal.Parse(B221.Text).ToString
        Sql = Sql & ",G0B233 =  " & Decimal.Parse(B233.Text).ToString
        Sql = Sql & ",G0B246 =  " & Decimal.Parse(B246.Text).ToString
        Sql = Sql & ",G0B234 =  " & Decimal.Parse(B234.Text).ToString
        Sql = Sql & ",G0B235 =  " & Decimal.Parse(B235.Text).ToString
        Sql = Sql & ",G0B293 =  " & Decimal.Parse(B293.Text).ToString
        Sql = Sql & ",G0B294 =  " & Decimal.Parse(B294.Text).ToString
        Sql = Sql & ",G0B295 =  " & Decimal.Parse(B295.Text).ToString
        Sql = Sql & ",G0B305 =  " & Decimal.Parse(B305.Text).ToString
        Sql = Sql & ",G0B296 =  " & Decimal.Parse(B296.Text).ToString
        Sql = Sql & ",G0B306 =  " & Decimal.Parse(B306.Text).ToString
        Sql = Sql & ",G0B473 =  " & Decimal.Parse(B473.Text).ToString
        Sql = Sql & ",G0B297 =  " & Decimal.Parse(B297.Text).ToString
        Sql = Sql & ",G0B298 =  " & Decimal.Parse(B298.Text).ToString
        Sql = Sql & ",G0B247 =  " & Decimal.Parse(B247.Text).ToString
        Sql = Sql & ",G0B299 =  " & Decimal.Parse(B299.Text).ToString
        Sql = Sql & ",G0B301 =  " & Decimal.Parse(B301.Text).ToString
        Sql = Sql & ",G0B302 =  " & Decimal.Parse(B302.Text).ToString
        Sql = Sql & ",G0B307 =  " & Decimal.Parse(B307.Text).ToString
        Sql = Sql & ",G0B308 =  " & Decimal.Parse(B308.Text).ToString
        Sql = Sql & ",G0B309 =  " & Decimal.Parse(B309.Text).ToString
        Sql = Sql & ",G0B310 =  " & Decimal.Parse(B310.Text).ToString
        Sql = Sql & ",G0B318 =  " & Decimal.Parse(B318.Text).ToString
        Sql = Sql & ",G0B311 =  " & Decimal.Parse(B311.Text).ToString
        Sql = Sql & ",G0B319 =  " & Decimal.Parse(B319.Text).ToString
        Sql = Sql & ",G0B300 =  " & Decimal.Parse(B300.Text).ToString
        Sql = Sql & ",G0B303 =  " & Decimal.Parse(B303.Text).ToString
        Sql = Sql & ",G0B304 =  " & Decimal.Parse(B304.Text).ToString
        Sql = Sql & ",G0B312 =  " & Decimal.Parse(B312.Text).ToString
        Sql = Sql & ",G0B320 =  " & Decimal.Parse(B320.Text).ToString
        Sql = Sql & ",G0B313 =  " & Decimal.Parse(B313.Text).ToString
        Sql = Sql & ",G0B322 =  " & Decimal.Parse(B322.Text).ToString
        Sql = Sql & ",G0B314 =  " & Decimal.Parse(B314.Text).ToString
        Sql = Sql & ",G0B321 =  " & Decimal.Parse(B321.Text).ToString
        Sql = Sql & ",G0B323 =  " & Decimal.Parse(B323.Text).ToString
        Sql = Sql & ",G0B315 =  " & Decimal.Parse(B315.Text).ToString
        Sql = Sql & ",G0B254 =  " & Decimal.Parse(B254.Text).ToString
        Sql = Sql & ",G0B255 =  " & Decimal.Parse(B255.Text).ToString
        Sql = Sql & ",G0B316 =  " & Decimal.Parse(B316.Text).ToString
        Sql = Sql & ",G0B317 =  " & Decimal.Parse(B317.Text).ToString
        Sql = Sql & ",G0B259 =  " & Decimal.Parse(B259.Text).ToString
        Sql = Sql & ",G0B226 =  " & Decimal.Parse(B226.Text).ToString
        Sql = Sql & ",G0B244 =  " & Decimal.Parse(B244.Text).ToString
        Sql = Sql & ",G0B229 =  " & Decimal.Parse(B229.Text).ToString
        Sql = Sql & ",G0B256 =  " & Decimal.Parse(B256.Text).ToString
        Sql = Sql & ",G0B260 =  " & Decimal.Parse(B260.Text).ToString
        Sql = Sql & ",G0B257 =  " & Decimal.Parse(B257.Text).ToString
        Sql = Sql & ",G0B325 =  " & Decimal.Parse(B325.Text).ToString
        Sql = Sql & ",G0B278 =  " & Decimal.Parse(B278.Text).ToString
        Sql = Sql & ",G0B279 =  " & Decimal.Parse(B279.Text).ToString
        Sql = Sql & ",G0B280 =  " & Decimal.Parse(B280.Text).ToString
        Sql = Sql & ",G0B281 =  " & Decimal.Parse(B281.Text).ToString
        Sql = Sql & ",G0B282 =  " & Decimal.Parse(B282.Text).ToString
        ' The new version value is written in the same statement that tests the old one
        ' (gupdchk(2)), so if another session has changed UPDCHK the statement matches zero rows.
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' TCD and HCD go in unquoted, and NENDO and TUKI go in as quoted strings.
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(2) & "';"

        Return Sql

    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Call Data_Check()

    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        ' Data_Update runs only after Gamen_Check passes; if it returns False, OnClientClick is
        ' left unchanged, so a later back click still takes the cancel path.
        If Me.Gamen_Check = True Then
            If Data_Update() = False Then Exit Sub
            '戻る時の処理の追加
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' HCD values in the range 1 to 887 get GB0画81.pdf and all others get the S variant; the
        ' back handler uses the same range split.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Call Window_Open("PDF/GB0画81.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GB0画81S.pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1 the page leaves at once; Response.Redirect with one argument ends the
        ' response, so nothing below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' Saved path: after a successful register, G hands off for HCD 1 to 887 (GS画) or otherwise
        ' by TCD and month (GSK戻), and then the entry is logged.
        If 戻るボタン.OnClientClick = "" Then
            Dim G As New GanClass
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Call G.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                Call G.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If
            '                                                                               処理名取得のため
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表", "")
        Else
            Dim D As New OdbcDbIf
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                ' Both DELETE statements are joined with ";" and sent in one ExecuteSql5 call,
                ' removing the rows of both tables for this key; this happens only inside the 1 to
                ' 887 HCD range.
                Dim sql As String = "Delete From GETUB0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                sql = sql & "Delete From GETUB02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                '                                              確報時は事業月報入力済の物をキャンセルした場合には月年を元に戻す
                If (gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05") And modString.Left(gﾈﾝﾄﾞ, 4) <> modString.Left(gﾈﾝｹﾞﾂ, 4) Then
                    '                                                                                       確報
                    If cm.Refer2("月年有無表", "FLG07", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        ' Path chosen when the month of gﾈﾝｹﾞﾂ is 04 or 05 and its first four
                        ' characters differ from those of gﾈﾝﾄﾞ. For example, month 05 whose year
                        ' prefix is one above gﾈﾝﾄﾞ lands here, while month 06 never does. Rows
                        ' are deleted only if Refer2 reports FLG07 as 0.
                        D.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                        Try
                            ' Finally releases the connection even when ExecuteSql5 throws; the
                            ' exception still propagates, so the log entry and redirect below are
                            ' skipped.
                            D.ExecuteSql5(sql, -1)
                        Finally
                            D.Disconnect()
                            D.Dispose()
                        End Try
                    End If
                Else
                    '                                                                                       速報
                    If cm.Refer2("月年有無表", "FLG02", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        ' All other months land here, and rows are deleted only if FLG02 reads 0;
                        ' otherwise the rows are kept.
                        D.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                        Try
                            D.ExecuteSql5(sql, -1)
                        Finally
                            D.Disconnect()
                            D.Dispose()
                        End Try
                    End If
                End If
            End If
            ' Logged whether or not any rows were deleted.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表（キャンセル）", "")
        End If

        ' Both paths end by returning to gmenu, or to GMENU11.aspx when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    Protected Sub 転記ボタン_Click(sender As Object, e As EventArgs) Handles 転記ボタン.Click

        ' Copies the text as typed, with no parsing, so invalid input in a source box is caught
        ' only on the next register.
        B186.Text = B175.Text
        B188.Text = B177.Text
        B231.Text = B220.Text
        B233.Text = B221.Text
        B318.Text = B310.Text
        B319.Text = B311.Text
        B322.Text = B313.Text
    End Sub

    ' *******************************************************
    ' メソッド    : Window_Open
    ' 機能        : 指定URLのwindowを開く
    ' 返り値      : なし
    ' *******************************************************
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim rc As Integer
        Dim rnd As New System.Random
        ' Random.Next(99999) returns 0 to 99998, and "00000" pads it, so 42 becomes "Key00042".
        ' RegisterStartupScript ignores a repeat of the same type and key, so a random key lets
        ' several windows open in one response unless two draws collide.
        rc = rnd.Next(99999)
        ' pTitle is passed as the window.open target name, so two calls with the same title load
        ' into the same browser window.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rc.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ' *******************************************************
    ' サブルーチン  : JMsgBox
    ' 機能        : 任意のメッセージボックスを作成
    ' 返り値      : なし
    ' *******************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        '--- 禁則文字排除
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' The VB literal "\n" is a backslash followed by n, which JavaScript turns into a line
        ' break between the two messages. Only pMsg2 has quotes and line breaks stripped, and the
        ' fixed key "Mess1" means only the first call in a request shows.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

    ''' <summary>
    ''' GETUB0 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_01(ByRef prm As Object()) As String
        ' prm is replaced by the key values; the caller passes both the SQL and prm to its
        ' executor in that order.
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
        ' Each pair names a column and either a TextBox, parsed as Decimal, or a string taken as
        ' is (the 備考 texts). The previous version is taken from gupdchk(1), whereas
        ' Sql_Update_Set_02 tests gupdchk(2).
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
        ' ODBC "?" markers are positional, so this array order must match NENDO, TUKI, TCD, HCD,
        ' DIV, CHKKEY in the column list; SEL and CDATE are filled by the SQL itself.
        prm = New Object() {gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv, gchkkey}
        Return "INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())"
    End Function

    ''' <summary>
    ''' 表 tbl の項目（列名, テキストボックス＝数値 または 文字列）を更新する UPDATE。値は prm に入る。
    ''' UPDCHK が読んだとき（oldchk）のままの行だけを新しい UPDCHK（gupdchk(0)）にし、その行を返す（0 行は他のユーザが更新済）
    ''' </summary>
    Private Function Sql_Update_Prm(ByVal tbl As String, ByVal 項目(,) As Object, ByVal oldchk As String, ByRef prm As Object()) As String
        ' WITH u AS (UPDATE ... RETURNING) SELECT is the PostgreSQL data-modifying CTE form, so
        ' the caller gets a result set with one row per updated row instead of an affected-row
        ' count.
        Dim Sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
        ' Parameter order is the new UPDCHK first, then each column in array order, then the five
        ' WHERE values; with two columns prm has 1 + 2 + 5 = 8 entries.
        Dim p As New List(Of Object) From {gupdchk(0)}
        For i As Integer = 0 To 項目.GetUpperBound(0)
            Sql &= ", " & 項目(i, 0) & " = ?"
            ' A parse failure throws here, before prm is assigned, so the caller's prm keeps
            ' whatever it held before.
            p.Add(If(TypeOf 項目(i, 1) Is TextBox, Decimal.Parse(項目(i, 1).Text), 項目(i, 1)))
        Next
        Sql &= " WHERE TCD = ? AND HCD = ? AND NENDO = ? AND TUKI = ? AND UPDCHK = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        ' Order matches the WHERE markers TCD, HCD, NENDO, TUKI, UPDCHK; oldchk fills the final
        ' marker.
        p.AddRange(New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, oldchk})
        prm = p.ToArray
        Return Sql
    End Function

End Class
