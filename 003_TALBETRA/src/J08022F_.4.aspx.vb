' Code-behind for a web form that saves numeric inputs to JISY09F22A and leaves the screen either
' normally or as a cancellation. The register button runs Data_Update, two ClsKousin
' recalculations and Data_Set inside one transaction on a single connection. The shared gupdchk
' array carries the row tokens: index 2 is the value the row must still hold and index 0 is the
' value written. Clearing the return button's OnClientClick after a successful save decides
' whether the return handler logs normally or deletes the year's rows from JISY09F21A and
' JISY09F22A.
Partial Public Class J08022F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Redirect target on leaving the page; an empty value falls back to JMENU1.aspx.
    ''' </summary>
    Dim gmenu As String

#Region "UPDATE文"
    ''' <summary>
    ''' Each Decimal.Parse throws FormatException on empty or non-numeric text, so the inputs must
    ''' be validated before this runs; under a culture with comma group separators, "1,234" becomes
    ''' 1234.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim s As String = ""
        s &= "UPDATE JISY09F22A SET "
        s &= " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        s &= ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        s &= ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        s &= ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        s &= ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        s &= ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        s &= ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        s &= ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        s &= ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        s &= ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        s &= ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        s &= ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        s &= ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        s &= ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        s &= ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        s &= ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        s &= ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        s &= ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        s &= ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        s &= ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        s &= ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        s &= ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        s &= ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        s &= ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        s &= ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        s &= ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        s &= ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        s &= ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        s &= ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        s &= ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        s &= ",J4509 =  " & Decimal.Parse(J4509.Text).ToString
        ' UPDCHK gets the new token gupdchk(0) only when the row still holds gupdchk(2), so a row
        ' changed by another session matches nothing and keeps its values.
        s &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' The HCD range check means rows with HCD outside 300 to 887 are never updated here.
        s &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887"
        s &= " AND UPDCHK = '" & gupdchk(2) & "'"
        s &= " AND DIV = 0;"

        Return s
    End Function
#End Region

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        'オブジェクトの作成
        Dim db As New OdbcDbIf
        ' Copies of the tokens, taken before the transaction, so the catch block can restore them.
        Dim upd_chk() As String = {String.Empty, String.Empty, String.Empty}
        'メソッド名を取得
        Dim pModuleName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        If Gamen_Check() = True Then
            '登録実行

            '排他処理
            upd_chk(0) = gupdchk(0)
            upd_chk(1) = gupdchk(1)
            upd_chk(2) = gupdchk(2)

            Try

                'データベースへ接続(トランザクション開始)
                db.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)
                ' Every later write uses this db, so a rollback also undoes the ClsKousin and
                ' Data_Set work.
                db.BeginTransaction()


                Data_Update(db)



                ' ClsKousin shares the open transaction and needs the three keys set before
                ' J08022F更1 and J08022F更2 run.
                Dim cls As New ClsKousin(db)

                'グローバル変数の値を設定
                cls.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                cls.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cls.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                '更新
                cls.J08022F更1(0)
                cls.J08022F更2(0)


                Data_Set(db)


                db.CommitTransaction()
                '戻るボタンのクライアント側クリック処理を解除
                戻るボタン.OnClientClick = ""

                JMsgBox("データ登録", "入力したデータを登録しました。")
                '戻るボタンにフォーカスをセット
                戻るボタン.Focus()

            Catch ex As Exception

                ' After a failure the new token is emptied and indexes 1 and 2 are restored, then
                ' stored back in Session("UpdChk").
                gupdchk(0) = String.Empty
                gupdchk(1) = upd_chk(1)
                gupdchk(2) = upd_chk(2)
                Session("UpdChk") = gupdchk
                db.RollbackTransaction()

                Dim pHost As String = HttpContext.Current.Request.UserHostAddress
                Dim pBrowser As String = Request.Browser.Browser & Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, pHost, pBrowser, guserid, "J08022F画", pModuleName, ex.Source, ex.Message))

                JMsgBox(pModuleName, ex.Message)

            Finally

                db.Disconnect()

            End Try


        End If


    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The PDF name comes from the year of gﾈﾝﾄﾞ; for a date in 2020 it opens
        ' PDF/J080202F_2020.pdf.
        Window_Open("PDF/J080202F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When gLock is 1, the page leaves at once: Response.Redirect(url) ends the response, so
        ' nothing is logged or deleted.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' A non-empty OnClientClick means no registration succeeded on this visit, so the else
        ' branch treats leaving as a cancellation.
        If 戻るボタン.OnClientClick = "" Then
            Dim mj As New ClsJan
            mj.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－２（２）附表", "")
        Else
            Dim db As New OdbcDbIf
            Dim sql As String

            sql = "Delete From JISY09F21A Where NENDO ='" & gﾈﾝﾄﾞ & "'  And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql &= "Delete From JISY09F22A Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            'FLG60が0なら削除を実行
            If cm.Refer2("実績有無表", "FLG60", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                'データベースへ接続
                db.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)
                Try
                    db.ExecuteSql5(sql, -1)
                    'データベース接続解除
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－２（２）附表（キャンセル）", "")
        End If


        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' A random key from 0 to 99998, padded as in Key00042, lets repeated opens register
        ' separate scripts, because a repeated key is ignored.
        Dim keyNo As Integer = New Random().Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & keyNo.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Removing CR, LF and quotes keeps pMsg2 inside the single-quoted alert literal.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The fixed key Mess1 means only the first message registered in a request is shown.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
