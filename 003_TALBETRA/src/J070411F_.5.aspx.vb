' Page that edits one activity-analysis form record and, on leaving, either refreshes next-year
' data or deletes the form's rows. The register handler runs one transaction: Data_Update, the two
' ClsKousin updates, then Data_Set. On success it clears the return button's OnClientClick, and
' the return handler tests that value to choose between the registered path (ClsJan refresh and a
' log entry) and the cancel path (deleting JISY08KF741 and JISY08KF742 rows). gupdchk holds the
' concurrency stamps used by the update SQL and is written to Session on failure, while gskbn1
' selects the form variant for the SQL, the log text and the flag table.
Partial Public Class J070411F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Menu page to return to; when empty, JMENU1.aspx is used instead.
    ''' </summary>
    Private gmenu As String

    ''' <summary>
    ''' 更新用SQL(上書)
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        ' Builds the UPDATE for JISY08KF742 from the screen values. Each box goes through
        ' Decimal.Parse, so an empty or non-numeric box throws before any SQL exists, while "1200"
        ' is written back as 1200. A row matches only if its UPDCHK still equals gupdchk(2), and
        ' that stamp is replaced by gupdchk(0), so a row changed by someone else in between is
        ' left untouched.
        Sql_Update_Set_02 = ""
        Sql_Update_Set_02 += "UPDATE JISY08KF742 SET "
        Sql_Update_Set_02 += " J0151 =  " + Decimal.Parse(J0151.Text).ToString
        Sql_Update_Set_02 += ",J1501 =  " + Decimal.Parse(J1501.Text).ToString
        Sql_Update_Set_02 += ",J1502 =  " + Decimal.Parse(J1502.Text).ToString
        Sql_Update_Set_02 += ",J1503 =  " + Decimal.Parse(J1503.Text).ToString
        Sql_Update_Set_02 += ",J1504 =  " + Decimal.Parse(J1504.Text).ToString
        Sql_Update_Set_02 += ",J1505 =  " + Decimal.Parse(J1505.Text).ToString
        Sql_Update_Set_02 += ",J1506 =  " + Decimal.Parse(J1506.Text).ToString
        Sql_Update_Set_02 += ",J1508 =  " + Decimal.Parse(J1508.Text).ToString
        Sql_Update_Set_02 += ",J1509 =  " + Decimal.Parse(J1509.Text).ToString
        Sql_Update_Set_02 += ",J2501 =  " + Decimal.Parse(J2501.Text).ToString
        Sql_Update_Set_02 += ",J2502 =  " + Decimal.Parse(J2502.Text).ToString
        Sql_Update_Set_02 += ",J2503 =  " + Decimal.Parse(J2503.Text).ToString
        Sql_Update_Set_02 += ",J2504 =  " + Decimal.Parse(J2504.Text).ToString
        Sql_Update_Set_02 += ",J2505 =  " + Decimal.Parse(J2505.Text).ToString
        Sql_Update_Set_02 += ",J2506 =  " + Decimal.Parse(J2506.Text).ToString
        Sql_Update_Set_02 += ",J2508 =  " + Decimal.Parse(J2508.Text).ToString
        Sql_Update_Set_02 += ",J2509 =  " + Decimal.Parse(J2509.Text).ToString
        Sql_Update_Set_02 += ",J3501 =  " + Decimal.Parse(J3501.Text).ToString
        Sql_Update_Set_02 += ",J3502 =  " + Decimal.Parse(J3502.Text).ToString
        Sql_Update_Set_02 += ",J3503 =  " + Decimal.Parse(J3503.Text).ToString
        Sql_Update_Set_02 += ",J3504 =  " + Decimal.Parse(J3504.Text).ToString
        Sql_Update_Set_02 += ",J3505 =  " + Decimal.Parse(J3505.Text).ToString
        Sql_Update_Set_02 += ",J3508 =  " + Decimal.Parse(J3508.Text).ToString
        Sql_Update_Set_02 += ",J3509 =  " + Decimal.Parse(J3509.Text).ToString
        Sql_Update_Set_02 += ",J4501 =  " + Decimal.Parse(J4501.Text).ToString
        Sql_Update_Set_02 += ",J4502 =  " + Decimal.Parse(J4502.Text).ToString
        Sql_Update_Set_02 += ",J4503 =  " + Decimal.Parse(J4503.Text).ToString
        Sql_Update_Set_02 += ",J4504 =  " + Decimal.Parse(J4504.Text).ToString
        Sql_Update_Set_02 += ",J4505 =  " + Decimal.Parse(J4505.Text).ToString
        Sql_Update_Set_02 += ",J4508 =  " + Decimal.Parse(J4508.Text).ToString
        Sql_Update_Set_02 += ",J4509 =  " + Decimal.Parse(J4509.Text).ToString
        Sql_Update_Set_02 += ",UPDCHK = '" + gupdchk(0) + "'"
        Sql_Update_Set_02 += "  where NENDO =  '" + gﾈﾝﾄﾞ + "'"
        Sql_Update_Set_02 += "   and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Because of the BETWEEN test, an HCD outside 300 to 887 matches no row even when it
        ' equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; the same bounds are passed to JS画 in 戻るボタン_Click.
        Sql_Update_Set_02 += "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + "  and   HCD between 300 and 887"
        Sql_Update_Set_02 += "   and   KBN = '" + gskbn1 + "'"
        Sql_Update_Set_02 += " AND UPDCHK = '" + gupdchk(2) + "'"
        Sql_Update_Set_02 += " AND DIV = 0;"
    End Function

    ''' <summary>
    ''' Runs Data_Check alone, without opening a connection or a transaction.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' チェックボタンクリック時エラーチェック後チェックマーク表示
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' 登録ボタンクリック時、機能順に処理を行う。
        Dim db As New OdbcDbIf
        ' The stamps are copied before the transaction so the failure path can put entries 1 and 2
        ' back.
        Dim gupdchk_Save() As String = {"", "", ""}
        Dim sFncName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Nothing is connected or written unless Gamen_Check returns True.
        If (Gamen_Check()) Then

            '排他用のデータを、手元に保存
            gupdchk_Save(0) = gupdchk(0)
            gupdchk_Save(1) = gupdchk(1)
            gupdchk_Save(2) = gupdchk(2)

            Try

                ' 　データベースに接続する。
                db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
                ' Data_Update, the ClsKousin updates and Data_Set share this transaction, so a
                ' throw in any of them rolls back the earlier writes as well.
                db.BeginTransaction()    'トランザクション生成

                ' 　各テーブル更新
                Data_Update(db)

                '----------------------------------
                ' 次年度ファイルの更新を行う
                '----------------------------------
                Dim KS As New ClsKousin(db)
                KS.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                KS.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                KS.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                '----活動分析
                KS.J070411F更1(0, gskbn1)
                KS.J070411F更2(0, gskbn1)

                ' 　データセット
                Call Data_Set(db)

                ' コミット
                db.CommitTransaction()
                戻るボタン.OnClientClick = ""

                ' 　処理完了後メッセージ表示
                Call JMsgBox("データ登録", "入力したデータを登録しました。")
                ' 　戻るボタンにフォーカス設定
                戻るボタン.Focus()

            Catch ex As Exception

                'タイムスタンプ退避
                gupdchk(0) = String.Empty 'String.Empty = ""
                ' Entry 0 is cleared while entries 1 and 2 return to their values from before the
                ' transaction, and the array is then stored in Session so the next request sees
                ' the restored stamps.
                gupdchk(1) = gupdchk_Save(1)
                gupdchk(2) = gupdchk_Save(2)

                'セッションデータ書き換え
                Session("UpdChk") = gupdchk

                'ロールバック
                db.RollbackTransaction()

                ' The client address and browser are gathered only for the error log line below.
                Dim sUserAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress 'ユーザーのアドレス
                Dim sWebUserAgent As String = Request.Browser.Browser + Request.Browser.Version 'ユーザーが使っているブラウザ

                ' エラーログ
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sUserAddress, sWebUserAgent, guserid, "J070411F画", sFncName, ex.Source, ex.Message))

                '　処理中断メッセージ表示
                Call JMsgBox(sFncName, ex.Message)
            Finally
                ' Runs after both commit and rollback, so the connection is released on either
                ' path.
                db.Disconnect()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' gﾈﾝﾄﾞ is formatted with "yyyy", so the PDF name carries a four-digit year.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Window Open
        Call Window_Open("PDF/J0704011F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        '閉じるボタン処理
        If pm.gLock = 1 Then
            ' With pm.gLock at 1 the page leaves at once; Response.Redirect ends the response, so
            ' neither the log nor the delete below runs.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        Dim LogWrite As String
        Dim TableName As String

        '作業ログ処理
        TableName = ""
        LogWrite = "入力処理"

        ' Maps the form code to a log suffix and to the flag table checked on the cancel path; an
        ' unknown code leaves TableName empty, with no suffix added.
        Select Case gskbn1
            Case "7411"
                LogWrite += "　様式第７－４（その１－１）附表"
                TableName = "FLG241"
            Case "7412"
                LogWrite += "　様式第７－４（その１－２）附表"
                TableName = "FLG243"
            Case "7413"
                LogWrite += "　様式第７－４（その１－３）附表"
                TableName = "FLG261"
            Case "7414"
                LogWrite += "　様式第７－４（その１－４）附表"
                TableName = "FLG277"
            Case "7415"
                LogWrite += "　様式第７－４（その１－５）附表"
                TableName = "FLG290"
            Case "7416"
                LogWrite += "　様式第７－４（その１－６）附表"
                TableName = "FLG312"
            Case "7417"
                LogWrite += "　様式第７－４（その１－７）附表"
                TableName = "FLG348"
            Case "7418"
                LogWrite += "　様式第７－４（その１－８）附表"
                TableName = "FLG350"
            Case "7419"
                LogWrite += "　様式第７－４（その１－９）附表"
                TableName = "FLG352"
            Case "741A"
                LogWrite += "　様式第７－４（その１－１０）附表"
                TableName = "FLG371"
            Case Else
                LogWrite = LogWrite + ""
                TableName = ""
        End Select

        ' An empty OnClientClick is what 登録ボタン_Click leaves after a successful commit, so this
        ' branch is the registered path.
        If 戻るボタン.OnClientClick = "" Then

            '---------------------------------------------------
            ' 次年度ファイルの更新を行う
            '---------------------------------------------------
            Dim JS As New ClsJan
            ' Refreshes next-year data for the same keys, using the 300 to 887 insurer range from
            ' the update SQL.
            JS.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            'ログ作成
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", LogWrite, "")
        Else

            Dim db As New OdbcDbIf
            Dim Sql As String

            ' The two DELETE statements are joined with semicolons and sent as one batch, removing
            ' this form's rows from both tables.
            Sql = "Delete From JISY08KF741" & _
                  " Where " & _
                  "NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                  " And " & _
                  "KBN ='" & gskbn1 & "'" & _
                  " And " & _
                  "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                  " And " & _
                  "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & _
                  ";"

            Sql = Sql & "Delete From JISY08KF742" & _
                     " Where " & _
                     "NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                     " And " & _
                     "KBN ='" & gskbn1 & "'" & _
                     " And " & _
                     "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                     " And " & _
                     "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & _
                     ";"

            ' The rows are deleted only when cm.Refer2 returns 0 for the flag table and these
            ' keys; otherwise they are kept and only the cancel log is written.
            If cm.Refer2("実績有無表", TableName, "NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                      " And " & _
                      "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                      " And " & _
                      "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                '実績報告へ
                db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)    'DBへ接続
                Try
                    ' No transaction is opened here, and the Finally block disconnects and
                    ' disposes even if the batch throws.
                    db.ExecuteSql5(Sql, -1)                              'テーブル更新
                Finally
                    db.Disconnect()                                      'DB切断

                    db.Dispose()                                         'リソースの解放
                End Try
            End If
            ' Written on the cancel branch whether or not the delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", LogWrite & "（キャンセル）", "")
        End If
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' JavaScriptの用意
        Dim ExecScript As String '送りたいスクリプトを入れる
        Dim wRandom As New Random
        ' Random.Next(99999) yields 0 to 99998, padded to five digits (42 becomes Key00042), so
        ' two windows opened in one response are unlikely to share a key, which would drop the
        ' second script.
        Dim KeyValue As Integer = wRandom.Next(99999) 'キー用に乱数を発生させる
        ' The startup script runs when the returned page loads, opening a scrollable, resizable
        ' 900 by 750 window.
        ExecScript = "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes," & _
            "width=900,height=750')"
        'ボタンのクリックに対するクライアント側スクリプトを登録、Windowオープン
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & KeyValue.ToString("00000"), "<script type='text/javascript'>" & ExecScript & "</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim ExecScript As String

        ' Line breaks and both quote characters are removed so the text cannot end the JavaScript
        ' string literal; "it's" becomes "its".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")

        ExecScript = "alert('" & pMsg1 & "\n" & pMsg2 & "'); "
        ' With the fixed key Mess1, only the first message registered in a request is emitted;
        ' later calls in the same request are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>" & ExecScript & "</script>")
    End Sub

End Class
