' Page handlers for a numeric entry screen keyed by year (gﾈﾝﾄﾞ), TCD, HCD and the kind code
' gskbn1. Saving runs the data update, two ClsKousin follow-up steps and a screen reload inside
' one ODBC transaction, so either all of them commit or all roll back. Sql_Update_Set_02 turns the
' screen's text boxes into one UPDATE that also checks the UPDCHK value kept in gupdchk; the save
' handler puts those values back into session state when anything fails. Leaving the page either
' logs a normal exit or, while the back button still carries client script, logs a cancel and may
' delete the key's rows first. Messages and pop-up windows reach the browser as registered script
' blocks.
Partial Public Class J070311F画
    Inherits System.Web.UI.Page

#Region " 変数 "
    ''' <summary>
    ''' Where the back button sends the user; an empty value means JMENU1.aspx.
    ''' </summary>
    Private gmenu As String

#End Region

#Region " コントロール "
#End Region

#Region " SQL文 "
    '''*******************************************************************************
    '''　機能： データ更新用ＳＱＬ文作成( Sql_Update_Set_02 附表１-2処理用　)
    '''*******************************************************************************
    Private Function Sql_Update_Set_02() As String

        ' The function's own name is the result variable, so it is cleared first and each
        ' following line appends one clause to it.
        Sql_Update_Set_02 = ""

        Sql_Update_Set_02 = Sql_Update_Set_02 &
            "UPDATE JISY08KF732 SET "
        ' Each box is parsed with Decimal.Parse and written back with ToString, so only a number
        ' ever reaches the SQL text. Empty or non-numeric text throws FormatException, and no
        ' statement is returned. For example, " 1200 " becomes "J0151 =  1200".
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",J4509 =  " & Decimal.Parse(J4509.Text).ToString

        '2017/12/07 追加
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            ",UPDCHK = '" & Replace(gupdchk(0), "'", "''") & "'"

        ' Limits the update to the current year, TCD and HCD, and to HCD values from 300 to 887
        ' inclusive. Any other HCD matches no row. KBN is quoted with its single quotes doubled.
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " &
            "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            "  and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
            "  and   HCD between 300 and 887 " &
            "  and   KBN = '" & Replace(gskbn1, "'", "''") & "'"

        '2017/12/07 追加
        Sql_Update_Set_02 = Sql_Update_Set_02 &
                            " AND UPDCHK = '" & Replace(gupdchk(2), "'", "''") & "'"

        ' Only DIV 0 rows are touched. The trailing semicolon ends the statement, so further SQL
        ' can be appended after it.
        Sql_Update_Set_02 = Sql_Update_Set_02 &
            " AND DIV = 0;"

    End Function
