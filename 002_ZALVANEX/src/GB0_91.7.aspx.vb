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

        mSQL = "UPDATE GETUB02 SET "

        ' Decimal.Parse throws on a blank or non-numeric box, so every box listed here must hold a
        ' number before this string is built.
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
        ' UPDCHK is set to gupdchk(0) while the WHERE clause below still requires the old value
        ' gupdchk(2). If another session has saved this row since it was read, no row matches and
        ' nothing is overwritten.
        mSQL = mSQL & ",UPDCHK = '" & gupdchk(0) & "'"

        mSQL = mSQL & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        mSQL = mSQL & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The Date is joined as text through the implicit string conversion, so the literal's
        ' format follows that conversion and must match how NENDO and TUKI are stored.
        mSQL = mSQL & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'"
        mSQL = mSQL & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        mSQL = mSQL & " AND UPDCHK = '" & gupdchk(2) & "';"

        Return mSQL
    End Function
#End Region

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Call Data_Check()

    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        'データチェック
        If Gamen_Check() = True Then
            Call Data_Update()
            戻るボタン.OnClientClick = ""
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' HCD 1 to 887 opens the base PDF. Every other value, including 0 and negatives, opens the
        ' S variant.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Call Window_Open("PDF/GB0画91.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GB0画91S.pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        'メニュー画面からの遷移の場合
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty OnClientClick means a save was done. Anything else means the user is leaving
        ' without saving, and the Else branch removes the records.
        If 戻るボタン.OnClientClick = "" Then
            Dim gs As New GanClass
            ' HCD values 1 to 887 take the GS画 path. Every other value takes GSK戻 with no HCD. The
            ' same range picks the PDF and limits the deletion below.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                gs.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                gs.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If
            ' This logs a normal return. The cancel path logs the same entry with the (キャンセル)
            ' suffix.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表", "")
        Else
            '入力値 取消時の処理
            Dim db As New OdbcDbIf  'ODBCインターフェース生成

            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Dim msql As String

                ' Both DELETEs go in one batch, so GETUB0 and GETUB02 are cleared for the same
                ' NENDO, TUKI, TCD and HCD.
                msql = "Delete From GETUB0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "'"
                msql = msql & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                msql = msql & "Delete From GETUB02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "'"
                msql = msql & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

                '年度末の４月５月データ
                If (gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05") And Left(gﾈﾝﾄﾞ, 4) <> Left(gﾈﾝｹﾞﾂ, 4) Then
                    ' Rows are deleted only when Refer2 returns 0 for the flag. Any other result
                    ' leaves the records in place, and the cancel is still logged.
                    If cm.Refer2("月年有無表", "FLG07", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        db.Connect("kokuho", "kokuho", "kokuho", -1)       'ODBCデータベースへのオープン
                        db.ExecuteSql5(msql, -1)                   'データの更新
                        db.Disconnect()                            'ODBCデータベースへクローズ
                        db.Dispose()
                    End If
                Else
                    If cm.Refer2("月年有無表", "FLG02", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        db.Connect("kokuho", "kokuho", "kokuho", -1)       'ODBCデータベースへのオープン
                        db.ExecuteSql5(msql, -1)                   'データの更新
                        db.Disconnect()                            'ODBCデータベースへクローズ
                        db.Dispose()
                    End If
                End If

            End If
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
        ' This overwrites the seven targets with their sources without checking them. Because it
        ' changes only the boxes, a save is still needed to store the copied values.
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
        ' A random number from 0 to 99998 gives each call its own script key. A repeated type and
        ' key pair is not registered again, so the window would not open. Two calls in one
        ' response can still draw the same number.
        Dim mWindowName As Integer = rInt.Next(99999)
        ' pTitle becomes the browser window name, so a second open with the same title reuses that
        ' window instead of making a new one.
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & mWindowName.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' pMsg2 is placed inside a single-quoted JavaScript string, so line breaks and both quote
        ' marks are removed. For example, "it's" becomes "its". pMsg1 is inserted unchanged, so
        ' callers pass it without quotes or line breaks.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' The key "Mess1" is fixed, so only the first message in a response is registered and
        ' later calls in the same response are dropped.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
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
        Sql = Sql & " G0B174 =  " & Decimal.Parse(B174.Text).ToString
        Sql = Sql & ",G0B071 =  " & Decimal.Parse(B71.Text).ToString
        Sql = Sql & ",G0B072 =  " & Decimal.Parse(B72.Text).ToString
        Sql = Sql & ",G0B175 =  " & Decimal.Parse(B175.Text).ToString
        Sql = Sql & ",G0B186 =  " & Decimal.Parse(B186.Text).ToString
        Sql = Sql & ",G0B073 =  " & Decimal.Parse(B73.Text).ToString
        Sql = Sql & ",G0B021 =  " & Decimal.Parse(B21.Text).ToString
        Sql = Sql & ",G0B187 =  " & Decimal.Parse(B187.Text).ToString
        Sql = Sql & ",G0B074 =  " & Decimal.Parse(B74.Text).ToString
        Sql = Sql & ",G0B176 =  " & Decimal.Parse(B176.Text).ToString
        Sql = Sql & ",G0B075 =  " & Decimal.Parse(B75.Text).ToString
        Sql = Sql & ",G0B177 =  " & Decimal.Parse(B177.Text).ToString
        Sql = Sql & ",G0B188 =  " & Decimal.Parse(B188.Text).ToString
        Sql = Sql & ",G0B152 =  " & Decimal.Parse(B152.Text).ToString
        Sql = Sql & ",G0B022 =  " & Decimal.Parse(B22.Text).ToString
        Sql = Sql & ",G0B189 =  " & Decimal.Parse(B189.Text).ToString
        Sql = Sql & ",G0B154 =  " & Decimal.Parse(B154.Text).ToString
        Sql = Sql & ",G0B023 =  " & Decimal.Parse(B23.Text).ToString
        Sql = Sql & ",G0B190 =  " & Decimal.Parse(B190.Text).ToString
        Sql = Sql & ",G0B077 =  " & Decimal.Parse(B77.Text).ToString
        Sql = Sql & ",G0B030 =  " & Decimal.Parse(B30.Text).ToString
        Sql = Sql & ",G0B078 =  " & Decimal.Parse(B78.Text).ToString
        Sql = Sql & ",G0B079 =  " & Decimal.Parse(B79.Text).ToString
        Sql = Sql & ",G0B080 =  " & Decimal.Parse(B80.Text).ToString
        Sql = Sql & ",G0B081 =  " & Decimal.Parse(B81.Text).ToString
        Sql = Sql & ",G0B082 =  " & Decimal.Parse(B82.Text).ToString
        Sql = Sql & ",G0B207 =  " & Decimal.Parse(B207.Text).ToString
        Sql = Sql & ",G0B156 =  " & Decimal.Parse(B156.Text).ToString
        Sql = Sql & ",G0B083 =  " & Decimal.Parse(B83.Text).ToString
        Sql = Sql & ",G0B033 =  " & Decimal.Parse(B33.Text).ToString
        Sql = Sql & ",G0B084 =  " & Decimal.Parse(B84.Text).ToString
        Sql = Sql & ",G0B208 =  " & Decimal.Parse(B208.Text).ToString
        Sql = Sql & ",G0B210 =  " & Decimal.Parse(B210.Text).ToString
        Sql = Sql & ",G0B085 =  " & Decimal.Parse(B85.Text).ToString
        Sql = Sql & ",G0B209 =  " & Decimal.Parse(B209.Text).ToString
        Sql = Sql & ",G0B211 =  " & Decimal.Parse(B211.Text).ToString
        Sql = Sql & ",GYB4_2 =  " & Decimal.Parse(YB4_2.Text).ToString
        Sql = Sql & ",GYB5_2 =  " & Decimal.Parse(YB5_2.Text).ToString
        Sql = Sql & ",GYB6_2 =  " & Decimal.Parse(YB6_2.Text).ToString
        Sql = Sql & ",G0B035 =  " & Decimal.Parse(B35.Text).ToString
        Sql = Sql & ",G0B037 =  " & Decimal.Parse(B37.Text).ToString
        Sql = Sql & ",G0B039 =  " & Decimal.Parse(B39.Text).ToString
        Sql = Sql & ",G0B090 =  " & Decimal.Parse(B90.Text).ToString
        Sql = Sql & ",G0B091 =  " & Decimal.Parse(B91.Text).ToString
        Sql = Sql & ",G0B093 =  " & Decimal.Parse(B93.Text).ToString
        Sql = Sql & ",G0B201 =  " & Decimal.Parse(B201.Text).ToString
        Sql = Sql & ",G0B036 =  " & Decimal.Parse(B36.Text).ToString
        Sql = Sql & ",G0B185 =  " & Decimal.Parse(B185.Text).ToString
        Sql = Sql & ",G0B038 =  " & Decimal.Parse(B38.Text).ToString
        Sql = Sql & ",G0B094 =  " & Decimal.Parse(B94.Text).ToString
        Sql = Sql & ",G0B040 =  " & Decimal.Parse(B40.Text).ToString
        Sql = Sql & ",G0B092 =  " & Decimal.Parse(B92.Text).ToString
        Sql = Sql & ",G0B095 =  " & Decimal.Parse(B95.Text).ToString
        Sql = Sql & ",G0B041 =  " & Decimal.Parse(B41.Text).ToString
        Sql = Sql & ",G0B042 =  " & Decimal.Parse(B42.Text).ToString
        Sql = Sql & ",G0B043 =  " & Decimal.Parse(B43.Text).ToString
        Sql = Sql & ",G0B044 =  " & Decimal.Parse(B44.Text).ToString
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
        Sql = Sql & ",G0B159 =  " & Decimal.Parse(B159.Text).ToString
        Sql = Sql & ",G0B160 =  " & Decimal.Parse(B160.Text).ToString
        Sql = Sql & ",G0B161 =  " & Decimal.Parse(B161.Text).ToString
        Sql = Sql & ",G0B162 =  " & Decimal.Parse(B162.Text).ToString
        Sql = Sql & ",G0B163 =  " & Decimal.Parse(B163.Text).ToString
        Sql = Sql & ",G0B139 =  " & Decimal.Parse(B139.Text).ToString
        Sql = Sql & ",G0B140 =  " & Decimal.Parse(B140.Text).ToString
        Sql = Sql & ",G0B141 =  " & Decimal.Parse(B141.Text).ToString
        Sql = Sql & ",G0B142 =  " & Decimal.Parse(B142.Text).ToString
        Sql = Sql & ",G0B143 =  " & Decimal.Parse(B143.Text).ToString
        Sql = Sql & ",RITU01 =  " & Decimal.Parse(B率1.Text).ToString
        Sql = Sql & ",RITU02 =  " & Decimal.Parse(B率2.Text).ToString
        Sql = Sql & ",RITU03 =  " & Decimal.Parse(B率3.Text).ToString
        Sql = Sql & ",GYB7_1 =  " & Decimal.Parse(YB7_1.Text).ToString
        Sql = Sql & ",GYB7_2 =  " & Decimal.Parse(YB7_2.Text).ToString
        Sql = Sql & ",GYB8_1 =  " & Decimal.Parse(YB8_1.Text).ToString
        Sql = Sql & ",GYB8_2 =  " & Decimal.Parse(YB8_2.Text).ToString
        Sql = Sql & ",GYB9_1 =  " & Decimal.Parse(YB9_1.Text).ToString
        Sql = Sql & ",MSG101 = '" & Replace(備考01.Text, "'", "''") & "'"
        Sql = Sql & ",MSG102 = '" & Replace(備考02.Text, "'", "''") & "'"
        Sql = Sql & ",MSG103 = '" & Replace(備考03.Text, "'", "''") & "'"
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'" & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return Sql
    End Function

End Class
