' Code-behind for an entry screen that saves the numeric text boxes of the current year and key
' codes into JISY0913, then finalises or discards the entry when the user leaves. The register
' button checks the screen with Gamen_Check and runs Data_Update, the ClsKousin total update and
' Data_Set in one transaction on a single connection. On success it clears 戻るボタン.OnClientClick;
' the back button reads that as the saved marker and either finalises through ClsJan.JS画 or
' deletes the rows. The gupdchk array, also kept in Session("UpdChk"), carries the UPDCHK values
' used to guard updates against concurrent changes.
Partial Public Class J08031画
    Inherits System.Web.UI.Page

#Region "Sql文生成"
    ''' <summary> UPDATE文(SET) -01 </summary>
    ''' <returns>Sql文字列</returns>
    Private Function Sql_Update_Set_01() As String
        ' Each text box goes through Decimal.Parse, so empty or non-numeric text throws a
        ' FormatException and no statement is returned. Under the default Number style thousands
        ' separators are accepted, so "1,234" becomes 1234 and the comma never reaches the SET
        ' list.
        Dim strSql As String = "UPDATE JISY0913 SET "
        ' Only the first column has no leading comma; any column added below must start with ","
        ' to keep the SET list valid.
        strSql &= " J0001 =  " & Decimal.Parse(J0001.Text).ToString()
        strSql &= ",J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        strSql &= ",J0012 =  " & Decimal.Parse(J0012.Text).ToString()
        strSql &= ",J0013 =  " & Decimal.Parse(J0013.Text).ToString()
        strSql &= ",J0015 =  " & Decimal.Parse(J0015.Text).ToString()
        strSql &= ",J0016 =  " & Decimal.Parse(J0016.Text).ToString()
        strSql &= ",J0017 =  " & Decimal.Parse(J0017.Text).ToString()
        strSql &= ",J0018 =  " & Decimal.Parse(J0018.Text).ToString()
        strSql &= ",J0019 =  " & Decimal.Parse(J0019.Text).ToString()
        strSql &= ",J0021 =  " & Decimal.Parse(J0021.Text).ToString()
        strSql &= ",J0022 =  " & Decimal.Parse(J0022.Text).ToString()
        strSql &= ",J0023 =  " & Decimal.Parse(J0023.Text).ToString()
        strSql &= ",J0025 =  " & Decimal.Parse(J0025.Text).ToString()
        strSql &= ",J0026 =  " & Decimal.Parse(J0026.Text).ToString()
        strSql &= ",J0027 =  " & Decimal.Parse(J0027.Text).ToString()
        strSql &= ",J0028 =  " & Decimal.Parse(J0028.Text).ToString()
        strSql &= ",J0029 =  " & Decimal.Parse(J0029.Text).ToString()
        strSql &= ",J0031 =  " & Decimal.Parse(J0031.Text).ToString()
        strSql &= ",J0032 =  " & Decimal.Parse(J0032.Text).ToString()
        strSql &= ",J0033 =  " & Decimal.Parse(J0033.Text).ToString()
        strSql &= ",J0035 =  " & Decimal.Parse(J0035.Text).ToString()
        strSql &= ",J0036 =  " & Decimal.Parse(J0036.Text).ToString()
        strSql &= ",J0037 =  " & Decimal.Parse(J0037.Text).ToString()
        strSql &= ",J0038 =  " & Decimal.Parse(J0038.Text).ToString()
        strSql &= ",J0039 =  " & Decimal.Parse(J0039.Text).ToString()
        strSql &= ",J0041 =  " & Decimal.Parse(J0041.Text).ToString()
        strSql &= ",J0042 =  " & Decimal.Parse(J0042.Text).ToString()
        strSql &= ",J0043 =  " & Decimal.Parse(J0043.Text).ToString()
        strSql &= ",J0045 =  " & Decimal.Parse(J0045.Text).ToString()
        strSql &= ",J0046 =  " & Decimal.Parse(J0046.Text).ToString()
        strSql &= ",J0047 =  " & Decimal.Parse(J0047.Text).ToString()
        strSql &= ",J0048 =  " & Decimal.Parse(J0048.Text).ToString()
        strSql &= ",J0049 =  " & Decimal.Parse(J0049.Text).ToString()
        strSql &= ",J0051 =  " & Decimal.Parse(J0051.Text).ToString()
        strSql &= ",J0052 =  " & Decimal.Parse(J0052.Text).ToString()
        strSql &= ",J0053 =  " & Decimal.Parse(J0053.Text).ToString()
        strSql &= ",J0055 =  " & Decimal.Parse(J0055.Text).ToString()
        strSql &= ",J0056 =  " & Decimal.Parse(J0056.Text).ToString()
        strSql &= ",J0057 =  " & Decimal.Parse(J0057.Text).ToString()
        strSql &= ",J0058 =  " & Decimal.Parse(J0058.Text).ToString()
        strSql &= ",J0059 =  " & Decimal.Parse(J0059.Text).ToString()
        strSql &= ",J0061 =  " & Decimal.Parse(J0061.Text).ToString()
        strSql &= ",J0062 =  " & Decimal.Parse(J0062.Text).ToString()
        strSql &= ",J0071 =  " & Decimal.Parse(J0071.Text).ToString()
        strSql &= ",J0072 =  " & Decimal.Parse(J0072.Text).ToString()
        strSql &= ",J0073 =  " & Decimal.Parse(J0073.Text).ToString()
        strSql &= ",J0075 =  " & Decimal.Parse(J0075.Text).ToString()
        strSql &= ",J0076 =  " & Decimal.Parse(J0076.Text).ToString()
        strSql &= ",J0078 =  " & Decimal.Parse(J0078.Text).ToString()
        strSql &= ",J0079 =  " & Decimal.Parse(J0079.Text).ToString()
        strSql &= ",J0081 =  " & Decimal.Parse(J0081.Text).ToString()
        strSql &= ",J0082 =  " & Decimal.Parse(J0082.Text).ToString()
        strSql &= ",J0083 =  " & Decimal.Parse(J0083.Text).ToString()
        strSql &= ",J0085 =  " & Decimal.Parse(J0085.Text).ToString()
        strSql &= ",J0086 =  " & Decimal.Parse(J0086.Text).ToString()
        strSql &= ",J0088 =  " & Decimal.Parse(J0088.Text).ToString()
        strSql &= ",J0089 =  " & Decimal.Parse(J0089.Text).ToString()
        strSql &= ",J0091 =  " & Decimal.Parse(J0091.Text).ToString()
        strSql &= ",J0092 =  " & Decimal.Parse(J0092.Text).ToString()
        strSql &= ",J0093 =  " & Decimal.Parse(J0093.Text).ToString()
        strSql &= ",J0095 =  " & Decimal.Parse(J0095.Text).ToString()
        strSql &= ",J0096 =  " & Decimal.Parse(J0096.Text).ToString()
        strSql &= ",J0098 =  " & Decimal.Parse(J0098.Text).ToString()
        strSql &= ",J0099 =  " & Decimal.Parse(J0099.Text).ToString()
        strSql &= ",J0101 =  " & Decimal.Parse(J0101.Text).ToString()
        strSql &= ",J0102 =  " & Decimal.Parse(J0102.Text).ToString()
        strSql &= ",J0103 =  " & Decimal.Parse(J0103.Text).ToString()
        strSql &= ",J0105 =  " & Decimal.Parse(J0105.Text).ToString()
        strSql &= ",J0106 =  " & Decimal.Parse(J0106.Text).ToString()
        strSql &= ",J0108 =  " & Decimal.Parse(J0108.Text).ToString()
        strSql &= ",J0109 =  " & Decimal.Parse(J0109.Text).ToString()
        strSql &= ",J0111 =  " & Decimal.Parse(J0111.Text).ToString()
        strSql &= ",J0112 =  " & Decimal.Parse(J0112.Text).ToString()
        strSql &= ",J0113 =  " & Decimal.Parse(J0113.Text).ToString()
        strSql &= ",J0115 =  " & Decimal.Parse(J0115.Text).ToString()
        strSql &= ",J0116 =  " & Decimal.Parse(J0116.Text).ToString()
        strSql &= ",J0118 =  " & Decimal.Parse(J0118.Text).ToString()
        strSql &= ",J0119 =  " & Decimal.Parse(J0119.Text).ToString()
        strSql &= ",J0121 =  " & Decimal.Parse(J0121.Text).ToString()
        strSql &= ",J0122 =  " & Decimal.Parse(J0122.Text).ToString()
        strSql &= ",J0131 =  " & Decimal.Parse(J0131.Text).ToString()
        strSql &= ",J0132 =  " & Decimal.Parse(J0132.Text).ToString()
        strSql &= ",J0133 =  " & Decimal.Parse(J0133.Text).ToString()
        strSql &= ",J0135 =  " & Decimal.Parse(J0135.Text).ToString()
        strSql &= ",J0136 =  " & Decimal.Parse(J0136.Text).ToString()
        strSql &= ",J0137 =  " & Decimal.Parse(J0137.Text).ToString()
        strSql &= ",J0138 =  " & Decimal.Parse(J0138.Text).ToString()
        strSql &= ",J0139 =  " & Decimal.Parse(J0139.Text).ToString()
        strSql &= ",J0141 =  " & Decimal.Parse(J0141.Text).ToString()
        strSql &= ",J0142 =  " & Decimal.Parse(J0142.Text).ToString()
        strSql &= ",J0143 =  " & Decimal.Parse(J0143.Text).ToString()
        strSql &= ",J0145 =  " & Decimal.Parse(J0145.Text).ToString()
        strSql &= ",J0146 =  " & Decimal.Parse(J0146.Text).ToString()
        strSql &= ",J0147 =  " & Decimal.Parse(J0147.Text).ToString()
        strSql &= ",J0148 =  " & Decimal.Parse(J0148.Text).ToString()
        strSql &= ",J0149 =  " & Decimal.Parse(J0149.Text).ToString()
        strSql &= ",J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        strSql &= ",J0152 =  " & Decimal.Parse(J0152.Text).ToString()
        strSql &= ",J0161 =  " & Decimal.Parse(J0161.Text).ToString()
        strSql &= ",J0162 =  " & Decimal.Parse(J0162.Text).ToString()
        strSql &= ",J0163 =  " & Decimal.Parse(J0163.Text).ToString()
        strSql &= ",J0165 =  " & Decimal.Parse(J0165.Text).ToString()
        strSql &= ",J0166 =  " & Decimal.Parse(J0166.Text).ToString()
        strSql &= ",J0167 =  " & Decimal.Parse(J0167.Text).ToString()
        strSql &= ",J0168 =  " & Decimal.Parse(J0168.Text).ToString()
        strSql &= ",J0169 =  " & Decimal.Parse(J0169.Text).ToString()
        strSql &= ",J0171 =  " & Decimal.Parse(J0171.Text).ToString()
        strSql &= ",J0172 =  " & Decimal.Parse(J0172.Text).ToString()
        strSql &= ",J0173 =  " & Decimal.Parse(J0173.Text).ToString()
        strSql &= ",J0175 =  " & Decimal.Parse(J0175.Text).ToString()
        strSql &= ",J0176 =  " & Decimal.Parse(J0176.Text).ToString()
        strSql &= ",J0177 =  " & Decimal.Parse(J0177.Text).ToString()
        strSql &= ",J0178 =  " & Decimal.Parse(J0178.Text).ToString()
        strSql &= ",J0179 =  " & Decimal.Parse(J0179.Text).ToString()
        strSql &= ",J0181 =  " & Decimal.Parse(J0181.Text).ToString()
        strSql &= ",J0182 =  " & Decimal.Parse(J0182.Text).ToString()
        strSql &= ",J0191 =  " & Decimal.Parse(J0191.Text).ToString()
        strSql &= ",J0192 =  " & Decimal.Parse(J0192.Text).ToString()
        strSql &= ",J0193 =  " & Decimal.Parse(J0193.Text).ToString()

        ' UPDCHK is set to the new value in gupdchk(0), while the WHERE clause requires the stored
        ' value to equal gupdchk(1); if the row's UPDCHK no longer equals gupdchk(1), zero rows
        ' are updated.
        strSql &= ",UPDCHK = '" + gupdchk(0) + "'"
        ' The HCD range is part of the match, so a key with insurer number 900 updates nothing
        ' even when NENDO and TCD match; the same 300 to 887 bounds are passed to ClsJan.JS画 in
        ' the back button.
        strSql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 300 and 887"
        strSql &= " AND UPDCHK = '" + gupdchk(1) + "';"

        Return strSql
    End Function
