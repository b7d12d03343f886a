' Code-behind for an entry screen that saves one JISY0812 row, selected by NENDO, TCD and HCD,
' from a grid of numeric text boxes. The register button checks the screen, then in one
' transaction writes the row, runs ClsKousin, reloads the screen and commits. The row is written
' only if its UPDCHK still holds the token the page loaded with. On failure the transaction rolls
' back, the tokens are restored into Session("UpdChk"), and the error is logged and shown. The
' return button either finishes normally or, if nothing was registered, may delete the row before
' redirecting to the menu.
Imports System.Math
Imports System.Web
Partial Public Class J07021画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the full UPDATE text for the current row; every box is parsed as Decimal, so one
    ''' empty or non-numeric box raises FormatException and no SQL is returned.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim mSql As String

        mSql = "UPDATE JISY0812 SET "
        ' Parse and ToString normalise the typed text under the current culture, e.g. "1,234"
        ' becomes 1234 in the SQL.
        mSql = mSql & " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        mSql = mSql & ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        mSql = mSql & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        mSql = mSql & ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        mSql = mSql & ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        mSql = mSql & ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        mSql = mSql & ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        mSql = mSql & ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        mSql = mSql & ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        mSql = mSql & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        mSql = mSql & ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        mSql = mSql & ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        mSql = mSql & ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        mSql = mSql & ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        mSql = mSql & ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        mSql = mSql & ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        mSql = mSql & ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        mSql = mSql & ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        mSql = mSql & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        mSql = mSql & ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        mSql = mSql & ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        mSql = mSql & ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        mSql = mSql & ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        mSql = mSql & ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        mSql = mSql & ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        mSql = mSql & ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        mSql = mSql & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        mSql = mSql & ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        mSql = mSql & ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        mSql = mSql & ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        mSql = mSql & ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        mSql = mSql & ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        mSql = mSql & ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        mSql = mSql & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        mSql = mSql & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        mSql = mSql & ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        mSql = mSql & ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        mSql = mSql & ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        mSql = mSql & ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        mSql = mSql & ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        mSql = mSql & ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        mSql = mSql & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        mSql = mSql & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        mSql = mSql & ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        mSql = mSql & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        mSql = mSql & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        mSql = mSql & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        mSql = mSql & ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        mSql = mSql & ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        mSql = mSql & ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        mSql = mSql & ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        mSql = mSql & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        mSql = mSql & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        mSql = mSql & ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        mSql = mSql & ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        mSql = mSql & ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        mSql = mSql & ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        mSql = mSql & ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        mSql = mSql & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        mSql = mSql & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        mSql = mSql & ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        mSql = mSql & ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        mSql = mSql & ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        mSql = mSql & ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        mSql = mSql & ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        mSql = mSql & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        mSql = mSql & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        mSql = mSql & ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        mSql = mSql & ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        mSql = mSql & ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        mSql = mSql & ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        mSql = mSql & ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        mSql = mSql & ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        mSql = mSql & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        mSql = mSql & ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        mSql = mSql & ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        mSql = mSql & ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        mSql = mSql & ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        mSql = mSql & ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        mSql = mSql & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        mSql = mSql & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        mSql = mSql & ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        mSql = mSql & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        mSql = mSql & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        mSql = mSql & ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        mSql = mSql & ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        mSql = mSql & ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        mSql = mSql & ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        mSql = mSql & ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        mSql = mSql & ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        mSql = mSql & ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        mSql = mSql & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        mSql = mSql & ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        mSql = mSql & ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        mSql = mSql & ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        mSql = mSql & ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        mSql = mSql & ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        mSql = mSql & ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        mSql = mSql & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        mSql = mSql & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        mSql = mSql & ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        mSql = mSql & ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        mSql = mSql & ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        mSql = mSql & ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        mSql = mSql & ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        mSql = mSql & ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        mSql = mSql & ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        mSql = mSql & ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        mSql = mSql & ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        mSql = mSql & ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        mSql = mSql & ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        mSql = mSql & ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        mSql = mSql & ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        mSql = mSql & ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        mSql = mSql & ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        mSql = mSql & ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        mSql = mSql & ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        mSql = mSql & ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        mSql = mSql & ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        mSql = mSql & ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        mSql = mSql & ",J0193 =  " & Decimal.Parse(J0193.Text).ToString

        mSql = mSql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' HCD must equal the page's value and also lie between 1 and 887 (001 is read as the
        ' number 1), so an HCD of 888 updates no row.
        mSql = mSql & "  where NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " and  HCD between 001 and 887"
        mSql = mSql & " AND UPDCHK = '" & gupdchk(1) & "';"
        Return mSql
    End Function
    ''' <summary>
    ''' Runs the checks only; nothing is written to the database.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        'ﾁｪｯｸ処理
        Data_Check()


    End Sub

    ''' <summary>
    ''' Save path: screen check, then update, ClsKousin and reload, all inside one transaction that
    ''' is committed only if every step succeeds.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        '更新

        Dim oKK As New OdbcDbIf
        ' Snapshot of the three tokens, taken before any database work, so the catch block can put
        ' them back.
        Dim pmt() As String = {String.Empty, String.Empty, String.Empty}
        ' The name of this method is used both in the error log and as the alert title.
        Dim mErrorMethod As String
        mErrorMethod = System.Reflection.MethodInfo.GetCurrentMethod().Name

        ' If Gamen_Check fails, this handler does nothing more.
        If Gamen_Check() = True Then


            ' Copies element by element, so later changes to gupdchk do not alter this snapshot.
            pmt(0) = gupdchk(0)
            pmt(1) = gupdchk(1)
            pmt(2) = gupdchk(2)

            Try

                '接続                    
                oKK.Connect("kokuho", "kokuho", "kokuho", -1)
                'トランザクション開始
                oKK.BeginTransaction()

                '更新処理
                Data_Update(oKK)

                ' Receives the same open connection, so its work runs after Data_Update and before
                ' the commit.
                Dim mKK As New ClsKousin(oKK)
                mKK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                mKK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                mKK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Reloading before the commit shows what this transaction has written.
                mKK.J07021更(0)
                '確認のため、再読込
                Data_Set(oKK)

                'コミット
                oKK.CommitTransaction()

                戻るボタン.OnClientClick = ""

                JMsgBox("データ登録", "入力したデータを登録しました。")

                戻るボタン.Focus()

            Catch oExcept As Exception

                ' Clears the new token and restores the old ones, then stores them in the session
                ' so the next attempt compares against the same UPDCHK as before.
                gupdchk(0) = String.Empty
                gupdchk(1) = pmt(1)
                gupdchk(2) = pmt(2)
                Session("UpdChk") = gupdchk

                'ROLLBACK
                oKK.RollbackTransaction()
                'ログ
                Dim Blow_userHostAddress As String = HttpContext.Current.Request.UserHostAddress
                ' Client address and browser name plus version go into the error log line together
                ' with the user, screen and method.
                Dim Blow_userHostbrowser As String = Request.Browser.Browser + Request.Browser.Version
                Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, Blow_userHostAddress, Blow_userHostbrowser, guserid, "J07021画", mErrorMethod, oExcept.Source, oExcept.Message))

                ' The exception message is shown to the user after the rollback.
                JMsgBox(mErrorMethod, oExcept.Message)

            Finally
                ' Runs whether the save succeeded or failed.
                oKK.Disconnect()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Opens the specification PDF whose file name carries gﾈﾝﾄﾞ formatted with the yyyy pattern.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        Window_Open("PDF/J070201_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' Leaves the screen; what happens first depends on the lock flag and on whether a save
    ''' succeeded.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect ends the request here, so when locked nothing below runs: no log and
        ' no delete.
        If pm.gLock = 1 Then

            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If

        End If

        ' Empty means the register button succeeded earlier; otherwise this click is a cancel.
        If 戻るボタン.OnClientClick = "" Then
            Dim cJan As New ClsJan
            'kokuho
            cJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（１）", "")

        Else
            'CANCEL ボタンの場合  赤
            Dim oKK As New OdbcDbIf

            '実績の有無のデータ削除
            Dim mDEL As String = "Delete From JISY0812 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The row is deleted only when Refer2 on 実績有無表 field FLG44 for this key returns 0; any
            ' other result keeps it.
            If cm.Refer2("実績有無表", "FLG44", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then

                '接続                    
                Try
                    oKK.Connect("kokuho", "kokuho", "kokuho", -1)

                    ' Runs without a transaction, so the delete takes effect as soon as it
                    ' executes.
                    oKK.ExecuteSql5(mDEL, -1)
                Finally
                    '切断
                    oKK.Disconnect()

                    'オブジェクト破棄
                    oKK.Dispose()
                End Try
            End If

            ' The cancel is logged whether or not a row was deleted.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（１）（キャンセル）", "")


        End If

        ' Falls back to JMENU1.aspx when no return menu is set.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' ウィンドウのオープン
    ''' </summary>
    ''' <param name="pName"></param>
    ''' <param name="pTitle"></param>
    ''' <remarks></remarks>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Opens pName in a new browser window when the page loads on the client.
        Dim sScript As String
        Dim sKey As New System.Random
        ' Next(99999) gives 0 to 99998; formatted as five digits, e.g. 42 becomes Key00042, so
        ' several calls in one request usually get different keys, since a repeated type and key
        ' pair is registered only once.
        Dim mKeyNo As Integer = sKey.Next(99999)
        sScript = "<script type='text/javascript'>" &
            "window.open('" & pName & "','" & pTitle & "'" & ",'scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" &
            "</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), ("Key" & mKeyNo.ToString("00000")), sScript)
    End Sub
    ''' <summary>
    ''' メッセージボックスの表示
    ''' </summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Removes line breaks and both kinds of quote from pMsg2 so it cannot close the
        ' single-quoted script string, e.g. "can't" + CRLF + "save" becomes "cantsave".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "")
        pMsg2 = pMsg2.Replace("'", "")
        pMsg2 = pMsg2.Replace("""", "")
        ' The fixed key Mess1 means only the first message registered in a request is shown; the
        ' \n in the script puts pMsg1 and pMsg2 on separate lines of the alert.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
