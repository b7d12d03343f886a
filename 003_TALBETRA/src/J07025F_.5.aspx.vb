' Button handlers for an entry page whose data sits in JISY08F21A and JISY08F22A under one NENDO,
' TCD and HCD. Registration validates the form first. It then runs Data_Update, the two ClsKousin
' steps and Data_Set in one transaction, committing only when all of them succeed. The gupdchk
' tokens are shared state: Sql_Update_Set_02 writes gupdchk(0) and needs gupdchk(2) to still
' match, and a failed attempt puts the old tokens back into the session. The back button reads
' 戻るボタン.OnClientClick, which only a successful commit clears, to choose between the automatic
' calculation and deleting the rows.
Imports System.Web
Partial Public Class J07025F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Redirect target of the back button; when it is empty, JMENU1.aspx is used instead.
    ''' </summary>
    Dim gmenu As String

#Region " 英数チェック(設定ボタン処理) "

    ''' <summary>
    ''' Returns one UPDATE that writes the 31 numeric fields and a new UPDCHK. It matches only the
    ''' DIV 0 row for the current NENDO, TCD and HCD whose UPDCHK still equals gupdchk(2).
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Sql_Update_Set_02 = ""
        Sql_Update_Set_02 &= "UPDATE JISY08F22A SET "

        ' Decimal.Parse throws on empty or non-numeric text, so the boxes must already be
        ' validated. Re-stringing the parsed value normalises input, so " 1,200" is written as
        ' 1200.
        Sql_Update_Set_02 &= " J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        Sql_Update_Set_02 &= ",J1501 =  " & Decimal.Parse(J1501.Text).ToString()
        Sql_Update_Set_02 &= ",J1502 =  " & Decimal.Parse(J1502.Text).ToString()
        Sql_Update_Set_02 &= ",J1503 =  " & Decimal.Parse(J1503.Text).ToString()
        Sql_Update_Set_02 &= ",J1504 =  " & Decimal.Parse(J1504.Text).ToString()
        Sql_Update_Set_02 &= ",J1505 =  " & Decimal.Parse(J1505.Text).ToString()
        Sql_Update_Set_02 &= ",J1506 =  " & Decimal.Parse(J1506.Text).ToString()
        Sql_Update_Set_02 &= ",J1508 =  " & Decimal.Parse(J1508.Text).ToString()
        Sql_Update_Set_02 &= ",J1509 =  " & Decimal.Parse(J1509.Text).ToString()
        Sql_Update_Set_02 &= ",J2501 =  " & Decimal.Parse(J2501.Text).ToString()
        Sql_Update_Set_02 &= ",J2502 =  " & Decimal.Parse(J2502.Text).ToString()
        Sql_Update_Set_02 &= ",J2503 =  " & Decimal.Parse(J2503.Text).ToString()
        Sql_Update_Set_02 &= ",J2504 =  " & Decimal.Parse(J2504.Text).ToString()
        Sql_Update_Set_02 &= ",J2505 =  " & Decimal.Parse(J2505.Text).ToString()
        Sql_Update_Set_02 &= ",J2506 =  " & Decimal.Parse(J2506.Text).ToString()
        Sql_Update_Set_02 &= ",J2508 =  " & Decimal.Parse(J2508.Text).ToString()
        Sql_Update_Set_02 &= ",J2509 =  " & Decimal.Parse(J2509.Text).ToString()
        Sql_Update_Set_02 &= ",J3501 =  " & Decimal.Parse(J3501.Text).ToString()
        Sql_Update_Set_02 &= ",J3502 =  " & Decimal.Parse(J3502.Text).ToString()
        Sql_Update_Set_02 &= ",J3503 =  " & Decimal.Parse(J3503.Text).ToString()
        Sql_Update_Set_02 &= ",J3504 =  " & Decimal.Parse(J3504.Text).ToString()
        Sql_Update_Set_02 &= ",J3505 =  " & Decimal.Parse(J3505.Text).ToString()
        Sql_Update_Set_02 &= ",J3508 =  " & Decimal.Parse(J3508.Text).ToString()
        Sql_Update_Set_02 &= ",J3509 =  " & Decimal.Parse(J3509.Text).ToString()
        Sql_Update_Set_02 &= ",J4501 =  " & Decimal.Parse(J4501.Text).ToString()
        Sql_Update_Set_02 &= ",J4502 =  " & Decimal.Parse(J4502.Text).ToString()
        Sql_Update_Set_02 &= ",J4503 =  " & Decimal.Parse(J4503.Text).ToString()
        Sql_Update_Set_02 &= ",J4504 =  " & Decimal.Parse(J4504.Text).ToString()
        Sql_Update_Set_02 &= ",J4505 =  " & Decimal.Parse(J4505.Text).ToString()
        Sql_Update_Set_02 &= ",J4508 =  " & Decimal.Parse(J4508.Text).ToString()
        Sql_Update_Set_02 &= ",J4509 =  " & Decimal.Parse(J4509.Text).ToString()

        ' gupdchk(0) becomes the stored token. If another session changed UPDCHK after gupdchk(2)
        ' was read, the WHERE below matches nothing and no row is updated.
        Sql_Update_Set_02 &= ",UPDCHK = '" & gupdchk(0) & "'"

        ' The HCD range test means a key with HCD outside 1 to 299, such as 999, is never updated
        ' here.
        Sql_Update_Set_02 &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                               "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                               "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                               "  and   HCD between 001 and 299"

        Sql_Update_Set_02 &= " AND UPDCHK = '" & gupdchk(2) & "'"
        Sql_Update_Set_02 &= " AND DIV = 0;"

        Return Sql_Update_Set_02
    End Function

