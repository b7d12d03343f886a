' Edits one JISY0912 row, chosen by the year in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ (TCD) and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' (HCD), from numeric text boxes on the page. The 登録ボタン handler checks the screen, then in one
' transaction calls Data_Update, ClsKousin.J08021更 and Data_Set before committing. The gupdchk
' array is the stamp shared between reading and writing: slot 1 must still match the stored UPDCHK
' for the update to hit the row, and slot 0 is the new stamp written. After a commit the page
' clears 戻るボタン.OnClientClick, which 戻るボタン_Click then reads to pick between running ClsJan.JS画 and
' deleting the row before it redirects back to the menu. Alerts and pop-up windows reach the
' browser as registered script blocks, not server-side dialogs.
Option Explicit On

Imports System.Web.UI


Partial Public Class J08021画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Builds one UPDATE statement whose SET list comes from the text boxes named like the columns.
    ''' Each value goes through Decimal.Parse, so a blank or non-numeric box throws FormatException
    ''' before any SQL is returned. Decimal.Parse also drops any formatting, so "1,000" becomes
    ''' 1000. Column numbers are not contiguous: only the boxes listed here are written.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Sql_Update_Set_01 = "UPDATE JISY0912 SET "
        Sql_Update_Set_01 &= " J0001 =  " & Decimal.Parse(Me.J0001.Text).ToString
        Sql_Update_Set_01 &= ",J0011 =  " & Decimal.Parse(Me.J0011.Text).ToString
        Sql_Update_Set_01 &= ",J0012 =  " & Decimal.Parse(Me.J0012.Text).ToString
        Sql_Update_Set_01 &= ",J0013 =  " & Decimal.Parse(Me.J0013.Text).ToString
        Sql_Update_Set_01 &= ",J0015 =  " & Decimal.Parse(Me.J0015.Text).ToString
        Sql_Update_Set_01 &= ",J0016 =  " & Decimal.Parse(Me.J0016.Text).ToString
        Sql_Update_Set_01 &= ",J0017 =  " & Decimal.Parse(Me.J0017.Text).ToString
        Sql_Update_Set_01 &= ",J0018 =  " & Decimal.Parse(Me.J0018.Text).ToString
        Sql_Update_Set_01 &= ",J0019 =  " & Decimal.Parse(Me.J0019.Text).ToString
        Sql_Update_Set_01 &= ",J0021 =  " & Decimal.Parse(Me.J0021.Text).ToString
        Sql_Update_Set_01 &= ",J0022 =  " & Decimal.Parse(Me.J0022.Text).ToString
        Sql_Update_Set_01 &= ",J0023 =  " & Decimal.Parse(Me.J0023.Text).ToString
        Sql_Update_Set_01 &= ",J0025 =  " & Decimal.Parse(Me.J0025.Text).ToString
        Sql_Update_Set_01 &= ",J0026 =  " & Decimal.Parse(Me.J0026.Text).ToString
        Sql_Update_Set_01 &= ",J0027 =  " & Decimal.Parse(Me.J0027.Text).ToString
        Sql_Update_Set_01 &= ",J0028 =  " & Decimal.Parse(Me.J0028.Text).ToString
        Sql_Update_Set_01 &= ",J0029 =  " & Decimal.Parse(Me.J0029.Text).ToString
        Sql_Update_Set_01 &= ",J0031 =  " & Decimal.Parse(Me.J0031.Text).ToString
        Sql_Update_Set_01 &= ",J0032 =  " & Decimal.Parse(Me.J0032.Text).ToString
        Sql_Update_Set_01 &= ",J0033 =  " & Decimal.Parse(Me.J0033.Text).ToString
        Sql_Update_Set_01 &= ",J0035 =  " & Decimal.Parse(Me.J0035.Text).ToString
        Sql_Update_Set_01 &= ",J0036 =  " & Decimal.Parse(Me.J0036.Text).ToString
        Sql_Update_Set_01 &= ",J0037 =  " & Decimal.Parse(Me.J0037.Text).ToString
        Sql_Update_Set_01 &= ",J0038 =  " & Decimal.Parse(Me.J0038.Text).ToString
        Sql_Update_Set_01 &= ",J0039 =  " & Decimal.Parse(Me.J0039.Text).ToString
        Sql_Update_Set_01 &= ",J0041 =  " & Decimal.Parse(Me.J0041.Text).ToString
        Sql_Update_Set_01 &= ",J0042 =  " & Decimal.Parse(Me.J0042.Text).ToString
        Sql_Update_Set_01 &= ",J0043 =  " & Decimal.Parse(Me.J0043.Text).ToString
        Sql_Update_Set_01 &= ",J0045 =  " & Decimal.Parse(Me.J0045.Text).ToString
        Sql_Update_Set_01 &= ",J0046 =  " & Decimal.Parse(Me.J0046.Text).ToString
        Sql_Update_Set_01 &= ",J0047 =  " & Decimal.Parse(Me.J0047.Text).ToString
        Sql_Update_Set_01 &= ",J0048 =  " & Decimal.Parse(Me.J0048.Text).ToString
        Sql_Update_Set_01 &= ",J0049 =  " & Decimal.Parse(Me.J0049.Text).ToString
        Sql_Update_Set_01 &= ",J0051 =  " & Decimal.Parse(Me.J0051.Text).ToString
        Sql_Update_Set_01 &= ",J0052 =  " & Decimal.Parse(Me.J0052.Text).ToString
        Sql_Update_Set_01 &= ",J0053 =  " & Decimal.Parse(Me.J0053.Text).ToString
        Sql_Update_Set_01 &= ",J0055 =  " & Decimal.Parse(Me.J0055.Text).ToString
        Sql_Update_Set_01 &= ",J0056 =  " & Decimal.Parse(Me.J0056.Text).ToString
        Sql_Update_Set_01 &= ",J0057 =  " & Decimal.Parse(Me.J0057.Text).ToString
        Sql_Update_Set_01 &= ",J0058 =  " & Decimal.Parse(Me.J0058.Text).ToString
        Sql_Update_Set_01 &= ",J0059 =  " & Decimal.Parse(Me.J0059.Text).ToString
        Sql_Update_Set_01 &= ",J0061 =  " & Decimal.Parse(Me.J0061.Text).ToString
        Sql_Update_Set_01 &= ",J0062 =  " & Decimal.Parse(Me.J0062.Text).ToString
        Sql_Update_Set_01 &= ",J0071 =  " & Decimal.Parse(Me.J0071.Text).ToString
        Sql_Update_Set_01 &= ",J0072 =  " & Decimal.Parse(Me.J0072.Text).ToString
        Sql_Update_Set_01 &= ",J0073 =  " & Decimal.Parse(Me.J0073.Text).ToString
        Sql_Update_Set_01 &= ",J0075 =  " & Decimal.Parse(Me.J0075.Text).ToString
        Sql_Update_Set_01 &= ",J0076 =  " & Decimal.Parse(Me.J0076.Text).ToString
        Sql_Update_Set_01 &= ",J0078 =  " & Decimal.Parse(Me.J0078.Text).ToString
        Sql_Update_Set_01 &= ",J0079 =  " & Decimal.Parse(Me.J0079.Text).ToString
        Sql_Update_Set_01 &= ",J0081 =  " & Decimal.Parse(Me.J0081.Text).ToString
        Sql_Update_Set_01 &= ",J0082 =  " & Decimal.Parse(Me.J0082.Text).ToString
        Sql_Update_Set_01 &= ",J0083 =  " & Decimal.Parse(Me.J0083.Text).ToString
        Sql_Update_Set_01 &= ",J0085 =  " & Decimal.Parse(Me.J0085.Text).ToString
        Sql_Update_Set_01 &= ",J0086 =  " & Decimal.Parse(Me.J0086.Text).ToString
        Sql_Update_Set_01 &= ",J0088 =  " & Decimal.Parse(Me.J0088.Text).ToString
        Sql_Update_Set_01 &= ",J0089 =  " & Decimal.Parse(Me.J0089.Text).ToString
        Sql_Update_Set_01 &= ",J0091 =  " & Decimal.Parse(Me.J0091.Text).ToString
        Sql_Update_Set_01 &= ",J0092 =  " & Decimal.Parse(Me.J0092.Text).ToString
        Sql_Update_Set_01 &= ",J0093 =  " & Decimal.Parse(Me.J0093.Text).ToString
        Sql_Update_Set_01 &= ",J0095 =  " & Decimal.Parse(Me.J0095.Text).ToString
        Sql_Update_Set_01 &= ",J0096 =  " & Decimal.Parse(Me.J0096.Text).ToString
        Sql_Update_Set_01 &= ",J0098 =  " & Decimal.Parse(Me.J0098.Text).ToString
        Sql_Update_Set_01 &= ",J0099 =  " & Decimal.Parse(Me.J0099.Text).ToString
        Sql_Update_Set_01 &= ",J0101 =  " & Decimal.Parse(Me.J0101.Text).ToString
        Sql_Update_Set_01 &= ",J0102 =  " & Decimal.Parse(Me.J0102.Text).ToString
        Sql_Update_Set_01 &= ",J0103 =  " & Decimal.Parse(Me.J0103.Text).ToString
        Sql_Update_Set_01 &= ",J0105 =  " & Decimal.Parse(Me.J0105.Text).ToString
        Sql_Update_Set_01 &= ",J0106 =  " & Decimal.Parse(Me.J0106.Text).ToString
        Sql_Update_Set_01 &= ",J0108 =  " & Decimal.Parse(Me.J0108.Text).ToString
        Sql_Update_Set_01 &= ",J0109 =  " & Decimal.Parse(Me.J0109.Text).ToString
        Sql_Update_Set_01 &= ",J0111 =  " & Decimal.Parse(Me.J0111.Text).ToString
        Sql_Update_Set_01 &= ",J0112 =  " & Decimal.Parse(Me.J0112.Text).ToString
        Sql_Update_Set_01 &= ",J0113 =  " & Decimal.Parse(Me.J0113.Text).ToString
        Sql_Update_Set_01 &= ",J0115 =  " & Decimal.Parse(Me.J0115.Text).ToString
        Sql_Update_Set_01 &= ",J0116 =  " & Decimal.Parse(Me.J0116.Text).ToString
        Sql_Update_Set_01 &= ",J0118 =  " & Decimal.Parse(Me.J0118.Text).ToString
        Sql_Update_Set_01 &= ",J0119 =  " & Decimal.Parse(Me.J0119.Text).ToString
        Sql_Update_Set_01 &= ",J0121 =  " & Decimal.Parse(Me.J0121.Text).ToString
        Sql_Update_Set_01 &= ",J0122 =  " & Decimal.Parse(Me.J0122.Text).ToString
        Sql_Update_Set_01 &= ",J0131 =  " & Decimal.Parse(Me.J0131.Text).ToString
        Sql_Update_Set_01 &= ",J0132 =  " & Decimal.Parse(Me.J0132.Text).ToString
        Sql_Update_Set_01 &= ",J0133 =  " & Decimal.Parse(Me.J0133.Text).ToString
        Sql_Update_Set_01 &= ",J0135 =  " & Decimal.Parse(Me.J0135.Text).ToString
        Sql_Update_Set_01 &= ",J0136 =  " & Decimal.Parse(Me.J0136.Text).ToString
        Sql_Update_Set_01 &= ",J0137 =  " & Decimal.Parse(Me.J0137.Text).ToString
        Sql_Update_Set_01 &= ",J0138 =  " & Decimal.Parse(Me.J0138.Text).ToString
        Sql_Update_Set_01 &= ",J0139 =  " & Decimal.Parse(Me.J0139.Text).ToString
        Sql_Update_Set_01 &= ",J0141 =  " & Decimal.Parse(Me.J0141.Text).ToString
        Sql_Update_Set_01 &= ",J0142 =  " & Decimal.Parse(Me.J0142.Text).ToString
        Sql_Update_Set_01 &= ",J0143 =  " & Decimal.Parse(Me.J0143.Text).ToString
        Sql_Update_Set_01 &= ",J0145 =  " & Decimal.Parse(Me.J0145.Text).ToString
        Sql_Update_Set_01 &= ",J0146 =  " & Decimal.Parse(Me.J0146.Text).ToString
        Sql_Update_Set_01 &= ",J0147 =  " & Decimal.Parse(Me.J0147.Text).ToString
        Sql_Update_Set_01 &= ",J0148 =  " & Decimal.Parse(Me.J0148.Text).ToString
        Sql_Update_Set_01 &= ",J0149 =  " & Decimal.Parse(Me.J0149.Text).ToString
        Sql_Update_Set_01 &= ",J0151 =  " & Decimal.Parse(Me.J0151.Text).ToString
        Sql_Update_Set_01 &= ",J0152 =  " & Decimal.Parse(Me.J0152.Text).ToString
        Sql_Update_Set_01 &= ",J0161 =  " & Decimal.Parse(Me.J0161.Text).ToString
        Sql_Update_Set_01 &= ",J0162 =  " & Decimal.Parse(Me.J0162.Text).ToString
        Sql_Update_Set_01 &= ",J0163 =  " & Decimal.Parse(Me.J0163.Text).ToString
        Sql_Update_Set_01 &= ",J0165 =  " & Decimal.Parse(Me.J0165.Text).ToString
        Sql_Update_Set_01 &= ",J0166 =  " & Decimal.Parse(Me.J0166.Text).ToString
        Sql_Update_Set_01 &= ",J0167 =  " & Decimal.Parse(Me.J0167.Text).ToString
        Sql_Update_Set_01 &= ",J0168 =  " & Decimal.Parse(Me.J0168.Text).ToString
        Sql_Update_Set_01 &= ",J0169 =  " & Decimal.Parse(Me.J0169.Text).ToString
        Sql_Update_Set_01 &= ",J0171 =  " & Decimal.Parse(Me.J0171.Text).ToString
        Sql_Update_Set_01 &= ",J0172 =  " & Decimal.Parse(Me.J0172.Text).ToString
        Sql_Update_Set_01 &= ",J0173 =  " & Decimal.Parse(Me.J0173.Text).ToString
        Sql_Update_Set_01 &= ",J0175 =  " & Decimal.Parse(Me.J0175.Text).ToString
        Sql_Update_Set_01 &= ",J0176 =  " & Decimal.Parse(Me.J0176.Text).ToString
        Sql_Update_Set_01 &= ",J0177 =  " & Decimal.Parse(Me.J0177.Text).ToString
        Sql_Update_Set_01 &= ",J0178 =  " & Decimal.Parse(Me.J0178.Text).ToString
        Sql_Update_Set_01 &= ",J0179 =  " & Decimal.Parse(Me.J0179.Text).ToString
        Sql_Update_Set_01 &= ",J0181 =  " & Decimal.Parse(Me.J0181.Text).ToString
        Sql_Update_Set_01 &= ",J0182 =  " & Decimal.Parse(Me.J0182.Text).ToString
        Sql_Update_Set_01 &= ",J0191 =  " & Decimal.Parse(Me.J0191.Text).ToString
        Sql_Update_Set_01 &= ",J0192 =  " & Decimal.Parse(Me.J0192.Text).ToString
        Sql_Update_Set_01 &= ",J0193 =  " & Decimal.Parse(Me.J0193.Text).ToString
        ' UPDCHK is set to the new stamp in gupdchk(0), while the WHERE clause below still
        ' requires the old stamp in gupdchk(1). If another save has changed UPDCHK since this page
        ' read the row, the statement matches zero rows instead of overwriting that save.
        Sql_Update_Set_01 &= ",UPDCHK = '" + gupdchk(0) + "'"
        ' The key is year, TCD and HCD, with HCD also limited to 300 through 887, the same bounds
        ' later passed to ClsJan.JS画. An HCD outside that range updates nothing.
        Sql_Update_Set_01 &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 300 and 887"
        Sql_Update_Set_01 &= " AND UPDCHK = '" + gupdchk(1) + "';"
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Runs only Data_Check, with no connection or transaction here, so this button never
        ' writes to the database from this handler.
        Data_Check()
    End Sub

    ''' <summary>
    ''' Saves the screen: checks the input, writes, runs follow-up processing and reloads, all
    ''' inside one transaction.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click

        Dim odbc As New OdbcDbIf
        Dim saveUpdChk() As String = {String.Empty, String.Empty, String.Empty}
        ' Holds this method's own name, used as the alert title and as the method field of the
        ' error log line.
        Dim bPageName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' A failed Gamen_Check leaves before any connection is opened, so nothing needs closing.
        If Gamen_Check() = False Then Exit Sub

        ' Copies the stamps before Data_Update can change them, so the Catch block can put them
        ' back for a retry.
        saveUpdChk(0) = gupdchk(0)
        saveUpdChk(1) = gupdchk(1)
        saveUpdChk(2) = gupdchk(2)

        Try
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)

            odbc.BeginTransaction()

            Data_Update(odbc)

            Dim kousin As New ClsKousin(odbc) With {
                    .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ,
                    .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                    .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
           }

            ' Runs after Data_Update and before Data_Set on the same connection and transaction,
            ' so its work is committed or rolled back together with the row update.
            kousin.J08021更(0)

            'カレントデータの取得
            Data_Set(odbc)

            odbc.CommitTransaction()
            ' An empty OnClientClick tells 戻るボタン_Click that this data has been registered, so
            ' leaving takes the ClsJan path and not the delete path. A value changed here in a
            ' click handler persists across postbacks through view state.
            Me.戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()

        Catch ex As Exception

            ' On failure slot 0, the new stamp, is cleared and slots 1 and 2 return to their
            ' values from before this call. The array is stored again in Session("UpdChk") so the
            ' next postback starts from those values.
            gupdchk(0) = String.Empty
            gupdchk(1) = saveUpdChk(1)
            gupdchk(2) = saveUpdChk(2)
            Session("UpdChk") = gupdchk

            odbc.RollbackTransaction()

            Dim bHostName = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim bBrowser = Request.Browser.Browser + Request.Browser.Version
            ' The log line holds the client address, browser name plus version, user id, page
            ' name, method name and the exception's source and message, in the order set by
            ' cm.ErrorLogMessageFormat.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, bHostName, bBrowser, guserid, "J08021画", bPageName, ex.Source, ex.Message))
            JMsgBox(bPageName, ex.Message)
            Exit Sub
        Finally
            ' Runs on success, on error and after the Exit Sub above, so the connection is closed
            ' on every path once the Try is entered.
            odbc.Disconnect()
        End Try

    End Sub


    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        ' The PDF name carries the four-digit year of gﾈﾝﾄﾞ, so each year opens its own file under
        ' PDF/ in a window named by the second argument.
        Window_Open("PDF/J080201_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' Leaves the page. With pm.gLock = 1 it redirects at once. Response.Redirect(url) ends the
    ''' response, so the code after it does not run in that case.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        Dim odbc As OdbcDbIf
        If (pm.gLock = 1) Then

            ' An empty gmenu falls back to JMENU1.aspx, the same rule used at the end of this
            ' method.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' Empty after a successful 登録ボタン_Click. This path passes the key plus 0, 0, 300 and 887 to
        ' ClsJan.JS画 and logs a normal exit.
        If Me.戻るボタン.OnClientClick = "" Then
            Dim jan As New ClsJan
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－２（１）", "")

        Else
            'データベースのオープン
            odbc = New OdbcDbIf
            'SQL文の発行
            Dim sql As String = "Delete From JISY0912 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            '管情報
            If cm.Refer2("実績有無表", "FLG53", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then

                'データベースに接続
                odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' The delete has its own connection and no explicit transaction. Finally
                    ' closes and disposes that connection even if ExecuteSql5 throws, and the
                    ' exception then propagates past the redirect below.
                    odbc.ExecuteSql5(sql, -1)
                    'データベースの切断
                Finally
                    odbc.Disconnect()
                    'オブジェクトの廃棄
                    odbc.Dispose()
                End Try

            End If
            ' Logged with the cancel label whether or not the delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－２（１）（キャンセル）", "")

        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Opens pName in a new 900 by 750 browser window through a startup script, with pTitle as the
    ''' window name.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim rnd As New Random
        ' RegisterStartupScript drops a second script with the same type and key, so a random
        ' five-digit suffix (for example 42 becomes "Key00042") lets several windows be opened in
        ' one response. Two calls that draw the same number still collide.
        Dim n As Integer = rnd.Next(99999)
        Dim Script As String = ""
        Script = "<script type='text/javascript'>"
        Script &= "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        Script &= "</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & n.ToString("00000"), Script)
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Removes CR, LF, single quotes and double quotes from the body so it cannot end the
        ' quoted JavaScript string early or split the line. pMsg1 is inserted unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(&H22), "")
        ' "\n" stays a backslash and n in VB and becomes a line break inside the JavaScript
        ' string. The fixed key "Mess1" means only the first alert registered in a response is
        ' sent; later calls in the same request are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub

End Class
