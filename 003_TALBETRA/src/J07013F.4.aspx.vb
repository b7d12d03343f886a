' Edits one set of yearly figures, keyed by year, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and writes them
' to JISY08F12C. The register button checks the screen, runs the generated UPDATE and the
' ClsKousin updates in one transaction, reloads the display, then commits. On failure it restores
' the three-slot gupdchk array and rolls back. The back button either returns to the menu or,
' after a cancel, deletes the draft rows. Check boxes switch paired text boxes between editable
' and read-only.
Imports System.Web.UI.WebControls

Partial Public Class J07013F画
    Inherits System.Web.UI.Page

    '↓↓（グローバル変数の宣言）
    Dim guserid As String                           'ユーザID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                  '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                    '保健者番号
    Dim gﾈﾝﾄﾞ As Date                               '年度
    Dim gmenu As String                             'メニュー
    '更新チェック用時間
    '「０」：チェック前
    '「１」：チェック時
    '「２」：更新時

    '↑↑（グローバル変数の宣言）

#Region "SQL"
    '更新用SQL文の作成
    Private Function Sql_Update_Set_02() As String
        ' Each box is read with Decimal.Parse, so empty or non-numeric text throws before any SQL
        ' exists. Under a culture with comma grouping, "1,200" becomes 1200 in the statement.
        Sql_Update_Set_02 = ""
        Sql_Update_Set_02 += "UPDATE JISY08F12C SET "
        Sql_Update_Set_02 += " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        Sql_Update_Set_02 += ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        Sql_Update_Set_02 += ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        Sql_Update_Set_02 += ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        Sql_Update_Set_02 += ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        Sql_Update_Set_02 += ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        Sql_Update_Set_02 += ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        Sql_Update_Set_02 += ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        Sql_Update_Set_02 += ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        Sql_Update_Set_02 += ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        Sql_Update_Set_02 += ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        Sql_Update_Set_02 += ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        Sql_Update_Set_02 += ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        Sql_Update_Set_02 += ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        Sql_Update_Set_02 += ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        Sql_Update_Set_02 += ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        Sql_Update_Set_02 += ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        Sql_Update_Set_02 += ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        Sql_Update_Set_02 += ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        Sql_Update_Set_02 += ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        Sql_Update_Set_02 += ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        Sql_Update_Set_02 += ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        Sql_Update_Set_02 += ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        Sql_Update_Set_02 += ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        Sql_Update_Set_02 += ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        Sql_Update_Set_02 += ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        Sql_Update_Set_02 += ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        Sql_Update_Set_02 += ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        Sql_Update_Set_02 += ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        Sql_Update_Set_02 += ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        Sql_Update_Set_02 += ",J4509 =  " & Decimal.Parse(J4509.Text).ToString
        ' The new UPDCHK comes from slot 0, but the row must still hold the slot 2 value. If
        ' another save changed UPDCHK, no row matches and nothing is written.
        Sql_Update_Set_02 += ",UPDCHK = '" & gupdchk(0) & "'"
        ' gﾈﾝﾄﾞ is a Date joined into quotes, so its text follows the current culture's
        ' Date-to-String conversion.
        Sql_Update_Set_02 += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql_Update_Set_02 += "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        Sql_Update_Set_02 += "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' 001 is the number 1, so any gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 1–299 matches no row even when HCD is
        ' equal.
        Sql_Update_Set_02 += "  and   HCD between 001 and 299"
        Sql_Update_Set_02 += " AND UPDCHK = '" & gupdchk(2) & "'"
        Sql_Update_Set_02 += " AND DIV = 0;"
    End Function
#End Region

