' Code-behind for an entry page that saves the numeric text boxes into one JISY061 row and then
' sends the user back to a menu. The register handler validates with Gamen_Check, opens a
' transaction, calls Data_Update, has ClsKousin write with the same keys, calls Data_Set, and
' commits only if all of these succeed. The row's key comes from the gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ fields, and gupdchk carries the UPDCHK tokens shared with Session("UpdChk"). The
' back handler either logs and leaves, or deletes the row as a cancel before it redirects.
Partial Public Class J0501H画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' User id written into the error log and the Log_Put calls.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' The UPDATE and DELETE text embeds this Date through VB's implicit string conversion, and the
    ''' spec PDF name uses its "yyyy" form.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Return target, and an empty value falls back to JMENU1.aspx.
    ''' </summary>
    Dim gmenu As String

#Region "Sub、Function"
    ''' <summary>
    ''' 更新用ＳＱＬ文
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_01() As String
        ' Decimal.Parse throws FormatException on blank or non-numeric text, so every box must
        ' hold a number before this runs. The default Number style accepts a sign, a decimal
        ' point, group separators and surrounding spaces, so " 1,234 " is written as 1234.
        Dim sql As String = "UPDATE JISY061 SET "

        sql &= " J0011 =  " & Decimal.Parse(J0011.Text).ToString
        sql &= ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        sql &= ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        sql &= ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        sql &= ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        sql &= ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        sql &= ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        sql &= ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        sql &= ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        sql &= ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        sql &= ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        sql &= ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        sql &= ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        sql &= ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        sql &= ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        sql &= ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        sql &= ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        sql &= ",J0066 =  " & Decimal.Parse(J0066.Text).ToString
        sql &= ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        sql &= ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        sql &= ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        sql &= ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        sql &= ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        sql &= ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        sql &= ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        sql &= ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        sql &= ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        sql &= ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        sql &= ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        sql &= ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        sql &= ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        sql &= ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        sql &= ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        sql &= ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        sql &= ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        sql &= ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        sql &= ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        sql &= ",J0114 =  " & Decimal.Parse(J0114.Text).ToString
        sql &= ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        sql &= ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        sql &= ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        sql &= ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        sql &= ",J0124 =  " & Decimal.Parse(J0124.Text).ToString
        sql &= ",J0125 =  " & Decimal.Parse(J0125.Text).ToString
        sql &= ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        sql &= ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        sql &= ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        sql &= ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        sql &= ",J0153 =  " & Decimal.Parse(J0153.Text).ToString
        sql &= ",J0154 =  " & Decimal.Parse(J0154.Text).ToString
        sql &= ",J0155 =  " & Decimal.Parse(J0155.Text).ToString
        sql &= ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        sql &= ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        sql &= ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        sql &= ",J0164 =  " & Decimal.Parse(J0164.Text).ToString
        sql &= ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        sql &= ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        sql &= ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        sql &= ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        sql &= ",J0174 =  " & Decimal.Parse(J0174.Text).ToString
        sql &= ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        sql &= ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        sql &= ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        sql &= ",J0183 =  " & Decimal.Parse(J0183.Text).ToString
        sql &= ",J0184 =  " & Decimal.Parse(J0184.Text).ToString
        sql &= ",J0185 =  " & Decimal.Parse(J0185.Text).ToString
        sql &= ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        sql &= ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        sql &= ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        sql &= ",J0194 =  " & Decimal.Parse(J0194.Text).ToString
        sql &= ",J0195 =  " & Decimal.Parse(J0195.Text).ToString
        sql &= ",J0201 =  " & Decimal.Parse(J0201.Text).ToString
        sql &= ",J0202 =  " & Decimal.Parse(J0202.Text).ToString
        sql &= ",J0203 =  " & Decimal.Parse(J0203.Text).ToString
        sql &= ",J0204 =  " & Decimal.Parse(J0204.Text).ToString
        sql &= ",J0205 =  " & Decimal.Parse(J0205.Text).ToString
        ' Stamps the row with the new token gupdchk(0). Together with the where clause ending in
        ' gupdchk(1), this means the UPDATE only touches a row that still carries the token read
        ' earlier.
        sql &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' The row must also fall in HCD 300 to 887 with DIV 1, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 250 updates
        ' nothing, even though the other keys match.
        sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
                " and  HCD between 300 and 887 " &
                " and  DIV = 01"

        ' If another save has already replaced UPDCHK, this condition matches no row and the
        ' statement changes nothing.
        sql &= " AND UPDCHK = '" & gupdchk(1) & "';"

        Return sql
    End Function

#End Region

#Region "チェック"
    ''' <summary>
    ''' フォームのテキストボックスデータをチェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
        '表示項目チェック処理
        Data_Check()
    End Sub
#End Region

