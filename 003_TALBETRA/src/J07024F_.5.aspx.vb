' Saves the values typed into this input screen and handles its other buttons. The registration
' handler validates through Gamen_Check. It then runs Data_Update, two ClsKousin aggregation calls
' and Data_Set on one OdbcDbIf connection inside a single transaction, committing only if all of
' them succeed. The gupdchk array is shared state: Sql_Update_Set_02 writes gupdchk(0) as the new
' UPDCHK and requires the stored UPDCHK to equal gupdchk(2), and a failed save puts the array back
' into Session("UpdChk"). After a commit, 戻るボタン.OnClientClick is emptied, and the back handler
' uses that to choose between aggregation and deleting the entered rows.
Imports System.Reflection
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07024F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Menu page the back handler redirects to; an empty string sends the user to JMENU1.aspx
    ''' instead.
    ''' </summary>
    Private gmenu As String

    ' SQL_Update文のセット
    ' 　　（　内容　：　画面情報DBへ書き込み
    ' 　　　引数　：　
    ' 　　　戻り値　：　SQL_Update文
    Private Function Sql_Update_Set_02() As String
        Sql_Update_Set_02 = ""
        Sql_Update_Set_02 = Sql_Update_Set_02 & "UPDATE JISY08F22E SET "

        ' Every value goes through Decimal.Parse, so an empty or non-numeric text box throws
        ' before the statement is finished and nothing is returned. The parsed number is written
        ' back out, so for example ' 12 ' becomes 12. Only this first column has no leading comma;
        ' each later line starts with one.
        Sql_Update_Set_02 = Sql_Update_Set_02 & " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        ' Each group of columns skips suffix 07, and the J35xx and J45xx groups also skip 06.
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString

        ' UPDCHK is set to gupdchk(0), while the WHERE clause below checks the previous value
        ' gupdchk(2).
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",UPDCHK = '" & gupdchk(0) & "'"

        ' The row is located by NENDO, TCD and HCD. Because of the extra HCD range, a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' outside 1 to 299, such as 999, matches no row and nothing changes. NENDO is compared as
        ' a quoted string built from gﾈﾝﾄﾞ's default conversion.
        Sql_Update_Set_02 = Sql_Update_Set_02 & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"

        ' If the stored UPDCHK no longer equals gupdchk(2), this condition fails and no row is
        ' updated.
        Sql_Update_Set_02 = Sql_Update_Set_02 & " AND UPDCHK = '" & gupdchk(2) & "'"

        ' Only rows with DIV 0 are touched.
        Sql_Update_Set_02 = Sql_Update_Set_02 & " AND DIV = 0;"

    End Function

    ''' <summary>チェックボタン処理</summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' チェック処理
        Data_Check()
    End Sub

    ''' <summary>登録ボタン処理</summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim db_appl As New OdbcDbIf
        Dim updchk() As String = {String.Empty, String.Empty, String.Empty}
        ' The method name, 登録ボタン_Click, serves as the alert title and as the method field of the
        ' error log entry.
        Dim msgTitle As String = Reflection.MethodBase.GetCurrentMethod().Name

        ' Validation failure returns before any connection is opened.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' Copies are taken before the save so the catch block can restore entries 1 and 2 if the
        ' called methods change gupdchk and then fail.
        updchk(0) = gupdchk(0)
        updchk(1) = gupdchk(1)
        updchk(2) = gupdchk(2)

        Try
            ' Data_Update, both ClsKousin calls and Data_Set all run on this connection and
            ' transaction, so the rollback below undoes all of their writes together.
            db_appl.Connect("kokuho", "kokuho", "kokuho", -1)
            db_appl.BeginTransaction()

            ' 入力データを登録
            Data_Update(db_appl)

            ' ClsKousin is built on the same db_appl, so its updates join the open transaction; it
            ' receives the three key values from this page.
            Dim kousin = New ClsKousin(db_appl) With {
                .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ,
                .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            }

            ' 集計更新（他画面使用項目をJISY05F　個票テーブルへセット）
            kousin.J07024F更1(0)

            ' 集計更新（合計欄をJISY05F　個票テーブルへセット）
            kousin.J07024F更2(0)

            ' 再表示
            Data_Set(db_appl)

            ' The commit comes after Data_Set, so the redisplay reads the changes made in this
            ' transaction. Clearing OnClientClick marks the screen as saved for 戻るボタン_Click.
            db_appl.CommitTransaction()
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
            ' Finally still disconnects after this exit.
            Exit Sub


        Catch ex As Exception
            ' gupdchk(0) is emptied and entries 1 and 2 are reset to their values from before the
            ' attempt. The array is then written back to the session so the next request starts
            ' from them.
            gupdchk(0) = String.Empty
            gupdchk(1) = updchk(1)
            gupdchk(2) = updchk(2)
            Session("UpdChk") = gupdchk
            db_appl.RollbackTransaction()
            Dim strHost As String = Request.UserHostAddress
            Dim strBrow As String = Request.Browser.Browser & Request.Browser.Version
            ' The log line records the client address, browser name and version, user, page,
            ' method, and the exception's source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strHost, strBrow, guserid, "J07024F画", msgTitle,
                        ex.Source, ex.Message))
            JMsgBox(msgTitle, ex.Message)
        Finally
            ' Runs on success, on failure and after the early exit above.
            db_appl.Disconnect()
        End Try


    End Sub

    ''' <summary>仕様ボタン処理</summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name uses gﾈﾝﾄﾞ's year; a gﾈﾝﾄﾞ in 2023 opens PDF/J070204F_2023.pdf.
        Window_Open("PDF/J070204F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>戻るボタン処理</summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1 the page leaves at once. Response.Redirect with one argument ends the
        ' response, so neither the aggregation path nor the delete path below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' 登録ボタン_Click empties OnClientClick after a commit. An empty value takes the aggregation
        ' path; any other value takes the cancel path, which can delete this key's rows.
        If 戻るボタン.OnClientClick = "" Then

            'クラス化対応
            Dim clsJanSyukei As New ClsJan
            ' The last two arguments, 1 and 299, equal the HCD bounds used in Sql_Update_Set_02.
            clsJanSyukei.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)

            'ログ情報出力
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式７－２（４）附表", "")
        Else
            Dim db_appl As New OdbcDbIf
            Dim Sql_Delete, Sql_Delete2, Sql_Delete_Where As String
            Sql_Delete = "Delete From JISY08F21E"
            Sql_Delete_Where = " Where " & "NENDO ='" & gﾈﾝﾄﾞ & "'" & "  And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            Sql_Delete2 = "Delete From JISY08F22E Where " & "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' Rows in JISY08F21E and JISY08F22E for this NENDO, TCD and HCD are deleted only when
            ' cm.Refer2 returns 0 for FLG205 of 実績有無表 under the same key.
            If cm.Refer2("実績有無表", "FLG205", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                db_appl.Connect("kokuho", "kokuho", "kokuho", -1)

                Try
                    ' Both DELETE statements, each ending in a semicolon, are sent in one call. A
                    ' failure here propagates out of the handler after the finally block closes
                    ' and disposes the connection.
                    db_appl.ExecuteSql5(Sql_Delete & Sql_Delete_Where & Sql_Delete2, -1)
                Finally
                    db_appl.Disconnect()
                    db_appl.Dispose()
                End Try
            End If

            'ログ情報出力
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式７－２（４）附表（キャンセル）", "")
        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
            Exit Sub
        Else
            Response.Redirect(gmenu)
            Exit Sub
        End If

    End Sub

    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' Next(99999) gives 0 to 99998, padded to five digits (42 becomes 00042), so each call
        ' usually gets its own script key; ClientScript drops a second script registered under a
        ' repeated key.
        Dim key As String = New Random().Next(99999).ToString("00000")
        ' pTitle becomes the window name, and the window opens at the top left at 900 by 750
        ' pixels.
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & key, "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' メッセージボックスの表示
    ''' </summary>
    ''' <param name="pMsg1">一行目メッセージ</param>
    ''' <param name="pMsg2">二行目メッセージ</param>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Line breaks and both quote characters are removed from pMsg2 so it stays inside the
        ' single-quoted alert literal; an exception message Can't connect is shown as Cant
        ' connect.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is always Mess1, so ClientScript keeps only the first message registered in a
        ' request and ignores later ones.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub


End Class
