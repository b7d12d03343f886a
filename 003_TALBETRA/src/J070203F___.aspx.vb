' Handles an input screen whose numeric values are written to JISY08F22D, with check, register,
' specification-PDF and back buttons. Registering validates the form first. It then runs
' Data_Update, two ClsKousin steps and Data_Set inside one ODBC transaction, and commits only if
' all of them succeed. The UPDATE uses the gupdchk values as a concurrency check, and a failure
' puts them back into Session("UpdChk"). After a successful register the back button's client
' script is empty, which sends the back handler to the copy path instead of deleting the
' JISY08F21D and JISY08F22D rows.
Imports System.IO.File

Partial Public Class J07023F画
    Inherits System.Web.UI.Page

    '-------------------------------------------------------------------------------
    ' 変数定義
    '-------------------------------------------------------------------------------
    Private gmenu As String                 '遷移元

    '-------------------------------------------------------------------------------
    ' クラスインスタンス区の設定
    '-------------------------------------------------------------------------------

    '-------------------------------------------------------------------------------
    ' コントロール
    '-------------------------------------------------------------------------------

    '-------------------------------------------------------------------------------
    ' DB更新用(Update_Set)
    '-------------------------------------------------------------------------------
    Private Function Sql_Update_Set_02() As String
        ' Each value comes from Decimal.Parse of its text box, so an empty or non-numeric box
        ' throws FormatException and no statement is returned.
        Dim Sql As String
        Sql = ""

        Sql = Sql & "UPDATE JISY08F22D SET "
        Sql = Sql & " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        Sql = Sql & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        Sql = Sql & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        Sql = Sql & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        Sql = Sql & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        Sql = Sql & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        Sql = Sql & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        Sql = Sql & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        Sql = Sql & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        Sql = Sql & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        Sql = Sql & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        Sql = Sql & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        Sql = Sql & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        Sql = Sql & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        Sql = Sql & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        Sql = Sql & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        Sql = Sql & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        Sql = Sql & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        Sql = Sql & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        Sql = Sql & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        Sql = Sql & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        Sql = Sql & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        Sql = Sql & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        Sql = Sql & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        Sql = Sql & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        Sql = Sql & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        Sql = Sql & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        Sql = Sql & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        Sql = Sql & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        Sql = Sql & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        Sql = Sql & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString
        ' UPDCHK is set to gupdchk(0) only where it still equals gupdchk(2), so if another update
        ' changed UPDCHK first, no row matches and nothing is written.
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and also lie between 1 and 299 (001 is just the number 1),
        ' so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 999 matches nothing; only DIV = 0 rows are touched.
        Sql = Sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(2) & "'"
        Sql = Sql & " AND DIV = 0;"
        Return Sql
    End Function

    '-------------------------------------------------------------------------------
    ' チェックボタンクリック(Check_Click)
    '-------------------------------------------------------------------------------
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    '-------------------------------------------------------------------------------
    ' 登録ボタンクリック(Update_Click)
    '-------------------------------------------------------------------------------
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim COdbcDbIf As New OdbcDbIf
        ' A snapshot of gupdchk is taken after validation and before any database work, so the
        ' catch block can restore slots 1 and 2.
        Dim wOldUpdchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' A failed Gamen_Check ends the click before any connection is opened.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        wOldUpdchk(0) = gupdchk(0)
        wOldUpdchk(1) = gupdchk(1)
        wOldUpdchk(2) = gupdchk(2)

        ' 更新処理
        Try
            '接続処理
            COdbcDbIf.Connect("kokuho", "kokuho", "kokuho", -1)

            'トランザクションのスタート
            COdbcDbIf.BeginTransaction()

            'データ更新
            Data_Update(COdbcDbIf)

            ' ClsKousin gets the same connection, so its work is committed or rolled back together
            ' with the page's own update; the key fields are copied in before the two calls.
            Dim WD As New ClsKousin(COdbcDbIf)
            WD.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            WD.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            WD.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            '更新データチェック処理に使用
            WD.J07023F更1(0)
            WD.J07023F更2(0)

            ' 入力項目のデータ表示
            Data_Set(COdbcDbIf)

            'コミット
            COdbcDbIf.CommitTransaction()
            '戻るボタンのクリア
            戻るボタン.OnClientClick = ""
            ' The OnClientClick cleared just above marks the data as registered; 戻るボタン_Click
            ' checks for that empty string to choose the copy path instead of the cancel delete.
            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()

        Catch ex As Exception

            ' Slot 0, the value the UPDATE would have written, is blanked; slots 1 and 2 come back
            ' from the snapshot, and the array is stored in Session("UpdChk") again.
            gupdchk(0) = String.Empty
            gupdchk(1) = wOldUpdchk(1)
            gupdchk(2) = wOldUpdchk(2)
            Session("UpdChk") = gupdchk

            'ロールバック
            COdbcDbIf.RollbackTransaction()

            'ログ処理
            Dim ipaddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim browse As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipaddress, browse, guserid, "J07023F画", strMethodName, ex.Source, ex.Message))

            'エラーメッセージ
            JMsgBox(strMethodName, ex.Message)

        Finally
            '切断
            COdbcDbIf.Disconnect()

        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' 計算式表示
    '-------------------------------------------------------------------------------
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' For a gﾈﾝﾄﾞ in 2023 the path is PDF/J070203F_2023.pdf.
        Window_Open("PDF/J070203F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    '-------------------------------------------------------------------------------
    ' 戻るボタンクリック(btnPrevPage_Click)
    '-------------------------------------------------------------------------------
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        '前画面遷移
        If pm.gLock = 1 Then

			'前画面遷移
			If gmenu = "" Then
				'通常閉じる
				Response.Redirect("JMENU1.aspx")
			Else
				'遷移元へ戻る
				Response.Redirect(gmenu)
			End If
		End If


        ' This point is reached only when pm.gLock is not 1, because Response.Redirect above ends
        ' the response. An empty OnClientClick means a register succeeded, so ClsJan.JS画 runs;
        ' otherwise the click is treated as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            'コピー処理
            Dim io As New ClsJan
            io.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)

            'ログイン記録
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（３）附表", "")
        Else
            'キャンセル時の削除処理
            Dim wSql As String
            Dim db As New OdbcDbIf
            ' Two DELETE statements with the same year, TCD and HCD keys are joined by semicolons
            ' and sent as one batch through ExecuteSql5.
            wSql = "Delete From JISY08F21D " & _
                "Where NENDO ='" & gﾈﾝﾄﾞ & "' " & _
                " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            wSql = wSql & "Delete From JISY08F22D " & _
                "Where NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The rows are deleted only when cm.Refer2, reading FLG203 from 実績有無表 for the same
            ' keys, returns 0; otherwise the cancel only logs.
            If cm.Refer2("実績有無表", "FLG203", _
                      "NENDO ='" & gﾈﾝﾄﾞ & "'" _
                        & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                        & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString, "") = 0 Then

                ' Connect sits outside the Try, so Disconnect and Dispose in Finally run once a
                ' connection exists, whether or not the batch throws.
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    db.ExecuteSql5(wSql, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If

            'ログイン記録
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（３）附表（キャンセル）", "")

        End If


        If gmenu = "" Then
            'ありえないコースだが無とう錠チェックに来ても困るので、強制的にメニュー
            'に戻る
            Response.Redirect("JMENU1.aspx")
        Else
            '遷移元へ戻る
            Response.Redirect(gmenu)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' ウィンドウオープン(コード内より呼び出して利用)()
    '-------------------------------------------------------------------------------
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        '新しいウィンドウで開く
        Dim strKey As String = New Random().Next(99999).ToString("00000")
        ' A random five-digit key such as 00042 keeps the startup-script key distinct between
        ' calls, since ASP.NET registers only the first script for a given type and key. pTitle is
        ' the window name, so the same title reuses one browser window.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & strKey, "<script type='text/javascript'>" & _
                                           "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & _
                                           "</script>")

    End Sub

    '-------------------------------------------------------------------------------
    '  クライアントスクリプト生成(コード内より呼び出して利用)()
    '      pMsg1     ：メッセージ１
    '      pMsg2     ：メッセージ２
    '-------------------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' CR, LF and both quote characters are removed from pMsg2 so it fits inside the
        ' single-quoted alert literal. Because the key "Mess1" is fixed, only the first JMsgBox
        ' call in a response is registered.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
