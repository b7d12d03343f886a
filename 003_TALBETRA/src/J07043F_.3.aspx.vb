' Drives a data-entry page whose values are saved to JISY08F42C, with JISY08F41C cleared alongside
' it on cancel. A save runs only after Gamen_Check passes; Data_Update, two ClsKousin updates and
' Data_Set then share one ODBC connection and transaction, so a failure at any step rolls all of
' them back. A successful save empties the OnClientClick of 戻るボタン, and the back handler reads that
' empty value as "saved": it calls ClsJan.JS画 and logs completion. Otherwise it logs a cancel and,
' when Refer2 returns 0, deletes this key's rows from both tables. The gupdchk tokens are stamped
' and matched by Sql_Update_Set_02 and restored into Session("UpdChk") after a failed save.
Imports Microsoft.VisualBasic
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07043F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Menu page to return to. It is compared with "" before redirecting, and in VB a Nothing
    ''' string also equals "", so an unset value falls back to JMENU1.aspx.
    ''' </summary>
    Private gmenu As String

    ''' <summary>
    ''' Builds one UPDATE statement for JISY08F42C. Each column takes the value of the text box with
    ''' the same name, and UPDCHK is stamped with gupdchk(0).
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Sql_Update_Set_02 = ""

        ' Each value passes through Decimal.Parse and back to text, so only numbers reach the SQL,
        ' written unquoted. A box holding "1,234" becomes 1234 and " 12.50 " becomes 12.50, while
        ' an empty or non-numeric box throws FormatException before the statement is finished.
        Sql_Update_Set_02 = Sql_Update_Set_02 & "UPDATE JISY08F42C SET "

        'J0151
        Sql_Update_Set_02 = Sql_Update_Set_02 & " J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        'J1501
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString()
        'J1502
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString()
        'J1503
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString()
        'J1504
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString()
        'J1505
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString()
        'J1506
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString()
        'J1508
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString()
        'J1509
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString()
        'J2501
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString()
        'J2502
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString()
        'J2503
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString()
        'J2504
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString()
        'J2505
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString()
        'J2506
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString()
        'J2508
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString()
        'J2509
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString()
        'J3501
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString()
        'J3502
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString()
        'J3503
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString()
        'J3504
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString()
        'J3505
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString()
        'J3508
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString()
        'J3509
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString()
        'J4501
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString()
        'J4502
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString()
        'J4503
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString()
        'J4504
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString()
        'J4505
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString()
        'J4508
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString()
        'J4509
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString()
        'UPDCHK
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",UPDCHK = '" & gupdchk(0) & "'"

        ' Targets the one key of gﾈﾝﾄﾞ (as CStr text), gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The HCD
        ' range test means a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 0 or 300 matches no row, so nothing is updated.
        Sql_Update_Set_02 = Sql_Update_Set_02 & "  where NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' " &
                                                "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
                                                "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() &
                                                "  and   HCD between 001 and 299"
        ' The row changes only while its UPDCHK still holds gupdchk(2). If another save has
        ' replaced that value, the statement matches zero rows instead of overwriting that save.
        ' Only DIV 0 rows are considered.
        Sql_Update_Set_02 = Sql_Update_Set_02 & " AND UPDCHK = '" & gupdchk(2) & "'"
        Sql_Update_Set_02 = Sql_Update_Set_02 & " AND DIV = 0;"

    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    ''' <summary>
    ''' Saves the page. All database work shares dbsql and one transaction in this order:
    ''' Data_Update, the two ClsKousin updates, then Data_Set.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim dbsql As New OdbcDbIf
        ' Snapshot of the three gupdchk tokens, taken before any database work so the catch block
        ' can put tokens 1 and 2 back after a failure.
        Dim FCSH() As String = {String.Empty, String.Empty, String.Empty}
        Dim strProcName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Nothing is connected or changed when Gamen_Check returns False.
        If Not Gamen_Check() Then Exit Sub

        FCSH(0) = gupdchk(0)
        FCSH(1) = gupdchk(1)
        FCSH(2) = gupdchk(2)

        Try

            dbsql.Connect("kokuho", "kokuho", "kokuho", -1)
            dbsql.BeginTransaction()

            Data_Update(dbsql)

            ' ClsKousin receives the same dbsql object and the page's key values, so its updates
            ' run on this connection before the commit below.
            Dim Kou As New ClsKousin(dbsql)
            Kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            Kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            Kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            Kou.J07043F更1(0)
            Kou.J07043F更2(0)

            Data_Set(dbsql)

            ' After the commit, 戻るボタン loses its client-side OnClientClick. That empty value is
            ' what the back handler treats as a completed save, and it is cleared only on this
            ' success path.
            dbsql.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")
            ' フォーカスを「戻る」ボタンに設定
            戻るボタン.Focus()

        Catch ex As Exception
            ' On failure, token 0 is cleared and tokens 1 and 2 are restored from the snapshot.
            ' The array is then written to Session("UpdChk") before the rollback.
            gupdchk(0) = String.Empty
            gupdchk(1) = FCSH(1)
            gupdchk(2) = FCSH(2)
            Session("UpdChk") = gupdchk
            dbsql.RollbackTransaction()

            Dim strHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowserInfo As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strHostAddress, strBrowserInfo, guserid, "J07043F画", strProcName, ex.Source, ex.Message))
            JMsgBox(strProcName, ex.Message)
        Finally
            ' Runs on success and failure alike, so the connection is released either way.
            dbsql.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The four-digit year of gﾈﾝﾄﾞ selects the file, giving PDF/J070403F_ followed by that
        ' year and .pdf, opened in a window titled 計算式表示.
        Window_Open("PDF/J070403F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the page. With pm.gLock equal to 1 it redirects at once; Response.Redirect ends the
    ''' response, so the branches below do not run.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' ロックされている場合は何もしないでメニューに戻る
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a save succeeded on this page. Any other value is handled
        ' as leaving without saving.
        If 戻るボタン.OnClientClick = "" Then
            Dim clsjan01 As New ClsJan
            clsjan01.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（３）附表", "")
        Else
            Dim dbsql As New OdbcDbIf
            Dim SqlText As String

            ' Two DELETE statements for the same key, one per table, are joined with semicolons
            ' and sent in a single ExecuteSql5 call.
            SqlText = "Delete From JISY08F41C Where NENDO ='" & CStr(gﾈﾝﾄﾞ) & "' And TCD = " & CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " And HCD = " & CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & ";"
            SqlText = SqlText & "Delete From JISY08F42C Where NENDO ='" & CStr(gﾈﾝﾄﾞ) & "' And TCD = " & CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " And HCD = " & CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & ";"
            ' Rows are deleted only when Refer2 on 実績有無表 FLG211 for this key returns 0. Otherwise
            ' only the cancel log below is written.
            If cm.Refer2("実績有無表", "FLG211", "NENDO ='" & CStr(gﾈﾝﾄﾞ) & "' And TCD = " & CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " And HCD = " & CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), "") = 0 Then
                dbsql.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    dbsql.ExecuteSql5(SqlText, -1)
                Finally
                    dbsql.Disconnect()
                    dbsql.Dispose()
                End Try
            End If
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（３）附表（キャンセル）", "")
        End If
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Opens pName in a new 900 by 750 browser window by adding a startup script to the page.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim num As New Random()
        ' A random key lets several calls in one request register separate scripts. Next(99999)
        ' gives 0 to 99998, so 42 becomes Key00042. Two calls drawing the same number share a key,
        ' and ClientScript keeps only the first.
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & num.Next(99999).ToString("00000"),
            "<script type='text/javascript'>" +
                    "window.open('" & pName & "','" & pTitle & "'," +
                    "'scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" +
            "</script>")
    End Sub
    ''' <summary>
    ''' Shows pMsg1 and pMsg2 as one alert, on two lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'アラートメッセージからシングルクォートを削除
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key Mess1 is fixed, so a second call in the same request is ignored by ClientScript
        ' and only the first message appears. A message such as can't arrives as cant.
        ClientScript.RegisterClientScriptBlock(Page.GetType(), "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub
End Class
