' Code-behind for a Web Forms entry page that checks two numeric boxes, writes the edited fields
' to tables JISY07001 and JISY07002, and reruns follow-up calculations, all in one ODBC
' transaction. Both UPDATE builders use optimistic concurrency. Each writes the new stamp
' gupdchk(0) into UPDCHK, and its WHERE clause matches only rows still carrying the old stamp,
' which is gupdchk(1) for the first table and gupdchk(2) for the second. When saving fails, the
' stamps are restored into Session("UpdChk") and the transaction is rolled back. The back button
' either logs a normal exit or deletes the unsaved rows. Messages reach the browser through
' JMsgBox as a JavaScript alert, with line breaks and quotes removed from the detail text.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class J06004画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Returns True unless J2191 or J3191 is not a decimal. Each box is first converted to narrow
    ''' (half-width) characters, then either reformatted with thousands separators or replaced by 0.
    ''' For example, "１２３４" becomes "1234" and then "1,234", while "abc" becomes "0" and the check
    ''' fails.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Gamen_Check = True

        ' First records that an invalid box has already been found, so focus goes to the earliest
        ' bad one (J2191 before J3191) and later ones don't override it.
        Dim First As Boolean = False
        Dim pc As TextBox = Nothing     'PageControl

        'データチェック
        J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J2191.Text, Nothing) Then
            ' Assigning the number 0 relies on implicit conversion to the string "0", which Option
            ' Explicit alone does not forbid.
            J2191.Text = 0
            If Not First Then
                '印が無いとき
                First = True
                pc = J2191
            End If
        Else
            ' The format has no decimal places, so fractions are rounded away: "12.6" is shown as
            ' "13".
            J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
        End If
        J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J3191.Text, Nothing) Then
            J3191.Text = 0
            If Not First Then
                '印が無いとき
                First = True
                pc = J3191
            End If
        Else
            J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
        End If

        ' Whenever First is True, pc has been set, so Focus is never called on Nothing here.
        If First Then
            'データエラー
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            pc.Focus()
            Return False
        End If
    End Function

    'JISY07001の更新ＳＱＬ文生成
    Private Function Sql_Update_Set_01() As String
        ' Builds one UPDATE statement for JISY07001 from nine repeated groups (suffixes 01 to 09),
        ' each a text column plus three numeric columns. Numeric boxes go through Decimal.Parse,
        ' which accepts thousands separators, and ToString drops them, so "1,234" is written as
        ' 1234. Non-numeric text throws FormatException here rather than producing broken SQL.
        ' Text values are passed through cm.SanitizeSQL and wrapped in quotes.
        Sql_Update_Set_01 = "UPDATE JISY07001 SET "
        Sql_Update_Set_01 += " J2021 =  " & Decimal.Parse(J2021.Text).ToString()
        Sql_Update_Set_01 += ",J2031 =  " & Decimal.Parse(J2031.Text).ToString()
        Sql_Update_Set_01 += ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        Sql_Update_Set_01 += ",J204101 =  " & Decimal.Parse(J204101.Text).ToString()
        Sql_Update_Set_01 += ",J204401 =  " & Decimal.Parse(J204401.Text).ToString()
        Sql_Update_Set_01 += ",J204501 =  " & Decimal.Parse(J204501.Text).ToString()
        Sql_Update_Set_01 += ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        Sql_Update_Set_01 += ",J204102 =  " & Decimal.Parse(J204102.Text).ToString()
        Sql_Update_Set_01 += ",J204402 =  " & Decimal.Parse(J204402.Text).ToString()
        Sql_Update_Set_01 += ",J204502 =  " & Decimal.Parse(J204502.Text).ToString()
        Sql_Update_Set_01 += ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        Sql_Update_Set_01 += ",J204103 =  " & Decimal.Parse(J204103.Text).ToString()
        Sql_Update_Set_01 += ",J204403 =  " & Decimal.Parse(J204403.Text).ToString()
        Sql_Update_Set_01 += ",J204503 =  " & Decimal.Parse(J204503.Text).ToString()
        Sql_Update_Set_01 += ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        Sql_Update_Set_01 += ",J204104 =  " & Decimal.Parse(J204104.Text).ToString()
        Sql_Update_Set_01 += ",J204404 =  " & Decimal.Parse(J204404.Text).ToString()
        Sql_Update_Set_01 += ",J204504 =  " & Decimal.Parse(J204504.Text).ToString()
        Sql_Update_Set_01 += ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        Sql_Update_Set_01 += ",J204105 =  " & Decimal.Parse(J204105.Text).ToString()
        Sql_Update_Set_01 += ",J204405 =  " & Decimal.Parse(J204405.Text).ToString()
        Sql_Update_Set_01 += ",J204505 =  " & Decimal.Parse(J204505.Text).ToString()
        Sql_Update_Set_01 += ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        Sql_Update_Set_01 += ",J204106 =  " & Decimal.Parse(J204106.Text).ToString()
        Sql_Update_Set_01 += ",J204406 =  " & Decimal.Parse(J204406.Text).ToString()
        Sql_Update_Set_01 += ",J204506 =  " & Decimal.Parse(J204506.Text).ToString()
        Sql_Update_Set_01 += ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        Sql_Update_Set_01 += ",J204107 =  " & Decimal.Parse(J204107.Text).ToString()
        Sql_Update_Set_01 += ",J204407 =  " & Decimal.Parse(J204407.Text).ToString()
        Sql_Update_Set_01 += ",J204507 =  " & Decimal.Parse(J204507.Text).ToString()
        Sql_Update_Set_01 += ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        Sql_Update_Set_01 += ",J204108 =  " & Decimal.Parse(J204108.Text).ToString()
        Sql_Update_Set_01 += ",J204408 =  " & Decimal.Parse(J204408.Text).ToString()
        Sql_Update_Set_01 += ",J204508 =  " & Decimal.Parse(J204508.Text).ToString()
        Sql_Update_Set_01 += ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        Sql_Update_Set_01 += ",J204109 =  " & Decimal.Parse(J204109.Text).ToString()
        Sql_Update_Set_01 += ",J204409 =  " & Decimal.Parse(J204409.Text).ToString()
        Sql_Update_Set_01 += ",J204509 =  " & Decimal.Parse(J204509.Text).ToString()
        Sql_Update_Set_01 += ",J2201 =  " & Decimal.Parse(J2201.Text).ToString()
        Sql_Update_Set_01 += ",J2205 =  " & Decimal.Parse(J2205.Text).ToString()
        Sql_Update_Set_01 += ",J2211 =  " & Decimal.Parse(J2211.Text).ToString()
        Sql_Update_Set_01 += ",J2215 =  " & Decimal.Parse(J2215.Text).ToString()

        ' The row gets the new stamp gupdchk(0) only if the WHERE clause below still finds the old
        ' stamp. If another session changed the row, this statement matches nothing.
        Sql_Update_Set_01 += ",UPDCHK = '" & gupdchk(0) & "'"  'データの入替はゼロを設定

        ' Keys are year, prefecture number, insurer number and DIV 03. Because 001 is a numeric
        ' literal, the range is 1 to 299, so insurers outside it are never updated.
        Sql_Update_Set_01 += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
                        "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
                        "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() &
                        "  and   HCD between 001 and 299" &
                        "   and   DIV = 03"

        Sql_Update_Set_01 += " AND UPDCHK = '" & gupdchk(1) & "';"
    End Function

    'JISY07002の更新ＳＱＬ文生成
    Private Function Sql_Update_Set_02() As String
        ' Same pattern as Sql_Update_Set_01 for JISY07002, with extra columns J5211 and J5215 and
        ' the totals J2191, J3191 and J5191. J2191 and J3191 hold the comma-formatted text from
        ' Gamen_Check, which Decimal.Parse reads back as plain numbers.
        Sql_Update_Set_02 = "UPDATE JISY07002 SET "
        Sql_Update_Set_02 += " J3021 =  " & Decimal.Parse(J3021.Text).ToString()
        Sql_Update_Set_02 += ",J3031 =  " & Decimal.Parse(J3031.Text).ToString()
        Sql_Update_Set_02 += ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        Sql_Update_Set_02 += ",J304101 =  " & Decimal.Parse(J304101.Text).ToString()
        Sql_Update_Set_02 += ",J304401 =  " & Decimal.Parse(J304401.Text).ToString()
        Sql_Update_Set_02 += ",J304501 =  " & Decimal.Parse(J304501.Text).ToString()
        Sql_Update_Set_02 += ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        Sql_Update_Set_02 += ",J304102 =  " & Decimal.Parse(J304102.Text).ToString()
        Sql_Update_Set_02 += ",J304402 =  " & Decimal.Parse(J304402.Text).ToString()
        Sql_Update_Set_02 += ",J304502 =  " & Decimal.Parse(J304502.Text).ToString()
        Sql_Update_Set_02 += ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        Sql_Update_Set_02 += ",J304103 =  " & Decimal.Parse(J304103.Text).ToString()
        Sql_Update_Set_02 += ",J304403 =  " & Decimal.Parse(J304403.Text).ToString()
        Sql_Update_Set_02 += ",J304503 =  " & Decimal.Parse(J304503.Text).ToString()
        Sql_Update_Set_02 += ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        Sql_Update_Set_02 += ",J304104 =  " & Decimal.Parse(J304104.Text).ToString()
        Sql_Update_Set_02 += ",J304404 =  " & Decimal.Parse(J304404.Text).ToString()
        Sql_Update_Set_02 += ",J304504 =  " & Decimal.Parse(J304504.Text).ToString()
        Sql_Update_Set_02 += ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        Sql_Update_Set_02 += ",J304105 =  " & Decimal.Parse(J304105.Text).ToString()
        Sql_Update_Set_02 += ",J304405 =  " & Decimal.Parse(J304405.Text).ToString()
        Sql_Update_Set_02 += ",J304505 =  " & Decimal.Parse(J304505.Text).ToString()
        Sql_Update_Set_02 += ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        Sql_Update_Set_02 += ",J304106 =  " & Decimal.Parse(J304106.Text).ToString()
        Sql_Update_Set_02 += ",J304406 =  " & Decimal.Parse(J304406.Text).ToString()
        Sql_Update_Set_02 += ",J304506 =  " & Decimal.Parse(J304506.Text).ToString()
        Sql_Update_Set_02 += ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        Sql_Update_Set_02 += ",J304107 =  " & Decimal.Parse(J304107.Text).ToString()
        Sql_Update_Set_02 += ",J304407 =  " & Decimal.Parse(J304407.Text).ToString()
        Sql_Update_Set_02 += ",J304507 =  " & Decimal.Parse(J304507.Text).ToString()
        Sql_Update_Set_02 += ",J304008 = '" & cm.SanitizeSQL(J304008.Text) & "'"
        Sql_Update_Set_02 += ",J304108 =  " & Decimal.Parse(J304108.Text).ToString()
        Sql_Update_Set_02 += ",J304408 =  " & Decimal.Parse(J304408.Text).ToString()
        Sql_Update_Set_02 += ",J304508 =  " & Decimal.Parse(J304508.Text).ToString()
        Sql_Update_Set_02 += ",J304009 = '" & cm.SanitizeSQL(J304009.Text) & "'"
        Sql_Update_Set_02 += ",J304109 =  " & Decimal.Parse(J304109.Text).ToString()
        Sql_Update_Set_02 += ",J304409 =  " & Decimal.Parse(J304409.Text).ToString()
        Sql_Update_Set_02 += ",J304509 =  " & Decimal.Parse(J304509.Text).ToString()
        Sql_Update_Set_02 += ",J3201 =  " & Decimal.Parse(J3201.Text).ToString()
        Sql_Update_Set_02 += ",J3205 =  " & Decimal.Parse(J3205.Text).ToString()
        Sql_Update_Set_02 += ",J3211 =  " & Decimal.Parse(J3211.Text).ToString()
        Sql_Update_Set_02 += ",J3215 =  " & Decimal.Parse(J3215.Text).ToString()
        Sql_Update_Set_02 += ",J5211 =  " & Decimal.Parse(J5211.Text).ToString()
        Sql_Update_Set_02 += ",J5215 =  " & Decimal.Parse(J5215.Text).ToString()

        Sql_Update_Set_02 += ",J2191 =  " & Decimal.Parse(J2191.Text).ToString()
        Sql_Update_Set_02 += ",J3191 =  " & Decimal.Parse(J3191.Text).ToString()
        Sql_Update_Set_02 += ",J5191 =  " & Decimal.Parse(J5191.Text).ToString()

        Sql_Update_Set_02 += ",UPDCHK = '" & gupdchk(0) & "'"  'データの入替はゼロを設定

        Sql_Update_Set_02 += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
                        "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
                        "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() &
                        "  and   HCD between 001 and 299" &
                        "   and   DIV = 03"

        ' JISY07002 is checked against its own old stamp, gupdchk(2), independently of the first
        ' table.
        Sql_Update_Set_02 += " AND UPDCHK = '" & gupdchk(2) & "';"
    End Function


    'データチェック
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Only runs Data_Check; nothing is written to the database from this button.
        Data_Check()
    End Sub
    ''' <summary>
    ''' The save order matters: validate, snapshot the stamps, connect and begin the transaction,
    ''' update, recalculate, redisplay, then commit. After a successful commit, 戻るボタン.OnClientClick
    ''' is cleared, and 戻るボタン_Click reads that as proof the data was saved.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim cn As OdbcDbIf = New OdbcDbIf
        ' Holds a copy of the stamps from before the attempt so the Catch block can put the old
        ' values back.
        Dim updchks() As String = {String.Empty, String.Empty, String.Empty}
        Dim f_name As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '画面チェック
        If Gamen_Check() = False Then
            Exit Sub
        End If

        'UPDCHK(実績報告書)
        updchks(0) = gupdchk(0)
        ' Only entries 1 and 2 are restored in Catch; entry 0 is reset to empty instead.
        updchks(1) = gupdchk(1)
        updchks(2) = gupdchk(2)

        ' Data_Update, the ClsKousin calls and Data_Set all run on cn inside the one transaction,
        ' so a failure in any of them rolls back everything.
        Try
            'データベースコネクト（トラン：開始）
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Nothing from here to CommitTransaction is permanent until the commit succeeds.
            cn.BeginTransaction()

            'データ更新
            Data_Update(cn)

            Dim cln As ClsKousin
            ' ClsKousin receives the same cn, so its J06004更51 and J06004更52 writes share this
            ' transaction and roll back together with the updates.
            cln = New ClsKousin(cn)
            cln.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            cln.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            cln.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            '「様式６(４)」及び「様式６(５)」への自動計算項目
            Call cln.J06004更51(0)
            Call cln.J06004更52(0)

            'データ表示
            Data_Set(cn)

            'コミット
            cn.CommitTransaction()
            戻るボタン.OnClientClick = "" 'ホームへ行くとき無条件で遷移する（データチェック無し）

            ' Shown only after the commit, so the user sees this message only when the save has
            ' been committed.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            'エラーメッセージ:実績報告書の更新キーを戻す
            gupdchk(0) = String.Empty                'ロック抑制中
            ' Rewinds the stamps to their pre-save values so a retry's WHERE UPDCHK condition can
            ' still match the unchanged rows.
            gupdchk(1) = updchks(1)      'OLD年齢階層
            gupdchk(2) = updchks(2)      'OLD人口集中地区

            ' Stores the restored array back in session state for later requests.
            Session("UpdChk") = gupdchk

            'ロールバック
            cn.RollbackTransaction()

            ' Client address and browser name and version are collected only for the error log
            ' line.
            Dim UserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim HttpBrowserCapabilities As String = Request.Browser.Browser & Request.Browser.Version

            'エラーログ書き込み
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, HttpBrowserCapabilities, guserid, "J06004画", f_name, ex.Source, ex.Message))

            'エラーメッセージ
            JMsgBox(f_name, ex.Message)

            ' Exit Sub still runs the Finally block, so the connection is disconnected on both the
            ' success and the failure path.
            Exit Sub
        Finally
            'データベース切断(全対象)
            cn.Disconnect()

        End Try

    End Sub
    ''' <summary>
    ''' The PDF file name comes from the year part of gﾈﾝﾄﾞ formatted with "yyyy", so each year has
    ''' its own file.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        'PDF
        Window_Open("PDF/J060004_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
    ''' <summary>
    ''' When pm.gLock is 1, Response.Redirect ends the response immediately and none of the logic
    ''' below runs. Otherwise, an empty OnClientClick means the data was saved, which leads to a JAN
    ''' update and a normal log entry. Any other value means cancel: the year's DIV 03 rows are
    ''' deleted when cm.Refer2 returns False, and a cancellation is logged.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        'ロック処理
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        '正常ログアウト
        If 戻るボタン.OnClientClick = "" Then '←データチェックをせずに戻る場合はログ出力なし

            'ＪＡＮ更新（単純SELECT文）
            Dim jan As New ClsJan
            ' Called with this page's year, prefecture and insurer keys.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（４）", "")

        Else

            Dim cn As New OdbcDbIf
            Dim wkSql As String = ""

            ' Both DELETE statements are joined into one semicolon-separated string and run by a
            ' single ExecuteSql5 call. Unlike the UPDATEs, there is no HCD range condition here.
            wkSql = "Delete From JISY07001" &
                       " Where NENDO ='" & gﾈﾝﾄﾞ & "'" &
                       " And DIV = 03 " &
                       " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ &
                       " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            wkSql += "Delete From JISY07002" &
                       " Where NENDO ='" & gﾈﾝﾄﾞ & "'" &
                       " And DIV = 03 " &
                       " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ &
                       " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The deletes run only when cm.Refer2 on 実績有無表 column FLG86 returns False for this
            ' year, prefecture and insurer.
            If cm.Refer2("実績有無表", "FLG86",
                     "NENDO ='" & gﾈﾝﾄﾞ & "'" &
                     " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ &
                     " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = False Then

                'コネクト
                cn.Connect("kokuho", "kokuho", "kokuho", -1)
                '更新     
                Try
                    ' With no Catch, an exception from ExecuteSql5 still disconnects and disposes
                    ' the connection in Finally, but then propagates, so the cancel log entry and
                    ' the redirect are skipped.
                    cn.ExecuteSql5(wkSql, -1)
                    'ディスコネクト
                Finally
                    cn.Disconnect()
                    cn.Dispose()
                End Try

            End If

            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（４）（キャンセル）", "")

        End If

        ' Every path that reaches this point returns to the stored menu page, or to JMENU1.aspx
        ' when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    '小ウィンドウを開く
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        'window open 共通手続

        Dim ranCnum As System.Random = New System.Random()
        ' Next(99999) returns 0 to 99998, padded to five digits. The random key lets several
        ' pop-up scripts register in one request, since a repeated type and key pair would be
        ' ignored.
        Dim WinName = "Key" & ranCnum.Next(99999).ToString("00000")

        ' Opens a scrollable, resizable 900×750 window at the top-left corner when the page loads.
        ' pName and pTitle are inserted directly into the script text.
        ClientScript.RegisterStartupScript(Me.GetType(), WinName, "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes," & "left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    'メッセージボックス
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        '行変えコントロールの除去(なくてもいい)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "")
        'シングルコーテーションの除去(invalid chars)
        pMsg2 = pMsg2.Replace("'", "")
        'ダブルコーテーションの除去(invalid chars)
        pMsg2 = pMsg2.Replace("""", "")
        'msgbox
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>" & _
                                               "alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
