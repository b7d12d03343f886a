' Handles the entry screen's buttons for registering, opening a spec PDF and returning to the
' menu. Registration runs inside one ODBC transaction: Data_Update runs first, then
' ClsKousin.J090121更 with the page's year and codes copied in, then Data_Set, and it commits only
' if all three succeed. The gupdchk array is a shared update token: it is saved before the
' transaction, restored and partly cleared on failure, and Sql_Update_Set_01 writes gupdchk(0)
' only onto a row that still holds gupdchk(1). A successful registration clears
' 戻るボタン.OnClientClick, and 戻るボタン_Click reads that to choose between a normal exit and deleting the
' row.
Imports System.Web.UI.WebControls

Partial Public Class J090121画
    Inherits System.Web.UI.Page

    '--------------------------------------------------------------------
    '機能：更新モードへの移行項目チェック
    '引数：なし
    '戻値：正常=true
    '--------------------------------------------------------------------
    Private Function Gamen_Check() As Boolean
        ' False converts to 0 here. Any non-zero value marks a failed check and makes the caller
        ' 登録ボタン_Click return before it opens a connection.
        Dim er_FLG As Integer = False
        Dim ctl_Name As TextBox = Nothing

        'Check Tanni
        If er_FLG <> 0 Then
            ' The alert, the focus move and the False result together make up the whole failure
            ' contract that 登録ボタン_Click relies on.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ctl_Name.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If

    End Function

    ''' <summary>
    ''' Builds one UPDATE for JISY1011 from 90 text boxes: the J02, J03 and J05 groups, each with
    ''' last digits 11–16, 21–26, 31–36, 41–46 and 51–56. Each box goes through Decimal.Parse, so an
    ''' empty or non-numeric entry throws FormatException before any SQL text is returned. Each
    ''' value is written unquoted as a numeric literal.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim strUpdate_Set As String = "UPDATE JISY1011 SET "

        strUpdate_Set &= " J0211 =  " & Decimal.Parse(J0211.Text).ToString
        strUpdate_Set &= ",J0212 =  " & Decimal.Parse(J0212.Text).ToString
        strUpdate_Set &= ",J0213 =  " & Decimal.Parse(J0213.Text).ToString
        strUpdate_Set &= ",J0214 =  " & Decimal.Parse(J0214.Text).ToString
        strUpdate_Set &= ",J0215 =  " & Decimal.Parse(J0215.Text).ToString
        strUpdate_Set &= ",J0216 =  " & Decimal.Parse(J0216.Text).ToString
        strUpdate_Set &= ",J0221 =  " & Decimal.Parse(J0221.Text).ToString
        strUpdate_Set &= ",J0222 =  " & Decimal.Parse(J0222.Text).ToString
        strUpdate_Set &= ",J0223 =  " & Decimal.Parse(J0223.Text).ToString
        strUpdate_Set &= ",J0224 =  " & Decimal.Parse(J0224.Text).ToString
        strUpdate_Set &= ",J0225 =  " & Decimal.Parse(J0225.Text).ToString
        strUpdate_Set &= ",J0226 =  " & Decimal.Parse(J0226.Text).ToString
        strUpdate_Set &= ",J0231 =  " & Decimal.Parse(J0231.Text).ToString
        strUpdate_Set &= ",J0232 =  " & Decimal.Parse(J0232.Text).ToString
        strUpdate_Set &= ",J0233 =  " & Decimal.Parse(J0233.Text).ToString
        strUpdate_Set &= ",J0234 =  " & Decimal.Parse(J0234.Text).ToString
        strUpdate_Set &= ",J0235 =  " & Decimal.Parse(J0235.Text).ToString
        strUpdate_Set &= ",J0236 =  " & Decimal.Parse(J0236.Text).ToString
        strUpdate_Set &= ",J0241 =  " & Decimal.Parse(J0241.Text).ToString
        strUpdate_Set &= ",J0242 =  " & Decimal.Parse(J0242.Text).ToString
        strUpdate_Set &= ",J0243 =  " & Decimal.Parse(J0243.Text).ToString
        strUpdate_Set &= ",J0244 =  " & Decimal.Parse(J0244.Text).ToString
        strUpdate_Set &= ",J0245 =  " & Decimal.Parse(J0245.Text).ToString
        strUpdate_Set &= ",J0246 =  " & Decimal.Parse(J0246.Text).ToString
        strUpdate_Set &= ",J0251 =  " & Decimal.Parse(J0251.Text).ToString
        strUpdate_Set &= ",J0252 =  " & Decimal.Parse(J0252.Text).ToString
        strUpdate_Set &= ",J0253 =  " & Decimal.Parse(J0253.Text).ToString
        strUpdate_Set &= ",J0254 =  " & Decimal.Parse(J0254.Text).ToString
        strUpdate_Set &= ",J0255 =  " & Decimal.Parse(J0255.Text).ToString
        strUpdate_Set &= ",J0256 =  " & Decimal.Parse(J0256.Text).ToString

        strUpdate_Set &= ",J0311 =  " & Decimal.Parse(J0311.Text).ToString
        strUpdate_Set &= ",J0312 =  " & Decimal.Parse(J0312.Text).ToString
        strUpdate_Set &= ",J0313 =  " & Decimal.Parse(J0313.Text).ToString
        strUpdate_Set &= ",J0314 =  " & Decimal.Parse(J0314.Text).ToString
        strUpdate_Set &= ",J0315 =  " & Decimal.Parse(J0315.Text).ToString
        strUpdate_Set &= ",J0316 =  " & Decimal.Parse(J0316.Text).ToString
        strUpdate_Set &= ",J0321 =  " & Decimal.Parse(J0321.Text).ToString
        strUpdate_Set &= ",J0322 =  " & Decimal.Parse(J0322.Text).ToString
        strUpdate_Set &= ",J0323 =  " & Decimal.Parse(J0323.Text).ToString
        strUpdate_Set &= ",J0324 =  " & Decimal.Parse(J0324.Text).ToString
        strUpdate_Set &= ",J0325 =  " & Decimal.Parse(J0325.Text).ToString
        strUpdate_Set &= ",J0326 =  " & Decimal.Parse(J0326.Text).ToString
        strUpdate_Set &= ",J0331 =  " & Decimal.Parse(J0331.Text).ToString
        strUpdate_Set &= ",J0332 =  " & Decimal.Parse(J0332.Text).ToString
        strUpdate_Set &= ",J0333 =  " & Decimal.Parse(J0333.Text).ToString
        strUpdate_Set &= ",J0334 =  " & Decimal.Parse(J0334.Text).ToString
        strUpdate_Set &= ",J0335 =  " & Decimal.Parse(J0335.Text).ToString
        strUpdate_Set &= ",J0336 =  " & Decimal.Parse(J0336.Text).ToString
        strUpdate_Set &= ",J0341 =  " & Decimal.Parse(J0341.Text).ToString
        strUpdate_Set &= ",J0342 =  " & Decimal.Parse(J0342.Text).ToString
        strUpdate_Set &= ",J0343 =  " & Decimal.Parse(J0343.Text).ToString
        strUpdate_Set &= ",J0344 =  " & Decimal.Parse(J0344.Text).ToString
        strUpdate_Set &= ",J0345 =  " & Decimal.Parse(J0345.Text).ToString
        strUpdate_Set &= ",J0346 =  " & Decimal.Parse(J0346.Text).ToString
        strUpdate_Set &= ",J0351 =  " & Decimal.Parse(J0351.Text).ToString
        strUpdate_Set &= ",J0352 =  " & Decimal.Parse(J0352.Text).ToString
        strUpdate_Set &= ",J0353 =  " & Decimal.Parse(J0353.Text).ToString
        strUpdate_Set &= ",J0354 =  " & Decimal.Parse(J0354.Text).ToString
        strUpdate_Set &= ",J0355 =  " & Decimal.Parse(J0355.Text).ToString
        strUpdate_Set &= ",J0356 =  " & Decimal.Parse(J0356.Text).ToString


        strUpdate_Set &= ",J0511 =  " & Decimal.Parse(J0511.Text).ToString
        strUpdate_Set &= ",J0512 =  " & Decimal.Parse(J0512.Text).ToString
        strUpdate_Set &= ",J0513 =  " & Decimal.Parse(J0513.Text).ToString
        strUpdate_Set &= ",J0514 =  " & Decimal.Parse(J0514.Text).ToString
        strUpdate_Set &= ",J0515 =  " & Decimal.Parse(J0515.Text).ToString
        strUpdate_Set &= ",J0516 =  " & Decimal.Parse(J0516.Text).ToString
        strUpdate_Set &= ",J0521 =  " & Decimal.Parse(J0521.Text).ToString
        strUpdate_Set &= ",J0522 =  " & Decimal.Parse(J0522.Text).ToString
        strUpdate_Set &= ",J0523 =  " & Decimal.Parse(J0523.Text).ToString
        strUpdate_Set &= ",J0524 =  " & Decimal.Parse(J0524.Text).ToString
        strUpdate_Set &= ",J0525 =  " & Decimal.Parse(J0525.Text).ToString
        strUpdate_Set &= ",J0526 =  " & Decimal.Parse(J0526.Text).ToString
        strUpdate_Set &= ",J0531 =  " & Decimal.Parse(J0531.Text).ToString
        strUpdate_Set &= ",J0532 =  " & Decimal.Parse(J0532.Text).ToString
        strUpdate_Set &= ",J0533 =  " & Decimal.Parse(J0533.Text).ToString
        strUpdate_Set &= ",J0534 =  " & Decimal.Parse(J0534.Text).ToString
        strUpdate_Set &= ",J0535 =  " & Decimal.Parse(J0535.Text).ToString
        strUpdate_Set &= ",J0536 =  " & Decimal.Parse(J0536.Text).ToString
        strUpdate_Set &= ",J0541 =  " & Decimal.Parse(J0541.Text).ToString
        strUpdate_Set &= ",J0542 =  " & Decimal.Parse(J0542.Text).ToString
        strUpdate_Set &= ",J0543 =  " & Decimal.Parse(J0543.Text).ToString
        strUpdate_Set &= ",J0544 =  " & Decimal.Parse(J0544.Text).ToString
        strUpdate_Set &= ",J0545 =  " & Decimal.Parse(J0545.Text).ToString
        strUpdate_Set &= ",J0546 =  " & Decimal.Parse(J0546.Text).ToString
        strUpdate_Set &= ",J0551 =  " & Decimal.Parse(J0551.Text).ToString
        strUpdate_Set &= ",J0552 =  " & Decimal.Parse(J0552.Text).ToString
        strUpdate_Set &= ",J0553 =  " & Decimal.Parse(J0553.Text).ToString
        strUpdate_Set &= ",J0554 =  " & Decimal.Parse(J0554.Text).ToString
        strUpdate_Set &= ",J0555 =  " & Decimal.Parse(J0555.Text).ToString
        strUpdate_Set &= ",J0556 =  " & Decimal.Parse(J0556.Text).ToString


        ' The new token gupdchk(0) is written here, while the WHERE clause below requires the
        ' stored token to equal gupdchk(1). If the row's UPDCHK has changed since it was read, no
        ' row matches and nothing is updated.
        strUpdate_Set &= ",UPDCHK = '" & gupdchk(0) & "'"

        ' The year is quoted and the two codes are not. The HCD between 300 and 887 and DIV = 01
        ' terms limit the match, so an insurer code outside 300–887 updates no row.
        strUpdate_Set &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 300 and 887" & " " & " and  DIV = 01"
        strUpdate_Set &= " AND UPDCHK = '" & gupdchk(1) & "';"
        Sql_Update_Set_01 = strUpdate_Set

    End Function

    'チェックボタン
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub


    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim odb As New OdbcDbIf
        ' Nine slots (indices 0–8). The Array.Copy calls below move exactly nine elements, so
        ' gupdchk must hold at least nine.
        Dim w_upd(8) As String      ' 更新前更新チェック用 20200406 add
        Dim strMethodNm As String
        strMethodNm = System.Reflection.MethodBase.GetCurrentMethod().Name          ' この関数名を取得(2)

        ' The check runs before the token backup and before any connection, so a failed check
        ' leaves both the database and gupdchk untouched.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' 更新前更新チェック用退避 add start 20200406
        Array.Copy(gupdchk, w_upd, 9)
        '   4/4　追加↓
        Try
            ' Connect sits inside Try, so a connection failure also takes the restore, rollback
            ' and logging path below.
            odb.Connect("kokuho", "kokuho", "kokuho", -1)
            odb.BeginTransaction()  'トランザクションを開始します

            ' Data_Update, the ClsKousin update and Data_Set all share this odb and its open
            ' transaction. Data_Set runs before the commit, so the screen is refilled inside the
            ' same transaction.
            Call Data_Update(odb)

            '施策表０１（諸率）を更新します
            Dim J090121Dao As New ClsKousin(odb)
            ' The DAO receives the page's year and both codes before J090121更 is called.
            J090121Dao.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
            J090121Dao.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            J090121Dao.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            J090121Dao.J090121更(0)

            ' 更新後データセット
            Call Data_Set(odb)

            odb.CommitTransaction()         'トランザクションをコミットします
            ' An empty OnClientClick marks the data as saved. 戻るボタン_Click tests for this empty
            ' string to log a normal return instead of deleting the JISY1011 row.
            Me.戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()          ' 20200406 add

        Catch ex As Exception

            ' 更新前更新チェック用リストア add start 20200406
            Array.Copy(w_upd, gupdchk, 9)
            gupdchk(0) = String.Empty                       ' タイムアウトしているのでフラグをクリアする
            ' Stores the restored array, with slot 0 cleared, back in Session, so the next request
            ' starts from the pre-transaction tokens rather than from values changed during the
            ' failed attempt.
            Session.Item("UpdChk") = gupdchk

            ' The rollback comes after the token restore, so both the database and the session
            ' token return to their state before the click.
            odb.RollbackTransaction()       'トランザクションをロールバックします

            Dim strUserHostAddress As String            ' ユーザーＩＰアドレス
            strUserHostAddress = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String
            strBrowser = Request.Browser.Browser + Request.Browser.Version
            'ログＤＢへ書き込むためのメソッドを呼ぶ
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strUserHostAddress, strBrowser, guserid, "J090121画", strMethodNm, ex.Source, ex.Message))
            ' The method name becomes the alert title and the exception message becomes the body.
            ' JMsgBox strips quotes and line breaks from the body.
            JMsgBox(strMethodNm _
                       , ex.Message)
        Finally
            ' Disconnect runs on both the commit path and the rollback path.
            odb.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The file name takes the four-digit year of gﾈﾝﾄﾞ; for example, year N opens
        ' PDF/J0901021_N.pdf in a window titled 計算式表示.
        Window_Open("PDF/J0901021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' Response.Redirect(url) ends the response, so when gLock is 1 neither the delete nor the
        ' logging below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a registration succeeded in this page's lifetime. Otherwise
        ' the visit counts as a cancellation.
        If Me.戻るボタン.OnClientClick = "" Then
            Dim Jann As New ClsJan
            ' Passes the page's year and codes with 0, 0 and the same 300–887 range used by the
            ' SQL filters.
            Jann.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９－１（その２－１）", "")
        Else
            Dim odb As New OdbcDbIf
            Dim strDelete As String
            strDelete = "Delete From JISY1011 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 01  And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The delete runs only when cm.Refer2 returns 0 for FLG249 in 実績有無表 for this year and
            ' these codes. Otherwise the row is kept and only the cancellation is logged.
            If cm.Refer2("実績有無表", "FLG249", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' Connect is outside Try; once it succeeds, Finally disconnects and disposes even
                ' if the delete throws.
                odb.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    odb.ExecuteSql5(strDelete, -1)     'ＳＱＬ文を発行します
                Finally
                    odb.Disconnect()
                    odb.Dispose()
                End Try
            End If
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９－１（その２－１）（キャンセル）", "")
        End If
        ' Both branches end here, and an empty gmenu falls back to JMENU1.aspx.
        If gmenu = "" Then

            Response.Redirect("JMENU1.aspx")
        Else

            Response.Redirect(gmenu)
        End If

    End Sub
    ''' <summary>
    ''' Registers a startup script that opens pName in a scrollable, resizable 900×750 window at the
    ''' top-left, using pTitle as the window name. The key is "Key" plus Random.Next(99999) padded
    ''' to five digits, for example 42 gives Key00042, so separate calls in one request usually get
    ''' distinct keys and each script is kept.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        'スクリプトを一意とするためにランダムな文字列を生成
        Dim r_sno As Integer = New System.Random().Next(99999)
        '印刷画面を立ち上げる
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & r_sno.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    ''' <summary>
    ''' Uses the fixed key Mess1, and ASP.NET drops a block registered again under an existing key.
    ''' So only the first message in a request is shown.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        ' Only pMsg2 is stripped of CR, LF and both quote kinds, so that exception text cannot
        ' close the single-quoted JavaScript string.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        'メッセージ表示
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
