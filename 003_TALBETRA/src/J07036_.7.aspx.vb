' Code-behind for a page that saves numeric text boxes into one JISY0833 row, chosen by gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The save button runs Gamen_Check first. It then runs
' Data_Update, ClsKousin.J07036更 and Data_Set on one connection inside a single transaction, so
' they commit or roll back together. The gupdchk array, kept in Session("UpdChk"), carries the
' UPDCHK stamp that the UPDATE writes and the stamp it must match. 戻るボタン.OnClientClick is emptied
' after a successful save, and the return handler reads that to choose between finishing the data
' and deleting the row.
Imports System.Web.UI.WebControls

Partial Public Class J07036画
    Inherits System.Web.UI.Page

    '----------------------------------------------------------------------
    '   ＳＥＴ文の作成
    '----------------------------------------------------------------------
    Private Function Sql_Update_Set_01() As String
        ' The statement is built by string concatenation. Each box goes through Decimal.Parse with
        ' the current culture, so an empty or non-numeric box throws FormatException before any
        ' SQL runs. For example, "1,234" is written as 1234.
        Sql_Update_Set_01 = "UPDATE JISY0833 SET "
        ' Only this first assignment has no leading comma. A newly added column must start with
        ' "," like the lines after it.
        Sql_Update_Set_01 += " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        Sql_Update_Set_01 += ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        Sql_Update_Set_01 += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        Sql_Update_Set_01 += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        Sql_Update_Set_01 += ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        Sql_Update_Set_01 += ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        Sql_Update_Set_01 += ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        Sql_Update_Set_01 += ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        Sql_Update_Set_01 += ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        Sql_Update_Set_01 += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        Sql_Update_Set_01 += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        Sql_Update_Set_01 += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        Sql_Update_Set_01 += ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        Sql_Update_Set_01 += ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        Sql_Update_Set_01 += ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        Sql_Update_Set_01 += ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        Sql_Update_Set_01 += ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        Sql_Update_Set_01 += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        Sql_Update_Set_01 += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        Sql_Update_Set_01 += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        Sql_Update_Set_01 += ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        Sql_Update_Set_01 += ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        Sql_Update_Set_01 += ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        Sql_Update_Set_01 += ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        Sql_Update_Set_01 += ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        Sql_Update_Set_01 += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        Sql_Update_Set_01 += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        Sql_Update_Set_01 += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        Sql_Update_Set_01 += ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        Sql_Update_Set_01 += ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        Sql_Update_Set_01 += ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        Sql_Update_Set_01 += ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        Sql_Update_Set_01 += ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        Sql_Update_Set_01 += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        Sql_Update_Set_01 += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        Sql_Update_Set_01 += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        Sql_Update_Set_01 += ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        Sql_Update_Set_01 += ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        Sql_Update_Set_01 += ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        Sql_Update_Set_01 += ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        Sql_Update_Set_01 += ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        Sql_Update_Set_01 += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        Sql_Update_Set_01 += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        Sql_Update_Set_01 += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        Sql_Update_Set_01 += ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        Sql_Update_Set_01 += ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        Sql_Update_Set_01 += ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        Sql_Update_Set_01 += ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        Sql_Update_Set_01 += ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        Sql_Update_Set_01 += ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        Sql_Update_Set_01 += ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        Sql_Update_Set_01 += ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        Sql_Update_Set_01 += ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        Sql_Update_Set_01 += ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        Sql_Update_Set_01 += ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        Sql_Update_Set_01 += ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        Sql_Update_Set_01 += ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        Sql_Update_Set_01 += ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        Sql_Update_Set_01 += ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        Sql_Update_Set_01 += ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        Sql_Update_Set_01 += ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        Sql_Update_Set_01 += ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        Sql_Update_Set_01 += ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        Sql_Update_Set_01 += ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        Sql_Update_Set_01 += ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        Sql_Update_Set_01 += ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        Sql_Update_Set_01 += ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        Sql_Update_Set_01 += ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        Sql_Update_Set_01 += ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        Sql_Update_Set_01 += ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        Sql_Update_Set_01 += ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        Sql_Update_Set_01 += ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        Sql_Update_Set_01 += ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        Sql_Update_Set_01 += ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        Sql_Update_Set_01 += ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        Sql_Update_Set_01 += ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        Sql_Update_Set_01 += ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        Sql_Update_Set_01 += ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        Sql_Update_Set_01 += ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        Sql_Update_Set_01 += ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        Sql_Update_Set_01 += ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        Sql_Update_Set_01 += ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        Sql_Update_Set_01 += ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        Sql_Update_Set_01 += ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        Sql_Update_Set_01 += ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        Sql_Update_Set_01 += ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        Sql_Update_Set_01 += ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        Sql_Update_Set_01 += ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        Sql_Update_Set_01 += ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        Sql_Update_Set_01 += ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        Sql_Update_Set_01 += ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        Sql_Update_Set_01 += ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        Sql_Update_Set_01 += ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        Sql_Update_Set_01 += ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        Sql_Update_Set_01 += ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        Sql_Update_Set_01 += ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        Sql_Update_Set_01 += ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        Sql_Update_Set_01 += ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        Sql_Update_Set_01 += ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        Sql_Update_Set_01 += ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        Sql_Update_Set_01 += ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        Sql_Update_Set_01 += ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        Sql_Update_Set_01 += ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        Sql_Update_Set_01 += ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        Sql_Update_Set_01 += ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        Sql_Update_Set_01 += ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        Sql_Update_Set_01 += ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        Sql_Update_Set_01 += ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        Sql_Update_Set_01 += ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        Sql_Update_Set_01 += ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        Sql_Update_Set_01 += ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        Sql_Update_Set_01 += ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        Sql_Update_Set_01 += ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        Sql_Update_Set_01 += ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        Sql_Update_Set_01 += ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        Sql_Update_Set_01 += ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        Sql_Update_Set_01 += ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        Sql_Update_Set_01 += ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        Sql_Update_Set_01 += ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        ' The new stamp comes from gupdchk(0), with single quotes doubled so the literal stays
        ' closed.
        Sql_Update_Set_01 += ",UPDCHK = '" & gupdchk(0).Replace("'", "''") & "'"
        ' The year is quoted while TCD and HCD are written as bare numbers. The BETWEEN clause
        ' means an insurer code outside 1–299 matches no row.
        Sql_Update_Set_01 += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                           & "  and  TCD =  " + Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                           & "  and  HCD =  " + Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                           & " and  HCD between 001 and 299"
        ' This is an optimistic check: the row is updated only if its stored UPDCHK still equals
        ' gupdchk(1). If another session has changed it, zero rows match.
        Sql_Update_Set_01 += " AND UPDCHK = '" & gupdchk(1).Replace("'", "''") & "';"
    End Function

    '----------------------------------------------------------------------
    '   「チェック」ボタン押下処理
    '----------------------------------------------------------------------
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        '   データチェック
        Call Data_Check()
    End Sub
    '----------------------------------------------------------------------
    '   「登録」ボタン押下処理
    '----------------------------------------------------------------------
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        ' The connection object is created here but is opened only inside the Try.
        Dim db_cn As New OdbcDbIf           'DBOBJ
        ' str keeps a snapshot of the three gupdchk entries so the Catch can put back the stamps
        ' this attempt started with.
        Dim str() As String = {String.Empty, String.Empty, String.Empty}
        ' The name resolves to "登録ボタン_Click". It serves as the log entry's method and as the alert
        ' title on failure.
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        '   チェック処理
        If Gamen_Check() = False Then
            ' A failed check leaves the database untouched, and no connection is opened.
            Exit Sub
        End If

        '   更新権チェック
        str(0) = gupdchk(0)
        str(1) = gupdchk(1)
        str(2) = gupdchk(2)

        ' Connect is inside the Try, so a failed connection also reaches the Catch, which logs the
        ' error and alerts.
        Try
            '   データベース接続処理
            db_cn.Connect("kokuho", "kokuho", "<db-password>", -1)


            '   データべース接続（更新用） *****
            db_cn.BeginTransaction()

            '//---------------------------------------------------------------------------

            '   データベース(JISY0833)更新処理(1/1)
            Call Data_Update(db_cn)


            ' ClsKousin gets the same db_cn, so its writes belong to the open transaction. The
            ' three key values are copied from this page.
            Dim Kousin = New ClsKousin(db_cn) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
            ' Runs between the JISY0833 update and Data_Set, and still before the commit.
            Kousin.J07036更(0)

            '//---------------------------------------------------------------------------

            '   データベース(SI00833)検索処理(1/1)
            Call Data_Set(db_cn)


            '   データベースコミット
            db_cn.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' Reached only after the commit. OnClientClick was cleared just before, which marks
            ' the save for 戻るボタン_Click.
            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()
            ' Leaving from inside the Try still runs Finally, so the connection is always
            ' disconnected.
            Exit Sub

        Catch ex As Exception

            ' On failure, gupdchk(0) is cleared while entries 1 and 2 are restored from the
            ' snapshot. The array is then stored back in the session, so a retry compares against
            ' the same stamp as before.
            gupdchk(0) = String.Empty
            gupdchk(1) = str(1)
            gupdchk(2) = str(2)
            Session("UpdChk") = gupdchk

            '   データベースロールバック
            db_cn.RollbackTransaction()

            'エラーログの出力
            Dim Uadr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            ' Browser name and version are joined with no separator.
            Dim UBrow As String = Request.Browser.Browser + Request.Browser.Version
            ' The log arguments are the client address, the browser, the user, the page name, the
            ' method, then the exception's source and message, filled into
            ' cm.ErrorLogMessageFormat.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, Uadr, UBrow, guserid, "J07036画", method, ex.Source, ex.Message))

            ' JMsgBox strips quotes and line breaks from ex.Message before putting it into the
            ' alert.
            JMsgBox(method, ex.Message)
            Exit Sub

        Finally
            '   クローズ前処理
            db_cn.Disconnect()
        End Try
    End Sub

    '----------------------------------------------------------------------
    '   「仕様」ボタン押下処理
    '----------------------------------------------------------------------
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        '   計算式PDFファイル表示処理
        Call Window_Open("PDF/J070306_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    '----------------------------------------------------------------------
    '   「戻る」ボタン押下処理
    '----------------------------------------------------------------------
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        'バックアップ解除で押された場合
        If pm.gLock = 1 Then
            'バックアップ解除もとのメニューへ戻る
            If gmenu = "" Then
                ' Response.Redirect(url) ends the response, so in the pm.gLock = 1 case the code
                ' below does not run.
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        'データベース(JISY0834)作成処理
        If 戻るボタン.OnClientClick = "" Then
            ' An empty OnClientClick means a save succeeded. Button properties persist in view
            ' state, so this survives postbacks.
            Dim Jan = New ClsJan
            ' The arguments 1 and 299 equal the HCD bounds used in Sql_Update_Set_01.
            Jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            ' Logs a normal exit after a save.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（６）", "")
        Else
            Dim db_cn As New OdbcDbIf
            Dim sql As String
            ' This is the cancel path: the whole row for the three keys is deleted.
            sql = "Delete From JISY0833 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' cm.Refer2 reads FLG49 from 実績有無表 for the same keys. The delete runs only when that
            ' returns 0.
            If cm.Refer2("実績有無表", "FLG49", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then '更新していない場合には
                'データベースオープン
                db_cn.Connect("kokuho", "kokuho", "<db-password>", -1)
                Try
                    ' Finally disconnects and disposes even if the delete throws. The exception
                    ' still propagates, so the redirect below is skipped.
                    db_cn.ExecuteSql5(sql, -1)
                Finally
                    db_cn.Disconnect()
                    db_cn.Dispose()
                End Try
            End If
            ' The cancel is logged whether or not the delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（６）（キャンセル）", "")

        End If
        'もとのメニューへ戻る
        If gmenu = "" Then
            ' With no stored menu, the default menu page is used.
            Response.Redirect("JMENU1.aspx")

        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    '----------------------------------------------------------------------
    '   新しいウィンドウオープン
    '----------------------------------------------------------------------
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim sc As String
        ' A random key lets several calls in one request each register their own script. The key
        ' is "Key" plus a five-digit, zero-padded number, e.g. 42 gives "Key00042".
        Dim rnd As System.Random = New System.Random()

        sc = "<script type='text/javascript'>"
        ' pName becomes the URL and pTitle the window name. The feature string opens a scrollable,
        ' resizable 900×750 window at the top-left corner.
        sc += "window.open('" + pName + "','" _
                              + pTitle + "','" _
                              + "scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        sc += "</script>"

        ' A startup script is emitted at the end of the form, so it runs after the page's elements
        ' exist.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + rnd.Next(99999).ToString("00000"), sc)
    End Sub

    '----------------------------------------------------------------------
    '   メッセージボックス表示
    '----------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim sc As String

        ' Only pMsg2 is cleaned. CR, LF and both quote kinds are removed so the single-quoted
        ' JavaScript literal cannot break; for example, "It's" becomes "Its". pMsg1 is inserted
        ' unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        sc = "<script type='text/javascript'>"
        ' The VB string holds a literal backslash-n, which JavaScript reads as a line break
        ' between title and message.
        sc += "alert('" + pMsg1 + "\n" + pMsg2 + "'); "
        sc += "</script>"

        ' The fixed key "Mess1" means only the first JMsgBox call in a request registers. Later
        ' calls with the same type and key are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", sc)

    End Sub

End Class
