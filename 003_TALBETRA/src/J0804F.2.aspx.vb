' Handles the buttons of a data-entry page: check, register, show the spec PDF and return.
' Register runs Data_Update, the aggregation calls and Data_Set on one ODBC transaction, then
' commits. After a commit it empties 戻るボタン.OnClientClick, and the return handler reads that as a
' flag. An empty flag makes it run totals and redirect. Otherwise it deletes this key's
' JISY09F41/JISY09F42 rows first. Sql_Update_Set_02 builds a JISY09F42 UPDATE that writes
' gupdchk(0) and only matches while UPDCHK still equals gupdchk(2).
Partial Public Class J0804F画
    Inherits System.Web.UI.Page

    'LOGIN USER ID
    Dim gmenu As String   'MENU BANGOU

    ''' <summary>
    ''' Builds one UPDATE string. Each box is read with Decimal.Parse and written back with
    ''' ToString, so only numeric literals reach the SQL. A blank or non-numeric box throws
    ''' FormatException to the caller before any statement exists. Parsing follows the current
    ''' culture: with comma grouping, "1,234" becomes 1234.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        ' *******************************************************************
        ' 機能      : UPDATE用SQLを返す関数
        ' 返り値    : sql = SQL文
        ' 機能説明  : UPDATE用SQLを返す関数
        ' *******************************************************************
        Sql_Update_Set_02 = ""
        With Me
            Sql_Update_Set_02 = Sql_Update_Set_02 & "UPDATE JISY09F42 SET "

            Sql_Update_Set_02 = Sql_Update_Set_02 & " J0151 =  " & Decimal.Parse(.J0151.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1501 =  " & Decimal.Parse(.J1501.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1502 =  " & Decimal.Parse(.J1502.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1503 =  " & Decimal.Parse(.J1503.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1504 =  " & Decimal.Parse(.J1504.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1505 =  " & Decimal.Parse(.J1505.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1506 =  " & Decimal.Parse(.J1506.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1508 =  " & Decimal.Parse(.J1508.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J1509 =  " & Decimal.Parse(.J1509.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2501 =  " & Decimal.Parse(.J2501.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2502 =  " & Decimal.Parse(.J2502.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2503 =  " & Decimal.Parse(.J2503.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2504 =  " & Decimal.Parse(.J2504.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2505 =  " & Decimal.Parse(.J2505.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2506 =  " & Decimal.Parse(.J2506.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2508 =  " & Decimal.Parse(.J2508.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2509 =  " & Decimal.Parse(.J2509.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3501 =  " & Decimal.Parse(.J3501.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3502 =  " & Decimal.Parse(.J3502.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3503 =  " & Decimal.Parse(.J3503.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3504 =  " & Decimal.Parse(.J3504.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3505 =  " & Decimal.Parse(.J3505.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3508 =  " & Decimal.Parse(.J3508.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3509 =  " & Decimal.Parse(.J3509.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4501 =  " & Decimal.Parse(.J4501.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4502 =  " & Decimal.Parse(.J4502.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4503 =  " & Decimal.Parse(.J4503.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4504 =  " & Decimal.Parse(.J4504.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4505 =  " & Decimal.Parse(.J4505.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4508 =  " & Decimal.Parse(.J4508.Text).ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",J4509 =  " & Decimal.Parse(.J4509.Text).ToString

            ' Stores the new check value, so a later save must present gupdchk(0) as its expected
            ' value.
            Sql_Update_Set_02 = Sql_Update_Set_02 & ",UPDCHK = '" & gupdchk(0) & "'"

            Sql_Update_Set_02 = Sql_Update_Set_02 & "  where "
            Sql_Update_Set_02 = Sql_Update_Set_02 & "NENDO =  '" & gﾈﾝﾄﾞ & "' "
            Sql_Update_Set_02 = Sql_Update_Set_02 & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            Sql_Update_Set_02 = Sql_Update_Set_02 & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            ' Adds a range limit on top of the exact HCD match, so an insurer number outside
            ' 300–887 matches no row.
            Sql_Update_Set_02 = Sql_Update_Set_02 & " " & " and   HCD between 300 and 887"

            ' Optimistic check. If another save has changed UPDCHK since gupdchk(2) was read, no
            ' row matches and nothing is written.
            Sql_Update_Set_02 = Sql_Update_Set_02 & " AND UPDCHK = '" & gupdchk(2) & "'"
            Sql_Update_Set_02 = Sql_Update_Set_02 & " AND DIV = 0;"
        End With
    End Function

    ''' <summary>
    ''' Delegates all validation display to Data_Check and saves nothing.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        ' *******************************************************************
        ' 機能      : ﾁｪｯｸボタン押下時処理
        ' 返り値    : なし
        ' *******************************************************************
        Call Data_Check()

    End Sub

    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click

        Dim cn As New OdbcDbIf
        ' Keeps the three check values from before the save, so the Catch block can restore them
        ' if any step fails.
        Dim upd_ymd() As String = {String.Empty, String.Empty, String.Empty}

        Dim sFncName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Nothing runs, and no connection is opened, unless Gamen_Check returns True.
        If (Gamen_Check() = True) Then

            upd_ymd(0) = gupdchk(0)
            upd_ymd(1) = gupdchk(1)
            upd_ymd(2) = gupdchk(2)
            Try

                '更新処理
                cn.Connect("kokuho", "kokuho", "kokuho", -1)

                'トランザクション開始
                cn.BeginTransaction()


                ' Data_Update, the two aggregation calls and Data_Set all share cn inside one
                ' transaction. An exception in any of them rolls back every step.
                Call Data_Update(cn)


                '集計処理
                Dim dd As New ClsKousin(cn)
                dd.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                dd.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                dd.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                dd.J0804F更1(0)
                dd.J0804F更2(0)

                Call Data_Set(cn)

                ' Emptying OnClientClick after the commit is what 戻るボタン_Click tests to tell a
                ' saved page from a cancelled one.
                cn.CommitTransaction()
                戻るボタン.OnClientClick = ""

                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch oExcept As Exception
                '更新チェック用データを初期値へ再セット
                gupdchk(0) = String.Empty
                ' gupdchk(0) is cleared while entries 1 and 2 return to their saved values.
                ' Session("UpdChk") is updated so the next postback sees the restored set.
                gupdchk(1) = upd_ymd(1)
                gupdchk(2) = upd_ymd(2)
                Session("UpdChk") = gupdchk

                'ロールバック 
                cn.RollbackTransaction()

                Dim strIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim strBrowser As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
                ' Logs the client address, browser name plus version, user, page, method,
                ' exception source and message. Then it shows the message to the user titled with
                ' the method name.
                Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIPAddress, strBrowser, guserid,
                                                    "J0804F画", sFncName, oExcept.Source, oExcept.Message))
                Call JMsgBox(sFncName, oExcept.Message)

            Finally
                ' DB切断
                cn.Disconnect()

            End Try
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click

        ' The PDF name carries gﾈﾝﾄﾞ formatted as a four-digit year, so each year opens its own
        ' spec file.
        Call Window_Open("PDF/J080400F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        Dim Dba As OdbcDbIf
        Dim strsql As String

        ' Response.Redirect(url) ends the response, so with gLock at 1 neither branch below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If

        End If

        ' An empty OnClientClick means a registration committed. The range 300–887 passed here
        ' matches the HCD range used in the update.
        If 戻るボタン.OnClientClick = "" Then
            Dim clsAdmin As New ClsJan
            clsAdmin.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)  '集計処理

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－４附表", "")  '呼び出し
        Else
            Dba = New OdbcDbIf
            ' Both DELETE statements for the same NENDO/TCD/HCD key go into one
            ' semicolon-separated string and run in a single ExecuteSql5 call.
            strsql = "Delete From JISY09F41 Where NENDO ='" & gﾈﾝﾄﾞ & "' " & " And TCD = " &
                     gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            strsql = strsql & "Delete From JISY09F42 Where NENDO ='" & gﾈﾝﾄﾞ & "'" & " And TCD = " &
                     gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The rows are removed only when this Refer2 lookup returns 0. Otherwise the cancel is
            ' just logged.
            If cm.Refer2("実績有無表", "FLG20",
                         "NENDO ='" & gﾈﾝﾄﾞ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ &
                         " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The connection is opened before Try, and the Finally both disconnects and
                ' disposes it, even if the delete throws.
                Dba.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    Dba.ExecuteSql5(strsql, -1)
                Finally
                    Dba.Disconnect()
                    Dba.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告",
                       "入力処理　様式８－４附表（キャンセル）", "")

        End If

        ' Both the saved and the cancelled paths end here, returning to gmenu, or to JMENU1.aspx
        ' when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Opens pName in a 900x750 scrollable, resizable window through a startup script. It uses
    ''' pTitle as the window name.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' *******************************************************************
        ' 機能      : 画面表示関数
        ' 戻り値    : なし
        ' 機能説明  : PDF帳票提示処理を郡織化したサブルーチン
        ' *******************************************************************

        Dim r As New Random ' 乱数インスタンス作成
        ' Next(99999) yields 0–99998. It is padded to five digits (42 gives "Key00042") so that
        ' several calls in one response usually register under distinct keys.
        Dim n As Integer = r.Next(99999) ' 擬似乱数を生成

        ClientScript.RegisterStartupScript(
                Me.GetType(),
                "Key" & n.ToString("00000"),
                "<script type='text/javascript'>" & "window.open('" & pName & "','" & pTitle &
                "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & "</script>"
            )

    End Sub

    ''' <summary>
    ''' Shows an alert with pMsg1 and pMsg2 on separate lines, since the JavaScript "\n" inside the
    ''' string becomes a line break.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' *******************************************************************
        ' 機能      : メッセージボックス表示関数
        ' 戻り値    : なし
        ' 機能説明  : メッセージボックスを郡織化したサブルーチン
        ' *******************************************************************

        Dim vMsg2 As String
        ' Removing CR, LF and both quote kinds keeps the text inside the single-quoted script
        ' literal on one line, so "can't\r\nopen" becomes "cantopen".
        vMsg2 = pMsg2.Replace(Chr(13), "").Replace(Chr(10), "").Replace("'", "").Replace("""", "")

        ' The key "Mess1" is fixed. Because a repeated type and key registers once, only the first
        ' JMsgBox call in a response produces an alert.
        ClientScript.RegisterClientScriptBlock(
                Me.GetType(),
                "Mess1",
                "<script type='text/javascript'>alert('" & pMsg1 & "\n" & vMsg2 & "'); </script>"
            )

    End Sub

End Class
