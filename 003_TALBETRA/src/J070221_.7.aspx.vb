' Code-behind for one input screen that writes many numeric text boxes into a single JISY08K7 row
' chosen by gﾈﾝﾄﾞ, TCD, HCD and KBN. Registering runs Gamen_Check, then inside one transaction
' runs Data_Update, the ClsKousin update and Data_Set, committing on success or rolling back and
' restoring the gupdchk tokens on failure. The gupdchk array, also written to Session("UpdChk"),
' carries the UPDCHK values that the UPDATE both checks and replaces. Leaving the screen writes a
' log entry; depending on the state of 戻るボタン.OnClientClick and a flag lookup, it may first delete
' the row, then redirects to the menu.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc

Partial Public Class J070221画
    Inherits System.Web.UI.Page

#Region "変数"

    '共通クラス
#End Region

    ''' <summary>
    ''' Builds the UPDATE text column by column from the text boxes. Each Decimal.Parse uses
    ''' NumberStyles.Number, so surrounding spaces, a sign and group separators are accepted:
    ''' "1,234.50" becomes "1234.50" because Decimal keeps its scale. An empty or non-numeric box
    ''' throws FormatException, and the method returns no SQL at all.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Dim vSql As String

        vSql = "UPDATE JISY08K7 SET "

        ' The first column has no leading comma and every later one starts with one, so a new
        ' column must be added after this line with a leading comma or the SET list breaks.
        vSql += " J0001 =  " & Decimal.Parse(J0001.Text).ToString()
        vSql += ",J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        vSql += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString()
        vSql += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString()
        vSql += ",J0015 =  " & Decimal.Parse(J0015.Text).ToString()
        vSql += ",J0016 =  " & Decimal.Parse(J0016.Text).ToString()
        vSql += ",J0017 =  " & Decimal.Parse(J0017.Text).ToString()
        vSql += ",J0018 =  " & Decimal.Parse(J0018.Text).ToString()
        vSql += ",J0019 =  " & Decimal.Parse(J0019.Text).ToString()
        vSql += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString()
        vSql += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString()
        vSql += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString()
        vSql += ",J0025 =  " & Decimal.Parse(J0025.Text).ToString()
        vSql += ",J0026 =  " & Decimal.Parse(J0026.Text).ToString()
        vSql += ",J0027 =  " & Decimal.Parse(J0027.Text).ToString()
        vSql += ",J0028 =  " & Decimal.Parse(J0028.Text).ToString()
        vSql += ",J0029 =  " & Decimal.Parse(J0029.Text).ToString()
        vSql += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString()
        vSql += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString()
        vSql += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString()
        vSql += ",J0035 =  " & Decimal.Parse(J0035.Text).ToString()
        vSql += ",J0036 =  " & Decimal.Parse(J0036.Text).ToString()
        vSql += ",J0037 =  " & Decimal.Parse(J0037.Text).ToString()
        vSql += ",J0038 =  " & Decimal.Parse(J0038.Text).ToString()
        vSql += ",J0039 =  " & Decimal.Parse(J0039.Text).ToString()
        vSql += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString()
        vSql += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString()
        vSql += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString()
        vSql += ",J0045 =  " & Decimal.Parse(J0045.Text).ToString()
        vSql += ",J0046 =  " & Decimal.Parse(J0046.Text).ToString()
        vSql += ",J0047 =  " & Decimal.Parse(J0047.Text).ToString()
        vSql += ",J0048 =  " & Decimal.Parse(J0048.Text).ToString()
        vSql += ",J0049 =  " & Decimal.Parse(J0049.Text).ToString()
        vSql += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString()
        vSql += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString()
        vSql += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString()
        vSql += ",J0055 =  " & Decimal.Parse(J0055.Text).ToString()
        vSql += ",J0056 =  " & Decimal.Parse(J0056.Text).ToString()
        vSql += ",J0057 =  " & Decimal.Parse(J0057.Text).ToString()
        vSql += ",J0058 =  " & Decimal.Parse(J0058.Text).ToString()
        vSql += ",J0059 =  " & Decimal.Parse(J0059.Text).ToString()
        vSql += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString()
        vSql += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString()
        vSql += ",J0063 =  " & Decimal.Parse(J0063.Text).ToString()
        vSql += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString()
        vSql += ",J0072 =  " & Decimal.Parse(J0072.Text).ToString()
        vSql += ",J0073 =  " & Decimal.Parse(J0073.Text).ToString()
        vSql += ",J0075 =  " & Decimal.Parse(J0075.Text).ToString()
        vSql += ",J0076 =  " & Decimal.Parse(J0076.Text).ToString()
        vSql += ",J0078 =  " & Decimal.Parse(J0078.Text).ToString()
        vSql += ",J0079 =  " & Decimal.Parse(J0079.Text).ToString()
        vSql += ",J0081 =  " & Decimal.Parse(J0081.Text).ToString()
        vSql += ",J0082 =  " & Decimal.Parse(J0082.Text).ToString()
        vSql += ",J0083 =  " & Decimal.Parse(J0083.Text).ToString()
        vSql += ",J0085 =  " & Decimal.Parse(J0085.Text).ToString()
        vSql += ",J0086 =  " & Decimal.Parse(J0086.Text).ToString()
        vSql += ",J0088 =  " & Decimal.Parse(J0088.Text).ToString()
        vSql += ",J0089 =  " & Decimal.Parse(J0089.Text).ToString()
        vSql += ",J0091 =  " & Decimal.Parse(J0091.Text).ToString()
        vSql += ",J0092 =  " & Decimal.Parse(J0092.Text).ToString()
        vSql += ",J0093 =  " & Decimal.Parse(J0093.Text).ToString()
        vSql += ",J0095 =  " & Decimal.Parse(J0095.Text).ToString()
        vSql += ",J0096 =  " & Decimal.Parse(J0096.Text).ToString()
        vSql += ",J0098 =  " & Decimal.Parse(J0098.Text).ToString()
        vSql += ",J0099 =  " & Decimal.Parse(J0099.Text).ToString()
        vSql += ",J0101 =  " & Decimal.Parse(J0101.Text).ToString()
        vSql += ",J0102 =  " & Decimal.Parse(J0102.Text).ToString()
        vSql += ",J0103 =  " & Decimal.Parse(J0103.Text).ToString()
        vSql += ",J0105 =  " & Decimal.Parse(J0105.Text).ToString()
        vSql += ",J0106 =  " & Decimal.Parse(J0106.Text).ToString()
        vSql += ",J0108 =  " & Decimal.Parse(J0108.Text).ToString()
        vSql += ",J0109 =  " & Decimal.Parse(J0109.Text).ToString()
        vSql += ",J0111 =  " & Decimal.Parse(J0111.Text).ToString()
        vSql += ",J0112 =  " & Decimal.Parse(J0112.Text).ToString()
        vSql += ",J0113 =  " & Decimal.Parse(J0113.Text).ToString()
        vSql += ",J0115 =  " & Decimal.Parse(J0115.Text).ToString()
        vSql += ",J0116 =  " & Decimal.Parse(J0116.Text).ToString()
        vSql += ",J0118 =  " & Decimal.Parse(J0118.Text).ToString()
        vSql += ",J0119 =  " & Decimal.Parse(J0119.Text).ToString()
        vSql += ",J0121 =  " & Decimal.Parse(J0121.Text).ToString()
        vSql += ",J0122 =  " & Decimal.Parse(J0122.Text).ToString()
        vSql += ",J0123 =  " & Decimal.Parse(J0123.Text).ToString()
        vSql += ",J0131 =  " & Decimal.Parse(J0131.Text).ToString()
        vSql += ",J0132 =  " & Decimal.Parse(J0132.Text).ToString()
        vSql += ",J0133 =  " & Decimal.Parse(J0133.Text).ToString()
        vSql += ",J0135 =  " & Decimal.Parse(J0135.Text).ToString()
        vSql += ",J0136 =  " & Decimal.Parse(J0136.Text).ToString()
        vSql += ",J0137 =  " & Decimal.Parse(J0137.Text).ToString()
        vSql += ",J0138 =  " & Decimal.Parse(J0138.Text).ToString()
        vSql += ",J0139 =  " & Decimal.Parse(J0139.Text).ToString()
        vSql += ",J0141 =  " & Decimal.Parse(J0141.Text).ToString()
        vSql += ",J0142 =  " & Decimal.Parse(J0142.Text).ToString()
        vSql += ",J0143 =  " & Decimal.Parse(J0143.Text).ToString()
        vSql += ",J0145 =  " & Decimal.Parse(J0145.Text).ToString()
        vSql += ",J0146 =  " & Decimal.Parse(J0146.Text).ToString()
        vSql += ",J0147 =  " & Decimal.Parse(J0147.Text).ToString()
        vSql += ",J0148 =  " & Decimal.Parse(J0148.Text).ToString()
        vSql += ",J0149 =  " & Decimal.Parse(J0149.Text).ToString()
        vSql += ",J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        vSql += ",J0152 =  " & Decimal.Parse(J0152.Text).ToString()
        vSql += ",J0161 =  " & Decimal.Parse(J0161.Text).ToString()
        vSql += ",J0162 =  " & Decimal.Parse(J0162.Text).ToString()
        vSql += ",J0163 =  " & Decimal.Parse(J0163.Text).ToString()
        vSql += ",J0165 =  " & Decimal.Parse(J0165.Text).ToString()
        vSql += ",J0166 =  " & Decimal.Parse(J0166.Text).ToString()
        vSql += ",J0167 =  " & Decimal.Parse(J0167.Text).ToString()
        vSql += ",J0168 =  " & Decimal.Parse(J0168.Text).ToString()
        vSql += ",J0169 =  " & Decimal.Parse(J0169.Text).ToString()
        vSql += ",J0171 =  " & Decimal.Parse(J0171.Text).ToString()
        vSql += ",J0172 =  " & Decimal.Parse(J0172.Text).ToString()
        vSql += ",J0173 =  " & Decimal.Parse(J0173.Text).ToString()
        vSql += ",J0175 =  " & Decimal.Parse(J0175.Text).ToString()
        vSql += ",J0176 =  " & Decimal.Parse(J0176.Text).ToString()
        vSql += ",J0177 =  " & Decimal.Parse(J0177.Text).ToString()
        vSql += ",J0178 =  " & Decimal.Parse(J0178.Text).ToString()
        vSql += ",J0179 =  " & Decimal.Parse(J0179.Text).ToString()
        vSql += ",J0181 =  " & Decimal.Parse(J0181.Text).ToString()
        vSql += ",J0182 =  " & Decimal.Parse(J0182.Text).ToString()
        vSql += ",J0191 =  " & Decimal.Parse(J0191.Text).ToString()
        vSql += ",J0192 =  " & Decimal.Parse(J0192.Text).ToString()
        vSql += ",J0193 =  " & Decimal.Parse(J0193.Text).ToString()

        ' UPDCHK is given the new token gupdchk(0), while the WHERE below requires the stored
        ' value to equal gupdchk(1); a row whose UPDCHK has moved on since gupdchk(1) was taken is
        ' left unchanged.
        vSql += ",UPDCHK = '" & gupdchk(0) & "'"

        ' gﾈﾝﾄﾞ and gskbn1 are quoted as text while TCD and HCD are written as bare numbers. If
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ lies outside 300 to 887, the range test matches no row.
        vSql += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " &
                " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " &
                " HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " &
                " HCD between 300 and 887 " & " and " &
                " KBN = '" & gskbn1 & "'"

        vSql += " AND UPDCHK = '" & gupdchk(1) & "';"
        Return vSql

    End Function

    ''' <summary>
    ''' Only runs Data_Check; nothing is written to the database here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' チェックボタン押下時の処理
        Data_Check()

    End Sub

    ''' <summary>
    ''' 登録ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' The connection object is created here but opened only after Gamen_Check passes, so an
        ' early exit leaves nothing to disconnect.
        Dim DB As New OdbcDbIf
        ' Holds copies of the three gupdchk tokens taken before any database work, so the catch
        ' block can put them back.
        Dim vUpdChkSave() As String = {String.Empty, String.Empty, String.Empty}

        Dim cFuncName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '対象期間データの存在をチェック、登録データのチェック、期間重複をチェックする
        If Gamen_Check() = False Then
            ' A failed screen check returns before the Try, so no connection, transaction or
            ' message from this handler follows.
            Exit Sub
        End If

        vUpdChkSave(0) = gupdchk(0)
        vUpdChkSave(1) = gupdchk(1)
        vUpdChkSave(2) = gupdchk(2)

        Try
            DB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            ' ---------------------------
            ' トランザクション開始（BEGIN）
            ' ---------------------------
            DB.BeginTransaction()

            ' 更新処理
            Data_Update(DB)

            ' The update helper receives the same open connection, so its work runs before the
            ' commit below and is undone with the rest by the rollback.
            Dim updKousin As New ClsKousin(DB)
            updKousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            updKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            updKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            '更新情報更新
            Call updKousin.J070221更(0, gskbn1)

            ' データ更新後の再表示
            Data_Set(DB)

            ' --------------------------
            ' トランザクション終了（COMMIT）
            ' --------------------------
            DB.CommitTransaction()

            戻るボタン.OnClientClick = ""

            ' メッセージを表示
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' On failure the new token gupdchk(0) is cleared while gupdchk(1) and gupdchk(2)
            ' return to their pre-transaction values. The array is written back to
            ' Session("UpdChk") so that the next request starts from the same tokens as before the
            ' attempt.
            gupdchk(0) = String.Empty
            gupdchk(1) = vUpdChkSave(1)
            gupdchk(2) = vUpdChkSave(2)
            Session("UpdChk") = gupdchk

            ' -------------------------
            ' トランザクション取消（ROLLBACK）
            ' -------------------------
            DB.RollbackTransaction()
            ' The client address, browser name plus version, user id, page name, method name and
            ' exception details fill cm.ErrorLogMessageFormat in that order.
            Dim userHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim user_agent As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHostAddress, user_agent, guserid, "J070221画", cFuncName, ex.Source, ex.Message))

            ' エラーメッセージを表示
            JMsgBox(cFuncName, ex.Message)
        Finally
            ' Runs after both the commit path and the rollback path.
            DB.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' 仕様ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The PDF name is built from the four-digit year of gﾈﾝﾄﾞ, so each year needs its own file
        ' under the PDF folder.
        Window_Open("PDF/J0702021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")


    End Sub

    ''' <summary>
    ''' 戻るボタン押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        '実績報告書入力メニュー画面へ戻る
        If pm.gLock = 1 Then
            ' When pm.gLock is 1, Response.Redirect ends the response here, so none of the logging
            ' or deletion below takes place.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' ログデータを書き込みます
        Dim Log_Description As String = "入力処理"
        ' Log_table names the flag column that is read from 実績有無表 before the row is deleted.
        Dim Log_table As String = ""

        ' Each gskbn1 code picks its own form label and flag column. For any other code,
        ' Log_Description keeps "入力処理" because it is never Nothing at this point, and Log_table
        ' stays empty.
        Select Case gskbn1

            Case "7221"
                Log_Description += "　様式第７－２（その２－１）"
                Log_table = "FLG230"
            Case "7222"
                Log_Description += "　様式第７－２（その２－２）"
                Log_table = "FLG232"
            Case "7223"
                Log_Description += "　様式第７－２（その２－３）"
                Log_table = "FLG256"
            Case "7224"
                Log_Description += "　様式第７－２（その２－４）"
                Log_table = "FLG272"
            Case "7225"
                Log_Description += "　様式第７－２（その２－５）"
                Log_table = "FLG285"
            Case "7226"
                Log_Description += "　様式第７－２（その２－６）"
                Log_table = "FLG307"
            Case "7227"
                Log_Description += "　様式第７－２（その２－７）"
                Log_table = "FLG331"
            Case "7228"
                Log_Description += "　様式第７－２（その２－８）"
                Log_table = "FLG333"
            Case "7229"
                Log_Description += "　様式第７－２（その２－９）"
                Log_table = "FLG335"
            Case "722A"
                Log_Description += "　様式第７－２（その２－１０）"
                Log_table = "FLG366"
            Case Else
                Log_Description = If(Log_Description, "")
                Log_table = ""
        End Select

        ' The register handler sets OnClientClick to "" after a successful commit, and the button
        ' keeps that value across postbacks. An empty value therefore takes the plain logging
        ' branch, and a non-empty one takes the delete-and-log-as-cancel branch.
        If 戻るボタン.OnClientClick = "" Then
            '------------------------------------------
            '更新画面以外の条件をキャプション表示
            '------------------------------------------
            Dim JanCondition As New ClsJan
            ' The year, TCD, HCD and the range 300 to 887 passed here match the keys and HCD range
            ' used by the UPDATE.
            JanCondition.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            ' ログ記録（更新）
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", Log_Description, "")

        Else
            ' The connection is opened only inside the If below, so when the flag lookup is
            ' non-zero no connection is made.
            Dim dbIf As New OdbcDbIf
            ' 【実績有】フラグ、【報告】フラグ更新処理
            Dim vSql As String = "Delete From JISY08K7 " &
                "Where NENDO ='" & gﾈﾝﾄﾞ & "' " &
                "And KBN ='" & gskbn1 & "' " &
                "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " &
                "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The row is deleted only when cm.Refer2 returns 0 for this year, TCD and HCD in the
            ' column chosen above. With an empty Log_table from the Case Else branch, the column
            ' name passed is empty.
            If cm.Refer2("実績有無表", Log_table, "NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then

                dbIf.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

                Try
                    ' No Catch exists here: if the delete throws, the connection is still closed
                    ' and disposed, but the exception propagates, so the cancel log entry and the
                    ' redirect are skipped.
                    dbIf.ExecuteSql5(vSql, -1)

                Finally
                    dbIf.Disconnect()
                    dbIf.Dispose()
                End Try
            End If

            ' ログ記録（更新）
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", Log_Description & "（キャンセル）", "")
        End If

        '実績報告書入力メニュー画面へ戻る
        If gmenu = "" Then
            ' This redirect runs on every path that reaches here. An empty gmenu falls back to
            ' JMENU1.aspx.
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Opens pName in a new browser window through a startup script registered for this response.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim rnd As New Random
        ' Next(99999) gives 0 to 98999... up to 99998, formatted to five digits, so for example 42
        ' becomes "Key00042". The random key lets more than one window script be registered in the
        ' same response, since a second registration with an identical type and key is ignored.
        Dim int As Integer = rnd.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + int.ToString("00000"), "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    '**********************************************************************************
    '処 理 名：スクリプト実装処理
    '関 数 名：JMsgBox
    '書    式：Private Function JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
    '説    明：メッセージボックス実装用Javaｽｸﾘﾌﾟﾄ
    '引    数：IN      pMsg1   :メッセージボックスに表示するタイトル
    '　　　　：IN      pMsg2   :メッセージボックスに表示するメッセージ
    '　　　　：IN/OUT  なし
    '戻 り 値：なし
    '**********************************************************************************
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        ' Line breaks and both quote characters are removed so the message fits inside a
        ' single-quoted JavaScript string on one line; for example, Can't save becomes Cant save.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "")
        pMsg2 = pMsg2.Replace("'", "").Replace("""", "")

        ' The "\n" stays a literal backslash-n in the VB string, and JavaScript reads it as a line
        ' break between title and message. Because the key "Mess1" is fixed, only the first alert
        ' registered in a response is sent.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")

    End Sub

End Class
