' Drives one data-entry screen whose values are stored in table JISY0832, keyed by the year,
' prefecture and insurer values held in the page. The check button only validates. The register
' button validates with Gamen_Check, then runs Data_Update, a ClsKousin recalculation and Data_Set
' on one connection inside one transaction, committing or rolling back all of them together. The
' UPDCHK column acts as a change token: the update writes gupdchk(0) only where the stored value
' still equals gupdchk(1). The return button either releases the input through ClsJan or, when the
' entry was left unsaved, may delete the row, and then redirects back to the menu.
Partial Public Class J07026画
    Inherits System.Web.UI.Page

    '更新用SQL文の編集
    Private Function Sql_Update_Set_01() As String

        ' Each value is added as a bare number, so every text box must hold a parsable decimal.
        ' Decimal.Parse throws FormatException on empty or non-numeric text, which ends the build
        ' with no SQL. Parsing and reprinting also normalises the input: " 007" becomes "7".
        Dim strSQL As String = "UPDATE JISY0832 SET "
        'Set句の編集
        strSQL += " J0001 =  " & Decimal.Parse(J0001.Text).ToString()
        strSQL += ",J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        strSQL += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString()
        strSQL += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString()
        strSQL += ",J0015 =  " & Decimal.Parse(J0015.Text).ToString()
        strSQL += ",J0016 =  " & Decimal.Parse(J0016.Text).ToString()
        strSQL += ",J0017 =  " & Decimal.Parse(J0017.Text).ToString()
        strSQL += ",J0018 =  " & Decimal.Parse(J0018.Text).ToString()
        strSQL += ",J0019 =  " & Decimal.Parse(J0019.Text).ToString()
        strSQL += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString()
        strSQL += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString()
        strSQL += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString()
        strSQL += ",J0025 =  " & Decimal.Parse(J0025.Text).ToString()
        strSQL += ",J0026 =  " & Decimal.Parse(J0026.Text).ToString()
        strSQL += ",J0027 =  " & Decimal.Parse(J0027.Text).ToString()
        strSQL += ",J0028 =  " & Decimal.Parse(J0028.Text).ToString()
        strSQL += ",J0029 =  " & Decimal.Parse(J0029.Text).ToString()
        strSQL += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString()
        strSQL += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString()
        strSQL += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString()
        strSQL += ",J0035 =  " & Decimal.Parse(J0035.Text).ToString()
        strSQL += ",J0036 =  " & Decimal.Parse(J0036.Text).ToString()
        strSQL += ",J0037 =  " & Decimal.Parse(J0037.Text).ToString()
        strSQL += ",J0038 =  " & Decimal.Parse(J0038.Text).ToString()
        strSQL += ",J0039 =  " & Decimal.Parse(J0039.Text).ToString()
        strSQL += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString()
        strSQL += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString()
        strSQL += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString()
        strSQL += ",J0045 =  " & Decimal.Parse(J0045.Text).ToString()
        strSQL += ",J0046 =  " & Decimal.Parse(J0046.Text).ToString()
        strSQL += ",J0047 =  " & Decimal.Parse(J0047.Text).ToString()
        strSQL += ",J0048 =  " & Decimal.Parse(J0048.Text).ToString()
        strSQL += ",J0049 =  " & Decimal.Parse(J0049.Text).ToString()
        strSQL += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString()
        strSQL += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString()
        strSQL += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString()
        strSQL += ",J0055 =  " & Decimal.Parse(J0055.Text).ToString()
        strSQL += ",J0056 =  " & Decimal.Parse(J0056.Text).ToString()
        strSQL += ",J0057 =  " & Decimal.Parse(J0057.Text).ToString()
        strSQL += ",J0058 =  " & Decimal.Parse(J0058.Text).ToString()
        strSQL += ",J0059 =  " & Decimal.Parse(J0059.Text).ToString()
        strSQL += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString()
        strSQL += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString()
        strSQL += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString()
        strSQL += ",J0072 =  " & Decimal.Parse(J0072.Text).ToString()
        strSQL += ",J0073 =  " & Decimal.Parse(J0073.Text).ToString()
        strSQL += ",J0075 =  " & Decimal.Parse(J0075.Text).ToString()
        strSQL += ",J0076 =  " & Decimal.Parse(J0076.Text).ToString()
        strSQL += ",J0078 =  " & Decimal.Parse(J0078.Text).ToString()
        strSQL += ",J0079 =  " & Decimal.Parse(J0079.Text).ToString()
        strSQL += ",J0081 =  " & Decimal.Parse(J0081.Text).ToString()
        strSQL += ",J0082 =  " & Decimal.Parse(J0082.Text).ToString()
        strSQL += ",J0083 =  " & Decimal.Parse(J0083.Text).ToString()
        strSQL += ",J0085 =  " & Decimal.Parse(J0085.Text).ToString()
        strSQL += ",J0086 =  " & Decimal.Parse(J0086.Text).ToString()
        strSQL += ",J0088 =  " & Decimal.Parse(J0088.Text).ToString()
        strSQL += ",J0089 =  " & Decimal.Parse(J0089.Text).ToString()
        strSQL += ",J0091 =  " & Decimal.Parse(J0091.Text).ToString()
        strSQL += ",J0092 =  " & Decimal.Parse(J0092.Text).ToString()
        strSQL += ",J0093 =  " & Decimal.Parse(J0093.Text).ToString()
        strSQL += ",J0095 =  " & Decimal.Parse(J0095.Text).ToString()
        strSQL += ",J0096 =  " & Decimal.Parse(J0096.Text).ToString()
        strSQL += ",J0098 =  " & Decimal.Parse(J0098.Text).ToString()
        strSQL += ",J0099 =  " & Decimal.Parse(J0099.Text).ToString()
        strSQL += ",J0101 =  " & Decimal.Parse(J0101.Text).ToString()
        strSQL += ",J0102 =  " & Decimal.Parse(J0102.Text).ToString()
        strSQL += ",J0103 =  " & Decimal.Parse(J0103.Text).ToString()
        strSQL += ",J0105 =  " & Decimal.Parse(J0105.Text).ToString()
        strSQL += ",J0106 =  " & Decimal.Parse(J0106.Text).ToString()
        strSQL += ",J0108 =  " & Decimal.Parse(J0108.Text).ToString()
        strSQL += ",J0109 =  " & Decimal.Parse(J0109.Text).ToString()
        strSQL += ",J0111 =  " & Decimal.Parse(J0111.Text).ToString()
        strSQL += ",J0112 =  " & Decimal.Parse(J0112.Text).ToString()
        strSQL += ",J0113 =  " & Decimal.Parse(J0113.Text).ToString()
        strSQL += ",J0115 =  " & Decimal.Parse(J0115.Text).ToString()
        strSQL += ",J0116 =  " & Decimal.Parse(J0116.Text).ToString()
        strSQL += ",J0118 =  " & Decimal.Parse(J0118.Text).ToString()
        strSQL += ",J0119 =  " & Decimal.Parse(J0119.Text).ToString()
        strSQL += ",J0121 =  " & Decimal.Parse(J0121.Text).ToString()
        strSQL += ",J0122 =  " & Decimal.Parse(J0122.Text).ToString()
        strSQL += ",J0131 =  " & Decimal.Parse(J0131.Text).ToString()
        strSQL += ",J0132 =  " & Decimal.Parse(J0132.Text).ToString()
        strSQL += ",J0133 =  " & Decimal.Parse(J0133.Text).ToString()
        strSQL += ",J0135 =  " & Decimal.Parse(J0135.Text).ToString()
        strSQL += ",J0136 =  " & Decimal.Parse(J0136.Text).ToString()
        strSQL += ",J0137 =  " & Decimal.Parse(J0137.Text).ToString()
        strSQL += ",J0138 =  " & Decimal.Parse(J0138.Text).ToString()
        strSQL += ",J0139 =  " & Decimal.Parse(J0139.Text).ToString()
        strSQL += ",J0141 =  " & Decimal.Parse(J0141.Text).ToString()
        strSQL += ",J0142 =  " & Decimal.Parse(J0142.Text).ToString()
        strSQL += ",J0143 =  " & Decimal.Parse(J0143.Text).ToString()
        strSQL += ",J0145 =  " & Decimal.Parse(J0145.Text).ToString()
        strSQL += ",J0146 =  " & Decimal.Parse(J0146.Text).ToString()
        strSQL += ",J0147 =  " & Decimal.Parse(J0147.Text).ToString()
        strSQL += ",J0148 =  " & Decimal.Parse(J0148.Text).ToString()
        strSQL += ",J0149 =  " & Decimal.Parse(J0149.Text).ToString()
        strSQL += ",J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        strSQL += ",J0152 =  " & Decimal.Parse(J0152.Text).ToString()
        strSQL += ",J0161 =  " & Decimal.Parse(J0161.Text).ToString()
        strSQL += ",J0162 =  " & Decimal.Parse(J0162.Text).ToString()
        strSQL += ",J0163 =  " & Decimal.Parse(J0163.Text).ToString()
        strSQL += ",J0165 =  " & Decimal.Parse(J0165.Text).ToString()
        strSQL += ",J0166 =  " & Decimal.Parse(J0166.Text).ToString()
        strSQL += ",J0167 =  " & Decimal.Parse(J0167.Text).ToString()
        strSQL += ",J0168 =  " & Decimal.Parse(J0168.Text).ToString()
        strSQL += ",J0169 =  " & Decimal.Parse(J0169.Text).ToString()
        strSQL += ",J0171 =  " & Decimal.Parse(J0171.Text).ToString()
        strSQL += ",J0172 =  " & Decimal.Parse(J0172.Text).ToString()
        strSQL += ",J0173 =  " & Decimal.Parse(J0173.Text).ToString()
        strSQL += ",J0175 =  " & Decimal.Parse(J0175.Text).ToString()
        strSQL += ",J0176 =  " & Decimal.Parse(J0176.Text).ToString()
        strSQL += ",J0177 =  " & Decimal.Parse(J0177.Text).ToString()
        strSQL += ",J0178 =  " & Decimal.Parse(J0178.Text).ToString()
        strSQL += ",J0179 =  " & Decimal.Parse(J0179.Text).ToString()
        strSQL += ",J0181 =  " & Decimal.Parse(J0181.Text).ToString()
        strSQL += ",J0182 =  " & Decimal.Parse(J0182.Text).ToString()
        strSQL += ",J0191 =  " & Decimal.Parse(J0191.Text).ToString()
        strSQL += ",J0192 =  " & Decimal.Parse(J0192.Text).ToString()
        strSQL += ",J0193 =  " & Decimal.Parse(J0193.Text).ToString()
        ' Writes the new token gupdchk(0), so the next save from any screen must present this
        ' value as its expected token.
        strSQL += ",UPDCHK = '" & gupdchk(0) & "'"
        'Where句の編集
        strSQL += "  " & "where" & " NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                      & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                      & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                      & " and  HCD between 001 and 299"
        ' The row is updated only if its stored UPDCHK still equals gupdchk(1). If another save
        ' changed the token since it was read, no row matches, and nothing is written. HCD must
        ' also lie between 1 and 299, because 001 compares as the number 1.
        strSQL += " AND UPDCHK = '" & gupdchk(1) & "';"

        Return strSQL

    End Function

    ''' <summary>
    ''' Runs Data_Check alone, with no connection or transaction, so the user can validate without
    ''' saving.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()           'エラーチェック

    End Sub

    ''' <summary>
    ''' Saves the screen: validation, then three database steps in one transaction, then a
    ''' completion message. On failure it restores the tokens and logs the error.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim objDb As OdbcDbIf = New OdbcDbIf
        Dim SaveChk() As String = {String.Empty, String.Empty, String.Empty}
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '登録処理その他のエラーチェック
        If Me.Gamen_Check() = False Then
            ' Leaves before any connection is opened, so a failed check touches neither the
            ' database nor gupdchk.
            Exit Sub
        End If

        ' Snapshot the tokens before any database work so the catch block can put back elements 1
        ' and 2 if a later step throws.
        SaveChk(0) = gupdchk(0)
        SaveChk(1) = gupdchk(1)
        SaveChk(2) = gupdchk(2)

        Try

            'データベースオープン
            objDb.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            ' Data_Update, the ClsKousin recalculation and Data_Set all use objDb, so they commit
            ' or roll back as one unit.
            objDb.BeginTransaction()

            'データ更新

            Call Data_Update(objDb)
            ' ClsKousin receives the same connection, so its writes fall inside the open
            ' transaction and are undone with the rest on rollback.
            Dim objKousin As ClsKousin = New ClsKousin(objDb)

            objKousin.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
            '県番号
            objKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            '保険者番号
            objKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            ' Runs after Data_Update and after the three key values are copied in, so it works on
            ' the rows just written for the same year, prefecture and insurer.
            objKousin.J07026更(0)

            ' Data_Set runs after the recalculation, inside the transaction and before the commit.
            Data_Set(objDb)

            ' Clearing OnClientClick after the commit tells the return button that the data was
            ' saved. It then takes the release branch instead of the cancel-and-delete branch.
            objDb.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' JMsgBox registers under one fixed key, so this is the only alert for a successful
            ' save.
            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()

        Catch ex As Exception
            '例外が発生した時の処理
            gupdchk(0) = String.Empty
            ' Element 0 is cleared while elements 1 and 2 get their pre-save values back. Storing
            ' the array in Session makes later postbacks use these restored tokens.
            gupdchk(1) = SaveChk(1)
            gupdchk(2) = SaveChk(2)
            Session("UpdChk") = gupdchk

            'エラーログ書き込み
            objDb.RollbackTransaction()
            ' Client address and browser name plus version go into the error log together with the
            ' user, screen, method, exception source and message.
            Dim sUserHostAddress = Web.HttpContext.Current.Request.UserHostAddress
            Dim sUserAgent = Request.Browser.Browser & Request.Browser.Version

            ' The error is logged first and then shown to the user. The Finally block still
            ' disconnects afterwards.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sUserHostAddress, sUserAgent, guserid, "J07026画", strMethodName, ex.Source, ex.Message))
            JMsgBox(strMethodName, ex.Message)

        Finally
            '接続の解除
            objDb.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the specification PDF in a new window. The file name ends with gﾈﾝﾄﾞ formatted with
    ''' the pattern "yyyy".
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        'PDFの表示
        Call Window_Open("PDF/J070206_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the screen. It first releases the input or cleans up a cancelled entry, writes a
    ''' usage log and redirects to gmenu, or to JMENU1.aspx when gmenu is empty.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        Dim sSQL As String = Nothing                        'SQL文
        Dim objDb As OdbcDbIf = Nothing

        'パラメータチェック
        If pm.gLock = 1 Then
            ' When pm.gLock is 1 the page redirects at once. Response.Redirect(url) ends the
            ' response by default, so the release, delete and log steps below are skipped.
            If gmenu = "" Then
                'メニューからの遷移でない
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick, as set after a successful commit, selects the normal release
        ' path. Any other value is treated as a cancellation.
        If Me.戻るボタン.OnClientClick = "" Then

            ' Calls the bulk input release for this year, prefecture and insurer, passing the
            ' literal arguments 0, 0, 1 and 299.
            Dim cJ As TALBETRA.ClsJan = New ClsJan
            '入力一括解除の処理を呼ぶ
            cJ.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)

            'ログ書き込み関数Call
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（６）", "")

        Else

            ' Cancellation path: the row may be deleted, and a log entry marked as cancelled is
            ' written.
            objDb = New OdbcDbIf

            'キャンセル時にINSERTした年度ﾃｰﾌﾞﾙのレコードを、削除するSQLを設定します。
            sSQL = "Delete From JISY0832 Where NENDO ='" & gﾈﾝﾄﾞ & "' " _
                    & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " _
                    & "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            '入力済が無かった場合年度ﾃｰﾌﾞﾙからレコードを無くします。
            If cm.Refer2("実績有無表", "FLG46", "NENDO ='" & gﾈﾝﾄﾞ & "' " _
                    & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " _
                    & "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then

                'SQL文の発行
                objDb.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
                ' Finally disconnects and disposes even if the delete throws. The exception still
                ' propagates, so the cancel log and the redirect below are skipped.
                Try
                    objDb.ExecuteSql5(sSQL, -1)
                Finally
                    objDb.Disconnect()
                    objDb.Dispose()
                End Try
            End If

            'ログ書き込み関数Call
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（６）（キャンセル）", "")

        End If

        'メニューからの遷移でない場合
        If gmenu = "" Then
            ' Redirect back to the default menu when the screen was not opened from a menu path
            ' held in gmenu.
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    '別画面を開く
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        'Window(別Tab)を開く
        Dim s As String = "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"
        ' A random key lets several window scripts in one response register separately.
        ' RegisterStartupScript ignores a second script with the same type and key. Next(99999)
        ' gives 0 to 99998, formatted to five digits, so 42 gives "Key00042".
        Dim rnd As New Random
        Dim key As String = "Key" & rnd.Next(99999).ToString("00000")
        Page.ClientScript.RegisterStartupScript(Page.GetType, key, s)
    End Sub

    '確認ボックスを開く（JavaScript版）
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Removes CR, LF and both quote characters so the message cannot end the JavaScript string
        ' literal early. For example, "can't" followed by a line break and "connect" becomes
        ' "cantconnect".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' The fixed key "Mess1" means only the first alert registered in a response appears, and
        ' later calls in the same request are ignored. The VB text "\n" reaches the browser as a
        ' JavaScript escape and puts the two messages on separate lines.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1",
          "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
