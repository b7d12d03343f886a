' Edits one row of JISY0912A, keyed by year, prefecture code and insurer code, from the page's
' numeric text boxes. The register button validates the screen and then, in one transaction,
' rewrites the row, runs ClsKousin's follow-up update and reloads the data; on failure it rolls
' back and restores the session's update-check tokens. The UPDATE writes gupdchk(0) as the new
' UPDCHK and matches only when the stored UPDCHK equals gupdchk(1), so a row whose token has
' changed is not touched. The back button either refreshes the check-control table or deletes the
' row on cancel, then redirects to the previous menu.
Imports TALBETRA.OdbcDbIf
Imports TALBETRA.ClsCommon

Partial Public Class J08022画
    Inherits System.Web.UI.Page

    'ログインID
    Dim guserid As String
    '都道府県コード
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    '保健者コード
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    '年度
    Dim gﾈﾝﾄﾞ As Date
    '前画面ＩＤ
    Dim gmenu As String
    'データチェック制御用トランザクションファイル

    Private Function Sql_Update_Set_01() As String

        ' Builds one UPDATE from every text box, with no error handling of its own. Each value
        ' goes through Decimal.Parse, so an empty or non-numeric box throws FormatException before
        ' any SQL exists. Parse accepts thousands separators and ToString drops them, so "1,234"
        ' is written as 1234.
        Dim sSql As String = "UPDATE JISY0912A SET "
        sSql += " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        sSql += ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        sSql += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        sSql += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        sSql += ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        sSql += ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        sSql += ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        sSql += ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        sSql += ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        sSql += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        sSql += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        sSql += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        sSql += ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        sSql += ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        sSql += ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        sSql += ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        sSql += ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        sSql += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        sSql += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        sSql += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        sSql += ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        sSql += ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        sSql += ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        sSql += ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        sSql += ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        sSql += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        sSql += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        sSql += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        sSql += ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        sSql += ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        sSql += ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        sSql += ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        sSql += ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        sSql += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        sSql += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        sSql += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        sSql += ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        sSql += ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        sSql += ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        sSql += ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        sSql += ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        sSql += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        sSql += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        sSql += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        sSql += ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        sSql += ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        sSql += ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        sSql += ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        sSql += ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        sSql += ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        sSql += ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        sSql += ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        sSql += ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        sSql += ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        sSql += ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        sSql += ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        sSql += ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        sSql += ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        sSql += ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        sSql += ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        sSql += ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        sSql += ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        sSql += ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        sSql += ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        sSql += ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        sSql += ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        sSql += ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        sSql += ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        sSql += ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        sSql += ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        sSql += ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        sSql += ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        sSql += ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        sSql += ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        sSql += ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        sSql += ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        sSql += ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        sSql += ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        sSql += ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        sSql += ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        sSql += ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        sSql += ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        sSql += ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        sSql += ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        sSql += ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        sSql += ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        sSql += ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        sSql += ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        sSql += ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        sSql += ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        sSql += ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        sSql += ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        sSql += ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        sSql += ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        sSql += ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        sSql += ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        sSql += ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        sSql += ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        sSql += ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        sSql += ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        sSql += ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        sSql += ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        sSql += ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        sSql += ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        sSql += ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        sSql += ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        sSql += ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        sSql += ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        sSql += ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        sSql += ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        sSql += ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        sSql += ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        sSql += ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        sSql += ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        sSql += ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        sSql += ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        sSql += ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        sSql += ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        sSql += ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        ' The new token is written in the same statement that checks the old one, so the check and
        ' the token change happen together.
        sSql += ",UPDCHK = '" & gupdchk(0) & "'"
        ' Besides the year, prefecture and insurer key, HCD must lie between 300 and 887. With an
        ' insurer code outside that range, for example 200, the statement matches no row.
        sSql += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & " HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & " and " & " HCD between 300 and 887"
        ' The stored UPDCHK must equal gupdchk(1). If another save has replaced it, zero rows are
        ' updated.
        sSql += " AND UPDCHK = '" & gupdchk(1) & "';"

        Return sSql
    End Function

    ''' <summary>
    ''' データチェックボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Only delegates to Data_Check; nothing is written here.
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' Order: screen check, token snapshot, connect, transaction, row update, ClsKousin update,
    ''' reload, commit. Every write sits between BeginTransaction and CommitTransaction.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim db As New OdbcDbIf
        Dim backUpChk() As String = {String.Empty, String.Empty, String.Empty}
        Dim Method As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        '画面のエラーチェック
        If Gamen_Check() = False Then
            ' Validation failure exits before the Try, so no connection is opened and Finally is
            ' not reached.
            Exit Sub
        End If

        ' Copies all three session tokens before the update can change them, so the Catch can put
        ' elements 1 and 2 back.
        backUpChk(0) = gupdchk(0)
        backUpChk(1) = gupdchk(1)
        backUpChk(2) = gupdchk(2)

        Try

            ' Connecting inside the Try means the Finally disconnect also runs when the connection
            ' or anything later throws.
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            '-- 更新処理
            ' 登録処理については途中でキャンセルされることを想定していないため,"BeginTrans"/"CommitTrans"/"RollbackTrans"の間に入れる
            db.BeginTransaction()
            'トランザクション開始
            Call Data_Update(db)

            ' ClsKousin receives the same db object, so its update joins this transaction and is
            ' rolled back with it. The three key fields must be copied before J08022更 is called.
            Dim kousinClass As New ClsKousin(db)
            kousinClass.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
            kousinClass.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kousinClass.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kousinClass.J08022更(0)

            'データセット処理
            Call Data_Set(db)
            ' Commit happens only after the update, the follow-up and the reload have all
            ' succeeded. Clearing OnClientClick afterwards marks the page as registered, so the
            ' back button takes its non-delete branch.
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' The confirmation is shown only on the success path; failures show the exception
            ' message instead.
            Call JMsgBox("データ登録", "入力したデータを登録しました。")

            '戻るボタンにフォーカスを設定
            戻るボタン.Focus()

        Catch ex As Exception         'エラー発生時処理
            ' Element 0 is cleared rather than restored, elements 1 and 2 get their pre-click
            ' values, and the array is stored back in Session("UpdChk") so a retry starts from
            ' those tokens.
            gupdchk(0) = String.Empty
            gupdchk(1) = backUpChk(1)
            gupdchk(2) = backUpChk(2)
            Session("UpdChk") = gupdchk

            ' Undoes both this page's update and ClsKousin's changes, because both ran on this
            ' connection's transaction.
            db.RollbackTransaction()

            ' Client address, browser name plus version, user id, page and method name go into the
            ' error log line, and the same message is shown to the user.
            Dim ipAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim UserAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAddress, UserAgent, guserid, "J08022画", Method, ex.Source, ex.Message))
            Call JMsgBox(Method, ex.Message)
        Finally
            ' Runs after both commit and rollback, so the connection is never left open by this
            ' handler once the Try is entered.
            db.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the specification PDF in a new window without a postback to the database.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The file name takes the four-digit year of gﾈﾝﾄﾞ, so a year yyyy opens
        ' PDF/J080202_yyyy.pdf.
        Call Window_Open("PDF/J080202_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' The result depends on pm.gLock and on whether a successful registration cleared
    ''' OnClientClick.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        Dim sql As String
        Dim jn As ClsJan
        '20200316080000 追加 実績報告状況対応 start
        '実態(システム担当者)がシステムメニューで「実績報告状況」を「未承認」に戻した場合
        '遷移元へは戻らず、自メニューへ(補助保険者分を行っている際に全体で行った場合は遷移元へ戻る)
        If pm.gLock = 1 Then
            ' When gLock is 1 the page leaves at once. Response.Redirect(String) ends the
            ' response, so no table refresh, delete or log happens.
            If Me.gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(Me.gmenu)
            End If
        End If
        '20200316080000 追加 実績報告状況対応 end
        If 戻るボタン.OnClientClick = "" Then
            ' Registered branch: refreshes the check-control table for this key with the 300–887
            ' insurer range and logs a normal input entry.
            jn = New ClsJan
            jn.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887) 'データチェック制御用テーブル更新
            cm.Log_Put(Me.guserid, Me.gﾈﾝﾄﾞ, Me.gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－２（２）", "")
        Else
            Dim ocDbIf As New OdbcDbIf
            ' Cancel branch: the row for this key is deleted only when Refer2 on FLG61 of 実績有無表
            ' returns 0 for the same key; otherwise the row stays.
            sql = "Delete From JISY0912A Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            If cm.Refer2("実績有無表", "FLG61", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ocDbIf.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                Try
                    ' Finally disconnects and disposes even if the delete throws. The exception
                    ' still propagates, so the cancel log and the redirect below are skipped.
                    ocDbIf.ExecuteSql5(sql, -1)
                Finally
                    ocDbIf.Disconnect()
                    ocDbIf.Dispose()
                End Try
            End If
            ' The cancel log entry is written whether or not the delete ran.
            cm.Log_Put(Me.guserid, Me.gﾈﾝﾄﾞ, Me.gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－２（２）（キャンセル）", "")
        End If
        ' An empty gmenu sends the user to JMENU1.aspx; otherwise the stored previous page is
        ' used.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' RegisterStartupScript ignores a second script with the same type and key, so each call uses
    ''' a random key. Next(99999) gives 0 to 99998, formatted to five digits, for example 42 becomes
    ''' Key00042; two equal draws in one request would drop the second window.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim Rnd As New Random
        Dim sKey As Integer = Rnd.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & sKey.ToString("00000"),
                                  "<script type='text/javascript'>" &
                                   "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0," &
                                   "resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Removes CR, LF, single and double quotes from the second message so it cannot end the
        ' JavaScript string literal. For example, it's "x" becomes its x.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' The fixed key Mess1 means only the first message registered in a request is emitted;
        ' later calls in the same request are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 + "\n" + pMsg2 & "'); </script>")
    End Sub

End Class
