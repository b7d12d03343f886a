' Code-behind for a data-entry page that validates, saves and leaves one JISY0822 record keyed by
' NENDO, TCD and HCD. The UPDATE text carries an optimistic check: it writes gupdchk(0) into
' UPDCHK only where the stored UPDCHK still equals gupdchk(1). The register handler runs
' Data_Update, ClsKousin.J07025更 and Data_Set on one OdbcDbIf connection inside a transaction,
' committing once at the end. On failure it restores the session's gupdchk slots, rolls back and
' logs the error. The back button reads 戻るボタン.OnClientClick to choose between a completed path and
' a cancel path that may delete the row, then redirects to gmenu or JMENU1.aspx.
Imports System.Data.Odbc

Partial Public Class J07025画
    Inherits System.Web.UI.Page

    '************************************************************************************************
    '　機能：更新文生成  
    '　引数：なし
    '　戻値：更新文字列（ｽﾄﾘｰﾝｸﾞ)
    '************************************************************************************************
    Private Function Sql_Update_Set_01() As String

        ' Builds a single UPDATE statement as text; the SET list and the WHERE clause are appended
        ' in a fixed order, so any new column must go before the UPDCHK line to keep the commas
        ' valid.
        Dim SqlStmt As String = "UPDATE JISY0822 SET "

        ' Each text box is run through Decimal.Parse so only numeric text reaches the SQL; empty
        ' or non-numeric text throws FormatException and no statement is returned. For example
        ' "1,200" becomes "1200" and "12.50" stays "12.50" because Decimal keeps its scale.
        SqlStmt += " J0001 =  " & Decimal.Parse(J0001.Text).ToString()
        SqlStmt += ",J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        SqlStmt += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString()
        SqlStmt += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString()
        SqlStmt += ",J0015 =  " & Decimal.Parse(J0015.Text).ToString()
        SqlStmt += ",J0016 =  " & Decimal.Parse(J0016.Text).ToString()
        SqlStmt += ",J0017 =  " & Decimal.Parse(J0017.Text).ToString()
        SqlStmt += ",J0018 =  " & Decimal.Parse(J0018.Text).ToString()
        SqlStmt += ",J0019 =  " & Decimal.Parse(J0019.Text).ToString()
        SqlStmt += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString()
        SqlStmt += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString()
        SqlStmt += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString()
        SqlStmt += ",J0025 =  " & Decimal.Parse(J0025.Text).ToString()
        SqlStmt += ",J0026 =  " & Decimal.Parse(J0026.Text).ToString()
        SqlStmt += ",J0027 =  " & Decimal.Parse(J0027.Text).ToString()
        SqlStmt += ",J0028 =  " & Decimal.Parse(J0028.Text).ToString()
        SqlStmt += ",J0029 =  " & Decimal.Parse(J0029.Text).ToString()
        SqlStmt += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString()
        SqlStmt += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString()
        SqlStmt += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString()
        SqlStmt += ",J0035 =  " & Decimal.Parse(J0035.Text).ToString()
        SqlStmt += ",J0036 =  " & Decimal.Parse(J0036.Text).ToString()
        SqlStmt += ",J0037 =  " & Decimal.Parse(J0037.Text).ToString()
        SqlStmt += ",J0038 =  " & Decimal.Parse(J0038.Text).ToString()
        SqlStmt += ",J0039 =  " & Decimal.Parse(J0039.Text).ToString()
        SqlStmt += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString()
        SqlStmt += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString()
        SqlStmt += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString()
        SqlStmt += ",J0045 =  " & Decimal.Parse(J0045.Text).ToString()
        SqlStmt += ",J0046 =  " & Decimal.Parse(J0046.Text).ToString()
        SqlStmt += ",J0047 =  " & Decimal.Parse(J0047.Text).ToString()
        SqlStmt += ",J0048 =  " & Decimal.Parse(J0048.Text).ToString()
        SqlStmt += ",J0049 =  " & Decimal.Parse(J0049.Text).ToString()
        SqlStmt += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString()
        SqlStmt += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString()
        SqlStmt += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString()
        SqlStmt += ",J0055 =  " & Decimal.Parse(J0055.Text).ToString()
        SqlStmt += ",J0056 =  " & Decimal.Parse(J0056.Text).ToString()
        SqlStmt += ",J0057 =  " & Decimal.Parse(J0057.Text).ToString()
        SqlStmt += ",J0058 =  " & Decimal.Parse(J0058.Text).ToString()
        SqlStmt += ",J0059 =  " & Decimal.Parse(J0059.Text).ToString()
        SqlStmt += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString()
        SqlStmt += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString()
        SqlStmt += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString()
        SqlStmt += ",J0072 =  " & Decimal.Parse(J0072.Text).ToString()
        SqlStmt += ",J0073 =  " & Decimal.Parse(J0073.Text).ToString()
        SqlStmt += ",J0075 =  " & Decimal.Parse(J0075.Text).ToString()
        SqlStmt += ",J0076 =  " & Decimal.Parse(J0076.Text).ToString()
        SqlStmt += ",J0078 =  " & Decimal.Parse(J0078.Text).ToString()
        SqlStmt += ",J0079 =  " & Decimal.Parse(J0079.Text).ToString()
        SqlStmt += ",J0081 =  " & Decimal.Parse(J0081.Text).ToString()
        SqlStmt += ",J0082 =  " & Decimal.Parse(J0082.Text).ToString()
        SqlStmt += ",J0083 =  " & Decimal.Parse(J0083.Text).ToString()
        SqlStmt += ",J0085 =  " & Decimal.Parse(J0085.Text).ToString()
        SqlStmt += ",J0086 =  " & Decimal.Parse(J0086.Text).ToString()
        SqlStmt += ",J0088 =  " & Decimal.Parse(J0088.Text).ToString()
        SqlStmt += ",J0089 =  " & Decimal.Parse(J0089.Text).ToString()
        SqlStmt += ",J0091 =  " & Decimal.Parse(J0091.Text).ToString()
        SqlStmt += ",J0092 =  " & Decimal.Parse(J0092.Text).ToString()
        SqlStmt += ",J0093 =  " & Decimal.Parse(J0093.Text).ToString()
        SqlStmt += ",J0095 =  " & Decimal.Parse(J0095.Text).ToString()
        SqlStmt += ",J0096 =  " & Decimal.Parse(J0096.Text).ToString()
        SqlStmt += ",J0098 =  " & Decimal.Parse(J0098.Text).ToString()
        SqlStmt += ",J0099 =  " & Decimal.Parse(J0099.Text).ToString()
        SqlStmt += ",J0101 =  " & Decimal.Parse(J0101.Text).ToString()
        SqlStmt += ",J0102 =  " & Decimal.Parse(J0102.Text).ToString()
        SqlStmt += ",J0103 =  " & Decimal.Parse(J0103.Text).ToString()
        SqlStmt += ",J0105 =  " & Decimal.Parse(J0105.Text).ToString()
        SqlStmt += ",J0106 =  " & Decimal.Parse(J0106.Text).ToString()
        SqlStmt += ",J0108 =  " & Decimal.Parse(J0108.Text).ToString()
        SqlStmt += ",J0109 =  " & Decimal.Parse(J0109.Text).ToString()
        SqlStmt += ",J0111 =  " & Decimal.Parse(J0111.Text).ToString()
        SqlStmt += ",J0112 =  " & Decimal.Parse(J0112.Text).ToString()
        SqlStmt += ",J0113 =  " & Decimal.Parse(J0113.Text).ToString()
        SqlStmt += ",J0115 =  " & Decimal.Parse(J0115.Text).ToString()
        SqlStmt += ",J0116 =  " & Decimal.Parse(J0116.Text).ToString()
        SqlStmt += ",J0118 =  " & Decimal.Parse(J0118.Text).ToString()
        SqlStmt += ",J0119 =  " & Decimal.Parse(J0119.Text).ToString()
        SqlStmt += ",J0121 =  " & Decimal.Parse(J0121.Text).ToString()
        SqlStmt += ",J0122 =  " & Decimal.Parse(J0122.Text).ToString()
        SqlStmt += ",J0131 =  " & Decimal.Parse(J0131.Text).ToString()
        SqlStmt += ",J0132 =  " & Decimal.Parse(J0132.Text).ToString()
        SqlStmt += ",J0133 =  " & Decimal.Parse(J0133.Text).ToString()
        SqlStmt += ",J0135 =  " & Decimal.Parse(J0135.Text).ToString()
        SqlStmt += ",J0136 =  " & Decimal.Parse(J0136.Text).ToString()
        SqlStmt += ",J0137 =  " & Decimal.Parse(J0137.Text).ToString()
        SqlStmt += ",J0138 =  " & Decimal.Parse(J0138.Text).ToString()
        SqlStmt += ",J0139 =  " & Decimal.Parse(J0139.Text).ToString()
        SqlStmt += ",J0141 =  " & Decimal.Parse(J0141.Text).ToString()
        SqlStmt += ",J0142 =  " & Decimal.Parse(J0142.Text).ToString()
        SqlStmt += ",J0143 =  " & Decimal.Parse(J0143.Text).ToString()
        SqlStmt += ",J0145 =  " & Decimal.Parse(J0145.Text).ToString()
        SqlStmt += ",J0146 =  " & Decimal.Parse(J0146.Text).ToString()
        SqlStmt += ",J0147 =  " & Decimal.Parse(J0147.Text).ToString()
        SqlStmt += ",J0148 =  " & Decimal.Parse(J0148.Text).ToString()
        SqlStmt += ",J0149 =  " & Decimal.Parse(J0149.Text).ToString()
        SqlStmt += ",J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        SqlStmt += ",J0152 =  " & Decimal.Parse(J0152.Text).ToString()
        SqlStmt += ",J0161 =  " & Decimal.Parse(J0161.Text).ToString()
        SqlStmt += ",J0162 =  " & Decimal.Parse(J0162.Text).ToString()
        SqlStmt += ",J0163 =  " & Decimal.Parse(J0163.Text).ToString()
        SqlStmt += ",J0165 =  " & Decimal.Parse(J0165.Text).ToString()
        SqlStmt += ",J0166 =  " & Decimal.Parse(J0166.Text).ToString()
        SqlStmt += ",J0167 =  " & Decimal.Parse(J0167.Text).ToString()
        SqlStmt += ",J0168 =  " & Decimal.Parse(J0168.Text).ToString()
        SqlStmt += ",J0169 =  " & Decimal.Parse(J0169.Text).ToString()
        SqlStmt += ",J0171 =  " & Decimal.Parse(J0171.Text).ToString()
        SqlStmt += ",J0172 =  " & Decimal.Parse(J0172.Text).ToString()
        SqlStmt += ",J0173 =  " & Decimal.Parse(J0173.Text).ToString()
        SqlStmt += ",J0175 =  " & Decimal.Parse(J0175.Text).ToString()
        SqlStmt += ",J0176 =  " & Decimal.Parse(J0176.Text).ToString()
        SqlStmt += ",J0177 =  " & Decimal.Parse(J0177.Text).ToString()
        SqlStmt += ",J0178 =  " & Decimal.Parse(J0178.Text).ToString()
        SqlStmt += ",J0179 =  " & Decimal.Parse(J0179.Text).ToString()
        SqlStmt += ",J0181 =  " & Decimal.Parse(J0181.Text).ToString()
        SqlStmt += ",J0182 =  " & Decimal.Parse(J0182.Text).ToString()
        SqlStmt += ",J0191 =  " & Decimal.Parse(J0191.Text).ToString()
        SqlStmt += ",J0192 =  " & Decimal.Parse(J0192.Text).ToString()
        SqlStmt += ",J0193 =  " & Decimal.Parse(J0193.Text).ToString()
        ' UPDCHK receives the new token gupdchk(0), while the WHERE clause below requires the old
        ' token gupdchk(1), so a row changed by someone else since it was read is not matched and
        ' gets zero updates.
        SqlStmt += ",UPDCHK = '" & gupdchk(0) & "'"
        ' The key is NENDO, TCD and HCD, with HCD also limited to 1–299 (001 is read as the number
        ' 1); an HCD of 300 therefore matches no row even when the key exists.
        SqlStmt += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and  HCD =  " _
                                & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and  HCD between 001 and 299"
        SqlStmt += " AND UPDCHK = '" & gupdchk(1) & "';"

        Return SqlStmt

    End Function

    '************************************************************************************************
    '　機能：チェックボタンイベント
    '　引数：なし
    '　戻値：なし
    '************************************************************************************************
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Only runs Data_Check; nothing is written to the database and no transaction is opened
        ' here.
        Data_Check()
    End Sub

    '************************************************************************************************
    '　機能：登録ボタンイベント
    '　引数：なし
    '　戻値：なし
    '************************************************************************************************
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim dbcls As New OdbcDbIf
        ' Holds a copy of the three gupdchk slots taken before the update, so the catch block can
        ' put slots 1 and 2 back if the save fails.
        Dim jUpDchk() As String = {String.Empty, String.Empty, String.Empty}
        ' Holds this method's own name (登録ボタン_Click), used below as the alert title and as a field
        ' of the error log line.
        Dim errMessage As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Every database step is skipped when Gamen_Check does not return True, so no connection
        ' is opened for input it rejects.
        If Gamen_Check() = True Then
            '排他のためにセッション更新
            jUpDchk(0) = gupdchk(0)
            jUpDchk(1) = gupdchk(1)
            jUpDchk(2) = gupdchk(2)
            Try

                dbcls.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Data_Update, J07025更 and Data_Set all run between BeginTransaction and
                ' CommitTransaction on the same dbcls, so an exception in any of them reaches the
                ' catch block before the commit.
                dbcls.BeginTransaction()

                Data_Update(dbcls)

                ' ClsKousin is given the same dbcls object and the same three key values that this
                ' page uses for JISY0822.
                Dim kousin As New ClsKousin(dbcls) With {
                    .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ,
                    .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                    .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                }
                kousin.J07025更(0)

                Data_Set(dbcls)

                ' Commit happens only after all three steps return without throwing.
                dbcls.CommitTransaction()
                戻るボタン.OnClientClick = ""
                JMsgBox("データ登録", "入力したデータを登録しました。")

                戻るボタン.Focus()
            Catch ex As Exception
                '更新前のアップデートチェックに戻す
                gupdchk(0) = String.Empty
                ' Slot 0 is cleared and slots 1 and 2 revert to the values copied before the try.
                ' The array is then written back to Session("UpdChk"), so the next attempt
                ' compares against the pre-save token.
                gupdchk(1) = jUpDchk(1)
                gupdchk(2) = jUpDchk(2)
                Session("UpdChk") = gupdchk
                dbcls.RollbackTransaction()

                ' The client address and browser name plus version are gathered only for the error
                ' log line written through cm.ErrorLogMessageFormat.
                Dim ipAddress As String = Web.HttpContext.Current.Request.UserHostAddress
                Dim browserInfo As String = Request.Browser.Browser + Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAddress, browserInfo, guserid,
                                          "J07025画", errMessage, ex.Source, ex.Message))
                JMsgBox(errMessage, ex.Message)
            Finally
                ' Disconnect runs on both the success and the failure path.
                dbcls.Disconnect()
            End Try
        End If

    End Sub

    '************************************************************************************************
    '　機能：仕様書表示ボタン押下時に仕様書(PDF)ファイルを開く
    '　引数：なし
    '　戻値：なし
    '************************************************************************************************
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' gﾈﾝﾄﾞ is formatted with "yyyy", so the opened path is PDF/J070205_ followed by its
        ' four-digit year and .pdf.
        Window_Open("PDF/J070205_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")

    End Sub

    '************************************************************************************************
    '　機能：戻るボタン押下時の処理　
    '　引数：なし
    '　戻値：なし
    '************************************************************************************************
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1 the page redirects at once; Response.Redirect with one argument ends
        ' the response, so neither the completed branch nor the delete branch below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick is the state set by a successful registration; otherwise the exit
        ' is treated as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            Dim clsJan As New ClsJan
            ' The year, TCD and HCD keys are passed with the fixed arguments 0, 0, 1 and 299.
            clsJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（５）", "")
        Else
            Dim dbcls As New OdbcDbIf
            ' This DELETE uses only NENDO, TCD and HCD, without the 1–299 HCD range that the
            ' UPDATE applies.
            Dim SqlStmt As String = "Delete From JISY0822 " & _
                                    "Where NENDO ='" & gﾈﾝﾄﾞ & "' And " &
                                    "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And " &
                                    "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The row is deleted only when cm.Refer2 returns 0 for FLG45 in 実績有無表 under the same
            ' three keys; any other result keeps the row and only writes the cancel log entry.
            If cm.Refer2("実績有無表", "FLG45", "NENDO ='" & gﾈﾝﾄﾞ & "' And " &
                         "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And " &
                         "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, _
                         "") = 0 Then
                dbcls.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' Runs outside any transaction, and the Finally block disconnects and disposes
                    ' dbcls even if the statement throws.
                    dbcls.ExecuteSql5(SqlStmt, -1)
                Finally
                    dbcls.Disconnect()
                    dbcls.Dispose()
                End Try
            End If
            ' Both exit branches write a log entry that differs only in the （キャンセル） suffix of the
            ' processing label.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－２（５）（キャンセル）", "")
        End If

        ' An empty gmenu falls back to JMENU1.aspx; otherwise gmenu is used as the redirect target
        ' as stored.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    '************************************************************************************************
    '　機能：別ウィンドウを開く処理
    '　引数：[in]pName　開くウィンドウ名
    '        [in]pTitle　ウィンドウタイトル
    '　戻値：なし
    '************************************************************************************************
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim key As Integer
        Dim rdm As New Random
        ' Random.Next(99999) returns 0 to 99998, and formatting with "00000" gives keys like
        ' Key00042 for 42. Distinct keys matter because RegisterStartupScript ignores a second
        ' script registered under the same type and key.
        key = rdm.Next(99999)
        ' pName and pTitle are placed inside single-quoted JavaScript strings unchanged, so a
        ' quote in either would break the window.open call; the size is fixed at 900 by 750.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & key.ToString("00000"), _
                                           "<script type='text/javascript'>window.open('" & _
                                           pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes," + _
                                           "width=900" + _
                                           ",height=750" + _
                                           "')</script>")
    End Sub

    '************************************************************************************************
    '　機能：アラートを表示する処理
    '　引数：[in]pMsg1　メッセージのプレフィックス
    '        [in]pMsg2　メッセージの本文
    '　戻値：なし
    '************************************************************************************************

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Carriage returns, line feeds and both kinds of quote are removed so the text fits inside
        ' the single-quoted alert string. For example, "can't" followed by CR LF and "open"
        ' becomes "cantopen"; pMsg1 is not filtered.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "")
        pMsg2 = pMsg2.Replace("'", "")
        pMsg2 = pMsg2.Replace("""", "")
        ' The fixed key "Mess1" means only the first alert registered during a request is emitted;
        ' later calls in the same request are ignored. The "\n" is passed to the browser as a
        ' JavaScript escape, which puts pMsg1 and pMsg2 on separate lines.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>" & _
                                               "alert('" & pMsg1 & "\n" & pMsg2 & "'); " & _
                                               "</script>")
    End Sub

End Class
