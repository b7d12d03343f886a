' Builds a single SQL UPDATE for table JISY0922 from the numeric text boxes on the page and
' handles the page's buttons. A save checks the screen with Gamen_Check, then runs Data_Update,
' ClsKousin.J07023更 and Data_Set on one ODBC connection inside one transaction. On success it
' clears 戻るボタン.OnClientClick, and that cleared value later steers 戻るボタン_Click away from its delete
' path. The shared array gupdchk carries concurrency tokens: index 0 is written into UPDCHK, and
' index 1 must match the stored UPDCHK. Window_Open and JMsgBox only emit client script, so their
' effects happen in the browser after the response.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class J07023画
    Inherits System.Web.UI.Page

    '============================================================
    '　機能：　データの更新（ＳＱＬ文の作成）(第1SET部)
    '------------------------------------------------------------
    '　戻り：　作成したＳＱＬ文
    '============================================================
    Private Function Sql_Update_Set_01() As String
        ' Concatenates one "column = value" term per text box, in ascending column order, and
        ' returns the statement. Each value goes through Decimal.Parse with the current culture
        ' and default number style. Empty or non-numeric text throws, and that exception leaves
        ' this function unhandled. For example, "1,234" becomes 1234, and "12.50" stays "12.50"
        ' because Decimal keeps its scale.
        Dim wSQL_SET As String

        wSQL_SET = "UPDATE JISY0922 SET "
        ' Only this first term has no leading comma; every following term starts with one. A
        ' column added after it must keep the comma prefix, or the SET list breaks.
        wSQL_SET += " J0001 =  " + Decimal.Parse(J0001.Text).ToString
        wSQL_SET += ",J0011 =  " + Decimal.Parse(J0011.Text).ToString
        wSQL_SET += ",J0012 =  " + Decimal.Parse(J0012.Text).ToString
        wSQL_SET += ",J0013 =  " + Decimal.Parse(J0013.Text).ToString
        wSQL_SET += ",J0015 =  " + Decimal.Parse(J0015.Text).ToString
        wSQL_SET += ",J0016 =  " + Decimal.Parse(J0016.Text).ToString
        wSQL_SET += ",J0017 =  " + Decimal.Parse(J0017.Text).ToString
        wSQL_SET += ",J0018 =  " + Decimal.Parse(J0018.Text).ToString
        wSQL_SET += ",J0019 =  " + Decimal.Parse(J0019.Text).ToString
        wSQL_SET += ",J0021 =  " + Decimal.Parse(J0021.Text).ToString
        wSQL_SET += ",J0022 =  " + Decimal.Parse(J0022.Text).ToString
        wSQL_SET += ",J0023 =  " + Decimal.Parse(J0023.Text).ToString
        wSQL_SET += ",J0025 =  " + Decimal.Parse(J0025.Text).ToString
        wSQL_SET += ",J0026 =  " + Decimal.Parse(J0026.Text).ToString
        wSQL_SET += ",J0027 =  " + Decimal.Parse(J0027.Text).ToString
        wSQL_SET += ",J0028 =  " + Decimal.Parse(J0028.Text).ToString
        wSQL_SET += ",J0029 =  " + Decimal.Parse(J0029.Text).ToString
        wSQL_SET += ",J0031 =  " + Decimal.Parse(J0031.Text).ToString
        wSQL_SET += ",J0032 =  " + Decimal.Parse(J0032.Text).ToString
        wSQL_SET += ",J0033 =  " + Decimal.Parse(J0033.Text).ToString
        wSQL_SET += ",J0035 =  " + Decimal.Parse(J0035.Text).ToString
        wSQL_SET += ",J0036 =  " + Decimal.Parse(J0036.Text).ToString
        wSQL_SET += ",J0037 =  " + Decimal.Parse(J0037.Text).ToString
        wSQL_SET += ",J0038 =  " + Decimal.Parse(J0038.Text).ToString
        wSQL_SET += ",J0039 =  " + Decimal.Parse(J0039.Text).ToString
        wSQL_SET += ",J0041 =  " + Decimal.Parse(J0041.Text).ToString
        wSQL_SET += ",J0042 =  " + Decimal.Parse(J0042.Text).ToString
        wSQL_SET += ",J0043 =  " + Decimal.Parse(J0043.Text).ToString
        wSQL_SET += ",J0045 =  " + Decimal.Parse(J0045.Text).ToString
        wSQL_SET += ",J0046 =  " + Decimal.Parse(J0046.Text).ToString
        wSQL_SET += ",J0047 =  " + Decimal.Parse(J0047.Text).ToString
        wSQL_SET += ",J0048 =  " + Decimal.Parse(J0048.Text).ToString
        wSQL_SET += ",J0049 =  " + Decimal.Parse(J0049.Text).ToString
        wSQL_SET += ",J0051 =  " + Decimal.Parse(J0051.Text).ToString
        wSQL_SET += ",J0052 =  " + Decimal.Parse(J0052.Text).ToString
        wSQL_SET += ",J0053 =  " + Decimal.Parse(J0053.Text).ToString
        wSQL_SET += ",J0055 =  " + Decimal.Parse(J0055.Text).ToString
        wSQL_SET += ",J0056 =  " + Decimal.Parse(J0056.Text).ToString
        wSQL_SET += ",J0057 =  " + Decimal.Parse(J0057.Text).ToString
        wSQL_SET += ",J0058 =  " + Decimal.Parse(J0058.Text).ToString
        wSQL_SET += ",J0059 =  " + Decimal.Parse(J0059.Text).ToString
        wSQL_SET += ",J0061 =  " + Decimal.Parse(J0061.Text).ToString
        wSQL_SET += ",J0062 =  " + Decimal.Parse(J0062.Text).ToString
        wSQL_SET += ",J0071 =  " + Decimal.Parse(J0071.Text).ToString
        wSQL_SET += ",J0072 =  " + Decimal.Parse(J0072.Text).ToString
        wSQL_SET += ",J0073 =  " + Decimal.Parse(J0073.Text).ToString
        wSQL_SET += ",J0075 =  " + Decimal.Parse(J0075.Text).ToString
        wSQL_SET += ",J0076 =  " + Decimal.Parse(J0076.Text).ToString
        wSQL_SET += ",J0078 =  " + Decimal.Parse(J0078.Text).ToString
        wSQL_SET += ",J0079 =  " + Decimal.Parse(J0079.Text).ToString
        wSQL_SET += ",J0081 =  " + Decimal.Parse(J0081.Text).ToString
        wSQL_SET += ",J0082 =  " + Decimal.Parse(J0082.Text).ToString
        wSQL_SET += ",J0083 =  " + Decimal.Parse(J0083.Text).ToString
        wSQL_SET += ",J0085 =  " + Decimal.Parse(J0085.Text).ToString
        wSQL_SET += ",J0086 =  " + Decimal.Parse(J0086.Text).ToString
        wSQL_SET += ",J0088 =  " + Decimal.Parse(J0088.Text).ToString
        wSQL_SET += ",J0089 =  " + Decimal.Parse(J0089.Text).ToString
        wSQL_SET += ",J0091 =  " + Decimal.Parse(J0091.Text).ToString
        wSQL_SET += ",J0092 =  " + Decimal.Parse(J0092.Text).ToString
        wSQL_SET += ",J0093 =  " + Decimal.Parse(J0093.Text).ToString
        wSQL_SET += ",J0095 =  " + Decimal.Parse(J0095.Text).ToString
        wSQL_SET += ",J0096 =  " + Decimal.Parse(J0096.Text).ToString
        wSQL_SET += ",J0098 =  " + Decimal.Parse(J0098.Text).ToString
        wSQL_SET += ",J0099 =  " + Decimal.Parse(J0099.Text).ToString
        wSQL_SET += ",J0101 =  " + Decimal.Parse(J0101.Text).ToString
        wSQL_SET += ",J0102 =  " + Decimal.Parse(J0102.Text).ToString
        wSQL_SET += ",J0103 =  " + Decimal.Parse(J0103.Text).ToString
        wSQL_SET += ",J0105 =  " + Decimal.Parse(J0105.Text).ToString
        wSQL_SET += ",J0106 =  " + Decimal.Parse(J0106.Text).ToString
        wSQL_SET += ",J0108 =  " + Decimal.Parse(J0108.Text).ToString
        wSQL_SET += ",J0109 =  " + Decimal.Parse(J0109.Text).ToString
        wSQL_SET += ",J0111 =  " + Decimal.Parse(J0111.Text).ToString
        wSQL_SET += ",J0112 =  " + Decimal.Parse(J0112.Text).ToString
        wSQL_SET += ",J0113 =  " + Decimal.Parse(J0113.Text).ToString
        wSQL_SET += ",J0115 =  " + Decimal.Parse(J0115.Text).ToString
        wSQL_SET += ",J0116 =  " + Decimal.Parse(J0116.Text).ToString
        wSQL_SET += ",J0118 =  " + Decimal.Parse(J0118.Text).ToString
        wSQL_SET += ",J0119 =  " + Decimal.Parse(J0119.Text).ToString
        wSQL_SET += ",J0121 =  " + Decimal.Parse(J0121.Text).ToString
        wSQL_SET += ",J0122 =  " + Decimal.Parse(J0122.Text).ToString
        wSQL_SET += ",J0131 =  " + Decimal.Parse(J0131.Text).ToString
        wSQL_SET += ",J0132 =  " + Decimal.Parse(J0132.Text).ToString
        wSQL_SET += ",J0133 =  " + Decimal.Parse(J0133.Text).ToString
        wSQL_SET += ",J0135 =  " + Decimal.Parse(J0135.Text).ToString
        wSQL_SET += ",J0136 =  " + Decimal.Parse(J0136.Text).ToString
        wSQL_SET += ",J0137 =  " + Decimal.Parse(J0137.Text).ToString
        wSQL_SET += ",J0138 =  " + Decimal.Parse(J0138.Text).ToString
        wSQL_SET += ",J0139 =  " + Decimal.Parse(J0139.Text).ToString
        wSQL_SET += ",J0141 =  " + Decimal.Parse(J0141.Text).ToString
        wSQL_SET += ",J0142 =  " + Decimal.Parse(J0142.Text).ToString
        wSQL_SET += ",J0143 =  " + Decimal.Parse(J0143.Text).ToString
        wSQL_SET += ",J0145 =  " + Decimal.Parse(J0145.Text).ToString
        wSQL_SET += ",J0146 =  " + Decimal.Parse(J0146.Text).ToString
        wSQL_SET += ",J0147 =  " + Decimal.Parse(J0147.Text).ToString
        wSQL_SET += ",J0148 =  " + Decimal.Parse(J0148.Text).ToString
        wSQL_SET += ",J0149 =  " + Decimal.Parse(J0149.Text).ToString
        wSQL_SET += ",J0151 =  " + Decimal.Parse(J0151.Text).ToString
        wSQL_SET += ",J0152 =  " + Decimal.Parse(J0152.Text).ToString
        wSQL_SET += ",J0161 =  " + Decimal.Parse(J0161.Text).ToString
        wSQL_SET += ",J0162 =  " + Decimal.Parse(J0162.Text).ToString
        wSQL_SET += ",J0163 =  " + Decimal.Parse(J0163.Text).ToString
        wSQL_SET += ",J0165 =  " + Decimal.Parse(J0165.Text).ToString
        wSQL_SET += ",J0166 =  " + Decimal.Parse(J0166.Text).ToString
        wSQL_SET += ",J0167 =  " + Decimal.Parse(J0167.Text).ToString
        wSQL_SET += ",J0168 =  " + Decimal.Parse(J0168.Text).ToString
        wSQL_SET += ",J0169 =  " + Decimal.Parse(J0169.Text).ToString
        wSQL_SET += ",J0171 =  " + Decimal.Parse(J0171.Text).ToString
        wSQL_SET += ",J0172 =  " + Decimal.Parse(J0172.Text).ToString
        wSQL_SET += ",J0173 =  " + Decimal.Parse(J0173.Text).ToString
        wSQL_SET += ",J0175 =  " + Decimal.Parse(J0175.Text).ToString
        wSQL_SET += ",J0176 =  " + Decimal.Parse(J0176.Text).ToString
        wSQL_SET += ",J0177 =  " + Decimal.Parse(J0177.Text).ToString
        wSQL_SET += ",J0178 =  " + Decimal.Parse(J0178.Text).ToString
        wSQL_SET += ",J0179 =  " + Decimal.Parse(J0179.Text).ToString
        wSQL_SET += ",J0181 =  " + Decimal.Parse(J0181.Text).ToString
        wSQL_SET += ",J0182 =  " + Decimal.Parse(J0182.Text).ToString
        wSQL_SET += ",J0191 =  " + Decimal.Parse(J0191.Text).ToString
        wSQL_SET += ",J0192 =  " + Decimal.Parse(J0192.Text).ToString
        wSQL_SET += ",J0193 =  " + Decimal.Parse(J0193.Text).ToString

        ' Writes the new token gupdchk(0) into UPDCHK, so the next reader sees a changed value
        ' once this statement commits.
        wSQL_SET += ",UPDCHK = '" + gupdchk(0) + "'"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as unquoted numeric
        ' literals. Under Option Strict Off, gﾈﾝﾄﾞ is converted implicitly to text here.
        wSQL_SET += "  where NENDO =  '" + gﾈﾝﾄﾞ + "' "
        wSQL_SET += " and  TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        wSQL_SET += "  and  HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Adds a fixed range on top of the exact HCD match. If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 300, both
        ' conditions cannot hold, so no row is updated.
        wSQL_SET += " and  HCD between 001 and 299"
        ' The row changes only if its stored UPDCHK still equals gupdchk(1), the value read
        ' earlier. If another session has already replaced it, the statement matches zero rows
        ' instead of overwriting that session's data.
        wSQL_SET += " AND UPDCHK = '" + gupdchk(1) + "';"

        Sql_Update_Set_01 = wSQL_SET
    End Function

    ''' <summary>
    ''' Runs only Data_Check; nothing is written to the database on this path.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()                                    ' エラーチェック
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim cn As New OdbcDbIf                      '新データベース処理クラスのインスタンス化
        ' Saves copies of all three tokens before any database work, so the Catch block can
        ' restore indexes 1 and 2 after a rollback.
        Dim blnResult As String() = {String.Empty, String.Empty, String.Empty}          'データチェック結果
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name            'メソッド名取得

        ' A failed screen check returns before any connection or transaction exists, so there is
        ' nothing to roll back or disconnect.
        If Gamen_Check() = False Then
            Exit Sub                                    ' エラーチェック
        End If

        '更新チェック
        blnResult(0) = gupdchk(0)        'iniファイル（Now)
        blnResult(1) = gupdchk(1)        'データベース(jissekyuufu)
        blnResult(2) = gupdchk(2)        '実績状況テーブル

        Try

            cn.Connect("kokuho", "kokuho", "kokuho", -1)      'new DB接続
            ' トランザクション開始
            cn.BeginTransaction()

            'データの更新
            Data_Update(cn)

            ' ClsKousin is given the same connection, so its update runs inside the same
            ' transaction as Data_Update. It also receives the same three key values as this page.
            Dim K07023K As New ClsKousin(cn) With {
                    .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ,
                    .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                    .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            }

            'K070203画面(様式7-2(3))の更新
            K07023K.J07023更(0)

            'データの表示
            Data_Set(cn)

            ' Commits only after Data_Update, J07023更 and Data_Set have all succeeded. The
            ' OnClientClick property is stored in the button's view state, so clearing it marks
            ' the page as saved for later postbacks.
            cn.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' メッセージ出力
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' After a failure, index 0 is emptied and indexes 1 and 2 get their saved values back.
            ' The array is then stored in Session("UpdChk"), so a retry compares against the same
            ' prior state. The rollback undoes everything done since BeginTransaction.
            gupdchk(0) = String.Empty
            gupdchk(1) = blnResult(1)        'データベース(jissekyuufu)
            gupdchk(2) = blnResult(2)        '実績状況テーブル
            Session("UpdChk") = gupdchk
            cn.RollbackTransaction()

            ' Collects the client address, browser name and browser version for the error log
            ' line, together with the user id, page name, method name and exception details.
            Dim IpAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim BrowserInfo As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IpAddress, BrowserInfo, guserid, "J07023画", strMethodName, ex.Source, ex.Message))
            ' JMsgBox strips quotes and line breaks from ex.Message before showing it in an alert.
            JMsgBox(strMethodName, ex.Message)
        Finally
            ' Runs on both the success and the failure path, so the connection is released
            ' whichever way the Try block ends.
            cn.Disconnect()

        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Picks the PDF by year. If gﾈﾝﾄﾞ falls in 2019, the window opens "PDF/J070203_2019.pdf".
        Window_Open("PDF/J070203_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' Response.Redirect with only a URL ends the response, so when gLock is 1 none of the code
        ' below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a save has committed in this page's view state. A non-empty
        ' one means the user is leaving without a successful save.
        If 戻るボタン.OnClientClick = "" Then
            Dim cn As New ClsJan
            ' Calls ClsJan.JS画 with the current keys and fixed arguments before the normal log
            ' entry is written.
            cn.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（３）", "")
        Else
            Dim cn As New OdbcDbIf                      '新データベース処理クラスのインスタンス化
            Dim sqldel As String

            ' Unlike the update, this delete matches only NENDO, TCD and HCD; it has no UPDCHK
            ' condition and no HCD range.
            sqldel = "Delete From JISY0922 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The row is deleted only when Refer2 returns 0 for FLG204 under the same key. Any
            ' other result leaves the row in place, and only the cancel log entry is written.
            If cm.Refer2("実績有無表", "FLG204", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & "", "") = 0 Then
                Try
                    cn.Connect("kokuho", "kokuho", "kokuho", -1)       'new DB接続
                    cn.ExecuteSql5(sqldel, -1)
                Finally
                    ' There is no Catch here. A failing delete still disconnects and disposes the
                    ' connection, but the exception then escapes, so the log entry and redirect
                    ' below are skipped.
                    cn.Disconnect()
                    cn.Dispose()
                End Try
            End If

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（３）（キャンセル）", "")
        End If

        ' Both branches end by redirecting to gmenu, or to JMENU1.aspx when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' Draws a script key from 0 to 99998 and pads it to five digits, so 42 gives "Key00042".
        ' RegisterStartupScript ignores a second registration with the same type and key. Random
        ' keys therefore let several windows open in one response, unless two draws happen to
        ' collide.
        Dim rnd As New Random()
        Dim buf As String
        Dim sptKey As Integer = rnd.Next(99999)

        ' pName and pTitle are placed directly inside single-quoted JavaScript strings in the
        ' window.open call.
        buf = "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"
        '同一キーの場合、新たなウィンドウは開かない  ⇒　キャッシュの場合？
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + sptKey.ToString("00000"), buf)
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim buf As String

        ' Removes CR, LF, single quotes and double quotes so the text cannot end the JavaScript
        ' string early; for example, "can't\r\nopen" becomes "cantopen". pMsg1 is not filtered.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' The key "Mess1" is fixed, so only the first JMsgBox call in a request registers its
        ' script. Later calls in the same request are dropped by RegisterClientScriptBlock.
        buf = "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>"
        '同一キーの場合、新たなウィンドウは開かない  ⇒　キャッシュの場合？
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", buf)
    End Sub
End Class