#Region "OnClick処理"
    ''' <summary>
    ''' 登録確認
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        Dim dbHelper As New OdbcDbIf
        ' Holds the three tokens as they were before the attempt, so the Catch can put them back.
        Dim updchk_bak() As String = {String.Empty, String.Empty, String.Empty}
        Dim Method As String = System.Reflection.MethodBase.GetCurrentMethod().Name 'Current MethodName

        '画面項目チェック処理
        If Gamen_Check() = False Then Exit Sub

        updchk_bak(0) = gupdchk(0)
        updchk_bak(1) = gupdchk(1)
        updchk_bak(2) = gupdchk(2)
        Try
            ' Data_Update, ClsKousin and Data_Set all receive this one dbHelper, which opens its
            ' transaction here.
            dbHelper.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            dbHelper.BeginTransaction()

            'データ更新処理
            Data_Update(dbHelper)

            '実績有無表データ書き込み

            Dim cKousin As New ClsKousin(dbHelper)
            ' Passes the same keys to ClsKousin before J0501H更 is called.
            cKousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            cKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            cKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            cKousin.J0501H更(0)


            'データ表示処理
            Data_Set(dbHelper)

            ' Commit comes only after Data_Set has returned, so an exception in any earlier step
            ' rolls back everything done in this handler.
            dbHelper.CommitTransaction()
            戻るボタン.OnClientClick = ""
            ' Clearing OnClientClick just before this, and only after the commit, is what routes
            ' the back handler to its non-cancel branch.
            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()

        Catch ex As Exception
            ' Drops the new token and restores the old ones, then stores them in Session, so a
            ' retry compares against the UPDCHK value the row still holds after the rollback.
            gupdchk(0) = String.Empty
            gupdchk(1) = updchk_bak(1)
            gupdchk(2) = updchk_bak(2)
            Session("UpdChk") = gupdchk
            dbHelper.RollbackTransaction()
            Dim strIP = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser = Request.Browser.Browser & Request.Browser.Version
            ' Records IP, browser, user, page, method and exception details, then shows the
            ' message to the user.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIP, strBrowser, guserid, "J0501H画", Method, ex.Source, ex.Message))
            JMsgBox(Method, ex.Message)
        Finally
            ' Runs on success and on failure alike.
            dbHelper.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' 仕様ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF is picked by the year of gﾈﾝﾄﾞ, so a year N opens "PDF/J050100H_N.pdf" in a
        ' window titled 計算式表示.
        Window_Open("PDF/J050100H_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' 戻るボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        '施設・保険者選択リストへ
        If pm.gLock = 1 Then
            ' When pm.gLock is 1, Response.Redirect ends the request here, so neither the logging
            ' nor the delete below runs.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")  '入力選択メニュー
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty value means the register handler cleared it after a commit. Any other value
        ' takes the cancel path.
        If 戻るボタン.OnClientClick = "" Then
            Dim cJan As New ClsJan
            ' The last two arguments are the same 300 to 887 range that the update restricts HCD
            ' to.
            cJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式５－１（補助）", "")
        Else
            Dim dbHelper As New OdbcDbIf
            Dim sql As String
            ' Unlike the update, this delete has no HCD range check and no UPDCHK check.
            sql = "Delete From JISY061 " &
                  "Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 1  " &
                  "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The row is deleted only when cm.Refer2, called with these keys against 実績有無表 and
            ' FLG70, returns 0. Otherwise the cancel is only logged.
            If cm.Refer2("実績有無表", "FLG70", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                dbHelper.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                ' Try without Catch: a delete error still disconnects and disposes, but it then
                ' propagates, so the redirect below is not reached.
                Try
                    dbHelper.ExecuteSql5(sql, -1)
                Finally
                    dbHelper.Disconnect()
                    dbHelper.Dispose()
                End Try
            End If
            ' The cancel entry is written whether or not the delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式５－１（補助）（キャンセル）", "")
        End If
        ' Reached on both branches, and it uses the same fallback as the gLock case.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")  '入力選択メニュー
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

#End Region

#Region "Function"
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim scriptKey As String
        Dim sc As String  'スクリプト
        Dim rnd As New Random()

        ' Random.Next(99999) gives 0 to 99998, so 42 becomes "Key00042". A varying key keeps a
        ' second call in the same response from being dropped as a duplicate registration.
        scriptKey = "Key" & rnd.Next(99999).ToString("00000")
        ' The page path and title are placed inside single-quoted JavaScript, so neither may
        ' contain a quote.
        sc = "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        ClientScript.RegisterStartupScript(Me.GetType(), scriptKey, "<script type='text/javascript'>" & sc & "</script>")
    End Sub

    ''' <summary>
    ''' メッセージボックス
    ''' </summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote characters are removed from pMsg2, so a multi-line exception text
        ' such as "a'b" + vbCrLf + "c" becomes "abc" inside the alert literal.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is fixed to "Mess1", and a second registration with the same type and key is
        ' ignored, so only the first message in a response is shown.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1",
                                               "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

#End Region

End Class
