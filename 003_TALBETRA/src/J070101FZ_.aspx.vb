' Edits one row of JISY08F122Z, keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, from the page's
' text boxes, and recalculates dependent totals. Registering runs Gamen_Check, then one
' transaction that does Data_Update, the two ClsKousin recalculations and Data_Set before
' committing; any failure rolls the transaction back and restores the update-check array and the
' back button's client script. The back button's OnClientClick doubles as a saved marker: empty
' means the data was saved, otherwise leaving may delete the draft rows in JISY08F121Z and
' JISY08F122Z. Every exit redirects to gmenu, or to JMENU1.aspx when gmenu is empty.
Partial Public Class J07011FZ画
    Inherits System.Web.UI.Page

    Private guserid As String
    ''' <summary>
    ''' Used unquoted as the numeric TCD key in every SQL string built here.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Concatenated into SQL with VB's default Date-to-String conversion, and formatted as "yyyy"
    ''' for the specification PDF path.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date                           ' 年度
    Private gmenu As String
    Dim pm As ClsCommon.Param_Struct

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' Each Decimal.Parse throws on an empty or non-numeric box, so the whole string fails before
    ''' any SQL runs. Groups 1 and 2 set nine columns each (x501–x506, x311, x508, x509), while
    ''' groups 3 and 4 set seven, with no x311 or x506.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim sel As String = ""

        sel = sel & "UPDATE JISY08F122Z SET "

        sel = sel & " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        sel = sel & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        sel = sel & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        sel = sel & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        sel = sel & ",J1311 =  " & Decimal.Parse(J1311.Text).ToString
        sel = sel & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        sel = sel & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        sel = sel & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        sel = sel & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        sel = sel & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        sel = sel & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        sel = sel & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        sel = sel & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        sel = sel & ",J2311 =  " & Decimal.Parse(J2311.Text).ToString
        sel = sel & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        sel = sel & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        sel = sel & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        sel = sel & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        sel = sel & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        sel = sel & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        sel = sel & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        sel = sel & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        sel = sel & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        sel = sel & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        sel = sel & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        sel = sel & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        sel = sel & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        sel = sel & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        sel = sel & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        sel = sel & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        sel = sel & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        sel = sel & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        sel = sel & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString
        ' The row gets gupdchk(0) as its new UPDCHK, but only if its stored UPDCHK still equals
        ' gupdchk(2) (see the WHERE below); otherwise no row changes.
        sel = sel & ",UPDCHK = '" & gupdchk(0) & "'"
        sel = sel & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sel = sel & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sel = sel & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Combined with the HCD equality above, an insurer number outside 1–299 (for example 300)
        ' matches no row.
        sel = sel & "  and   HCD between 001 and 299"
        sel = sel & " AND UPDCHK = '" & gupdchk(2) & "'"
        sel = sel & " AND DIV = 0;"

        Return sel
    End Function

    '************************************************************************************************
    '　処理概要：「チェックボタン」押下時（チェック処理）
    '************************************************************************************************
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        ' Only validates; nothing is written to the database here.
        Data_Check()

    End Sub

    '************************************************************************************************
    '　処理概要：「登録ボタン」押下時
    '************************************************************************************************
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click

        Dim cn As OdbcDbIf = New OdbcDbIf
        Dim bkUpdChk(2) As String
        bkUpdChk(0) = String.Empty
        bkUpdChk(1) = String.Empty
        bkUpdChk(2) = String.Empty
        ' Kept so the Catch block can put the back button's original client script back.
        Dim bkClick As String = 戻るボタン.OnClientClick

        ' Used as the page-method name in the error log and as the alert title.
        Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        '画面間のクリアチェックOK
        If Gamen_Check() = True Then
            '更新前のデータ取得
            bkUpdChk(0) = gupdchk(0)
            ' Copies taken before the Try so the Catch can restore entries 1 and 2 of gupdchk.
            bkUpdChk(1) = gupdchk(1)
            bkUpdChk(2) = gupdchk(2)

            Try
                'データベース接続
                cn.Connect("kokuho", "kokuho", "kokuho", -1)

                'トランザクション開始・・・・【1】
                cn.BeginTransaction()

                'データを更新する
                Data_Update(cn)

                '戻るボタンを操作可に戻す
                戻るボタン.OnClientClick = ""

                'すべての試算表を更新する
                Dim kh As ClsKousin = New ClsKousin(cn)
                ' Clearing 戻るボタン.OnClientClick just above marks the data as saved, and 戻る reads
                ' that mark. The Catch block restores it, so after a failed save 戻る still
                ' deletes the draft rows.
                kh.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ                           '処理年度
                ' ClsKousin shares cn, so its recalculations commit or roll back together with
                ' Data_Update.
                kh.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    '導入都道府県番号
                kh.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ        '保健者番号
                kh.J07011FZ更1(0)        ' 一般分（実績報告）
                kh.J07011FZ更2(0)        ' 8割軽減・実績報告（1回目）

                'データを再設定する
                Data_Set(cn)

                'トランザクション終了・・・・【2】
                cn.CommitTransaction()

                'メッセージ
                JMsgBox("データ登録", "入力したデータを登録しました。")

                戻るボタン.Focus()

            Catch ex As Exception

                '更新チェックに更新済みをセット
                gupdchk(0) = String.Empty
                ' Entry 0 is cleared and entries 1 and 2 restored, and the array is written back
                ' to Session("UpdChk") before the rollback.
                gupdchk(1) = bkUpdChk(1)
                gupdchk(2) = bkUpdChk(2)
                Session("UpdChk") = gupdchk
                戻るボタン.OnClientClick = bkClick

                'ROLLBACK
                cn.RollbackTransaction()
                'エラーログの作成
                Dim userHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
                ' Browser name and version are joined with no separator for the log line.
                Dim browserInfo As String = Request.Browser.Browser + Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHostAddress, browserInfo, guserid, "J07011FZ画", METHOD_NAME, ex.Source, ex.Message))

                ' The exception message becomes the alert text; JMsgBox strips quotes and line
                ' breaks from it.
                JMsgBox(METHOD_NAME, ex.Message)
            Finally
                'データベース切断
                cn.Disconnect()
            End Try
        End If
    End Sub

    '************************************************************************************************
    '　処理概要：「仕様ボタン」押下時
    '************************************************************************************************
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        ' Yields "PDF/J070101FZ_<yyyy>.pdf", so each year needs its own PDF file.
        Dim sPath As String = "PDF/J070101FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf"
        Window_Open(sPath, "計算式表示")
    End Sub

    '************************************************************************************************
    '　処理概要：「戻るボタン」押下時
    '************************************************************************************************
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        'ロックされていた場合
        If pm.gLock = 1 Then
            ' Response.Redirect ends the response by default, so a locked page never reaches the
            ' save or delete logic below.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        '「戻るボタン」に二重登録チェックが掛かっているかチェック
        If 戻るボタン.OnClientClick = "" Then
            ' Reached only after a successful save cleared OnClientClick; 1 and 299 match the HCD
            ' bounds used in Sql_Update_Set_02.
            Dim js As ClsJan = New ClsJan
            js.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（１）附表続紙", "")
        Else
            Dim ConI As New OdbcDbIf
            Dim sSele As String

            ' Both DELETEs are sent as one batch in a single ExecuteSql5 call, and no transaction
            ' is opened around them.
            sSele = "Delete From JISY08F121Z Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSele &= "Delete From JISY08F122Z Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            If cm.Refer2("実績有無表", "FLG314", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                '実績報告フラグが0の場合は集計テーブルを削除する（実績報告フラグは全部を更新した後に立つため） 
                Try
                    ConI.Connect("kokuho", "kokuho", "kokuho", -1)
                    ConI.ExecuteSql5(sSele, -1)
                Finally
                    ' Runs even when ExecuteSql5 throws; the exception still propagates, so the
                    ' cancel log and the redirect below are skipped.
                    ConI.Disconnect()
                    ConI.Dispose()
                End Try
            End If

            ' Written whether or not the delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（１）附表続紙（キャンセル）", "")
        End If

        ' Same redirect target rule as the locked branch.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    '************************************************************************************************
    'サブルーチン名：Window_Open
    '
    '機能　　　　　：印刷プレビュー画面のオープン
    '************************************************************************************************
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim rnd As Random = New System.Random()
        ' Next(99999) returns 0 to 99998, padded to five digits, for example 42 becomes
        ' "Key00042". A different key lets several windows be opened in one response, since a
        ' repeated type and key pair is registered only once.
        Dim rtn As Integer = rnd.Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rtn.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    '************************************************************************************************
    'サブルーチン名：JMsgBox
    '
    '機能　　　　　：メッセージを表示するｼｽﾃﾑダイアログ
    '引数　　　　　：p_Msg1 : ダイアログのタイトル
    '　　　　　　　：p_Msg2 : 表示するメッセージ
    '************************************************************************************************
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        'ｼｽﾃﾑダイアログを表示(OKのみ)
        pMsg2 = pMsg2.Replace(vbCr, "")
        ' CR, LF, single and double quotes are removed so the text fits inside the single-quoted
        ' alert literal, for example "It's" becomes "Its".
        pMsg2 = pMsg2.Replace(vbLf, "")
        pMsg2 = pMsg2.Replace("'", "")
        pMsg2 = pMsg2.Replace("""", "")
        ' The fixed key "Mess1" means only the first JMsgBox call in a request is emitted; later
        ' calls with the same type and key are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
