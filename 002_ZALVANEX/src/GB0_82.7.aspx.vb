' Code-behind for an ASP.NET entry screen that edits one month's rows in GETUB0 and GETUB02, keyed
' by TCD, HCD, NENDO and TUKI from the g-prefixed values. The register button runs Gamen_Check and
' then Data_Update. On success it clears the back button's OnClientClick, and the back handler
' reads that empty value as "saved". Otherwise the back handler deletes the key rows before
' leaving. Updates use an optimistic check: an UPDATE only matches while UPDCHK still holds the
' value read earlier, and the same statement writes the new gupdchk(0). The remaining handlers
' copy fields between text boxes, open a PDF, or raise a browser alert through registered client
' script.
Partial Public Class GB0画82
    Inherits System.Web.UI.Page


#Region "Initial"

#End Region

#Region "定数"
#End Region


#Region "項目チェック"

#End Region

#Region "データ更新（UPDATE）文作成"

    Private Function Sql_Update_Set_02() As String

        Dim strSQL As String

        ' Builds the GETUB02 UPDATE as literal text, not with parameters. Each text box goes
        ' through Decimal.Parse, so a blank or non-numeric entry throws FormatException before any
        ' SQL exists.
        strSQL = "UPDATE GETUB02 SET "
        strSQL = strSQL & " G0B220 =  " & Decimal.Parse(B220.Text).ToString
        strSQL = strSQL & ",G0B231 =  " & Decimal.Parse(B231.Text).ToString
        strSQL = strSQL & ",G0B235 =  " & Decimal.Parse(B235.Text).ToString
        strSQL = strSQL & ",G0B236 =  " & Decimal.Parse(B236.Text).ToString
        strSQL = strSQL & ",G0B237 =  " & Decimal.Parse(B237.Text).ToString
        strSQL = strSQL & ",G0B246 =  " & Decimal.Parse(B246.Text).ToString
        strSQL = strSQL & ",G0B222 =  " & Decimal.Parse(B222.Text).ToString
        strSQL = strSQL & ",G0B328 =  " & Decimal.Parse(B328.Text).ToString
        strSQL = strSQL & ",G0B329 =  " & Decimal.Parse(B329.Text).ToString
        strSQL = strSQL & ",G0B331 =  " & Decimal.Parse(B331.Text).ToString

        strSQL = strSQL & ",G0B241 =  " & Decimal.Parse(B241.Text).ToString
        strSQL = strSQL & ",G0B223 =  " & Decimal.Parse(B223.Text).ToString
        strSQL = strSQL & ",G0B224 =  " & Decimal.Parse(B224.Text).ToString
        strSQL = strSQL & ",G0B243 =  " & Decimal.Parse(B243.Text).ToString
        strSQL = strSQL & ",G0B228 =  " & Decimal.Parse(B228.Text).ToString
        strSQL = strSQL & ",G0B299 =  " & Decimal.Parse(B299.Text).ToString

        strSQL = strSQL & ",G0B330 =  " & Decimal.Parse(B330.Text).ToString
        strSQL = strSQL & ",G0B332 =  " & Decimal.Parse(B332.Text).ToString
        strSQL = strSQL & ",G0B248 =  " & Decimal.Parse(B248.Text).ToString
        strSQL = strSQL & ",G0B333 =  " & Decimal.Parse(B333.Text).ToString
        strSQL = strSQL & ",G0B249 =  " & Decimal.Parse(B249.Text).ToString
        strSQL = strSQL & ",G0B334 =  " & Decimal.Parse(B334.Text).ToString
        strSQL = strSQL & ",G0B250 =  " & Decimal.Parse(B250.Text).ToString
        strSQL = strSQL & ",G0B258 =  " & Decimal.Parse(B258.Text).ToString
        strSQL = strSQL & ",G0B251 =  " & Decimal.Parse(B251.Text).ToString
        strSQL = strSQL & ",G0B252 =  " & Decimal.Parse(B252.Text).ToString
        strSQL = strSQL & ",G0B253 =  " & Decimal.Parse(B253.Text).ToString
        strSQL = strSQL & ",G0B254 =  " & Decimal.Parse(B254.Text).ToString
        strSQL = strSQL & ",G0B255 =  " & Decimal.Parse(B255.Text).ToString
        strSQL = strSQL & ",G0B316 =  " & Decimal.Parse(B316.Text).ToString
        strSQL = strSQL & ",G0B259 =  " & Decimal.Parse(B259.Text).ToString
        strSQL = strSQL & ",G0B226 =  " & Decimal.Parse(B226.Text).ToString
        strSQL = strSQL & ",G0B244 =  " & Decimal.Parse(B244.Text).ToString
        strSQL = strSQL & ",G0B229 =  " & Decimal.Parse(B229.Text).ToString
        strSQL = strSQL & ",G0B256 =  " & Decimal.Parse(B256.Text).ToString
        strSQL = strSQL & ",G0B260 =  " & Decimal.Parse(B260.Text).ToString
        strSQL = strSQL & ",G0B257 =  " & Decimal.Parse(B257.Text).ToString

        strSQL = strSQL & ",G0B278 =  " & Decimal.Parse(B278.Text).ToString
        strSQL = strSQL & ",G0B279 =  " & Decimal.Parse(B279.Text).ToString
        strSQL = strSQL & ",G0B280 =  " & Decimal.Parse(B280.Text).ToString
        strSQL = strSQL & ",G0B281 =  " & Decimal.Parse(B281.Text).ToString
        strSQL = strSQL & ",G0B282 =  " & Decimal.Parse(B282.Text).ToString
        strSQL = strSQL & ",G0B283 =  " & Decimal.Parse(B283.Text).ToString
        strSQL = strSQL & ",G0B284 =  " & Decimal.Parse(B284.Text).ToString
        strSQL = strSQL & ",G0B285 =  " & Decimal.Parse(B285.Text).ToString
        strSQL = strSQL & ",G0B286 =  " & Decimal.Parse(B286.Text).ToString
        strSQL = strSQL & ",G0B287 =  " & Decimal.Parse(B287.Text).ToString
        strSQL = strSQL & ",G0B288 =  " & Decimal.Parse(B288.Text).ToString

        ' The row receives gupdchk(0) as its new check value, but only if its UPDCHK still equals
        ' gupdchk(2). If another session has changed the row, the statement affects zero rows. TCD
        ' and HCD are written unquoted, while NENDO and TUKI are quoted.
        strSQL = strSQL & ",UPDCHK = '" & gupdchk(0) & "'"
        strSQL = strSQL & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(2) & "';"
        Return strSQL
    End Function

