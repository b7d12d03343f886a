' Edits one row of numeric figures keyed by the year gﾈﾝﾄﾞ, the prefecture number and the insurer
' number. The register handler first calls Gamen_Check. It then runs Data_Update, the two
' ClsKousin recalculations and Data_Set inside one transaction, and commits or rolls back. The
' gupdchk array is shared with Session("UpdChk"): element 0 is written as the new UPDCHK stamp,
' and element 2 must equal the stored one. The back handler either runs JS画 after a save or
' deletes the unsaved rows, then redirects. The helpers emit client script for popup windows and
' alerts.
Partial Public Class J08032F画
    Inherits System.Web.UI.Page
    '----------------------------------------
    '変数
    '----------------------------------------
    Dim gmenu As String                                   '選択したメニュー経路

#Region " SQL文  "
    ''' <summary>
    ''' Sql_Update_Set_02:SQL文(UPDATE) 
    ''' </summary> 
    ''' <returns>SQL文字列</returns>
    Private Function Sql_Update_Set_02() As String
        ' Builds one UPDATE statement from the page's text boxes. Each value goes through
        ' Decimal.Parse, so a blank or non-numeric box throws a FormatException before any SQL
        ' text is returned.
        Dim Str As String = String.Empty
        Str &= "UPDATE JISY08F212" & " SET "
        Str &= " J0151 =  " & Decimal.Parse(Me.J0151.Text).ToString
        Str &= ",J1501 =  " & Decimal.Parse(Me.J1501.Text).ToString
        Str &= ",J1502 =  " & Decimal.Parse(Me.J1502.Text).ToString
        Str &= ",J1503 =  " & Decimal.Parse(Me.J1503.Text).ToString
        Str &= ",J1504 =  " & Decimal.Parse(Me.J1504.Text).ToString
        Str &= ",J1505 =  " & Decimal.Parse(Me.J1505.Text).ToString
        Str &= ",J1506 =  " & Decimal.Parse(Me.J1506.Text).ToString
        Str &= ",J1508 =  " & Decimal.Parse(Me.J1508.Text).ToString
        Str &= ",J1509 =  " & Decimal.Parse(Me.J1509.Text).ToString
        Str &= ",J2501 =  " & Decimal.Parse(Me.J2501.Text).ToString
        Str &= ",J2502 =  " & Decimal.Parse(Me.J2502.Text).ToString
        Str &= ",J2503 =  " & Decimal.Parse(Me.J2503.Text).ToString
        Str &= ",J2504 =  " & Decimal.Parse(Me.J2504.Text).ToString
        Str &= ",J2505 =  " & Decimal.Parse(Me.J2505.Text).ToString
        Str &= ",J2506 =  " & Decimal.Parse(Me.J2506.Text).ToString
        Str &= ",J2508 =  " & Decimal.Parse(Me.J2508.Text).ToString
        Str &= ",J2509 =  " & Decimal.Parse(Me.J2509.Text).ToString
        Str &= ",J3501 =  " & Decimal.Parse(Me.J3501.Text).ToString
        Str &= ",J3502 =  " & Decimal.Parse(Me.J3502.Text).ToString
        Str &= ",J3503 =  " & Decimal.Parse(Me.J3503.Text).ToString
        Str &= ",J3504 =  " & Decimal.Parse(Me.J3504.Text).ToString
        Str &= ",J3505 =  " & Decimal.Parse(Me.J3505.Text).ToString
        Str &= ",J3508 =  " & Decimal.Parse(Me.J3508.Text).ToString
        Str &= ",J3509 =  " & Decimal.Parse(Me.J3509.Text).ToString
        Str &= ",J4501 =  " & Decimal.Parse(Me.J4501.Text).ToString
        Str &= ",J4502 =  " & Decimal.Parse(Me.J4502.Text).ToString
        Str &= ",J4503 =  " & Decimal.Parse(Me.J4503.Text).ToString
        Str &= ",J4504 =  " & Decimal.Parse(Me.J4504.Text).ToString
        Str &= ",J4505 =  " & Decimal.Parse(Me.J4505.Text).ToString
        Str &= ",J4508 =  " & Decimal.Parse(Me.J4508.Text).ToString
        Str &= ",J4509 =  " & Decimal.Parse(Me.J4509.Text).ToString
        ' Writes gupdchk(0) as the new stamp, while the WHERE clause requires the stored stamp to
        ' equal gupdchk(2). If another session has changed the row since it was loaded, the
        ' statement matches zero rows.
        Str &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' Only insurer numbers from 300 to 887 with DIV = 0 can match. For example, HCD 250
        ' updates nothing even when the other keys agree.
        Str &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
            & "  and   HCD between 300 and 887"
        Str &= " AND UPDCHK = '" & gupdchk(2) & "'"
        Str &= " AND DIV = 0;"
        Return Str
    End Function
#End Region

#Region "チェックボタン"
    ''' <summary>
    ''' チェック　クリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Only delegates to Data_Check; the register button validates through Gamen_Check instead.
        Data_Check() 'ﾃﾞｰﾀﾁｪｯｸ
    End Sub
#End Region

