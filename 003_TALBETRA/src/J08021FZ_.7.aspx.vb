' Code-behind for a data-entry page that turns its numeric text boxes into one UPDATE on
' JISY09F22B and saves it inside a database transaction. The register button runs the screen
' check, the update, two ClsKousin steps and Data_Set on one dbcm connection, and only then
' commits. The update-check array gupdchk is shared by these steps: index 2 is the value the row
' must still hold, and index 0 is the value written in its place. The return button either just
' logs and leaves, or deletes the entered rows when the data was never registered.
Imports System.Web.UI.WebControls
Imports TALBETRA.ClsCommon

Imports System.Web.Configuration


Partial Public Class J08021FZ画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Target of the return redirects; when it is empty, JMENU1.aspx is used instead.
    ''' </summary>
    Dim gmenu As String

    ''' <summary>
    ''' Decimal.Parse throws on empty or non-numeric text, so the screen values must be valid before
    ''' this runs. The text is not escaped, and any parse failure stops the whole SQL from being
    ''' built.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Dim pBuf As String = ""

        Sql_Update_Set_02 = ""

        pBuf = pBuf & "UPDATE JISY09F22B SET "
        pBuf = pBuf & " J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        pBuf = pBuf & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString()
        pBuf = pBuf & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString()
        pBuf = pBuf & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString()
        pBuf = pBuf & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString()
        pBuf = pBuf & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString()
        pBuf = pBuf & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString()
        pBuf = pBuf & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString()
        pBuf = pBuf & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString()
        pBuf = pBuf & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString()
        pBuf = pBuf & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString()
        pBuf = pBuf & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString()
        pBuf = pBuf & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString()
        pBuf = pBuf & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString()
        pBuf = pBuf & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString()
        pBuf = pBuf & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString()
        pBuf = pBuf & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString()
        pBuf = pBuf & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString()
        pBuf = pBuf & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString()
        pBuf = pBuf & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString()
        pBuf = pBuf & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString()
        pBuf = pBuf & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString()
        pBuf = pBuf & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString()
        pBuf = pBuf & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString()
        pBuf = pBuf & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString()
        pBuf = pBuf & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString()
        pBuf = pBuf & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString()
        pBuf = pBuf & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString()
        pBuf = pBuf & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString()
        pBuf = pBuf & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString()
        pBuf = pBuf & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString()
        ' UPDCHK is written with gupdchk(0) while the WHERE clause requires gupdchk(2). If another
        ' save has already changed UPDCHK, no row matches and nothing is updated.
        pBuf = pBuf & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The row is matched on year, prefecture and insurer number, and only when HCD is in
        ' 300–887. For example, HCD 250 matches no row.
        pBuf = pBuf & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        pBuf = pBuf & " AND UPDCHK = '" & gupdchk(2) & "'"
        pBuf = pBuf & " AND DIV = 0;"

        Sql_Update_Set_02 = pBuf

    End Function

    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Data_Check()

    End Sub

    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click

        Dim dbcm As New OdbcDbIf
        ' Copy of gupdchk taken before any database work, so the catch block can restore indexes 1
        ' and 2.
        Dim updchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim pProcName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        '画面チェック
        If Gamen_Check() = False Then
            Exit Sub
        End If

        updchk(0) = gupdchk(0)
        updchk(1) = gupdchk(1)
        updchk(2) = gupdchk(2)

        Try
            dbcm.Connect("kokuho", "kokuho", "kokuho", -1)
            ''コミットモード開始
            dbcm.BeginTransaction()

            'データ更新
            Data_Update(dbcm)

            Dim cbknyuryoku As New ClsKousin(dbcm)
            cbknyuryoku.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            cbknyuryoku.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            cbknyuryoku.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' The ClsKousin steps get the same dbcm connection and run after the update and before
            ' the commit.
            cbknyuryoku.J08021FZ更1(0)
            cbknyuryoku.J08021FZ更2(0)

            'データセット
            Data_Set(dbcm)

            'コミット
            dbcm.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception

            ' After a failure, index 0 is cleared, indexes 1 and 2 get their earlier values back,
            ' and the array is stored in the session again.
            gupdchk(0) = String.Empty
            gupdchk(1) = updchk(1)
            gupdchk(2) = updchk(2)

            Session("UpdChk") = gupdchk

            '更新失敗でロールバック
            dbcm.RollbackTransaction()

            Dim hostnm As String = System.Web.HttpContext.Current.Request.UserHostAddress	 'ホスト
            Dim br As String = Request.Browser.Browser & Request.Browser.Version 'ブラウザ,version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, hostnm, br, guserid, "J08021FZ画", pProcName, ex.Source, ex.Message))
            JMsgBox(pProcName, ex.Message)
        Finally

            dbcm.Disconnect()

        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click

        ' The file name comes from the year. For example, year 2023 opens PDF/J080201FZ_2023.pdf.
        Window_Open("PDF/J080201FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect ends the request, so when gLock is 1 none of the code below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a successful save happened. It then calls JS画 with the same
        ' 300 and 887 bounds as the HCD filter in the update.
        If 戻るボタン.OnClientClick = "" Then
            Dim cJan As New ClsJan
            cJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－２（１）附表続紙", "")
        Else
            Dim dbcm As New OdbcDbIf

            ' Both statements delete every row for this year, prefecture and insurer, and are sent
            ' as one batch.
            Dim sql1 As String = "Delete From JISY09F21B Where NENDO ='" & gﾈﾝﾄﾞ & "' " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql1 = sql1 & "Delete From JISY09F22B Where NENDO ='" & gﾈﾝﾄﾞ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The delete runs only when Refer2 returns 0 for FLG214. Otherwise just the cancel log
            ' entry is written.
            If cm.Refer2("実績有無表", "FLG214", "NENDO ='" & gﾈﾝﾄﾞ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                dbcm.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    dbcm.ExecuteSql5(sql1, -1)
                Finally
                    dbcm.Disconnect()
                    dbcm.Dispose()
                End Try
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－２（１）附表続紙（キャンセル）", "")
        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")

        ' 別ウィンドウバージョン
        Dim rnd As New Random()
        ' A random key, 00000–99998, so several windows can be registered. A repeated key means
        ' the later script is ignored.
        Dim num As Integer = rnd.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType, "Key" + num.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub
    Private Sub JMsgBox(ByVal pMsg1 As String, pMsg2 As String)

        ' Line breaks and quotes are removed so the message cannot end the JavaScript string
        ' literal early.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The fixed key "Mess1" means only the first alert registered in a request is shown.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
