' Backs an entry screen whose register button saves the edited figures and whose back button
' either finishes the entry or cancels it. 登録ボタン_Click runs the data update, the ClsKousin check
' calls and Data_Set inside one transaction. On success it clears 戻るボタン.OnClientClick. 戻るボタン_Click
' reads that empty value as the sign that data was saved: it then runs the ClsJan calculation, and
' otherwise it deletes the keyed rows from two tables. The gupdchk array is shared with
' Sql_Update_Set_02, which writes slot 0 as the new UPDCHK and requires slot 2 to match the stored
' value.
Imports System.Data.Odbc
Imports System.Reflection

Partial Public Class J07026F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Menu page to return to; when it is empty, the back button falls back to JMENU1.aspx.
    ''' </summary>
    Dim gmenu As String

    'ダイアログに与える各種情報のバッファ  20160217  Start
    'ダイアログに与える各種情報のバッファ  20160217  End

    'データ更新用SQL文字列の編集
    Private Function Sql_Update_Set_02() As String

        ' Builds a single UPDATE on JISY08F22B from the on-screen text boxes, keyed by year,
        ' prefecture and insurer, with an UPDCHK match as a concurrency guard.
        Dim sql01 As String = ""
        sql01 = sql01 & "UPDATE JISY08F22B SET "
        ' Decimal.Parse throws FormatException on blank or non-numeric text, so every box must
        ' hold a number before this runs. Under a culture whose group separator is a comma, the
        ' text "1,000" parses to 1000 and is emitted as the plain SQL literal 1000.
        sql01 = sql01 & " J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        sql01 = sql01 & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString()
        sql01 = sql01 & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString()
        sql01 = sql01 & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString()
        sql01 = sql01 & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString()
        sql01 = sql01 & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString()
        sql01 = sql01 & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString()
        sql01 = sql01 & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString()
        sql01 = sql01 & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString()
        sql01 = sql01 & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString()
        sql01 = sql01 & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString()
        sql01 = sql01 & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString()
        sql01 = sql01 & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString()
        sql01 = sql01 & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString()
        sql01 = sql01 & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString()
        sql01 = sql01 & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString()
        sql01 = sql01 & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString()
        sql01 = sql01 & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString()
        sql01 = sql01 & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString()
        sql01 = sql01 & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString()
        sql01 = sql01 & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString()
        sql01 = sql01 & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString()
        sql01 = sql01 & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString()
        sql01 = sql01 & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString()
        sql01 = sql01 & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString()
        sql01 = sql01 & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString()
        sql01 = sql01 & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString()
        sql01 = sql01 & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString()
        sql01 = sql01 & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString()
        sql01 = sql01 & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString()
        sql01 = sql01 & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString()
        ' The row is stamped with gupdchk(0) but only updated while its stored UPDCHK still equals
        ' gupdchk(2). If another session changed the row first, the WHERE matches nothing and the
        ' row is left untouched.
        sql01 = sql01 & ",UPDCHK = '" & gupdchk(0) & "'"
        sql01 = sql01 & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sql01 = sql01 & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sql01 = sql01 & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' Together with the HCD equality above, a session insurer number outside 1 to 299 makes
        ' the statement match no rows.
        sql01 = sql01 & "  and   HCD between 001 and 299"
        sql01 = sql01 & " AND UPDCHK = '" & gupdchk(2) & "'"
        ' Only rows with DIV 0 are affected; the trailing semicolon ends the statement text.
        sql01 = sql01 & " AND DIV = 0;"

        Return sql01
    End Function

    ''' <summary>
    ''' Runs the input check alone, without opening a connection.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub


    '登録ボタン処理
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim Db1 As New OdbcDbIf
        ' Holds the three check values from before this attempt so the Catch block can put them
        ' back.
        Dim oldupdchk As String() = New String() {String.Empty, String.Empty, String.Empty}    '更新チェック用引数 
        Dim program As String = MethodBase.GetCurrentMethod().Name

        ' Stops before any connection is made when the on-screen validation fails.
        If Gamen_Check() = False Then Exit Sub

        oldupdchk(0) = gupdchk(0)
        oldupdchk(1) = gupdchk(1)
        oldupdchk(2) = gupdchk(2)

        Try
            '接続とトランザクションの開始
            Db1.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Everything up to CommitTransaction shares this transaction, so a failure in the
            ' update, the check calls or Data_Set undoes all of them.
            Db1.BeginTransaction()

            'データの更新処理
            Call Data_Update(Db1)
            ' 更新チェック用処理
            Dim kob As New ClsKousin(Db1)
            ' The check object receives the same year, prefecture and insurer keys that the page
            ' itself uses.
            kob.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kob.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kob.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kob.J07026F更1(0)
            kob.J07026F更2(0)

            ' Data_Set runs after the update and the check calls but before the commit, so it uses
            ' the same transaction.
            Call Data_Set(Db1)
            'コミット
            Db1.CommitTransaction()
            ' The empty OnClientClick is also what 戻るボタン_Click tests: once data is saved, leaving
            ' runs the calculation instead of the cancel deletes.
            Me.戻るボタン.OnClientClick = ""    'キャンセル無効

            Call JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()                     '登録後、フォーカス移動



        Catch ex As Exception
            ' Slot 0 is blanked, slots 1 and 2 are restored, and the array is written back to the
            ' session. The next attempt therefore starts from the pre-attempt check values.
            gupdchk(0) = String.Empty
            gupdchk(1) = oldupdchk(1)
            gupdchk(2) = oldupdchk(2)
            Session("UpdChk") = gupdchk
            'ロールバック
            Db1.RollbackTransaction()

            'ダイアログに与える各種情報  20160217  Start
            Dim ipadr As String = Context.Current.Request.UserHostAddress
            ' Browser name and version are joined with no separator in the log line.
            Dim browzer As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipadr, browzer, guserid, "J07026F画", program, ex.Source, ex.Message))
            'ダイアログに与える各種情報  20160217  End

            Call JMsgBox(program, ex.Message)
        Finally
            'コネクションの切断(必ず行う)
            Db1.Disconnect()
        End Try

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name carries the four-digit year of gﾈﾝﾄﾞ, so each year needs its own file under
        ' PDF/.
        Call Window_Open("PDF/J070206F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    '戻るボタン処理
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' With gLock equal to 1 the page leaves at once. Response.Redirect(url) ends the response,
        ' so none of the calculation, deletes or logging below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' Only a successful 登録ボタン_Click empties OnClientClick; any other value means nothing was
        ' registered, and leaving is treated as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            '計算処理
            Dim ck As New ClsJan
            ck.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)

            'ログ保存
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（６）附表", "")
        Else

            'データの削除処理
            Dim Db1 As New OdbcDbIf
            Dim sql01 As String

            ' Both DELETE statements are joined into one string, separated by semicolons, and sent
            ' in a single ExecuteSql5 call.
            sql01 = "Delete From JISY08F21B Where NENDO ='" & gﾈﾝﾄﾞ & "' " & _
                    " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                    " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql01 = sql01 & "Delete From JISY08F22B Where NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                    " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                    " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The deletes run only when cm.Refer2 returns 0 for FLG73 of 実績有無表 under the same
            ' keys. Otherwise the rows stay and only the cancel log is written.
            If cm.Refer2("実績有無表", "FLG73", "NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                                               " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                                               " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then

                Db1.Connect("kokuho", "kokuho", "kokuho", -1)
                ' No transaction is opened here. Finally disconnects and disposes whether or not
                ' the delete throws, and any exception still propagates.
                Try
                    Db1.ExecuteSql5(sql01, -1)
                Finally
                    Db1.Disconnect()
                    Db1.Dispose()
                End Try
            End If

            'ログ保存
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（６）附表（キャンセル）", "")
        End If

        ' Both branches leave through here, using the same fallback as the lock case.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")

        ' Next(99999) yields 0 to 99998, padded to five digits; for example, 42 becomes "00042"
        ' and the key "Key00042". Repeated calls in one request therefore usually get distinct
        ' keys, since a key already registered for this type is ignored.
        Dim obj As New Random
        Dim key As String = obj.Next(99999).ToString("00000")

        ' サブ ウィンドウ処理
        ClientScript.RegisterStartupScript(Me.GetType(), _
                                           "Key" & key, _
                                           "<script type='text/javascript'>" & _
                                           "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & _
                                           "</script>")
    End Sub

    'メッセージダイアログボックス
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Carriage returns, line feeds and both quote characters are removed so pMsg2 cannot end
        ' the single-quoted alert literal; for example, "it's" becomes "its".
        pMsg2 = pMsg2.Replace(vbCr, "")
        pMsg2 = pMsg2.Replace(vbLf, "")
        pMsg2 = pMsg2.Replace("'", "")
        pMsg2 = pMsg2.Replace("""", "")

        ' Because the key "Mess1" is fixed, only the first message registered in a request is
        ' shown; later calls with the same type and key are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), _
                                               "Mess1", _
                                               "<script type='text/javascript'>" & _
                                                "alert('" & pMsg1 & "\n" & pMsg2 & "'); " & _
                                               "</script>")
    End Sub

End Class