#Region "登録ボタン"
    ''' <summary>
    ''' 登録　クリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>様式8-3(2) 附表(その2)の更新を行う</remarks>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim objDB As New OdbcDbIf     'DB処理用クラス
        ' Keeps a snapshot so the Catch block can restore the session stamps if any step fails.
        Dim wUpdchk(2) As String     'UPDCHKのバックアップ用変数
        wUpdchk(0) = String.Empty
        wUpdchk(1) = String.Empty
        wUpdchk(2) = String.Empty
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name      '単独メソッド実行時のメソッド名取得

        ' When Gamen_Check returns False, nothing connects and gupdchk stays untouched.
        If Gamen_Check() = True Then

            '更新前チェック用にセッションのUPDCHKの値を変数に入れておく
            wUpdchk(0) = gupdchk(0)
            wUpdchk(1) = gupdchk(1)
            wUpdchk(2) = gupdchk(2)

            Try
                ' Connect sits inside the Try, so the Finally disconnect runs even if the
                ' connection attempt throws.
                objDB.Connect("kokuho", "kokuho", "kokuho", -1)    'DB接続
                objDB.BeginTransaction()                            'トランザクション開始

                'UPDCHKの値をもとに排他制御後に登録処理を行う
                Data_Update(objDB)

                '更新処理（数値項目再設定）
                Dim UpData As New ClsKousin(objDB)
                UpData.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                UpData.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                UpData.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Both recalculations get the same objDB and the three keys copied just above, so
                ' they must run after Data_Update and before the commit.
                UpData.J08032F更1(0)
                UpData.J08032F更2(0)

                ' Redisplays the data before committing, so a failure here also rolls back the
                ' update.
                Data_Set(objDB)                                'データ再表示

                objDB.CommitTransaction()                      'トランザクション終了
                戻るボタン.OnClientClick = "" 'コンファーム解除
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()
            Catch ex As Exception
                ' Clears the new stamp and restores elements 1 and 2, so the next attempt compares
                ' against the values from before this attempt.
                gupdchk(0) = String.Empty
                gupdchk(1) = wUpdchk(1)                     '成功しなかったため、更新前にとっておいたUPDCHKをもとに戻す
                gupdchk(2) = wUpdchk(2)

                Session("UpdChk") = gupdchk

                objDB.RollbackTransaction()                   'ロールバック
                Dim userHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress 'ユーザーのアドレス
                Dim userAgent As String = Request.Browser.Browser + Request.Browser.Version 'ユーザーのブラウザ
                ' Records the client address, browser, user and method name with the exception's
                ' source and message.
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHostAddress, userAgent, guserid, "J08032F画", MethodName, ex.Source, ex.Message))
                JMsgBox(MethodName, ex.Message) 'エラーメッセージ

            Finally
                objDB.Disconnect()
            End Try
        End If

    End Sub
#End Region

#Region "仕様ボタン"
    ''' <summary>
    ''' 仕様  クリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        '引数１：PDFファイル名（フォルダ込み）
        '引数２：ウィンドウタイトル
        Call Window_Open("PDF/J080302F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
#End Region

#Region "戻るボタン"
    ''' <summary>
    ''' 戻る        クリック時処理
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' With gLock = 1 the user leaves at once. Response.Redirect(String) ends the response, so
        ' the code below does not run.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' The range 300 to 887 passed to JS画 matches the HCD filter used by the update.
        If 戻るボタン.OnClientClick = "" Then
            Dim cj As New ClsJan
            cj.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－３（２）附表", "")
        Else
            Dim objDB As New OdbcDbIf
            Dim strWork As String
            ' Two DELETE statements for the same key are joined with semicolons and sent in one
            ' ExecuteSql5 call.
            strWork = "Delete From JISY08F211 Where NENDO ='" & gﾈﾝﾄﾞ & "' " &
                " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ &
                " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            strWork &= "Delete From JISY08F212 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The rows are deleted only when Refer2 on FLG54 for this key returns 0; otherwise the
            ' cancel is only logged.
            If cm.Refer2("実績有無表", "FLG54", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                objDB.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Try/Finally closes and disposes the connection, while any exception still
                ' propagates to the caller.
                Try
                    objDB.ExecuteSql5(strWork, -1)
                Finally
                    objDB.Disconnect()
                    objDB.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－３（２）附表（キャンセル）", "")
        End If


        ' Both paths end here, returning to the stored menu path or the default menu.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub
#End Region

#Region "コモン関数"
    ''' <summary>
    ''' ウィンドウを別窓で開く
    ''' </summary>
    ''' <param name="pName">画面ファイル名</param>
    ''' <param name="pTitle">タイトル</param>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' Next(99999) yields 0 to 99998, which becomes a key such as "Key00042". A per-call key
        ' lets several popups registered in one request coexist, since a repeated type/key pair
        ' registers only once.
        Dim sp As Integer = New Random().Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & sp.ToString("00000"), _
            "<script type='text/javascript'>window.open('" & pName & "','" & pTitle _
            & "','scrollbars=yes,left=0,top=0,resizable=yes," _
            & "width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' JavaScriptのalertをだす
    ''' </summary>
    ''' <param name="pMsg1">タイトル</param>
    ''' <param name="pMsg2">アラートメッセージ</param>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Removes CR, LF and both quote characters so the text fits inside the single-quoted alert
        ' literal; for example, It's becomes Its.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, so only the first alert registered during a request is
        ' emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), _
                                               "Mess1", _
                                               "<script type='text/javascript'>" _
                                               & "alert('" & pMsg1 & "\n" & pMsg2 & "'); " _
                                               & "</script>")
    End Sub
#End Region

End Class
