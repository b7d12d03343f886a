' Code-behind for a data-entry page that edits rows of JISY09F22 keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Registering checks the screen, then runs Data_Update, two ClsKousin steps and
' Data_Set against one ODBC connection inside one transaction. The gupdchk tokens tie a row to the
' values last loaded. Registering also clears 戻るボタン's OnClientClick, and the back handler reads
' that flag: cleared means call ClsJan.JS画, still set means delete the draft rows from JISY09F21
' and JISY09F22.
Imports System.Web

Partial Public Class J08021F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' When empty, both redirects in 戻るボタン_Click fall back to JMENU1.aspx.
    ''' </summary>
    Private gmenu As String

#Region "抽出条件成形"
    '-------------------------------------------------------------------------------
    '　抽出条件成形 
    '-------------------------------------------------------------------------------
    '---------------------------------------------------------------
    Private Function Sql_Update_Set_02() As String
        ' Each text box goes through Decimal.Parse, so a blank or non-numeric entry throws
        ' FormatException before any SQL is returned.
        Dim strSQL_Update As String = ""

        strSQL_Update += "UPDATE JISY09F22 SET "
        strSQL_Update += " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        strSQL_Update += ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        strSQL_Update += ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        strSQL_Update += ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        strSQL_Update += ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        strSQL_Update += ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        strSQL_Update += ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        strSQL_Update += ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        strSQL_Update += ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        strSQL_Update += ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        strSQL_Update += ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        strSQL_Update += ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        strSQL_Update += ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        strSQL_Update += ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        strSQL_Update += ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        strSQL_Update += ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        strSQL_Update += ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        strSQL_Update += ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        strSQL_Update += ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        strSQL_Update += ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        strSQL_Update += ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        strSQL_Update += ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        strSQL_Update += ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        strSQL_Update += ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        strSQL_Update += ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        strSQL_Update += ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        strSQL_Update += ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        strSQL_Update += ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        strSQL_Update += ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        strSQL_Update += ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        strSQL_Update += ",J4509 =  " & Decimal.Parse(J4509.Text).ToString

        ' The row gets the new token gupdchk(0) but only matches if it still holds gupdchk(2); if
        ' anything else changed UPDCHK since loading, zero rows are updated.
        strSQL_Update += ",UPDCHK = '" & gupdchk(0) & "'"
        strSQL_Update += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL_Update += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL_Update += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Limits matches to HCD 300 through 887; for example, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 250 updates nothing.
        strSQL_Update += "  and   HCD between 300 and 887"
        strSQL_Update += " AND UPDCHK = '" & gupdchk(2) & "'"
        strSQL_Update += " AND DIV = 0;"

        Return strSQL_Update
    End Function
#End Region

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    '登録処理
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim odbc As New OdbcDbIf

        ' Snapshot of the three tokens, taken before any database work, so the Catch can put
        ' entries 1 and 2 back after a failure.
        Dim wUpdChk() As String = {String.Empty, String.Empty, String.Empty}

        ' Used both as the log's procedure field and as the alert title.
        Dim strProcName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '完了チェック
        If Gamen_Check() = False Then
            ' Leaves before the Try, so no connection is opened and the Finally never runs.
            Exit Sub
        End If
        wUpdChk(0) = gupdchk(0)
        wUpdChk(1) = gupdchk(1)
        wUpdChk(2) = gupdchk(2)

        Try

            odbc.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            odbc.BeginTransaction()

            ' Data_Update, both ClsKousin calls and Data_Set all get this one odbc object, so they
            ' run under the transaction begun above.
            Call Data_Update(odbc)
            Dim clk As ClsKousin
            clk = New ClsKousin(odbc)
            clk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ               '★★★★  実行年度
            clk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ   '★★
            clk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            clk.J08021F更1(0) '更新発生
            clk.J08021F更2(0) '更新発生


            Call Data_Set(odbc)
            odbc.CommitTransaction()
            '*　戻るボタンの時の処理
            Me.戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            ' Token 0 is cleared so the failed attempt's new token is dropped; Session is updated
            ' before the rollback.
            gupdchk(0) = String.Empty
            gupdchk(1) = wUpdChk(1)
            gupdchk(2) = wUpdChk(2)
            Session("UpdChk") = gupdchk
            odbc.RollbackTransaction()

            ' Client address and browser name plus version become fields of the formatted error
            ' entry passed to cm.LogWrite.
            Dim pcname As String = HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, pcname,
                                                                browser,
                                                                guserid,
                                                                "J08021F画",
                                                                strProcName,
                                                                ex.Source,
                                                                ex.Message))

            ' JMsgBox strips quotes and line breaks from ex.Message before putting it in script.
            JMsgBox(strProcName, ex.Message)
        Finally
            ' Runs after commit or after rollback.
            odbc.Disconnect()
        End Try

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' gﾈﾝﾄﾞ is formatted as a four-digit year, so 2020 opens PDF/J080201F_2020.pdf.
        Window_Open("PDF/J080201F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect(url) ends the response, so when pm.gLock is 1 nothing below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)

            End If
        End If
        '*　戻るボタンの時の処理
        If Me.戻るボタン.OnClientClick = "" Then

            Dim clk As New ClsJan
            clk.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－２（１）附表", "")
        Else
            Dim odbc As New OdbcDbIf
            Dim strSQL_Delete As String
            ' Two statements in one string remove this key's rows from both tables; they run
            ' without a transaction.
            strSQL_Delete = "Delete From JISY09F21 Where NENDO ='" & gﾈﾝﾄﾞ & "' " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ &
                            " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            strSQL_Delete = strSQL_Delete & "Delete From JISY09F22 Where NENDO ='" & gﾈﾝﾄﾞ & "' " &
                            "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            '２０１９年度以降　対象ページ以外チェック条件追加
            If cm.Refer2("実績有無表", "FLG18", "NENDO ='" & gﾈﾝﾄﾞ & "' " &
                         "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                Call odbc.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
                Try
                    Call odbc.ExecuteSql5(strSQL_Delete, -1)
                Finally
                    Call odbc.Disconnect()
                    Call odbc.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－２（１）附表（キャンセル）", "")
        End If

        '画面ジャンプ
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        Dim d As New Random
        Dim n As Integer
        ' Next(99999) gives 0 to 99998; n = 42 yields key Key00042, so separate calls in one
        ' request usually get distinct keys and all scripts are emitted.
        n = d.Next(99999)
        Dim s As String = "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & n.ToString("00000"), s)

    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key Mess1 is fixed, so a second JMsgBox in the same request is ignored. The \n is
        ' left for JavaScript to read as a line break between title and message.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