#End Region

#Region "イベント処理"

    ''' <summary>
    ''' チェックボタン用処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Only runs the checks; nothing is written to the database from this button.
        Data_Check()
    End Sub

    ''' <summary>
    ''' 登録ボタン用処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim cn As New OdbcDbIf
        ' Three slots mirror gupdchk so the Catch block can put the update-check values back after
        ' a failed save.
        Dim backUpdChk() As String = New String(2) {String.Empty, String.Empty, String.Empty}   '戻し用
        Dim strMyName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        'エラーありなし確認する
        If Gamen_Check() = True Then
            'Wチェック用の更新フラグに値を再度セットする
            backUpdChk(0) = gupdchk(0)
            ' The copies are taken before Try, so they already exist if Connect itself throws.
            backUpdChk(1) = gupdchk(1)
            backUpdChk(2) = gupdchk(2)
            Try
                ' Connect sits inside Try, so a connection failure also goes through the Catch
                ' block's session reset and logging.
                cn.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Data_Update, the total update and Data_Set all share this connection and
                ' transaction, so they are committed or rolled back together.
                cn.BeginTransaction()
                '実績報告入力データ更新
                Data_Update(cn)
                '合計金額更新　修繕費の実績額合計
                Dim objKousin As New ClsKousin(cn)
                ' The three key values must be set before J08031更 is called, because the object is
                ' created with only the connection.
                objKousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                objKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                objKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                '日本人学校の時には最後の金額を計算する処理を呼ぶ
                objKousin.J08031更(0)
                'データセット
                Data_Set(cn)
                ' Clearing OnClientClick after the commit is reached only on success; an exception
                ' at any earlier step leaves it unchanged, so the back button still takes the
                ' delete branch.
                cn.CommitTransaction()
                戻るボタン.OnClientClick = ""
                'メッセージ
                JMsgBox("データ登録", "入力したデータを登録しました。")
                'Focus設定
                戻るボタン.Focus()
            Catch ex As Exception
                ' ロールバック処理 トランザクション開始後例外が発生した時にロールバックする
                gupdchk(0) = String.Empty                'クリア
                ' Slot 0 is cleared while slots 1 and 2 are restored from the copies taken before
                ' the attempt, and the array is written to Session before the rollback so the next
                ' postback starts from these values.
                gupdchk(1) = backUpdChk(1)
                gupdchk(2) = backUpdChk(2)
                'updchkをsessionに保管する
                Session("UpdChk") = gupdchk
                ' Rolls back every statement run on cn since BeginTransaction, including those
                ' from Data_Update and Data_Set.
                cn.RollbackTransaction()

                'アプリケーションエラーログ
                Dim l_sHostName As String = System.Web.HttpContext.Current.Request.UserHostAddress
                ' The log line records client address, browser name plus version, user id, page,
                ' method name, and the exception's source and message.
                Dim l_sBrowser As String = Request.Browser.Browser + Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, l_sHostName, l_sBrowser, guserid, "J08031画", strMyName, ex.Source, ex.Message))
                ' JMsgBox strips line breaks and quotes from ex.Message before it is placed in the
                ' alert script.
                JMsgBox(strMyName, ex.Message)
            Finally
                ' Runs after both commit and rollback, so the connection is closed on every path
                ' once Gamen_Check has passed.
                cn.Disconnect()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 仕様表ボタン用処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The path is "PDF/J080301_" followed by the four-digit year of gﾈﾝﾄﾞ and ".pdf"; a
        ' missing file for that year is not detected here.
        Dim Pdfname As String
        'PDFファイルを開く
        Pdfname = "PDF/J080301_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf"
        '計算式表示
        Window_Open(Pdfname, "計算式表示")
    End Sub

    ''' <summary>
    ''' 戻るボタン用処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When gLock is 1, Response.Redirect ends the response, so neither the finalise branch nor
        ' the delete branch runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                'JMENUから流れてきていれば、前のページに戻る
                Response.Redirect("JMENU1.aspx")
            Else
                'Ｈ２６追加　ナンバリング表示から流れてきていれば、前のページに戻る
                Response.Redirect(gmenu)
            End If
        End If

        ' OnClientClick is cleared only in 登録ボタン_Click after the commit. An empty value
        ' means the data was saved and is finalized here; anything else is treated as a cancel and
        ' goes to the delete branch.
        If 戻るボタン.OnClientClick = "" Then
            'データセット
            Dim j As New ClsJan
            'Ｈ２５修正　基本情報は院・特の分かれ（～より）と（までを変更）
            j.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            'ログデータを更新
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－３（１）", "")
        Else

            '削除処理。
            Dim CN As New OdbcDbIf
            ' Unlike the update, this DELETE has no HCD range condition and removes every row for
            ' the year, TCD and HCD.
            Dim SqlStr As String
            SqlStr = "Delete From JISY0913 Where NENDO ='" & gﾈﾝﾄﾞ & "'  " _
                   & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' Rows are deleted only when cm.Refer2 on column FLG56 of 実績有無表 for the same key
            ' returns 0; any other result keeps the rows, but the cancel log entry is still
            ' written.
            If cm.Refer2("実績有無表", "FLG56", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' No transaction is opened here; the single DELETE stands alone, and the Finally
                ' block both disconnects and disposes this connection.
                CN.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    CN.ExecuteSql5(SqlStr, -1)
                Finally
                    CN.Disconnect()
                    CN.Dispose()
                End Try
            End If

            'ログデータを更新
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－３（１）（キャンセル）", "")
        End If

        ' Both branches end here, returning to JMENU1.aspx when gmenu is empty and otherwise to
        ' the page stored in gmenu.
        If gmenu = "" Then
            'JMENUから流れてきていれば、前のページに戻る
            Response.Redirect("JMENU1.aspx")
        Else
            'Ｈ２６追加　ナンバリング表示から流れてきていれば、前のページに戻る
            Response.Redirect(gmenu)
        End If
    End Sub
#End Region

#Region "関数ゾーン"

    ''' <summary>
    ''' PDF表示メソッド
    ''' </summary>
    ''' <param name="pName"></param>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        ' Random.Next(99999) returns 0 to 99998, formatted to five digits, so 42 gives the key
        ' "Key00042".
        Dim rnd As New Random
        Dim wCnt As Integer = rnd.Next(99999)
        ' ClientScript skips a second script registered with the same type and key, so a varying
        ' key keeps another open request in the same response from being dropped. pTitle is the
        ' window name, so opening with the same title reuses one 900 by 750 window at the top
        ' left.
        ClientScript.RegisterStartupScript(Me.[GetType](), "Key" & wCnt.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Javaメッセージ表示メソッド
    ''' </summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' ｸﾞﾚｰｴﾘｱ部分
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is fixed as "Mess1", so only the first JMsgBox call in a response registers a
        ' script; "\n" shows pMsg1 and pMsg2 on separate lines of the alert.
        ClientScript.RegisterClientScriptBlock(Me.[GetType](), "Mess1", _
            "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

#End Region

End Class
