' Provides the input page for one JISY0834 record, keyed by fiscal year (NENDO), prefecture number
' (TCD) and insurer number (HCD). The check button only validates. The register button validates
' first, then runs one transaction: update, recalculation through ClsKousin, and a reload of the
' screen. A pair of UPDCHK tokens held in gupdchk makes the UPDATE match only a row nobody else
' has changed since it was read. After a successful registration, the back button's OnClientClick
' is cleared, and its handler reads that as the sign to finish normally rather than cancel and
' delete the row.
Imports System.Data.Odbc
Imports System.Web.UI
Imports Microsoft.VisualBasic.Logging
Partial Public Class J07046画
    Inherits System.Web.UI.Page

    Private guserid As String                           'ログインユーザーID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                                  '都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                                   '保険者番号
    Private gﾈﾝﾄﾞ As Date                               '年度
    ''' <summary>
    ''' Page to return to when the back button is pressed; an empty value sends the user to
    ''' JMENU1.aspx instead.
    ''' </summary>
    Private gmenu As String
    ''' <summary>
    ''' Shared parameter structure; when its gLock is 1, the back button redirects at once without
    ''' deleting or logging anything.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Each text box carries the name of the JISY0834 column its value is written to in
    ''' Sql_Update_Set_01.
    ''' </summary>
    Protected WithEvents J0001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0021 As Global.System.Web.UI.WebControls.TextBox

    '****************************************
    '登録用SQL文の生成
    '****************************************
    Private Function Sql_Update_Set_01() As String
        ' Builds one UPDATE statement for the current year/prefecture/insurer row from the values
        ' of every input box, and returns it without running it.
        Dim Sql As String

        Sql = "UPDATE JISY0834 SET "
        ' Decimal.Parse uses the current culture and throws on empty or non-numeric text, so one
        ' bad box makes the whole function throw and no statement is built. With a culture where
        ' "," groups thousands, "1,234" is written into the SQL as 1234.
        Sql = Sql & " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        Sql = Sql & ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        Sql = Sql & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        Sql = Sql & ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        Sql = Sql & ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        Sql = Sql & ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        Sql = Sql & ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        Sql = Sql & ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        Sql = Sql & ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        Sql = Sql & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        Sql = Sql & ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        Sql = Sql & ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        Sql = Sql & ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        Sql = Sql & ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        Sql = Sql & ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        Sql = Sql & ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        Sql = Sql & ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        Sql = Sql & ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        Sql = Sql & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        Sql = Sql & ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        Sql = Sql & ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        Sql = Sql & ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        Sql = Sql & ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        Sql = Sql & ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        Sql = Sql & ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        Sql = Sql & ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        Sql = Sql & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        Sql = Sql & ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        Sql = Sql & ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        Sql = Sql & ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        Sql = Sql & ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        Sql = Sql & ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        Sql = Sql & ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        Sql = Sql & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        Sql = Sql & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        Sql = Sql & ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        Sql = Sql & ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        Sql = Sql & ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        Sql = Sql & ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        Sql = Sql & ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        Sql = Sql & ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        Sql = Sql & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        Sql = Sql & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        Sql = Sql & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        Sql = Sql & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        Sql = Sql & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        Sql = Sql & ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        Sql = Sql & ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        Sql = Sql & ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        Sql = Sql & ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        Sql = Sql & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        Sql = Sql & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        Sql = Sql & ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        Sql = Sql & ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        Sql = Sql & ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        Sql = Sql & ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        Sql = Sql & ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        Sql = Sql & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        Sql = Sql & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        Sql = Sql & ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        Sql = Sql & ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        Sql = Sql & ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        Sql = Sql & ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        Sql = Sql & ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        Sql = Sql & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        Sql = Sql & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        Sql = Sql & ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        Sql = Sql & ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        Sql = Sql & ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        Sql = Sql & ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        Sql = Sql & ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        Sql = Sql & ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        Sql = Sql & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        Sql = Sql & ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        Sql = Sql & ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        Sql = Sql & ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        Sql = Sql & ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        Sql = Sql & ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        Sql = Sql & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        Sql = Sql & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        Sql = Sql & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        Sql = Sql & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        Sql = Sql & ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        Sql = Sql & ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        Sql = Sql & ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        Sql = Sql & ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        Sql = Sql & ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        Sql = Sql & ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        Sql = Sql & ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        Sql = Sql & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        Sql = Sql & ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        Sql = Sql & ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        Sql = Sql & ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        Sql = Sql & ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        Sql = Sql & ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        Sql = Sql & ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        Sql = Sql & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        Sql = Sql & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        Sql = Sql & ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        Sql = Sql & ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        Sql = Sql & ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        Sql = Sql & ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        Sql = Sql & ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        Sql = Sql & ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        Sql = Sql & ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        Sql = Sql & ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        Sql = Sql & ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        Sql = Sql & ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        Sql = Sql & ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        Sql = Sql & ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        Sql = Sql & ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        Sql = Sql & ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        Sql = Sql & ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        Sql = Sql & ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        Sql = Sql & ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        Sql = Sql & ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        Sql = Sql & ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        Sql = Sql & ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        Sql = Sql & ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        ' Stores the new token gupdchk(0) in the row, so the next save must present this value as
        ' its expected token.
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' Besides the three key columns, the row must have HCD from 1 to 299 (001 is just the
        ' number 1), so insurer numbers outside that range are never updated.
        Sql = Sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 001 and 299"
        ' Optimistic lock: the row is changed only if its stored UPDCHK still equals gupdchk(1),
        ' the token read earlier. If another session saved in between, the statement matches zero
        ' rows instead of overwriting that session's data.
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return Sql
    End Function

    ''' <summary>
    ''' チェックボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Runs validation only; nothing is written to the database.
        Data_Check()
    End Sub

    ''' <summary>
    ''' 登録ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click

        Dim cnn As New OdbcDbIf
        ' Snapshot of the three update tokens, so they can be restored if the transaction fails.
        Dim recgupdchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim FncNam As String = System.Reflection.MethodBase.GetCurrentMethod().Name              'プログラム名(関数名取得)

        ' When validation fails, no connection is opened and the tokens are left as they are.
        If Gamen_Check() Then

            recgupdchk(0) = gupdchk(0)
            recgupdchk(1) = gupdchk(1)
            recgupdchk(2) = gupdchk(2)
            Try
                cnn.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)                'コネクト
                cnn.BeginTransaction()                                       's 開始
                ' Order matters: the row is updated first, ClsKousin then recalculates on the same
                ' connection and transaction, and Data_Set reloads the screen. Because they share
                ' one connection, the later steps see this transaction's uncommitted changes.
                Data_Update(cnn)                                            '更新
                Dim kousin As New ClsKousin(cnn)

                kousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                ' Copies the three key values to the ClsKousin instance before calling its
                ' recalculation, which reads them from there.
                kousin.J07046更(0)

                Data_Set(cnn)
                ' After the commit, the back button's OnClientClick is cleared. 戻るボタン_Click treats
                ' an empty OnClientClick as "data registered" and skips its cancel-and-delete
                ' path.
                cnn.CommitTransaction()                                      'コミット
                戻るボタン.OnClientClick = ""
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception                                            'エラー処理
                ' On failure, the new token is emptied and the other two go back to their values
                ' from before the attempt. Any change the failed steps made to them is undone, and
                ' Session("UpdChk") holds the restored array for the next postback.
                gupdchk(0) = String.Empty
                gupdchk(1) = recgupdchk(1)
                gupdchk(2) = recgupdchk(2)
                Session("UpdChk") = gupdchk

                ' Rolls back the update and the recalculation together, so neither is kept on its
                ' own.
                cnn.RollbackTransaction()                                    'ロールバック

                Dim realIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim brow As String = Request.Browser.Browser & Request.Browser.Version      'ブラウザーのバージョン情報取得
                ' Writes the client IP, browser name and version, user, page, method name and
                ' exception details to the error log.
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, realIP, brow, guserid, "J07046画", FncNam, ex.Source, ex.Message))

                ' The alert is titled with the handler's name and shows the exception message.
                JMsgBox(FncNam, ex.Message)
            Finally
                ' The connection is closed on both the success path and the error path.
                cnn.Disconnect()

            End Try

        End If
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        ' Opens the calculation-formula PDF for the selected year; the file name ends in the
        ' four-digit year of gﾈﾝﾄﾞ.
        Window_Open("PDF/J070406_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        ' When locked, Response.Redirect ends the response here, so none of the following logging
        ' or deletion runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty OnClientClick means registration succeeded on this page (it stays cleared
        ' across postbacks through view state). ClsJan.JS画 is then run for HCD 1 to 299, the same
        ' range the UPDATE is limited to, and a normal-exit log entry is written.
        If 戻るボタン.OnClientClick = "" Then
            Dim instance_A As New ClsJan
            instance_A.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（６）", "")
        Else
            Dim cnn As New OdbcDbIf
            Dim SQL_TEXT As String
            ' Cancel path: the statement deletes this year/prefecture/insurer row and has no HCD
            ' range condition.
            SQL_TEXT = "Delete From JISY0834 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The row is deleted only when the FLG52 lookup in 実績有無表 for the same key returns 0;
            ' otherwise it is kept and only the cancel log is written.
            If cm.Refer2("実績有無表", "FLG52", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                cnn.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)
                Try
                    cnn.ExecuteSql5(SQL_TEXT, -1)
                Finally
                    cnn.Disconnect()
                    ' The connection is both disconnected and disposed, even if the delete throws.
                    cnn.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（６）（キャンセル）", "")
        End If
        ' Both paths end by leaving the page for the menu page held in gmenu, or JMENU1.aspx if it
        ' is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    '*******************************
    '　画面印刷呼出し処理
    '*******************************
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Registers a start-up script that opens pName in a new window of fixed size.
        Dim woScript As String
        Dim Key As Integer

        With New Random
            ' Next(99999) returns 0 to 99998, formatted as five digits; 42, for example, gives the
            ' key "Key00042". A varying key lets several windows registered in the same request
            ' each get their own script, since a repeated type and key is ignored.
            Key = .Next(99999)
        End With

        ' pName and pTitle are placed inside single-quoted JavaScript strings as they are.
        woScript = "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & Key.ToString("00000"), woScript)
    End Sub

    '*******************************
    '　MsgBox処理
    '*******************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Shows an alert with pMsg1 as the first line and pMsg2 as the second.
        Dim strScript As String
        ' Carriage returns, line feeds and both kinds of quote are removed from pMsg2 so it cannot
        ' end the JavaScript string early; "It's done" followed by a line break becomes "Its
        ' done".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        strScript = "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>"
        ' The key "Mess1" is fixed, so if JMsgBox is called more than once in a request, only the
        ' first message is shown.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", strScript)
    End Sub

End Class