#End Region

#Region "チェックボタン処理"
    ''' <summary>
    ''' Runs Data_Check only; nothing is saved here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub
#End Region

#Region "登録ボタン処理"
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        '画面項目チェック
        If Gamen_Check() = False Then
            Exit Sub
        End If
        'データ登録
        If Data_Update() = False Then Exit Sub

        戻るボタン.OnClientClick = ""
        JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()
    End Sub
#End Region

#Region "仕様ボタン処理"
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' HCD values from 1 to 887 inclusive open GB0画82.pdf. Any other value, for example 0 or
        ' 888, opens the S variant. The same range test decides the branches in 戻るボタン_Click.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Window_Open("PDF/GB0画82.pdf", "計算式表示")
        Else
            Window_Open("PDF/GB0画82S.pdf", "計算式表示")
        End If
    End Sub
#End Region

#Region "戻るボタン処理"
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect with a single argument ends the response, so a gLock of 1 leaves the
        ' page before any GanClass call, delete or log entry.
        If pm.gLock = 1 Then

            If gmenu = "" Then

                Response.Redirect("GMENU11.aspx")

            Else

                Response.Redirect(gmenu)

            End If

        End If

        ' An empty OnClientClick, as set after a successful registration, takes the normal return
        ' path. Any other value counts as a cancel: the key rows may be deleted, and the entry is
        ' logged with the cancel label.
        If 戻るボタン.OnClientClick = "" Then
            Dim ag As New GanClass
            ' Inside the 1 to 887 HCD range, GS画 receives the full key and a trailing 0. Outside
            ' that range, GSK戻 receives only TCD and the month.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                ag.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                ag.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表", "")
        Else
            Dim Sql As String
            Dim odbc As New OdbcDbIf
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                ' Both DELETE statements go into one string separated by semicolons and run
                ' through a single ExecuteSql5 call. Outside the HCD range no delete is built, and
                ' only the cancel log is written.
                Sql = "Delete From GETUB0 Where NENDO ='" & gﾈﾝﾄﾞ & _
                      "' And TUKI ='" & gﾈﾝｹﾞﾂ & _
                      "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                      " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                Sql = Sql & "Delete From GETUB02 Where NENDO ='" & gﾈﾝﾄﾞ & _
                      "' And TUKI ='" & gﾈﾝｹﾞﾂ & _
                      "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                      " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

                '2019/08/08 追加
                If (gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05") _
                    And Left(gﾈﾝﾄﾞ, 4) <> Left(gﾈﾝｹﾞﾂ, 4) Then

                    ' The month has already been tested here: it is 04 or 05, and its first four
                    ' characters differ from those of gﾈﾝﾄﾞ. In that case the FLG07 column of
                    ' 月年有無表 decides. Every other month uses FLG02 instead.
                    Dim Kbn As Decimal

                    Kbn = cm.Refer2("月年有無表",
                            "FLG07",
                            "TUKI ='" & gﾈﾝｹﾞﾂ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1",
                            "")
                    ' The rows are deleted only when the looked-up flag equals 0. Any other value
                    ' keeps the rows and skips the connection entirely.
                    If Kbn = 0 Then
                        odbc.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                        ' The Finally block disconnects and disposes the ODBC object even when
                        ' ExecuteSql5 throws, so a failed delete does not leave the connection
                        ' open.
                        Try
                            odbc.ExecuteSql5(Sql, -1)
                        Finally
                            odbc.Disconnect()
                            odbc.Dispose()
                        End Try
                    End If

                Else

                    Dim Kbn As Decimal

                    Kbn = cm.Refer2("月年有無表",
                            "FLG02",
                            "TUKI ='" & gﾈﾝｹﾞﾂ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1",
                            "")
                    ' Same rule as the April and May branch, applied to FLG02.
                    If Kbn = 0 Then
                        odbc.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                        Try
                            odbc.ExecuteSql5(Sql, -1)
                        Finally
                            odbc.Disconnect()
                            odbc.Dispose()
                        End Try
                    End If
                End If

            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表（キャンセル）", "")
        End If

        ' Both the saved path and the cancel path finish here. The page returns to gmenu, or to
        ' GMENU11.aspx when gmenu is empty.
        If gmenu = "" Then

            Response.Redirect("GMENU11.aspx")

        Else

            Response.Redirect(gmenu)

        End If

    End Sub

#End Region

#Region "転記ボタン処理"
    Protected Sub 転記ボタン_Click(sender As Object, e As EventArgs) Handles 転記ボタン.Click
        ' Copies five fields, each into its paired target, overwriting whatever the targets held.
        ' Nothing is parsed or saved until registration.
        B186.Text = B175.Text
        B200.Text = B179.Text
        B231.Text = B220.Text
        B333.Text = B248.Text
        B334.Text = B249.Text

    End Sub
#End Region


#Region "NOTICE表示"

    ''' <summary>
    ''' The random number 0 to 99998 is formatted to five digits and used as the script key. The
    ''' page skips a startup script whose type and key are already registered, so distinct keys let
    ''' several windows open in one response.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim sScript As String
        Dim r As New Random()
        Dim rno As Integer
        rno = r.Next(99999)
        sScript = "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rno.ToString("00000"), "<script type='text/javascript'>" & sScript & "</script>")

    End Sub

#End Region

#Region "全角文字制御"
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both quote characters are removed from the second message because it is
        ' placed inside a single-quoted JavaScript string. The first message is inserted
        ' unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, so only the first alert registered during a request is
        ' emitted.
        Me.ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

#End Region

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
        ' Each row pairs a column name with either a TextBox or a plain value. The remark texts
        ' are passed as strings and bound as they are. The expected old check value here is
        ' gupdchk(1), whereas Sql_Update_Set_02 compares with gupdchk(2).
        Return Sql_Update_Prm("GETUB0", New Object(,) {
            {"G0B174", B174},
            {"G0B071", B71},
            {"G0B072", B72},
            {"G0B175", B175},
            {"G0B186", B186},
            {"G0B073", B73},
            {"G0B023", B23},
            {"G0B190", B190},
            {"G0B074", B74},
            {"G0B024", B24},
            {"G0B191", B191},
            {"G0B075", B75},
            {"G0B025", B25},
            {"G0B192", B192},
            {"G0B205", B205},
            {"G0B152", B152},
            {"G0B154", B154},
            {"G0B028", B28},
            {"G0B077", B77},
            {"G0B078", B78},
            {"G0B030", B30},
            {"G0B195", B195},
            {"G0B079", B79},
            {"G0B080", B80},
            {"G0B084", B84},
            {"G0B207", B207},
            {"G0B085", B85},
            {"G0B215", B215},
            {"G0B037", B37},
            {"G0B039", B39},
            {"G0B179", B179},
            {"G0B200", B200},
            {"G0B217", B217},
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
            {"G0B180", B180},
            {"G0B181", B181},
            {"G0B182", B182},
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
        ' The six values follow the order of the six placeholders. SEL is fixed at 0, and CDATE is
        ' taken from the database clock by now().
        prm = New Object() {gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv, gchkkey}
        Return "INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())"
    End Function

    ''' <summary>
    ''' 表 tbl の項目（列名, テキストボックス＝数値 または 文字列）を更新する UPDATE。値は prm に入る。
    ''' UPDCHK が読んだとき（oldchk）のままの行だけを新しい UPDCHK（gupdchk(0)）にし、その行を返す（0 行は他のユーザが更新済）
    ''' </summary>
    Private Function Sql_Update_Prm(ByVal tbl As String, ByVal 項目(,) As Object, ByVal oldchk As String, ByRef prm As Object()) As String
        ' A data-modifying WITH clause with RETURNING makes the statement produce one UPDCHK row
        ' per updated row, so the caller can detect a lost update from an empty result. The first
        ' placeholder is the new UPDCHK, which is why gupdchk(0) starts the list.
        Dim Sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
        Dim p As New List(Of Object) From {gupdchk(0)}
        ' The placeholders are positional, so p must match the order of the question marks. With
        ' two items the SET part reads "UPDCHK = ?, A = ?, B = ?", and p ends up holding 1 + 2 + 5
        ' = 8 values. An empty array gives an upper bound of -1, so only UPDCHK is set.
        For i As Integer = 0 To 項目.GetUpperBound(0)
            Sql &= ", " & 項目(i, 0) & " = ?"
            ' .Text is resolved at run time on the Object. A TextBox whose text is blank or
            ' non-numeric makes Decimal.Parse throw, so no SQL is returned.
            p.Add(If(TypeOf 項目(i, 1) Is TextBox, Decimal.Parse(項目(i, 1).Text), 項目(i, 1)))
        Next
        Sql &= " WHERE TCD = ? AND HCD = ? AND NENDO = ? AND TUKI = ? AND UPDCHK = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        ' These five values must stay in the order TCD, HCD, NENDO, TUKI, UPDCHK to match the
        ' WHERE clause above.
        p.AddRange(New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, oldchk})
        ' prm is ByRef, so the caller receives the parameter array alongside the SQL text and must
        ' bind it in this order.
        prm = p.ToArray
        Return Sql
    End Function

End Class
