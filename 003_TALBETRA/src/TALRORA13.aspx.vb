' Edits one JISNC13 record on a Web Forms page, keyed by year (gﾈﾝﾄﾞ), prefecture (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
' and insurer code (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), and guards against lost updates with a UPDCHK token. The save
' button validates with Gamen_Check and then, in one ODBC transaction, runs Data_Update, the
' ClsKousin update and Data_Set, committing only if all three succeed. On success it clears the
' back button's OnClientClick; 戻るボタン_Click later reads that empty value as proof of a save. The
' back button deletes the row when the save did not happen and Refer2 reports no result, then
' redirects to the menu. The gupdchk array is shared state: slot 0 is the new token and slot 1 the
' token the row must still hold; the save handler restores the slots when it fails.
Partial Public Class TALRORA13画
    Inherits System.Web.UI.Page
    ' *------------------------------------------------------------------------------
    ' *　機能：Sql文の作成
    ' *　引数：なし
    ' *　戻値：Sql文
    ' *------------------------------------------------------------------------------
    Private Function Sql_Update_Set_01() As String

        ' Builds one UPDATE that writes all 168 entry fields: seven groups (J1, J6, J2, J7, J3,
        ' J5, J4), each with rows 01 to 08 and columns 1 to 3, in that group order. Each value
        ' goes through Decimal.Parse, so empty or non-numeric text throws FormatException before
        ' any SQL is sent. The default number style accepts a sign, white space and thousands
        ' separators. With the current culture, for example, " 1,234.50" parses to 1234.50 and is
        ' written as 1234.50, and the scale is kept. The caller must validate the text boxes
        ' before calling this.
        Dim strSQL As String

        strSQL = "UPDATE JISNC13 SET "
        strSQL = strSQL & " J1011 =  " & Decimal.Parse(J1011.Text).ToString
        strSQL = strSQL & ",J1012 =  " & Decimal.Parse(J1012.Text).ToString
        strSQL = strSQL & ",J1013 =  " & Decimal.Parse(J1013.Text).ToString
        strSQL = strSQL & ",J1021 =  " & Decimal.Parse(J1021.Text).ToString
        strSQL = strSQL & ",J1022 =  " & Decimal.Parse(J1022.Text).ToString
        strSQL = strSQL & ",J1023 =  " & Decimal.Parse(J1023.Text).ToString
        strSQL = strSQL & ",J1031 =  " & Decimal.Parse(J1031.Text).ToString
        strSQL = strSQL & ",J1032 =  " & Decimal.Parse(J1032.Text).ToString
        strSQL = strSQL & ",J1033 =  " & Decimal.Parse(J1033.Text).ToString
        strSQL = strSQL & ",J1041 =  " & Decimal.Parse(J1041.Text).ToString
        strSQL = strSQL & ",J1042 =  " & Decimal.Parse(J1042.Text).ToString
        strSQL = strSQL & ",J1043 =  " & Decimal.Parse(J1043.Text).ToString
        strSQL = strSQL & ",J1051 =  " & Decimal.Parse(J1051.Text).ToString
        strSQL = strSQL & ",J1052 =  " & Decimal.Parse(J1052.Text).ToString
        strSQL = strSQL & ",J1053 =  " & Decimal.Parse(J1053.Text).ToString
        strSQL = strSQL & ",J1061 =  " & Decimal.Parse(J1061.Text).ToString
        strSQL = strSQL & ",J1062 =  " & Decimal.Parse(J1062.Text).ToString
        strSQL = strSQL & ",J1063 =  " & Decimal.Parse(J1063.Text).ToString
        strSQL = strSQL & ",J1071 =  " & Decimal.Parse(J1071.Text).ToString
        strSQL = strSQL & ",J1072 =  " & Decimal.Parse(J1072.Text).ToString
        strSQL = strSQL & ",J1073 =  " & Decimal.Parse(J1073.Text).ToString
        strSQL = strSQL & ",J1081 =  " & Decimal.Parse(J1081.Text).ToString
        strSQL = strSQL & ",J1082 =  " & Decimal.Parse(J1082.Text).ToString
        strSQL = strSQL & ",J1083 =  " & Decimal.Parse(J1083.Text).ToString
        strSQL = strSQL & ",J6011 =  " & Decimal.Parse(J6011.Text).ToString
        strSQL = strSQL & ",J6012 =  " & Decimal.Parse(J6012.Text).ToString
        strSQL = strSQL & ",J6013 =  " & Decimal.Parse(J6013.Text).ToString
        strSQL = strSQL & ",J6021 =  " & Decimal.Parse(J6021.Text).ToString
        strSQL = strSQL & ",J6022 =  " & Decimal.Parse(J6022.Text).ToString
        strSQL = strSQL & ",J6023 =  " & Decimal.Parse(J6023.Text).ToString
        strSQL = strSQL & ",J6031 =  " & Decimal.Parse(J6031.Text).ToString
        strSQL = strSQL & ",J6032 =  " & Decimal.Parse(J6032.Text).ToString
        strSQL = strSQL & ",J6033 =  " & Decimal.Parse(J6033.Text).ToString
        strSQL = strSQL & ",J6041 =  " & Decimal.Parse(J6041.Text).ToString
        strSQL = strSQL & ",J6042 =  " & Decimal.Parse(J6042.Text).ToString
        strSQL = strSQL & ",J6043 =  " & Decimal.Parse(J6043.Text).ToString
        strSQL = strSQL & ",J6051 =  " & Decimal.Parse(J6051.Text).ToString
        strSQL = strSQL & ",J6052 =  " & Decimal.Parse(J6052.Text).ToString
        strSQL = strSQL & ",J6053 =  " & Decimal.Parse(J6053.Text).ToString
        strSQL = strSQL & ",J6061 =  " & Decimal.Parse(J6061.Text).ToString
        strSQL = strSQL & ",J6062 =  " & Decimal.Parse(J6062.Text).ToString
        strSQL = strSQL & ",J6063 =  " & Decimal.Parse(J6063.Text).ToString
        strSQL = strSQL & ",J6071 =  " & Decimal.Parse(J6071.Text).ToString
        strSQL = strSQL & ",J6072 =  " & Decimal.Parse(J6072.Text).ToString
        strSQL = strSQL & ",J6073 =  " & Decimal.Parse(J6073.Text).ToString
        strSQL = strSQL & ",J6081 =  " & Decimal.Parse(J6081.Text).ToString
        strSQL = strSQL & ",J6082 =  " & Decimal.Parse(J6082.Text).ToString
        strSQL = strSQL & ",J6083 =  " & Decimal.Parse(J6083.Text).ToString
        strSQL = strSQL & ",J2011 =  " & Decimal.Parse(J2011.Text).ToString
        strSQL = strSQL & ",J2012 =  " & Decimal.Parse(J2012.Text).ToString
        strSQL = strSQL & ",J2013 =  " & Decimal.Parse(J2013.Text).ToString
        strSQL = strSQL & ",J2021 =  " & Decimal.Parse(J2021.Text).ToString
        strSQL = strSQL & ",J2022 =  " & Decimal.Parse(J2022.Text).ToString
        strSQL = strSQL & ",J2023 =  " & Decimal.Parse(J2023.Text).ToString
        strSQL = strSQL & ",J2031 =  " & Decimal.Parse(J2031.Text).ToString
        strSQL = strSQL & ",J2032 =  " & Decimal.Parse(J2032.Text).ToString
        strSQL = strSQL & ",J2033 =  " & Decimal.Parse(J2033.Text).ToString
        strSQL = strSQL & ",J2041 =  " & Decimal.Parse(J2041.Text).ToString
        strSQL = strSQL & ",J2042 =  " & Decimal.Parse(J2042.Text).ToString
        strSQL = strSQL & ",J2043 =  " & Decimal.Parse(J2043.Text).ToString
        strSQL = strSQL & ",J2051 =  " & Decimal.Parse(J2051.Text).ToString
        strSQL = strSQL & ",J2052 =  " & Decimal.Parse(J2052.Text).ToString
        strSQL = strSQL & ",J2053 =  " & Decimal.Parse(J2053.Text).ToString
        strSQL = strSQL & ",J2061 =  " & Decimal.Parse(J2061.Text).ToString
        strSQL = strSQL & ",J2062 =  " & Decimal.Parse(J2062.Text).ToString
        strSQL = strSQL & ",J2063 =  " & Decimal.Parse(J2063.Text).ToString
        strSQL = strSQL & ",J2071 =  " & Decimal.Parse(J2071.Text).ToString
        strSQL = strSQL & ",J2072 =  " & Decimal.Parse(J2072.Text).ToString
        strSQL = strSQL & ",J2073 =  " & Decimal.Parse(J2073.Text).ToString
        strSQL = strSQL & ",J2081 =  " & Decimal.Parse(J2081.Text).ToString
        strSQL = strSQL & ",J2082 =  " & Decimal.Parse(J2082.Text).ToString
        strSQL = strSQL & ",J2083 =  " & Decimal.Parse(J2083.Text).ToString
        strSQL = strSQL & ",J7011 =  " & Decimal.Parse(J7011.Text).ToString
        strSQL = strSQL & ",J7012 =  " & Decimal.Parse(J7012.Text).ToString
        strSQL = strSQL & ",J7013 =  " & Decimal.Parse(J7013.Text).ToString
        strSQL = strSQL & ",J7021 =  " & Decimal.Parse(J7021.Text).ToString
        strSQL = strSQL & ",J7022 =  " & Decimal.Parse(J7022.Text).ToString
        strSQL = strSQL & ",J7023 =  " & Decimal.Parse(J7023.Text).ToString
        strSQL = strSQL & ",J7031 =  " & Decimal.Parse(J7031.Text).ToString
        strSQL = strSQL & ",J7032 =  " & Decimal.Parse(J7032.Text).ToString
        strSQL = strSQL & ",J7033 =  " & Decimal.Parse(J7033.Text).ToString
        strSQL = strSQL & ",J7041 =  " & Decimal.Parse(J7041.Text).ToString
        strSQL = strSQL & ",J7042 =  " & Decimal.Parse(J7042.Text).ToString
        strSQL = strSQL & ",J7043 =  " & Decimal.Parse(J7043.Text).ToString
        strSQL = strSQL & ",J7051 =  " & Decimal.Parse(J7051.Text).ToString
        strSQL = strSQL & ",J7052 =  " & Decimal.Parse(J7052.Text).ToString
        strSQL = strSQL & ",J7053 =  " & Decimal.Parse(J7053.Text).ToString
        strSQL = strSQL & ",J7061 =  " & Decimal.Parse(J7061.Text).ToString
        strSQL = strSQL & ",J7062 =  " & Decimal.Parse(J7062.Text).ToString
        strSQL = strSQL & ",J7063 =  " & Decimal.Parse(J7063.Text).ToString
        strSQL = strSQL & ",J7071 =  " & Decimal.Parse(J7071.Text).ToString
        strSQL = strSQL & ",J7072 =  " & Decimal.Parse(J7072.Text).ToString
        strSQL = strSQL & ",J7073 =  " & Decimal.Parse(J7073.Text).ToString
        strSQL = strSQL & ",J7081 =  " & Decimal.Parse(J7081.Text).ToString
        strSQL = strSQL & ",J7082 =  " & Decimal.Parse(J7082.Text).ToString
        strSQL = strSQL & ",J7083 =  " & Decimal.Parse(J7083.Text).ToString
        strSQL = strSQL & ",J3011 =  " & Decimal.Parse(J3011.Text).ToString
        strSQL = strSQL & ",J3012 =  " & Decimal.Parse(J3012.Text).ToString
        strSQL = strSQL & ",J3013 =  " & Decimal.Parse(J3013.Text).ToString
        strSQL = strSQL & ",J3021 =  " & Decimal.Parse(J3021.Text).ToString
        strSQL = strSQL & ",J3022 =  " & Decimal.Parse(J3022.Text).ToString
        strSQL = strSQL & ",J3023 =  " & Decimal.Parse(J3023.Text).ToString
        strSQL = strSQL & ",J3031 =  " & Decimal.Parse(J3031.Text).ToString
        strSQL = strSQL & ",J3032 =  " & Decimal.Parse(J3032.Text).ToString
        strSQL = strSQL & ",J3033 =  " & Decimal.Parse(J3033.Text).ToString
        strSQL = strSQL & ",J3041 =  " & Decimal.Parse(J3041.Text).ToString
        strSQL = strSQL & ",J3042 =  " & Decimal.Parse(J3042.Text).ToString
        strSQL = strSQL & ",J3043 =  " & Decimal.Parse(J3043.Text).ToString
        strSQL = strSQL & ",J3051 =  " & Decimal.Parse(J3051.Text).ToString
        strSQL = strSQL & ",J3052 =  " & Decimal.Parse(J3052.Text).ToString
        strSQL = strSQL & ",J3053 =  " & Decimal.Parse(J3053.Text).ToString
        strSQL = strSQL & ",J3061 =  " & Decimal.Parse(J3061.Text).ToString
        strSQL = strSQL & ",J3062 =  " & Decimal.Parse(J3062.Text).ToString
        strSQL = strSQL & ",J3063 =  " & Decimal.Parse(J3063.Text).ToString
        strSQL = strSQL & ",J3071 =  " & Decimal.Parse(J3071.Text).ToString
        strSQL = strSQL & ",J3072 =  " & Decimal.Parse(J3072.Text).ToString
        strSQL = strSQL & ",J3073 =  " & Decimal.Parse(J3073.Text).ToString
        strSQL = strSQL & ",J3081 =  " & Decimal.Parse(J3081.Text).ToString
        strSQL = strSQL & ",J3082 =  " & Decimal.Parse(J3082.Text).ToString
        strSQL = strSQL & ",J3083 =  " & Decimal.Parse(J3083.Text).ToString
        strSQL = strSQL & ",J5011 =  " & Decimal.Parse(J5011.Text).ToString
        strSQL = strSQL & ",J5012 =  " & Decimal.Parse(J5012.Text).ToString
        strSQL = strSQL & ",J5013 =  " & Decimal.Parse(J5013.Text).ToString
        strSQL = strSQL & ",J5021 =  " & Decimal.Parse(J5021.Text).ToString
        strSQL = strSQL & ",J5022 =  " & Decimal.Parse(J5022.Text).ToString
        strSQL = strSQL & ",J5023 =  " & Decimal.Parse(J5023.Text).ToString
        strSQL = strSQL & ",J5031 =  " & Decimal.Parse(J5031.Text).ToString
        strSQL = strSQL & ",J5032 =  " & Decimal.Parse(J5032.Text).ToString
        strSQL = strSQL & ",J5033 =  " & Decimal.Parse(J5033.Text).ToString
        strSQL = strSQL & ",J5041 =  " & Decimal.Parse(J5041.Text).ToString
        strSQL = strSQL & ",J5042 =  " & Decimal.Parse(J5042.Text).ToString
        strSQL = strSQL & ",J5043 =  " & Decimal.Parse(J5043.Text).ToString
        strSQL = strSQL & ",J5051 =  " & Decimal.Parse(J5051.Text).ToString
        strSQL = strSQL & ",J5052 =  " & Decimal.Parse(J5052.Text).ToString
        strSQL = strSQL & ",J5053 =  " & Decimal.Parse(J5053.Text).ToString
        strSQL = strSQL & ",J5061 =  " & Decimal.Parse(J5061.Text).ToString
        strSQL = strSQL & ",J5062 =  " & Decimal.Parse(J5062.Text).ToString
        strSQL = strSQL & ",J5063 =  " & Decimal.Parse(J5063.Text).ToString
        strSQL = strSQL & ",J5071 =  " & Decimal.Parse(J5071.Text).ToString
        strSQL = strSQL & ",J5072 =  " & Decimal.Parse(J5072.Text).ToString
        strSQL = strSQL & ",J5073 =  " & Decimal.Parse(J5073.Text).ToString
        strSQL = strSQL & ",J5081 =  " & Decimal.Parse(J5081.Text).ToString
        strSQL = strSQL & ",J5082 =  " & Decimal.Parse(J5082.Text).ToString
        strSQL = strSQL & ",J5083 =  " & Decimal.Parse(J5083.Text).ToString
        strSQL = strSQL & ",J4011 =  " & Decimal.Parse(J4011.Text).ToString
        strSQL = strSQL & ",J4012 =  " & Decimal.Parse(J4012.Text).ToString
        strSQL = strSQL & ",J4013 =  " & Decimal.Parse(J4013.Text).ToString
        strSQL = strSQL & ",J4021 =  " & Decimal.Parse(J4021.Text).ToString
        strSQL = strSQL & ",J4022 =  " & Decimal.Parse(J4022.Text).ToString
        strSQL = strSQL & ",J4023 =  " & Decimal.Parse(J4023.Text).ToString
        strSQL = strSQL & ",J4031 =  " & Decimal.Parse(J4031.Text).ToString
        strSQL = strSQL & ",J4032 =  " & Decimal.Parse(J4032.Text).ToString
        strSQL = strSQL & ",J4033 =  " & Decimal.Parse(J4033.Text).ToString
        strSQL = strSQL & ",J4041 =  " & Decimal.Parse(J4041.Text).ToString
        strSQL = strSQL & ",J4042 =  " & Decimal.Parse(J4042.Text).ToString
        strSQL = strSQL & ",J4043 =  " & Decimal.Parse(J4043.Text).ToString
        strSQL = strSQL & ",J4051 =  " & Decimal.Parse(J4051.Text).ToString
        strSQL = strSQL & ",J4052 =  " & Decimal.Parse(J4052.Text).ToString
        strSQL = strSQL & ",J4053 =  " & Decimal.Parse(J4053.Text).ToString
        strSQL = strSQL & ",J4061 =  " & Decimal.Parse(J4061.Text).ToString
        strSQL = strSQL & ",J4062 =  " & Decimal.Parse(J4062.Text).ToString
        strSQL = strSQL & ",J4063 =  " & Decimal.Parse(J4063.Text).ToString
        strSQL = strSQL & ",J4071 =  " & Decimal.Parse(J4071.Text).ToString
        strSQL = strSQL & ",J4072 =  " & Decimal.Parse(J4072.Text).ToString
        strSQL = strSQL & ",J4073 =  " & Decimal.Parse(J4073.Text).ToString
        strSQL = strSQL & ",J4081 =  " & Decimal.Parse(J4081.Text).ToString
        strSQL = strSQL & ",J4082 =  " & Decimal.Parse(J4082.Text).ToString
        strSQL = strSQL & ",J4083 =  " & Decimal.Parse(J4083.Text).ToString

        ' Writes the new token from slot 0 into UPDCHK, so a later save that expects the old token
        ' matches no row.
        strSQL = strSQL & ",UPDCHK = '" & gupdchk(0) & "'"

        ' NENDO is compared as a quoted string, while TCD and HCD are compared as unquoted
        ' numbers. The literal 001 is the number 1, so the extra condition limits HCD to 1 through
        ' 887, and a key outside that range updates zero rows.
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 001 and 887"

        ' Optimistic lock: the row is updated only if it still holds the token read earlier (slot
        ' 1). If another session has already saved, zero rows match and the row keeps its current
        ' values.
        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return strSQL
    End Function

    ' *------------------------------------------------------------------------------
    ' *　機能：チェックボタン押下時処理
    ' *　引数：object sender：呼び出し元を示すオブジェクト
    ' *　　　：EventArgs e  ：イベントデータを格納するオブジェクト
    ' *　戻値：なし
    ' *------------------------------------------------------------------------------
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Runs validation only and opens no connection, so nothing is written to the database.
        Data_Check() 'データチェック処理（チェックボタン押下処理）
    End Sub

    ' *------------------------------------------------------------------------------
    ' *　機能：登録ボタン押下時処理
    ' *　引数：object sender：呼び出し元を示すオブジェクト
    ' *　　　：EventArgs e  ：イベントデータを格納するオブジェクト
    ' *　戻値：なし
    ' *------------------------------------------------------------------------------
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click

        ' Created before the Try block so that Finally can always disconnect it, whether the save
        ' succeeds or fails.
        Dim ODBC As New OdbcDbIf
        ' Holds the three gupdchk slots as they were before this save attempt. The Catch block
        ' restores slots 1 and 2 from it.
        Dim TmpUpdChk() As String = {String.Empty, String.Empty, String.Empty}
        Dim strMethodName As String
        ' The method name is used as the alert title and as a field in the error log line.
        strMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' When the screen check fails, the handler returns before it connects or changes any
        ' token.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' The snapshot is taken before the transaction starts, because the steps inside it may
        ' leave gupdchk in a state that no longer matches the database after a rollback.
        TmpUpdChk(0) = gupdchk(0)
        TmpUpdChk(1) = gupdchk(1)
        TmpUpdChk(2) = gupdchk(2)

        Try

            ' The connection is opened inside Try, so a connect failure also goes through the
            ' Catch block. That block then calls RollbackTransaction on a connection that has not
            ' started a transaction.
            ODBC.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Data_Update, the ClsKousin update and Data_Set all share this transaction, so an
            ' exception in any one of them undoes the others.
            ODBC.BeginTransaction()

            ' Writes the screen values for this record through the open connection and
            ' transaction.
            Call Data_Update(ODBC)

            '更新テーブルの更新
            Dim ClsKK As New ClsKousin(ODBC)
            ' The key of this record is copied to ClsKousin before TALRORA13更 is called; it receives
            ' the same open connection.
            ClsKK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ClsKK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ClsKK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ClsKK.TALRORA13更(0)

            ' Runs after the ClsKousin step and still inside the transaction. If it fails, the
            ' Catch block rolls back the earlier writes as well.
            Call Data_Set(ODBC)
            ' Commits only after all three steps have returned without an exception.
            ODBC.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' OnClientClick was cleared just above, and 戻るボタン_Click treats an empty value as
            ' "saved". After a save, the back button therefore calls ClsJan.JS画 instead of
            ' deleting the row.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus() 'ENTERで処理が進まない様にする為

        Catch ex As Exception

            ' Clears the new token and puts slots 1 and 2 back to their values from before the
            ' attempt. The array is then stored in Session("UpdChk"), so a retry starts from the
            ' tokens that matched the database before the rollback.
            gupdchk(0) = String.Empty   '更新チェック(規定値)
            gupdchk(1) = TmpUpdChk(1)   '更新チェック(最終用)
            gupdchk(2) = TmpUpdChk(2)   '更新チェック(KOKUHO01)
            Session("UpdChk") = gupdchk

            ' Undoes every write made in this attempt. The alert and the log entry follow after
            ' it.
            ODBC.RollbackTransaction()

            ' The log line records the client host, the browser name and version, the user id, the
            ' page and method names, and the exception source and message.
            Dim strHost As String = HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strHost, strBrowser, guserid, "TALRORA13画", strMethodName, ex.Source, ex.Message))

            ' Shows the exception message as the second line of an alert. JMsgBox strips line
            ' breaks and quotes from it first.
            JMsgBox(strMethodName, ex.Message)
            ' Leaves the handler without running the success steps. The Finally block still runs.
            Exit Sub

        Finally

            ' Runs on both the commit path and the rollback path.
            ODBC.Disconnect()

        End Try

    End Sub

    ' *------------------------------------------------------------------------------
    ' *　機能：仕様ボタン押下時処理
    ' *　引数：object sender：呼び出し元を示すオブジェクト
    ' *　　　：EventArgs e  ：イベントデータを格納するオブジェクト
    ' *　戻値：なし
    ' *------------------------------------------------------------------------------
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        '印刷(別画面表示)
        Call Window_Open("PDF/J0C0003_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    ' *------------------------------------------------------------------------------
    ' *　機能：戻るボタン押下時処理
    ' *　引数：object sender：呼び出し元を示すオブジェクト
    ' *　　　：EventArgs e  ：イベントデータを格納するオブジェクト
    ' *　戻値：なし
    ' *------------------------------------------------------------------------------
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Used only in the cancel branch, where it holds the DELETE statement.
        Dim strSQL As String

        'メニューの画面の場合、トップ画面へ設定
        If pm.gLock = 1 Then
            ' Response.Redirect(url) ends the response, so when gLock is 1 none of the steps below
            ' run. An empty gmenu falls back to JMENU1.aspx.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means 登録ボタン_Click committed a save earlier. Any other value means
        ' the user is leaving without saving.
        If 戻るボタン.OnClientClick = "" Then

            Dim ClsJan As New ClsJan
            ' Runs only after a successful save. It receives the record key together with fixed
            ' arguments.
            ClsJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)                      '次ページ情報

            'Log出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　実績年報Ｃ（３）", "")

        Else

            ' Opened only in the cancel branch, and only when the delete below is needed.
            Dim ODBC As New OdbcDbIf

            ' Deletes the record for this key without checking UPDCHK or the HCD range that the
            ' UPDATE uses.
            strSQL = "Delete From JISNC13 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            '新規追加の時、データが無ければ削除処理を行う
            If (cm.Refer2("実績有無表", "FLG43", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0) Then
                ' The delete runs only when Refer2 returns 0 for FLG43 on 実績有無表 for this key. The
                ' Try/Finally disconnects and disposes the connection even when ExecuteSql5
                ' throws; the exception still propagates and skips the log and the redirect.
                ODBC.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' Runs without a transaction, so the delete takes effect as soon as it
                    ' executes.
                    ODBC.ExecuteSql5(strSQL, -1)
                Finally
                    ODBC.Disconnect()
                    ODBC.Dispose()
                End Try
            End If

            'Log出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　実績年報Ｃ（３）（キャンセル）", "")

        End If

        'メニューの画面の場合、トップ画面へ設定
        If gmenu = "" Then
            ' Both branches end with a redirect. An empty gmenu again falls back to JMENU1.aspx.
            Response.Redirect("JMENU1.aspx")
            Exit Sub
        Else
            Response.Redirect(gmenu)
            Exit Sub
        End If

    End Sub

    ' *------------------------------------------------------------------------------
    ' *　機能：Window_Open処理
    ' *　引数：String pName : 別Windows表示するページ
    ' *　　　：String pTitle : 別Windowsタイトル
    ' *　戻値：なし
    ' *------------------------------------------------------------------------------
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' Next(99999) returns 0 through 99998, which is formatted to five digits (42 becomes
        ' "Key00042"). The random key lets several window.open scripts registered in one request
        ' survive, since RegisterStartupScript keeps only the first script for a given type and
        ' key.
        Dim RandomNumber As Integer = New Random().Next(99999)

        ' The startup script is emitted at the end of the form, so the window opens after the page
        ' loads. pTitle is used as the target window name, so repeated opens with the same title
        ' reuse one 900 by 750 window.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & RandomNumber.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    ' *------------------------------------------------------------------------------
    ' *　機能：javascriptのメッセージボックス表示処理
    ' *　引数：pMGG1：メッセージボックス１行目
    ' *　　　：pMSG2：メッセージボックス２行目
    ' *　戻値：なし
    ' *------------------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Removes CR, LF and both quote characters from the second line so it fits inside a
        ' single-quoted, one-line JavaScript literal. For example, "can't" followed by CR LF and
        ' "connect" becomes "cantconnect".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, and RegisterClientScriptBlock keeps only the first block for a
        ' given type and key. If JMsgBox is called twice in one request, only the first message is
        ' shown.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
