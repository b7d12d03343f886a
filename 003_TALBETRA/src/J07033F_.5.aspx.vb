' Builds and runs the save and navigation logic of an input screen: an UPDATE for JISY08F32C is
' assembled from the screen's text boxes, and the buttons check, register, open a PDF and leave.
' 登録ボタン_Click first requires Gamen_Check to pass. It then calls Data_Update, two ClsKousin steps
' and Data_Set inside one transaction on one connection, commits only if all of them succeed, and
' then clears 戻るボタン.OnClientClick. 戻るボタン_Click reads that same property to decide whether to keep
' the data or delete the rows for the current key before returning to the menu. gupdchk carries
' update-check values between the SQL and Session("UpdChk"), and JMsgBox and Window_Open send
' alerts and popups to the browser as registered scripts.
Imports Microsoft.VisualBasic.FileIO
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class J07033F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Menu page to return to; when it is empty, 戻るボタン_Click falls back to JMENU1.aspx.
    ''' </summary>
    Dim gmenu As String

#Region "SQL文"
    ''' <summary>
    ''' 更新Select文の作成
    ''' </summary>
    ''' <returns>SQL格納バッファ</returns>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_02() As String
        ' The statement is built by appending to the function's own return variable. Every text
        ' box goes through Decimal.Parse, so empty or non-numeric text throws FormatException
        ' before any SQL exists, and the input has to be numeric before this is called.
        Sql_Update_Set_02 = ""
        Sql_Update_Set_02 = Sql_Update_Set_02 & "UPDATE JISY08F32C SET "

        ' Parsing and formatting again means only a number reaches the SQL text; for example "
        ' 1200 " becomes 1200.
        Sql_Update_Set_02 = Sql_Update_Set_02 & " J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString()
        ' The new UPDCHK value is gupdchk(0), while the WHERE clause below requires the stored
        ' UPDCHK to still equal gupdchk(2); a row whose UPDCHK has changed in the meantime does
        ' not match and keeps its values.
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",UPDCHK = '" & gupdchk(0) & "'"

        ' The key is year, prefecture number and insurer number, and the added HCD range means an
        ' insurer number outside 1 to 299, such as 999, matches no row, so the statement changes
        ' nothing.
        Sql_Update_Set_02 = Sql_Update_Set_02 & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and  " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and  " & " HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and  " & " HCD between 001 and 299"
        Sql_Update_Set_02 = Sql_Update_Set_02 & " AND UPDCHK = '" & gupdchk(2) & "'"
        ' Only rows with DIV = 0 are updated.
        Sql_Update_Set_02 = Sql_Update_Set_02 & " AND DIV = 0;"

        Return Sql_Update_Set_02
    End Function
#End Region

#Region "ボタンイベント"
    ''' <summary>
    ''' チェックボタン押下時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Delegates entirely to Data_Check.
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' 登録ボタン押下時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' The connection object is created before the Try so that the Finally block can call
        ' Disconnect on every path, even when Connect itself throws.
        Dim cn As New OdbcDbIf
        Dim updchkold() As String = {String.Empty, String.Empty, String.Empty}
        Dim strMEName As String = MethodBase.GetCurrentMethod.Name

        'チェック処理

        '***** Add 2014.06.09 --> *****
        If Gamen_Check() = False Then
            ' Leaves before any connection is opened when the screen checks fail.
            Exit Sub
        End If
        '***** Add 2014.06.09 <-- *****

        '更新チェックリストの退避
        updchkold(0) = gupdchk(0)
        ' Snapshot of the update-check values, taken so they can be put back if anything inside
        ' the transaction throws.
        updchkold(1) = gupdchk(1)
        updchkold(2) = gupdchk(2)

        Try
            'DB接続(ローカル）
            cn.Connect("kokuho", "kokuho", "kokuho", -1)

            '更新処理開始
            cn.BeginTransaction()

            '更新処理
            Call Data_Update(cn)

            'データ更新
            Dim uc As New ClsKousin(cn)
            ' ClsKousin is built on the same connection cn on which the transaction was begun, and
            ' it gets the page's year, prefecture and insurer key before its two steps run.
            uc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            uc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            uc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            uc.J07033F更1(0)
            uc.J07033F更2(0)

            ' Data_Set runs after the ClsKousin steps and before the commit, still on cn. After
            ' the commit, clearing 戻るボタン.OnClientClick marks the data as registered, and
            ' 戻るボタン_Click tests this to skip its delete branch.
            Call Data_Set(cn)

            '更新処理終了
            cn.CommitTransaction()
            '戻るボタン処理
            戻るボタン.OnClientClick = ""

            '処理完了メッセージ表示
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            '更新チェックリストを元に戻す
            gupdchk(0) = String.Empty
            ' Slot 0 is cleared rather than restored, and slots 1 and 2 go back to their values
            ' from before the click. The array is then stored again in Session("UpdChk") so the
            ' next request sees these values.
            gupdchk(1) = updchkold(1)
            gupdchk(2) = updchkold(2)
            Session("UpdChk") = gupdchk

            'ロールバック
            cn.RollbackTransaction()

            '**** 20140326 エラーログ出力処理追加 -------------------------------
            Dim strHostName As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            ' Logs the client address, browser name and version, user id, page and method name,
            ' and the exception source and message through cm.ErrorLogMessageFormat, then alerts
            ' the message with the method name as its title.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strHostName, strBrowser, guserid, "J07033F画", strMEName, ex.Source, ex.Message))
            Call JMsgBox(strMEName, ex.Message)

        Finally
            'DB切断
            cn.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' 仕様ボタン押下時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the PDF for the fiscal year held in gﾈﾝﾄﾞ; with a 2014 date the path is
        ' PDF/J070303F_2014.pdf and the window name is 計算式表示.
        Call Window_Open("PDF/J070303F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
#End Region

#Region "戻るボタンクリック時処理"
    ''' <summary>
    ''' 戻るボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click

        'パラメタージャンプページ移動時、メニューに戻る
        If pm.gLock = 1 Then
            ' When pm.gLock is 1 the user goes straight to the menu. Response.Redirect ends the
            ' response here, so neither the registered branch nor the delete branch below runs.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        '初期表示に戻るボタン押下時処理
        If 戻るボタン.OnClientClick = "" Then
            ' An empty OnClientClick means 登録ボタン_Click has committed, so the saved data stays and
            ' only ClsJan.JS画 is called with the key and the fixed arguments 0, 0, 1 and 299.
            Dim cj As New ClsJan
            'DataGrid情報クリア
            Call cj.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)

            '**** 20140320 時間計測ログ出力処理 --------------------------------
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（３）附表", "")

        Else
            ' Otherwise nothing was registered, and the rows for the key in JISY08F31C and
            ' JISY08F32C are deleted by two statements sent as one string.
            Dim cn As New OdbcDbIf
            Dim strSql As String

            '削除
            strSql = "Delete From JISY08F31C Where NENDO ='" & gﾈﾝﾄﾞ & "' " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            strSql = strSql & "Delete From JISY08F32C Where NENDO ='" & gﾈﾝﾄﾞ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            '***** mod 2014.06.09 --> *****
            If cm.Refer2("実績有無表", "FLG207", "NENDO ='" & gﾈﾝﾄﾞ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The delete runs only while cm.Refer2 returns 0 for FLG207 in 実績有無表 for this key;
                ' any other value keeps the rows.
                cn.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Disconnect and Dispose run even if ExecuteSql5 throws. The exception is not
                ' caught here, so in that case the redirect below is not reached.
                Try
                    cn.ExecuteSql5(strSql, -1)
                Finally
                    cn.Disconnect() 'DB切断

                    cn.Dispose() 'リソース解放
                End Try
            End If

            '**** 20140320 時間計測ログ出力処理 --------------------------------
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（３）附表（キャンセル）", "")
        End If

        'メニュー画面に戻る
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
#End Region

#Region "Window_Open"
    ''' <summary>
    ''' Window_Open
    ''' </summary>
    ''' <param name="pName">オープン対象ファイル名</param>
    ''' <param name="pTitle">オープンウィンドウタイトル（省略可）</param>
    ''' <remarks></remarks>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Registers a startup script that opens pName in a resizable, scrollable 900x750 window at
        ' the top-left, using pTitle as the window name.
        Dim vbKey As String
        ' Random.Next(99999) yields 0 to 99998, formatted to five digits, so 42 becomes "00042".
        ' Giving each call a different script key keeps a second popup in the same response from
        ' being dropped as a duplicate registration.
        Dim vbRan As New Random

        'キー生成
        vbKey = vbRan.Next(99999).ToString("00000")

        'スクリプト文の組み立て
        ClientScript.RegisterStartupScript(Me.GetType(),
                                           "Key" & vbKey,
                                           "<script type='text/javascript'>window.open('" &
                                           pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
#End Region

#Region "JMsgBox"
    ''' <summary>
    ''' MsgBox編集(スクリプトの組み立て)
    ''' </summary>
    ''' <param name="pMsg1">タイトル</param>
    ''' <param name="pMsg2">メッセージ</param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        'タグ等削除
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        'スクリプト文の組み立て
        ClientScript.RegisterClientScriptBlock(Me.GetType(),
                                               "Mess1",
                                               "<script type='text/javascript'>alert('" &
                                               pMsg1 & "\n" & pMsg2 &
                                               "'); </script>")
    End Sub
#End Region

End Class
