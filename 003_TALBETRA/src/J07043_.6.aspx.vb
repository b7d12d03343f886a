' Code-behind for a page that saves one JISY093 row (keyed by NENDO, TCD and HCD) from numeric
' text boxes, checks it on demand, and leaves the page by one of two paths. On save, Gamen_Check
' runs first; then Data_Update, ClsKousin.J07043更 and Data_Set all run inside one ODBC transaction
' that is committed only if all three succeed. The page-level array gupdchk carries an UPDCHK
' token: slot 0 is the value to write, and slot 1 is the value the row must still hold. On any
' failure, the catch block restores the slots and stores them in Session("UpdChk"). A successful
' save clears 戻るボタン.OnClientClick, and the return handler reads that empty value as the saved path
' rather than the cancel path.
Partial Public Class J07043画
    Inherits System.Web.UI.Page


    '************************************************************************************************
    '　機能　　：サブコントロール(更新文作成)
    '　戻り値　：SQL文
    '　備考　　：
    '************************************************************************************************
    Private Function Sql_Update_Set_01() As String
        Dim sCommand As String
        sCommand = "UPDATE JISY093 SET "

        ' Each text box goes through Decimal.Parse with the current culture and default Number
        ' style, then back through ToString, so "1,234" becomes 1234 and "007" becomes 7. An empty
        ' or non-numeric box throws a FormatException, and no statement is returned.
        sCommand += " J0001 =  " + Decimal.Parse(J0001.Text).ToString
        sCommand += ",J0011 =  " + Decimal.Parse(J0011.Text).ToString
        sCommand += ",J0012 =  " + Decimal.Parse(J0012.Text).ToString
        sCommand += ",J0013 =  " + Decimal.Parse(J0013.Text).ToString
        sCommand += ",J0015 =  " + Decimal.Parse(J0015.Text).ToString
        sCommand += ",J0016 =  " + Decimal.Parse(J0016.Text).ToString
        sCommand += ",J0017 =  " + Decimal.Parse(J0017.Text).ToString
        sCommand += ",J0018 =  " + Decimal.Parse(J0018.Text).ToString
        sCommand += ",J0019 =  " + Decimal.Parse(J0019.Text).ToString
        sCommand += ",J0021 =  " + Decimal.Parse(J0021.Text).ToString
        sCommand += ",J0022 =  " + Decimal.Parse(J0022.Text).ToString
        sCommand += ",J0023 =  " + Decimal.Parse(J0023.Text).ToString
        sCommand += ",J0025 =  " + Decimal.Parse(J0025.Text).ToString
        sCommand += ",J0026 =  " + Decimal.Parse(J0026.Text).ToString
        sCommand += ",J0027 =  " + Decimal.Parse(J0027.Text).ToString
        sCommand += ",J0028 =  " + Decimal.Parse(J0028.Text).ToString
        sCommand += ",J0029 =  " + Decimal.Parse(J0029.Text).ToString
        sCommand += ",J0031 =  " + Decimal.Parse(J0031.Text).ToString
        sCommand += ",J0032 =  " + Decimal.Parse(J0032.Text).ToString
        sCommand += ",J0033 =  " + Decimal.Parse(J0033.Text).ToString
        sCommand += ",J0035 =  " + Decimal.Parse(J0035.Text).ToString
        sCommand += ",J0036 =  " + Decimal.Parse(J0036.Text).ToString
        sCommand += ",J0037 =  " + Decimal.Parse(J0037.Text).ToString
        sCommand += ",J0038 =  " + Decimal.Parse(J0038.Text).ToString
        sCommand += ",J0039 =  " + Decimal.Parse(J0039.Text).ToString
        ' The column list skips some numbers, such as J0014, J0020 and J0024. A new column needs
        ' its own line here, and the order of SET items does not change the result.
        sCommand += ",J0041 =  " + Decimal.Parse(J0041.Text).ToString
        sCommand += ",J0042 =  " + Decimal.Parse(J0042.Text).ToString
        sCommand += ",J0043 =  " + Decimal.Parse(J0043.Text).ToString
        sCommand += ",J0045 =  " + Decimal.Parse(J0045.Text).ToString
        sCommand += ",J0046 =  " + Decimal.Parse(J0046.Text).ToString
        sCommand += ",J0047 =  " + Decimal.Parse(J0047.Text).ToString
        sCommand += ",J0048 =  " + Decimal.Parse(J0048.Text).ToString
        sCommand += ",J0049 =  " + Decimal.Parse(J0049.Text).ToString
        sCommand += ",J0051 =  " + Decimal.Parse(J0051.Text).ToString
        sCommand += ",J0052 =  " + Decimal.Parse(J0052.Text).ToString
        sCommand += ",J0053 =  " + Decimal.Parse(J0053.Text).ToString
        sCommand += ",J0055 =  " + Decimal.Parse(J0055.Text).ToString
        sCommand += ",J0056 =  " + Decimal.Parse(J0056.Text).ToString
        sCommand += ",J0057 =  " + Decimal.Parse(J0057.Text).ToString
        sCommand += ",J0058 =  " + Decimal.Parse(J0058.Text).ToString
        sCommand += ",J0059 =  " + Decimal.Parse(J0059.Text).ToString
        sCommand += ",J0061 =  " + Decimal.Parse(J0061.Text).ToString
        sCommand += ",J0062 =  " + Decimal.Parse(J0062.Text).ToString
        sCommand += ",J0071 =  " + Decimal.Parse(J0071.Text).ToString
        sCommand += ",J0072 =  " + Decimal.Parse(J0072.Text).ToString
        sCommand += ",J0073 =  " + Decimal.Parse(J0073.Text).ToString
        sCommand += ",J0075 =  " + Decimal.Parse(J0075.Text).ToString
        sCommand += ",J0076 =  " + Decimal.Parse(J0076.Text).ToString
        sCommand += ",J0078 =  " + Decimal.Parse(J0078.Text).ToString
        sCommand += ",J0079 =  " + Decimal.Parse(J0079.Text).ToString
        sCommand += ",J0081 =  " + Decimal.Parse(J0081.Text).ToString
        sCommand += ",J0082 =  " + Decimal.Parse(J0082.Text).ToString
        sCommand += ",J0083 =  " + Decimal.Parse(J0083.Text).ToString
        sCommand += ",J0085 =  " + Decimal.Parse(J0085.Text).ToString
        sCommand += ",J0086 =  " + Decimal.Parse(J0086.Text).ToString
        sCommand += ",J0088 =  " + Decimal.Parse(J0088.Text).ToString
        sCommand += ",J0089 =  " + Decimal.Parse(J0089.Text).ToString
        sCommand += ",J0091 =  " + Decimal.Parse(J0091.Text).ToString
        sCommand += ",J0092 =  " + Decimal.Parse(J0092.Text).ToString
        sCommand += ",J0093 =  " + Decimal.Parse(J0093.Text).ToString
        sCommand += ",J0095 =  " + Decimal.Parse(J0095.Text).ToString
        sCommand += ",J0096 =  " + Decimal.Parse(J0096.Text).ToString
        sCommand += ",J0098 =  " + Decimal.Parse(J0098.Text).ToString
        sCommand += ",J0099 =  " + Decimal.Parse(J0099.Text).ToString
        sCommand += ",J0101 =  " + Decimal.Parse(J0101.Text).ToString
        sCommand += ",J0102 =  " + Decimal.Parse(J0102.Text).ToString
        sCommand += ",J0103 =  " + Decimal.Parse(J0103.Text).ToString
        sCommand += ",J0105 =  " + Decimal.Parse(J0105.Text).ToString
        sCommand += ",J0106 =  " + Decimal.Parse(J0106.Text).ToString
        sCommand += ",J0108 =  " + Decimal.Parse(J0108.Text).ToString
        sCommand += ",J0109 =  " + Decimal.Parse(J0109.Text).ToString
        sCommand += ",J0111 =  " + Decimal.Parse(J0111.Text).ToString
        sCommand += ",J0112 =  " + Decimal.Parse(J0112.Text).ToString
        sCommand += ",J0113 =  " + Decimal.Parse(J0113.Text).ToString
        sCommand += ",J0115 =  " + Decimal.Parse(J0115.Text).ToString
        sCommand += ",J0116 =  " + Decimal.Parse(J0116.Text).ToString
        sCommand += ",J0118 =  " + Decimal.Parse(J0118.Text).ToString
        sCommand += ",J0119 =  " + Decimal.Parse(J0119.Text).ToString
        sCommand += ",J0121 =  " + Decimal.Parse(J0121.Text).ToString
        sCommand += ",J0122 =  " + Decimal.Parse(J0122.Text).ToString
        sCommand += ",J0131 =  " + Decimal.Parse(J0131.Text).ToString
        sCommand += ",J0132 =  " + Decimal.Parse(J0132.Text).ToString
        sCommand += ",J0133 =  " + Decimal.Parse(J0133.Text).ToString
        sCommand += ",J0135 =  " + Decimal.Parse(J0135.Text).ToString
        sCommand += ",J0136 =  " + Decimal.Parse(J0136.Text).ToString
        sCommand += ",J0137 =  " + Decimal.Parse(J0137.Text).ToString
        sCommand += ",J0138 =  " + Decimal.Parse(J0138.Text).ToString
        sCommand += ",J0139 =  " + Decimal.Parse(J0139.Text).ToString
        sCommand += ",J0141 =  " + Decimal.Parse(J0141.Text).ToString
        sCommand += ",J0142 =  " + Decimal.Parse(J0142.Text).ToString
        sCommand += ",J0143 =  " + Decimal.Parse(J0143.Text).ToString
        sCommand += ",J0145 =  " + Decimal.Parse(J0145.Text).ToString
        sCommand += ",J0146 =  " + Decimal.Parse(J0146.Text).ToString
        sCommand += ",J0147 =  " + Decimal.Parse(J0147.Text).ToString
        sCommand += ",J0148 =  " + Decimal.Parse(J0148.Text).ToString
        sCommand += ",J0149 =  " + Decimal.Parse(J0149.Text).ToString
        sCommand += ",J0151 =  " + Decimal.Parse(J0151.Text).ToString
        sCommand += ",J0152 =  " + Decimal.Parse(J0152.Text).ToString
        sCommand += ",J0161 =  " + Decimal.Parse(J0161.Text).ToString
        sCommand += ",J0162 =  " + Decimal.Parse(J0162.Text).ToString
        sCommand += ",J0163 =  " + Decimal.Parse(J0163.Text).ToString
        sCommand += ",J0165 =  " + Decimal.Parse(J0165.Text).ToString
        sCommand += ",J0166 =  " + Decimal.Parse(J0166.Text).ToString
        sCommand += ",J0167 =  " + Decimal.Parse(J0167.Text).ToString
        sCommand += ",J0168 =  " + Decimal.Parse(J0168.Text).ToString
        sCommand += ",J0169 =  " + Decimal.Parse(J0169.Text).ToString
        sCommand += ",J0171 =  " + Decimal.Parse(J0171.Text).ToString
        sCommand += ",J0172 =  " + Decimal.Parse(J0172.Text).ToString
        sCommand += ",J0173 =  " + Decimal.Parse(J0173.Text).ToString
        sCommand += ",J0175 =  " + Decimal.Parse(J0175.Text).ToString
        sCommand += ",J0176 =  " + Decimal.Parse(J0176.Text).ToString
        sCommand += ",J0177 =  " + Decimal.Parse(J0177.Text).ToString
        sCommand += ",J0178 =  " + Decimal.Parse(J0178.Text).ToString
        sCommand += ",J0179 =  " + Decimal.Parse(J0179.Text).ToString
        sCommand += ",J0181 =  " + Decimal.Parse(J0181.Text).ToString
        sCommand += ",J0182 =  " + Decimal.Parse(J0182.Text).ToString
        sCommand += ",J0191 =  " + Decimal.Parse(J0191.Text).ToString
        sCommand += ",J0192 =  " + Decimal.Parse(J0192.Text).ToString
        sCommand += ",J0193 =  " + Decimal.Parse(J0193.Text).ToString
        ' Slot 0 of gupdchk becomes the row's new UPDCHK value, with single quotes doubled so that
        ' O'x is written as 'O''x'.
        sCommand += ",UPDCHK = '" + Replace(gupdchk(0), "'", "''") + "'"

        '/* ｷｰ */
        sCommand += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' NENDO is quoted as text, while TCD and HCD are placed unquoted as numbers.
        sCommand += " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sCommand += "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' The extra range test means a row whose HCD lies outside 1 to 299 is never updated, even
        ' if the other keys match. The leading zeros in 001 are read as the number 1.
        sCommand += " and  HCD between 001 and 299"
        '排他チェック
        sCommand += " AND UPDCHK = '" + Replace(gupdchk(1), "'", "''") + "';"
        ' The last clause requires UPDCHK to still equal slot 1. If the stored token has changed
        ' since it was read, the WHERE clause matches no row and nothing is updated.
        Return sCommand

    End Function
    '************************************************************************************************
    '　機能　　：ボタンクリックイベント（チェック）
    '　戻り値　：なし
    '　備考　　：
    '************************************************************************************************
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' The check button only runs Data_Check; it opens no connection and saves nothing.
        Call Data_Check()
    End Sub

    '************************************************************************************************
    '　機能　　：ボタンクリックイベント（登録）
    '　戻り値　：なし
    '　備考　　：
    '************************************************************************************************
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' The current method name serves both as the error-log entry and as the title of the error
        ' alert.
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim CurFrm As New OdbcDbIf
        ' The three token slots are snapshotted so the catch block can put them back after a
        ' failed save.
        Dim Bupdchk(2) As String
        Bupdchk(0) = String.Empty
        Bupdchk(1) = String.Empty
        Bupdchk(2) = String.Empty


        ' If Gamen_Check returns False, the handler exits before any connection is opened. The
        ' snapshot is taken after the check, so it holds whatever values the check left in
        ' gupdchk.
        If Gamen_Check() = False Then Exit Sub
        Bupdchk(0) = gupdchk(0)
        Bupdchk(1) = gupdchk(1)
        Bupdchk(2) = gupdchk(2)

        Try

            ' One connection and one transaction cover all three writes below, so a failure in any
            ' of them rolls back the others.
            CurFrm.Connect("kokuho", "kokuho", "kokuho", -1)
            CurFrm.BeginTransaction()

            Data_Update(CurFrm)

            'TCD,HCD更新

            Dim kousin As New ClsKousin(CurFrm)
            ' ClsKousin receives the same three key values the page uses before J07043更(0) runs on
            ' the shared connection.
            kousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kousin.J07043更(0)

            ' Data_Set runs last, after both updates, on the same open transaction.
            Data_Set(CurFrm)

            ' The commit comes only after every write succeeds. Clearing OnClientClick afterwards
            ' is what makes the return button take its saved path instead of the cancel path.
            CurFrm.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception

            ' Slots 1 and 2 come back from the snapshot, and the array is written to
            ' Session("UpdChk") so the next postback starts from the pre-save tokens.
            gupdchk(0) = String.Empty '排他エラーは常にEmpty
            gupdchk(1) = Bupdchk(1)
            gupdchk(2) = Bupdchk(2)
            Session("UpdChk") = gupdchk
            ' Rolling back undoes any of the three writes that had already run.
            CurFrm.RollbackTransaction()
            ' The client address and browser name and version are only gathered for the error log
            ' line.
            Dim wIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim wBrow As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, wIP, wBrow, guserid, "J07043画", MethodName, ex.Source, ex.Message))
            ' The exception text reaches the user through JMsgBox, which strips quotes and line
            ' breaks from it.
            JMsgBox(MethodName, ex.Message)

        Finally
            ' The connection is closed on both success and failure paths.
            CurFrm.Disconnect()

        End Try


    End Sub


    '************************************************************************************************
    '　機能　　：ボタンクリックイベント（仕様）
    '　戻り値　：なし
    '　備考　　：
    '************************************************************************************************
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The PDF name is built from gﾈﾝﾄﾞ formatted with "yyyy", giving PDF/J070403_ followed by
        ' the four-digit year and .pdf, and it opens in a window titled 計算式表示.
        Call Window_Open("PDF/J070403_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    '************************************************************************************************
    '　機能　　：ボタンクリックイベント（戻る)
    '　戻り値　：なし
    '　備考　　：
    '************************************************************************************************
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1, Response.Redirect(url) ends the response, so neither the clearing
        ' branch nor the delete branch below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick takes the saved path, which is set in the save handler after
        ' the commit. Any other value takes the cancel path, which may delete the row.
        If 戻るボタン.OnClientClick = "" Then

            '場所ｸﾘｱ
            Dim jan As New ClsJan
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（３）", "")
        Else

            '保険者内全項目がnull？
            Dim OdbcDb As New OdbcDbIf
            Dim sql As String

            ' The delete targets the row for this year, TCD and HCD, without the 001–299 range
            ' used by the update.
            sql = "Delete From JISY093 " & _
                  "Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The delete runs only when cm.Refer2 returns 0 for FLG212 in 実績有無表 under the same
            ' key. Any other result keeps the row.
            If cm.Refer2("実績有無表", "FLG212", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' A connection is opened only when a delete is needed.
                OdbcDb.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' If ExecuteSql5 throws, Finally still disconnects and disposes the
                    ' connection. The exception is not caught here, so neither the cancel log
                    ' entry nor the redirect happens.
                    OdbcDb.ExecuteSql5(sql, -1)
                Finally
                    OdbcDb.Disconnect()
                    OdbcDb.Dispose()
                End Try
            End If

            ' A cancelled exit is logged under a separate label ending in （キャンセル）.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（３）（キャンセル）", "")

        End If
        ' An empty gmenu falls back to JMENU1.aspx; otherwise the user returns to the stored menu
        ' page.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    '************************************************************************************************
    '　機能　　：ウィンドウオープン
    '　戻り値　：なし
    '　備考　　：
    '************************************************************************************************
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' A random number from 0 to 99998 gives each call its own startup-script key, such as 42
        ' becoming "Key00042". Repeated calls are therefore not skipped as a duplicate
        ' registration.
        Dim key As Integer = New System.Random().Next(99999)
        ' The window opens at the top-left corner, 900 by 750 pixels, with scroll bars and
        ' resizing allowed.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + key.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub
    '************************************************************************************************
    '　機能　　：単一メッセージボックス表示
    '　戻り値　：なし
    '　備考　　：
    '************************************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Carriage returns, line feeds and both kinds of quote are removed from the second message
        ' so it fits inside the single-quoted alert text; for example, "can't" becomes "cant".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' Because the key is always "Mess1" for this page type, only the first JMsgBox call in a
        ' request registers its script, and later calls in the same postback are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
