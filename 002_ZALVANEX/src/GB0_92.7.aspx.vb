Imports System.Data.Odbc

Partial Public Class GB0画92
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面UPDATE用SQL(UPDATE文)
    ''' </summary>
    ''' <returns>SQL</returns>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_02() As String

        Sql_Update_Set_02 = "UPDATE GETUB02"
        Sql_Update_Set_02 = Sql_Update_Set_02 & " SET "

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

        Sql_Update_Set_02 = Sql_Update_Set_02 & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'"
        Sql_Update_Set_02 = Sql_Update_Set_02 & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"

        '排他制御
        Sql_Update_Set_02 = Sql_Update_Set_02 & " AND UPDCHK = '" & gupdchk(2) & "'"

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
            Exit Sub
        End If

        'データ更新処理
        Data_Update()

        戻るボタン.OnClientClick = ""           'OnClientClick解除

        JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()                      '明示的にフォーカスセット()

    End Sub

    '仕様ボタン
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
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
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        If (戻るボタン.OnClientClick = "") Then
            '正常データ登録
            Dim GS0 As New GanClass()
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then
                GS0.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                GS0.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表", "")

        Else
            Dim Db1 As New OdbcDbIf                                                            'データベース
            Dim SQL_STRING As String
            '間違えたデータを下げる
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then
                SQL_STRING = "Delete From GETUB0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                SQL_STRING = SQL_STRING & "Delete From GETUB02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                If (gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05") And Left(gﾈﾝﾄﾞ, 4) <> Left(gﾈﾝｹﾞﾂ, 4) Then
                    '月年有無表FLG07
                    If cm.Refer2("月年有無表", "FLG07", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        Db1.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                        Db1.ExecuteSql5(SQL_STRING, -1)
                        Db1.Disconnect()
                        Db1.Dispose()
                    End If
                Else
                    '月年有無表FLG02
                    If cm.Refer2("月年有無表", "FLG02", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        Db1.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                        Db1.ExecuteSql5(SQL_STRING, -1)
                        Db1.Disconnect()
                        Db1.Dispose()
                    End If
                End If
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表（キャンセル）", "")
        End If

        'GMENU
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    '転記ボタン
    Protected Sub 転記ボタン_Click(sender As Object, e As EventArgs) Handles 転記ボタン.Click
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
        Dim intRndm As New System.Random
        Dim r As Integer
        r = intRndm.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & r.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    ''' <summary>
    ''' GETUB0 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_01() As String
        Dim Sql As String

        Sql = "INSERT INTO GETUB0 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"

        Return Sql
    End Function

    ''' <summary>
    ''' GETUB02 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_02() As String
        Dim Sql As String

        Sql = "INSERT INTO GETUB02 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"

        Return Sql
    End Function

    ''' <summary>
    ''' GETUB0 の画面項目を更新する UPDATE。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim Sql As String

        Sql = "UPDATE GETUB0 SET "
        Sql = Sql & " G0B023 =  " & Decimal.Parse(B23.Text).ToString
        Sql = Sql & ",G0B024 =  " & Decimal.Parse(B24.Text).ToString
        Sql = Sql & ",G0B025 =  " & Decimal.Parse(B25.Text).ToString
        Sql = Sql & ",G0B028 =  " & Decimal.Parse(B28.Text).ToString
        Sql = Sql & ",G0B030 =  " & Decimal.Parse(B30.Text).ToString
        Sql = Sql & ",G0B036 =  " & Decimal.Parse(B36.Text).ToString
        Sql = Sql & ",G0B037 =  " & Decimal.Parse(B37.Text).ToString
        Sql = Sql & ",G0B038 =  " & Decimal.Parse(B38.Text).ToString
        Sql = Sql & ",G0B039 =  " & Decimal.Parse(B39.Text).ToString
        Sql = Sql & ",G0B040 =  " & Decimal.Parse(B40.Text).ToString
        Sql = Sql & ",G0B041 =  " & Decimal.Parse(B41.Text).ToString
        Sql = Sql & ",G0B042 =  " & Decimal.Parse(B42.Text).ToString
        Sql = Sql & ",G0B043 =  " & Decimal.Parse(B43.Text).ToString
        Sql = Sql & ",G0B044 =  " & Decimal.Parse(B44.Text).ToString
        Sql = Sql & ",G0B071 =  " & Decimal.Parse(B71.Text).ToString
        Sql = Sql & ",G0B072 =  " & Decimal.Parse(B72.Text).ToString
        Sql = Sql & ",G0B073 =  " & Decimal.Parse(B73.Text).ToString
        Sql = Sql & ",G0B074 =  " & Decimal.Parse(B74.Text).ToString
        Sql = Sql & ",G0B075 =  " & Decimal.Parse(B75.Text).ToString
        Sql = Sql & ",G0B077 =  " & Decimal.Parse(B77.Text).ToString
        Sql = Sql & ",G0B078 =  " & Decimal.Parse(B78.Text).ToString
        Sql = Sql & ",G0B079 =  " & Decimal.Parse(B79.Text).ToString
        Sql = Sql & ",G0B080 =  " & Decimal.Parse(B80.Text).ToString
        Sql = Sql & ",G0B084 =  " & Decimal.Parse(B84.Text).ToString
        Sql = Sql & ",G0B085 =  " & Decimal.Parse(B85.Text).ToString
        Sql = Sql & ",G0B090 =  " & Decimal.Parse(B90.Text).ToString
        Sql = Sql & ",G0B091 =  " & Decimal.Parse(B91.Text).ToString
        Sql = Sql & ",G0B092 =  " & Decimal.Parse(B92.Text).ToString
        Sql = Sql & ",G0B093 =  " & Decimal.Parse(B93.Text).ToString
        Sql = Sql & ",G0B094 =  " & Decimal.Parse(B94.Text).ToString
        Sql = Sql & ",G0B095 =  " & Decimal.Parse(B95.Text).ToString
        Sql = Sql & ",G0B096 =  " & Decimal.Parse(B96.Text).ToString
        Sql = Sql & ",G0B097 =  " & Decimal.Parse(B97.Text).ToString
        Sql = Sql & ",G0B098 =  " & Decimal.Parse(B98.Text).ToString
        Sql = Sql & ",G0B099 =  " & Decimal.Parse(B99.Text).ToString
        Sql = Sql & ",G0B100 =  " & Decimal.Parse(B100.Text).ToString
        Sql = Sql & ",G0B101 =  " & Decimal.Parse(B101.Text).ToString
        Sql = Sql & ",G0B102 =  " & Decimal.Parse(B102.Text).ToString
        Sql = Sql & ",G0B103 =  " & Decimal.Parse(B103.Text).ToString
        Sql = Sql & ",G0B104 =  " & Decimal.Parse(B104.Text).ToString
        Sql = Sql & ",G0B105 =  " & Decimal.Parse(B105.Text).ToString
        Sql = Sql & ",G0B106 =  " & Decimal.Parse(B106.Text).ToString
        Sql = Sql & ",G0B107 =  " & Decimal.Parse(B107.Text).ToString
        Sql = Sql & ",G0B108 =  " & Decimal.Parse(B108.Text).ToString
        Sql = Sql & ",G0B109 =  " & Decimal.Parse(B109.Text).ToString
        Sql = Sql & ",G0B110 =  " & Decimal.Parse(B110.Text).ToString
        Sql = Sql & ",G0B111 =  " & Decimal.Parse(B111.Text).ToString
        Sql = Sql & ",G0B112 =  " & Decimal.Parse(B112.Text).ToString
        Sql = Sql & ",G0B113 =  " & Decimal.Parse(B113.Text).ToString
        Sql = Sql & ",G0B114 =  " & Decimal.Parse(B114.Text).ToString
        Sql = Sql & ",G0B115 =  " & Decimal.Parse(B115.Text).ToString
        Sql = Sql & ",G0B116 =  " & Decimal.Parse(B116.Text).ToString
        Sql = Sql & ",G0B117 =  " & Decimal.Parse(B117.Text).ToString
        Sql = Sql & ",G0B118 =  " & Decimal.Parse(B118.Text).ToString
        Sql = Sql & ",G0B119 =  " & Decimal.Parse(B119.Text).ToString
        Sql = Sql & ",G0B120 =  " & Decimal.Parse(B120.Text).ToString
        Sql = Sql & ",G0B121 =  " & Decimal.Parse(B121.Text).ToString
        Sql = Sql & ",G0B122 =  " & Decimal.Parse(B122.Text).ToString
        Sql = Sql & ",G0B123 =  " & Decimal.Parse(B123.Text).ToString
        Sql = Sql & ",G0B124 =  " & Decimal.Parse(B124.Text).ToString
        Sql = Sql & ",G0B125 =  " & Decimal.Parse(B125.Text).ToString
        Sql = Sql & ",G0B126 =  " & Decimal.Parse(B126.Text).ToString
        Sql = Sql & ",G0B127 =  " & Decimal.Parse(B127.Text).ToString
        Sql = Sql & ",G0B128 =  " & Decimal.Parse(B128.Text).ToString
        Sql = Sql & ",G0B129 =  " & Decimal.Parse(B129.Text).ToString
        Sql = Sql & ",G0B130 =  " & Decimal.Parse(B130.Text).ToString
        Sql = Sql & ",G0B131 =  " & Decimal.Parse(B131.Text).ToString
        Sql = Sql & ",G0B132 =  " & Decimal.Parse(B132.Text).ToString
        Sql = Sql & ",G0B133 =  " & Decimal.Parse(B133.Text).ToString
        Sql = Sql & ",G0B134 =  " & Decimal.Parse(B134.Text).ToString
        Sql = Sql & ",G0B135 =  " & Decimal.Parse(B135.Text).ToString
        Sql = Sql & ",G0B136 =  " & Decimal.Parse(B136.Text).ToString
        Sql = Sql & ",G0B137 =  " & Decimal.Parse(B137.Text).ToString
        Sql = Sql & ",G0B138 =  " & Decimal.Parse(B138.Text).ToString
        Sql = Sql & ",G0B139 =  " & Decimal.Parse(B139.Text).ToString
        Sql = Sql & ",G0B140 =  " & Decimal.Parse(B140.Text).ToString
        Sql = Sql & ",G0B141 =  " & Decimal.Parse(B141.Text).ToString
        Sql = Sql & ",G0B142 =  " & Decimal.Parse(B142.Text).ToString
        Sql = Sql & ",G0B143 =  " & Decimal.Parse(B143.Text).ToString
        Sql = Sql & ",G0B152 =  " & Decimal.Parse(B152.Text).ToString
        Sql = Sql & ",G0B154 =  " & Decimal.Parse(B154.Text).ToString
        Sql = Sql & ",G0B159 =  " & Decimal.Parse(B159.Text).ToString
        Sql = Sql & ",G0B160 =  " & Decimal.Parse(B160.Text).ToString
        Sql = Sql & ",G0B161 =  " & Decimal.Parse(B161.Text).ToString
        Sql = Sql & ",G0B162 =  " & Decimal.Parse(B162.Text).ToString
        Sql = Sql & ",G0B163 =  " & Decimal.Parse(B163.Text).ToString
        Sql = Sql & ",G0B174 =  " & Decimal.Parse(B174.Text).ToString
        Sql = Sql & ",G0B175 =  " & Decimal.Parse(B175.Text).ToString
        Sql = Sql & ",G0B179 =  " & Decimal.Parse(B179.Text).ToString
        Sql = Sql & ",G0B180 =  " & Decimal.Parse(B180.Text).ToString
        Sql = Sql & ",G0B181 =  " & Decimal.Parse(B181.Text).ToString
        Sql = Sql & ",G0B182 =  " & Decimal.Parse(B182.Text).ToString
        Sql = Sql & ",G0B185 =  " & Decimal.Parse(B185.Text).ToString
        Sql = Sql & ",G0B186 =  " & Decimal.Parse(B186.Text).ToString
        Sql = Sql & ",G0B190 =  " & Decimal.Parse(B190.Text).ToString
        Sql = Sql & ",G0B191 =  " & Decimal.Parse(B191.Text).ToString
        Sql = Sql & ",G0B192 =  " & Decimal.Parse(B192.Text).ToString
        Sql = Sql & ",G0B195 =  " & Decimal.Parse(B195.Text).ToString
        Sql = Sql & ",G0B200 =  " & Decimal.Parse(B200.Text).ToString
        Sql = Sql & ",G0B201 =  " & Decimal.Parse(B201.Text).ToString
        Sql = Sql & ",G0B205 =  " & Decimal.Parse(B205.Text).ToString
        Sql = Sql & ",G0B207 =  " & Decimal.Parse(B207.Text).ToString
        Sql = Sql & ",G0B215 =  " & Decimal.Parse(B215.Text).ToString
        Sql = Sql & ",G0B217 =  " & Decimal.Parse(B217.Text).ToString
        Sql = Sql & ",GYB7_1 =  " & Decimal.Parse(YB7_1.Text).ToString
        Sql = Sql & ",GYB7_2 =  " & Decimal.Parse(YB7_2.Text).ToString
        Sql = Sql & ",GYB8_1 =  " & Decimal.Parse(YB8_1.Text).ToString
        Sql = Sql & ",GYB8_2 =  " & Decimal.Parse(YB8_2.Text).ToString
        Sql = Sql & ",GYB9_1 =  " & Decimal.Parse(YB9_1.Text).ToString
        Sql = Sql & ",RITU01 =  " & Decimal.Parse(B率1.Text).ToString
        Sql = Sql & ",RITU02 =  " & Decimal.Parse(B率2.Text).ToString
        Sql = Sql & ",RITU03 =  " & Decimal.Parse(B率3.Text).ToString
        Sql = Sql & ",MSG101 = '" & Replace(備考01.Text, "'", "''") & "'"
        Sql = Sql & ",MSG102 = '" & Replace(備考02.Text, "'", "''") & "'"
        Sql = Sql & ",MSG103 = '" & Replace(備考03.Text, "'", "''") & "'"
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'" & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return Sql
    End Function

End Class
