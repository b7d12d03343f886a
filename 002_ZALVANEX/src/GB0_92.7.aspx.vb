' Code-behind for an entry page that reads numeric text boxes, turns them into SQL against GETUB0
' and GETUB02, and sends the user back to a menu. Rows in both tables are keyed by TCD, HCD, NENDO
' and TUKI. Updates use UPDCHK as an optimistic lock: gupdchk(0) is always the new value, and
' gupdchk(1) (GETUB0) or gupdchk(2) (GETUB02) must still be in the row. Registration validates,
' updates, then clears 戻るボタン.OnClientClick, and the return handler reads that empty value as a
' saved entry. Otherwise the return handler deletes the period's rows before redirecting.
Imports System.Data.Odbc

Partial Public Class GB0画92
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面UPDATE用SQL(UPDATE文)
    ''' </summary>
    ''' <returns>SQL</returns>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_02() As String

        ' Column values are written into the text as literals rather than parameters. Each text
        ' box is parsed with decimal.Parse and then formatted again, so "12.50" in B220 becomes "
        ' G0B220 =  12.50". Empty or non-numeric text throws FormatException before any SQL is
        ' returned.
        Sql_Update_Set_02 = "UPDATE GETUB02"
        Sql_Update_Set_02 = Sql_Update_Set_02 & " SET "

        ' The first SET item has no leading comma. Each later item starts with one, so a new
        ' column can be added at any point after this line.
        Sql_Update_Set_02 = Sql_Update_Set_02 & " G0B220" & " =  " & decimal.Parse(B220.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B222" & " =  " & decimal.Parse(B222.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B223" & " =  " & decimal.Parse(B223.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B224" & " =  " & decimal.Parse(B224.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B226" & " =  " & decimal.Parse(B226.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B228" & " =  " & decimal.Parse(B228.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B229" & " =  " & decimal.Parse(B229.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B231" & " =  " & decimal.Parse(B231.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B235" & " =  " & decimal.Parse(B235.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B236" & " =  " & decimal.Parse(B236.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B237" & " =  " & decimal.Parse(B237.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B241" & " =  " & decimal.Parse(B241.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B243" & " =  " & decimal.Parse(B243.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B244" & " =  " & decimal.Parse(B244.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B246" & " =  " & decimal.Parse(B246.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B248" & " =  " & decimal.Parse(B248.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B249" & " =  " & decimal.Parse(B249.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B250" & " =  " & decimal.Parse(B250.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B251" & " =  " & decimal.Parse(B251.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B252" & " =  " & decimal.Parse(B252.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B253" & " =  " & decimal.Parse(B253.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B254" & " =  " & decimal.Parse(B254.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B255" & " =  " & decimal.Parse(B255.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B256" & " =  " & decimal.Parse(B256.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B257" & " =  " & decimal.Parse(B257.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B258" & " =  " & decimal.Parse(B258.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B259" & " =  " & decimal.Parse(B259.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B260" & " =  " & decimal.Parse(B260.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B278" & " =  " & decimal.Parse(B278.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B279" & " =  " & decimal.Parse(B279.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B280" & " =  " & decimal.Parse(B280.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B281" & " =  " & decimal.Parse(B281.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B282" & " =  " & decimal.Parse(B282.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B283" & " =  " & decimal.Parse(B283.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B284" & " =  " & decimal.Parse(B284.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B285" & " =  " & decimal.Parse(B285.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B286" & " =  " & decimal.Parse(B286.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B287" & " =  " & decimal.Parse(B287.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B288" & " =  " & decimal.Parse(B288.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B299" & " =  " & decimal.Parse(B299.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B316" & " =  " & decimal.Parse(B316.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B328" & " =  " & decimal.Parse(B328.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B329" & " =  " & decimal.Parse(B329.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B330" & " =  " & decimal.Parse(B330.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B331" & " =  " & decimal.Parse(B331.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B332" & " =  " & decimal.Parse(B332.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B333" & " =  " & decimal.Parse(B333.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B334" & " =  " & decimal.Parse(B334.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B479" & " =  " & decimal.Parse(B479.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B480" & " =  " & decimal.Parse(B480.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B481" & " =  " & decimal.Parse(B481.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B487" & " =  " & decimal.Parse(B487.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B491" & " =  " & decimal.Parse(B491.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B492" & " =  " & decimal.Parse(B492.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B494" & " =  " & decimal.Parse(B494.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B495" & " =  " & decimal.Parse(B495.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B496" & " =  " & decimal.Parse(B496.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B497" & " =  " & decimal.Parse(B497.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B498" & " =  " & decimal.Parse(B498.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B499" & " =  " & decimal.Parse(B499.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B500" & " =  " & decimal.Parse(B500.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B501" & " =  " & decimal.Parse(B501.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B502" & " =  " & decimal.Parse(B502.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B503" & " =  " & decimal.Parse(B503.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B504" & " =  " & decimal.Parse(B504.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B505" & " =  " & decimal.Parse(B505.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B506" & " =  " & decimal.Parse(B506.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B507" & " =  " & decimal.Parse(B507.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B534" & " =  " & decimal.Parse(B534.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B535" & " =  " & decimal.Parse(B535.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B536" & " =  " & decimal.Parse(B536.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B537" & " =  " & decimal.Parse(B537.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B538" & " =  " & decimal.Parse(B538.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B539" & " =  " & decimal.Parse(B539.Text).ToString

        '排他制御
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",UPDCHK = '" & gupdchk(0) & "'"

        ' TCD and HCD go in unquoted as numbers, while NENDO and TUKI are quoted, so the key needs
        ' all four to match the row read earlier.
        Sql_Update_Set_02 = Sql_Update_Set_02 & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'"
        Sql_Update_Set_02 = Sql_Update_Set_02 & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"

        '排他制御
        Sql_Update_Set_02 = Sql_Update_Set_02 & " AND UPDCHK = '" & gupdchk(2) & "'"

        ' The trailing semicolon lets this statement be joined with others into one batch.
        Sql_Update_Set_02 = Sql_Update_Set_02 & ";"

    End Function

    'チェックボタン
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        'データチェック
        Data_Check()


    End Sub

    'データ登録ボタン
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        'チェック処理
        If Gamen_Check() = False Then
            ' The handler stops here on a failed check, so nothing is updated and OnClientClick
            ' keeps its value.
            Exit Sub
        End If

        'データ更新処理
        If Data_Update() = False Then Exit Sub

        戻るボタン.OnClientClick = ""           'OnClientClick解除

        ' JMsgBox strips quotes and line breaks only from this second argument before it goes into
        ' the alert.
        JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()                      '明示的にフォーカスセット()

    End Sub

    '仕様ボタン
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' HCD values from 1 to 887 open GB0画92.pdf, and every other HCD opens GB0画92S.pdf. The
        ' same range also decides the branches in the return handler.
        If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then
            Window_Open("PDF/" & "GB0画92" & ".pdf", "計算式表示")
        Else
            Window_Open("PDF/" & "GB0画92S" & ".pdf", "計算式表示")
        End If
    End Sub

    '行き先、制御、ボタン押された場合の制御
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click


        'GMENU
        If pm.gLock = 1 Then
            ' Response.Redirect with one argument ends the response by aborting the thread. So
            ' when gLock is 1, nothing below runs: there is no log and no delete.
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' 登録ボタン_Click empties OnClientClick after a successful Data_Update, and Button keeps this
        ' property in view state across postbacks. An empty value here therefore takes the
        ' "registered" path, and any other value takes the cancel path.
        If (戻るボタン.OnClientClick = "") Then
            '正常データ登録
            Dim GS0 As New GanClass()
            ' GS画 is used for HCD 1 to 887, and GSK戻 for all others with TCD and the month only.
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then
                GS0.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                GS0.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If
            ' The log entry is written only after the GanClass call returns, so an exception there
            ' leaves no log line.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表", "")

        Else
            Dim Db1 As New OdbcDbIf                                                            'データベース
            Dim SQL_STRING As String
            '間違えたデータを下げる
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then
                ' The two DELETE statements are joined with ";" and sent in one ExecuteSql5 call,
                ' so GETUB0 and GETUB02 lose the period's row together. HCD outside 1 to 887 skips
                ' the delete entirely but is still logged below.
                SQL_STRING = "Delete From GETUB0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                SQL_STRING = SQL_STRING & "Delete From GETUB02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                ' Months 04 and 05 consult FLG07 when the first four characters of gﾈﾝﾄﾞ differ
                ' from those of gﾈﾝｹﾞﾂ. Every other case consults FLG02. For example, a May gﾈﾝｹﾞﾂ
                ' whose leading year text matches gﾈﾝﾄﾞ uses FLG02.
                If (gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05") And Left(gﾈﾝﾄﾞ, 4) <> Left(gﾈﾝｹﾞﾂ, 4) Then
                    '月年有無表FLG07
                    If cm.Refer2("月年有無表", "FLG07", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        ' The delete runs only when Refer2 returns 0 for the chosen flag. A
                        ' nonzero flag keeps the rows but still logs the cancel.
                        Db1.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                        Try
                            ' The Finally block disconnects and disposes even when ExecuteSql5
                            ' throws. Connect sits outside the Try, so a failed connect skips the
                            ' Finally.
                            Db1.ExecuteSql5(SQL_STRING, -1)
                        Finally
                            Db1.Disconnect()
                            Db1.Dispose()
                        End Try
                    End If
                Else
                    '月年有無表FLG02
                    If cm.Refer2("月年有無表", "FLG02", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        ' Same connect, execute and release sequence as the FLG07 branch,
                        ' differing only in which flag gated it.
                        Db1.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                        Try
                            Db1.ExecuteSql5(SQL_STRING, -1)
                        Finally
                            Db1.Disconnect()
                            Db1.Dispose()
                        End Try
                    End If
                End If
            End If
            ' This log line sits outside the HCD range check, so every cancel is logged whether or
            ' not a delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表（キャンセル）", "")
        End If

        'GMENU
        If gmenu = "" Then
            ' Both paths reach this redirect; an empty gmenu falls back to GMENU11.aspx.
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    '転記ボタン
    Protected Sub 転記ボタン_Click(sender As Object, e As EventArgs) Handles 転記ボタン.Click
        ' The copy changes only the Text values on screen. Nothing is stored until 登録ボタン runs
        ' Sql_Update_Set_01 (B186, B200) and Sql_Update_Set_02 (B231, B333, B334, B506, B507,
        ' B480).
        B186.Text = B175.Text
        B200.Text = B179.Text
        B231.Text = B220.Text
        B333.Text = B248.Text
        B334.Text = B249.Text
        B506.Text = B501.Text
        B507.Text = B502.Text
        B480.Text = B479.Text
    End Sub

    ''' <summary>
    ''' 印刷画面表示処理
    ''' </summary>
    ''' <param name="pName">画面名</param>
    ''' <remarks></remarks>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' A new Random is seeded from the clock on each call. Next(99999) gives 0 to 99998.
        Dim intRndm As New System.Random
        Dim r As Integer
        r = intRndm.Next(99999)
        ' The random number is padded with "00000" (42 becomes "Key00042") so that separate calls
        ' register under different keys. A repeated type and key pair is not registered a second
        ' time in the same response.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & r.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' CR, LF and both quote characters are removed so the text cannot end the JavaScript
        ' string literal early.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' The "\n" here is a JavaScript escape, so the alert shows pMsg1 and pMsg2 on two lines.
        ' The fixed key "Mess1" means only the first JMsgBox in a request is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    ''' <summary>
    ''' GETUB0 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_01(ByRef prm As Object()) As String
        ' The caller must pass prm to the command along with the returned SQL; the SQL has
        ' placeholders only.
        Return Sql_Insert_Prm("GETUB0", prm)
    End Function

    ''' <summary>
    ''' GETUB02 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_02(ByRef prm As Object()) As String
        ' This builds the same key-only insert as the GETUB0 variant, aimed at GETUB02.
        Return Sql_Insert_Prm("GETUB02", prm)
    End Function

    ''' <summary>
    ''' GETUB0 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01(ByRef prm As Object()) As String
        ' Entries holding a TextBox are parsed to Decimal in Sql_Update_Prm, while the 備考 entries
        ' pass their Text string through unchanged. For example, {"G0B023", B23} with B23.Text
        ' "100" yields ", G0B023 = ?" and adds 100D to prm. The old check value is gupdchk(1), the
        ' GETUB0 one.
        Return Sql_Update_Prm("GETUB0", New Object(,) {
            {"G0B023", B23},
            {"G0B024", B24},
            {"G0B025", B25},
            {"G0B028", B28},
            {"G0B030", B30},
            {"G0B036", B36},
            {"G0B037", B37},
            {"G0B038", B38},
            {"G0B039", B39},
            {"G0B040", B40},
            {"G0B041", B41},
            {"G0B042", B42},
            {"G0B043", B43},
            {"G0B044", B44},
            {"G0B071", B71},
            {"G0B072", B72},
            {"G0B073", B73},
            {"G0B074", B74},
            {"G0B075", B75},
            {"G0B077", B77},
            {"G0B078", B78},
            {"G0B079", B79},
            {"G0B080", B80},
            {"G0B084", B84},
            {"G0B085", B85},
            {"G0B090", B90},
            {"G0B091", B91},
            {"G0B092", B92},
            {"G0B093", B93},
            {"G0B094", B94},
            {"G0B095", B95},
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
            {"G0B139", B139},
            {"G0B140", B140},
            {"G0B141", B141},
            {"G0B142", B142},
            {"G0B143", B143},
            {"G0B152", B152},
            {"G0B154", B154},
            {"G0B159", B159},
            {"G0B160", B160},
            {"G0B161", B161},
            {"G0B162", B162},
            {"G0B163", B163},
            {"G0B174", B174},
            {"G0B175", B175},
            {"G0B179", B179},
            {"G0B180", B180},
            {"G0B181", B181},
            {"G0B182", B182},
            {"G0B185", B185},
            {"G0B186", B186},
            {"G0B190", B190},
            {"G0B191", B191},
            {"G0B192", B192},
            {"G0B195", B195},
            {"G0B200", B200},
            {"G0B201", B201},
            {"G0B205", B205},
            {"G0B207", B207},
            {"G0B215", B215},
            {"G0B217", B217},
            {"GYB7_1", YB7_1},
            {"GYB7_2", YB7_2},
            {"GYB8_1", YB8_1},
            {"GYB8_2", YB8_2},
            {"GYB9_1", YB9_1},
            {"RITU01", B率1},
            {"RITU02", B率2},
            {"RITU03", B率3},
            {"MSG101", 備考01.Text},
            {"MSG102", 備考02.Text},
            {"MSG103", 備考03.Text}}, gupdchk(1), prm)
    End Function

    ''' <summary>
    ''' 表 tbl にキー行（年度・年月・都道府県・保険者・区分・チェックキー）を追加する INSERT。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Prm(ByVal tbl As String, ByRef prm As Object()) As String
        ' The array order must follow the six "?" markers in the column list, because ODBC binds
        ' parameters by position.
        prm = New Object() {gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv, gchkkey}
        ' SEL is fixed at 0 and CDATE comes from the database's now(). Only the key columns come
        ' from parameters.
        Return "INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())"
    End Function

    ''' <summary>
    ''' 表 tbl の項目（列名, テキストボックス＝数値 または 文字列）を更新する UPDATE。値は prm に入る。
    ''' UPDCHK が読んだとき（oldchk）のままの行だけを新しい UPDCHK（gupdchk(0)）にし、その行を返す（0 行は他のユーザが更新済）
    ''' </summary>
    Private Function Sql_Update_Prm(ByVal tbl As String, ByVal 項目(,) As Object, ByVal oldchk As String, ByRef prm As Object()) As String
        ' The data-modifying WITH wraps the UPDATE so that executing it returns one UPDCHK row per
        ' row changed. The first parameter is therefore the new check value gupdchk(0).
        Dim Sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
        ' Parameters are collected in the same order as the "?" markers are appended: UPDCHK
        ' first, then each item, then the five WHERE values.
        Dim p As New List(Of Object) From {gupdchk(0)}
        ' GetUpperBound(0) of an n-by-2 array is n-1, so each row (column name, value) is visited
        ' once. Two items give prm length 1 + 2 + 5 = 8.
        For i As Integer = 0 To 項目.GetUpperBound(0)
            Sql &= ", " & 項目(i, 0) & " = ?"
            ' The value is typed Object, so .Text is resolved late at run time. Non-numeric text
            ' throws from Decimal.Parse here, and prm has not yet been replaced, so the caller's
            ' array stays as it was.
            p.Add(If(TypeOf 項目(i, 1) Is TextBox, Decimal.Parse(項目(i, 1).Text), 項目(i, 1)))
        Next
        ' The WHERE order is TCD, HCD, NENDO, TUKI, UPDCHK, and AddRange below must use that same
        ' order or the values bind to the wrong columns.
        Sql &= " WHERE TCD = ? AND HCD = ? AND NENDO = ? AND TUKI = ? AND UPDCHK = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        p.AddRange(New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, oldchk})
        ' prm is assigned only after every value has been parsed.
        prm = p.ToArray
        Return Sql
    End Function

End Class