#End Region
    ''' <summary>     
    ''' ﾁｪｯｸポタンを押下時に実行されます。サーバー側でフォームデータの再生成処理が必要な場合に表示されます。(通常はBODY属性で指定します。)ボタンの使用に関しては、「＠09.ボタン.doc」を参照してください。
    ''' </summary>   
    ''' <param name="sender">イベントの発生源</param>     
    ''' <param name="e">イベント発生時のキー</param>     
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        Dim dbKOKUHO = New OdbcDbIf()
        Dim tmpUpdchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' The check runs before any connection opens, so a failed check touches neither the
        ' database nor the tokens.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        '排他制御用変数をバックアップ
        tmpUpdchk(0) = gupdchk(0)
        tmpUpdchk(1) = gupdchk(1)
        tmpUpdchk(2) = gupdchk(2)

        Try
            dbKOKUHO.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The update, the post-processing and the reload share this transaction, so a failure
            ' in any of them also rolls back the update.
            dbKOKUHO.BeginTransaction()

            Data_Update(dbKOKUHO)

            'DB更新後に行う処理（IBOG更新処理＆自動計算）
            Dim cc1 As New ClsKousin(dbKOKUHO)
            ' ClsKousin is built on the same connection and is given this page's year and codes
            ' before its two steps run in order.
            cc1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            cc1.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            cc1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            cc1.J07025F更1(0)  'IBOG更新処理
            cc1.J07025F更2(0)  '自動計算処理

            '画面再表示（自動計算された内容で表示）
            Data_Set(dbKOKUHO)

            ' After the commit, clearing 戻るボタン.OnClientClick marks the entry as registered for the
            ' back button.
            dbKOKUHO.CommitTransaction()
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' The new token is dropped and the old ones are stored back in Session("UpdChk"), so a
            ' retry compares against the same UPDCHK value. The error is then logged with the
            ' client address and browser, and shown.
            gupdchk(0) = String.Empty
            gupdchk(1) = tmpUpdchk(1)
            gupdchk(2) = tmpUpdchk(2)
            Session("UpdChk") = gupdchk
            dbKOKUHO.RollbackTransaction()
            Dim strHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim strHostBraws As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strHostAddress, strHostBraws, guserid, "J07025F画", strMethodName, ex.Source, ex.Message))
            JMsgBox(strMethodName, ex.Message)

        Finally
            ' Runs on success and failure alike, including when Connect itself failed.
            dbKOKUHO.Disconnect()
        End Try
    End Sub
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name carries the four-digit year of gﾈﾝﾄﾞ, so each year needs its own file under
        ' PDF/.
        Call Window_Open("PDF/J070205F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1, Response.Redirect ends the request, so neither the calculation nor
        ' the delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Call Response.Redirect(gmenu)
            End If
        End If

        '表示されたデータがDBの値だったら計算せず、
        '欠損データが表示＝登録しないで戻る場合はDBからデータを削除する
        If 戻るボタン.OnClientClick = "" Then
            'DB更新後に行う処理

            '自動計算
            Dim gg As New ClsJan
            ' Called with this page's year and codes plus the fixed arguments 0, 0, 1 and 299,
            ' then the usage log is written.
            gg.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（５）附表", "")
        Else
            Dim dbKOKUHO = New OdbcDbIf()
            Dim strSQL As String

            'DB登録内容キャンセル
            strSQL = "Delete From JISY08F21A " & _
                     "Where NENDO ='" & gﾈﾝﾄﾞ & "' " & _
                     " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                     " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' Both DELETEs go as one semicolon-separated batch that removes every row for this key
            ' from the two tables.
            strSQL &= "Delete From JISY08F22A " & _
                        "Where NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                        " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                        " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' Rows are deleted only when cm.Refer2 returns 0 for FLG64 of the same key. The cancel
            ' log is written either way.
            If cm.Refer2("実績有無表", "FLG64", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                dbKOKUHO.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' No Catch here: the connection is closed and disposed, and any exception
                    ' leaves the handler.
                    dbKOKUHO.ExecuteSql5(strSQL, -1)
                Finally
                    dbKOKUHO.Disconnect()
                    dbKOKUHO.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（５）附表（キャンセル）", "")
        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Call Response.Redirect(gmenu)
        End If
    End Sub
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' The suffix runs from 0 to 99998 and is padded to five digits, so 42 gives Key00042. A
        ' distinct key per call matters because ClientScript keeps only the first script
        ' registered under a given type and key.
        Dim R1 As New Random
        Dim iKey As Integer = R1.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & iKey.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Quotes and line breaks are stripped from pMsg2 so its text stays inside the JavaScript
        ' string literal.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "") ' CrLf出力阻止
        ' Because Mess1 is a fixed key, only the first message registered in a request is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