#End Region

    ''' <summary>
    ''' チェック処理
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Only runs Data_Check; nothing is saved here.
        Call Data_Check()
    End Sub
    ''' <summary>
    ''' 登録処理
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' A new connection object for this request; it is disconnected in Finally whether the save
        ' works or fails.
        Dim db As New OdbcDbIf
        ' Keeps the UPDCHK values as they were before the save, so the Catch block can put indexes
        ' 1 and 2 back after a failure.
        Dim updchk() As String = {String.Empty, String.Empty, String.Empty}
        ' The handler's name, used as the log entry's method and as the error alert's title.
        Dim ss As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Stops before any database work when the screen check fails.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        updchk(0) = gupdchk(0)
        updchk(1) = gupdchk(1)
        updchk(2) = gupdchk(2)

        Dim ClsKousin As ClsKousin
        Try
            ' Connect sits inside the Try, so a connection failure is logged and shown like any
            ' other error.
            db.Connect("kokuho", "kokuho", "PASSWORD", -1)   'DBを開く
            db.BeginTransaction()   'トランザクション開始
            Call Data_Update(db)    'データ更新
            ClsKousin = New ClsKousin(db)
            ClsKousin.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ                           '先に年度をセットしてからSQL文を発行する
            ClsKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ           '先にTCDをセットしてからSQL文を発行する
            ClsKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ           '先にHCDをセットしてからSQL文を発行する
            ' Both ClsKousin steps run in the same transaction as Data_Update, so a failure in
            ' either one also undoes that update.
            ClsKousin.J070311F更1(0, Me.gskbn1)
            ClsKousin.J070311F更2(0, Me.gskbn1)

            ' Reloads the screen from the database before commit, so the page shows what was
            ' stored.
            Call Data_Set(db)       'データ再表示
            db.CommitTransaction() 'トランザクション終了
            ' Clearing the back button's client script makes its handler take the normal-exit
            ' path, which skips the cancel deletes.
            Me.戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' Index 0 is blanked and indexes 1 and 2 go back to their pre-save values. The array
            ' is then saved to session state so the next attempt starts from known values.
            gupdchk(0) = String.Empty
            gupdchk(1) = updchk(1)
            gupdchk(2) = updchk(2)

            Session("UpdChk") = gupdchk
            db.RollbackTransaction()  'トランザクション異常終了
            Dim strIpAddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIpAddress, strBrowser, guserid, "J070311F画", ss, ex.Source, ex.Message))
            JMsgBox(ss, ex.Message)

        Finally
            ' Runs on both paths, after the commit or after the rollback and logging.
            db.Disconnect() 'DB接続解除
        End Try

    End Sub
    ''' <summary>
    ''' 単位変換用
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' gﾈﾝﾄﾞ is formatted with "yyyy", so each year opens its own PDF named by the four-digit
        ' year.
        Call Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
    ''' <summary>
    ''' 戻るボタンを押下処理
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        '2012/02/21 お知らせ中は処理させない
        If pm.gLock = 1 Then
            ' Response.Redirect ends the response by default, so the rest of this handler does not
            ' run in this branch.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' gskbn1 chooses both the screen label for the log and the flag column checked before a
        ' cancel delete. Any unlisted code leaves both without a suffix or flag.
        Dim strGamen As String = "入力処理"
        Dim strFlg As String = ""
        Select Case gskbn1
            Case "7311"
                strGamen &= "　様式第７－３（その１－１）附表"
                strFlg = "FLG233"
            Case "7312"
                strGamen &= "　様式第７－３（その１－２）附表"
                strFlg = "FLG235"
            Case "7313"
                strGamen &= "　様式第７－３（その１－３）附表"
                strFlg = "FLG257"
            Case "7314"
                strGamen &= "　様式第７－３（その１－４）附表"
                strFlg = "FLG273"
            Case "7315"
                strGamen &= "　様式第７－３（その１－５）附表"
                strFlg = "FLG286"
            Case "7316"
                strGamen &= "　様式第７－３（その１－６）附表"
                strFlg = "FLG308"
            Case "7317"
                strGamen &= "　様式第７－３（その１－７）附表"
                strFlg = "FLG336"
            Case "7318"
                strGamen &= "　様式第７－３（その１－８）附表"
                strFlg = "FLG338"
            Case "7319"
                strGamen &= "　様式第７－３（その１－９）附表"
                strFlg = "FLG340"
            Case "731A"
                strGamen &= "　様式第７－３（その１－１０）附表"
                strFlg = "FLG367"
            Case Else
                strGamen &= ""
                strFlg = ""
        End Select
        ' An empty OnClientClick is treated as a normal exit. Otherwise the exit is handled as a
        ' cancel.
        If 戻るボタン.OnClientClick = "" Then
            'ログに書込み
            Dim cJan As New ClsJan
            ' Passes the same 300–887 HCD range that the update statement uses.
            cJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", strGamen, "")
        Else
            Dim db As New OdbcDbIf
            Dim SQL As String
            ' Deletes the key's rows in both tables in a single batch. Unlike the update, there is
            ' no HCD range or DIV filter.
            SQL = "Delete From JISY08KF731 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & Replace(gskbn1, "'", "''") & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            SQL = SQL & "Delete From JISY08KF732 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & Replace(gskbn1, "'", "''") & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The deletes run only when cm.Refer2 returns 0 for the chosen flag column on this
            ' year, TCD and HCD. In every case the exit is then logged as a cancel.
            If cm.Refer2("実績有無表", strFlg, "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & "", "") = 0 Then
                db.Connect("kokuho", "kokuho", "PASSWORD", -1)
                Try
                    ' Finally disconnects and disposes even when the batch throws. The exception
                    ' still leaves this handler.
                    db.ExecuteSql5(SQL, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", strGamen & "（キャンセル）", "")
        End If

        '***** 後処理 *****
        If Me.gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
    ''' <summary>
    ''' Javaで別ページを開く
    ''' </summary>
    ''' <param name="pName">ファイル名を記述</param>
    ''' <param name="pTitle">任意のタイトル</param>
    ''' <remarks></remarks>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim oRND As New Random '乱数インスタンス
        ' Gives a number from 0 to 99998, formatted as five digits. A different key lets several
        ' windows opened in one request each register their own script, because a repeated type
        ' and key pair is ignored.
        Dim Key As Integer = oRND.Next(99999) '99999未満の乱数を生成
        Dim ScriptText As String
        ' pName and pTitle are written straight into a JavaScript string literal, and the window
        ' size is fixed at 900×750.
        ScriptText = "<script type='text/javascript'>" +
                    "window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" +
                    "</script>"
        Me.ClientScript.RegisterStartupScript(Me.GetType(), "Key" + Key.ToString("00000"), ScriptText)

    End Sub
    ''' <summary>
    ''' Javaでメッセージ表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        ' CR, LF and both kinds of quote are removed from the message body so it cannot break the
        ' alert string literal. pMsg1 is inserted as it is.
        pMsg2 = pMsg2.Replace(vbCr, "")  '復帰消去
        pMsg2 = pMsg2.Replace(vbLf, "")  '改行消去
        pMsg2 = pMsg2.Replace("'", "")  'シングルコーテーション消去
        pMsg2 = pMsg2.Replace("""", "")  'ダブルコーテーション消去
        ' The key "Mess1" is fixed, so only the first message registered in a request is sent.
        ' Later calls in the same request are ignored.
        Me.ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub
End Class