#Region "ボタン押下処理"
    'チェックボタンクリック処理
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub
    '登録ボタンクリック処理
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        'DB接続文字列
        Dim mdbINS As New OdbcDbIf
        ' Holds "登録ボタン_Click", used as the alert title and the log's method field on failure.
        Dim wMeth As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Keeps a copy of gupdchk so the Catch block can put slots 1 and 2 back after a failed
        ' save.
        Dim oldupdchk() As String = {String.Empty, String.Empty, String.Empty}  '更新チェック用時間

        ' Returning here happens before any connection is opened, so nothing needs closing.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        oldupdchk(0) = gupdchk(0)
        oldupdchk(1) = gupdchk(1)
        oldupdchk(2) = gupdchk(2)
        Try
            mdbINS.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)          'DB接続
            mdbINS.BeginTransaction()

            ' Every step from here to the commit uses mdbINS, so the page update, both ClsKousin
            ' updates and the reload share one transaction.
            Call Data_Update(mdbINS)                    '更新処理呼び出し

            'ＳＱＬ集約クラスのインスタンス生成
            Dim obj As New ClsKousin(mdbINS)
            ' All three key values must be set on obj before J07013F更1 and J07013F更2 run.
            obj.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ                            '集約クラスへ年度を設定
            obj.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ      '集約クラスへ都道府県を設定
            obj.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ          '集約クラスへ保険者を設定
            Call obj.J07013F更1(0)                      '様式７－１（３）附表⑮－１の更新処理

            Call obj.J07013F更2(0)                      '様式７－１（３）附表＿１－２の更新処理

            ' Reloading the screen before the commit means it shows the rows as this transaction
            ' left them.
            Call Data_Set(mdbINS)               '画面表示呼び出し

            'コミット
            mdbINS.CommitTransaction()
            戻るボタン.OnClientClick = ""

            Call JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()

        Catch ex As Exception
            ' Slot 0 is cleared and slots 1 and 2 are restored. Writing the array back to Session
            ' lets the next request start from the values it had before the failed attempt.
            gupdchk(0) = String.Empty
            gupdchk(1) = oldupdchk(1)
            gupdchk(2) = oldupdchk(2)
            Session("UpdChk") = gupdchk

            mdbINS.RollbackTransaction()    'データベースロールバック

            Dim userHostip As String
            Dim userBrowser As String
            userHostip = System.Web.HttpContext.Current.Request.UserHostAddress
            userBrowser = Request.Browser.Browser & Request.Browser.Version
            ' The log line records the client address, browser name and version, user, page,
            ' method, and the exception's source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHostip, userBrowser, guserid, "J07013F画", wMeth, ex.Source, ex.Message))
            Call JMsgBox(wMeth, ex.Message)
        Finally
            'ＤＢ切断
            mdbINS.Disconnect()
        End Try
    End Sub

    '仕様ボタンクリック処理
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF is picked by the year of gﾈﾝﾄﾞ: any date in year N opens PDF/J070103F_N.pdf.
        Call Window_Open("PDF/J070103F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    '戻るボタンクリック処理
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect(String) ends the response, so when gLock is 1 neither the display
        ' refresh nor the deletion below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        If 戻るボタン.OnClientClick = "" Then
            '初期表示処理
            Dim obja As New ClsJan
            Call obja.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（３）附表", "")
        Else
            'キャンセル時、エラーデータが残らないよう消し込み 
            Dim mdb As New OdbcDbIf
            Dim wSql As String

            ' Both DELETE statements go in one string and run in a single ExecuteSql5 call,
            ' clearing this key from JISY08F11C and JISY08F12C.
            wSql = "Delete From JISY08F11C " & _
                    "Where NENDO ='" & gﾈﾝﾄﾞ & "' " & _
                    " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                    " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";" & _
                    "Delete From JISY08F12C " & _
                   "Where NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                   " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                   " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            '過去データでない場合、前年度削除データは「0」なので初期登録時は0リセット(データを作らない）
            Dim wFlg201 As Decimal
            '実績有無の取得
            wFlg201 = cm.Refer2("実績有無表", "FLG201", "NENDO ='" & gﾈﾝﾄﾞ & "'" &
                                    " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ &
                                    " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            ' Rows are deleted only when FLG201 in 実績有無表 is 0 for this key.
            If wFlg201 = 0 Then
                mdb.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
                ' Finally closes and disposes the connection even if the delete throws. The
                ' exception then propagates, so the log and redirect below are skipped.
                Try
                    mdb.ExecuteSql5(wSql, -1)
                Finally
                    mdb.Disconnect()
                    mdb.Dispose()
                End Try
            End If

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（３）附表（キャンセル）", "")
        End If

        ' Both paths end here, going to gmenu or to JMENU1.aspx when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
#End Region

#Region "チェックボックス"
    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles _
        入力13.CheckedChanged, 入力14.CheckedChanged, 入力15.CheckedChanged,
        入力28.CheckedChanged, 入力29.CheckedChanged, 入力30.CheckedChanged,
        入力43.CheckedChanged, 入力44.CheckedChanged, 入力45.CheckedChanged,
        入力58.CheckedChanged, 入力59.CheckedChanged, 入力60.CheckedChanged

        ' The last two characters of the sender's ID choose the row. For example, 入力28 gives 28,
        ' which addresses J001828 and J001928.
        Dim wTnum As Integer = CInt(modString.Right(CStr(sender.id), 2))

        ' Checked makes both boxes editable with a white background; unchecked makes them
        ' read-only with #FFFFC0.
        If CType(Me.Page.FindControl("入力" & wTnum.ToString("00")), CheckBox).Checked = True Then
            CType(Me.Page.FindControl("J0018" & wTnum.ToString("00")), TextBox).ReadOnly = False
            CType(Me.Page.FindControl("J0018" & wTnum.ToString("00")), TextBox).Style.Add("background-color", "#FFFFFF")
            CType(Me.Page.FindControl("J0019" & wTnum.ToString("00")), TextBox).ReadOnly = False
            CType(Me.Page.FindControl("J0019" & wTnum.ToString("00")), TextBox).Style.Add("background-color", "#FFFFFF")
        Else
            CType(Me.Page.FindControl("J0018" & wTnum.ToString("00")), TextBox).ReadOnly = True
            CType(Me.Page.FindControl("J0018" & wTnum.ToString("00")), TextBox).Style.Add("background-color", "#FFFFC0")
            CType(Me.Page.FindControl("J0019" & wTnum.ToString("00")), TextBox).ReadOnly = True
            CType(Me.Page.FindControl("J0019" & wTnum.ToString("00")), TextBox).Style.Add("background-color", "#FFFFC0")
        End If
        ' Focus always moves to the J0018 box, whichever way the box was toggled.
        CType(Me.Page.FindControl("J0018" & wTnum.ToString("00")), TextBox).Focus()
    End Sub
#End Region

#Region "Window_Open"
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Next(99999) gives 0–99998, formatted to five digits. Several windows opened in one
        ' response then usually get distinct script keys, and a duplicate key would be dropped.
        Dim wKey As New Random
        Dim i As Integer = wKey.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & i.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
#End Region

#Region "JMsgBox"
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote characters are removed from the second text so it cannot end the
        ' JavaScript string literal.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, so only the first message registered in a request is sent to
        ' the browser.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
#End Region

End Class
