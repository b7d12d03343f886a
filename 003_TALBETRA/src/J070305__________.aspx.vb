' Code-behind for an entry page that saves its numeric text boxes into one JISY0823 row, keyed by
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and guards the row with an UPDCHK stamp taken from the
' shared gupdchk array. Registering runs Gamen_Check, then Data_Update, ClsKousin.J07035更(0) and
' Data_Set on one ODBC connection inside one transaction. If any of them fails, it rolls back,
' restores gupdchk and writes it to the session. The return button uses 戻るボタン.OnClientClick as a
' marker. It is cleared only after a successful register, and while it is still set, leaving the
' page may delete the row. Messages and pop-up windows reach the browser as registered client
' scripts.
Partial Public Class J07035画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each text box goes through Decimal.Parse, so empty or non-numeric text throws
    ''' FormatException and no statement is returned. Grouped input is normalised: under a culture
    ''' whose group separator is a comma, "1,234" parses to 1234 and is written back as 1234. The
    ''' values go into the SQL unquoted, as numbers.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Dim sql As String

        sql = "UPDATE JISY0823 SET "

        sql = sql & " J0001 =  " & Decimal.Parse(J0001.Text).ToString()
        sql = sql & ",J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        sql = sql & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString()
        sql = sql & ",J0013 =  " & Decimal.Parse(J0013.Text).ToString()
        sql = sql & ",J0015 =  " & Decimal.Parse(J0015.Text).ToString()
        sql = sql & ",J0016 =  " & Decimal.Parse(J0016.Text).ToString()
        sql = sql & ",J0017 =  " & Decimal.Parse(J0017.Text).ToString()
        sql = sql & ",J0018 =  " & Decimal.Parse(J0018.Text).ToString()
        sql = sql & ",J0019 =  " & Decimal.Parse(J0019.Text).ToString()
        sql = sql & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString()
        sql = sql & ",J0022 =  " & Decimal.Parse(J0022.Text).ToString()
        sql = sql & ",J0023 =  " & Decimal.Parse(J0023.Text).ToString()
        sql = sql & ",J0025 =  " & Decimal.Parse(J0025.Text).ToString()
        sql = sql & ",J0026 =  " & Decimal.Parse(J0026.Text).ToString()
        sql = sql & ",J0027 =  " & Decimal.Parse(J0027.Text).ToString()
        sql = sql & ",J0028 =  " & Decimal.Parse(J0028.Text).ToString()
        sql = sql & ",J0029 =  " & Decimal.Parse(J0029.Text).ToString()
        sql = sql & ",J0031 =  " & Decimal.Parse(J0031.Text).ToString()
        sql = sql & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString()
        sql = sql & ",J0033 =  " & Decimal.Parse(J0033.Text).ToString()
        sql = sql & ",J0035 =  " & Decimal.Parse(J0035.Text).ToString()
        sql = sql & ",J0036 =  " & Decimal.Parse(J0036.Text).ToString()
        sql = sql & ",J0037 =  " & Decimal.Parse(J0037.Text).ToString()
        sql = sql & ",J0038 =  " & Decimal.Parse(J0038.Text).ToString()
        sql = sql & ",J0039 =  " & Decimal.Parse(J0039.Text).ToString()
        sql = sql & ",J0041 =  " & Decimal.Parse(J0041.Text).ToString()
        sql = sql & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString()
        sql = sql & ",J0043 =  " & Decimal.Parse(J0043.Text).ToString()
        sql = sql & ",J0045 =  " & Decimal.Parse(J0045.Text).ToString()
        sql = sql & ",J0046 =  " & Decimal.Parse(J0046.Text).ToString()
        sql = sql & ",J0047 =  " & Decimal.Parse(J0047.Text).ToString()
        sql = sql & ",J0048 =  " & Decimal.Parse(J0048.Text).ToString()
        sql = sql & ",J0049 =  " & Decimal.Parse(J0049.Text).ToString()
        sql = sql & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString()
        sql = sql & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString()
        sql = sql & ",J0053 =  " & Decimal.Parse(J0053.Text).ToString()
        sql = sql & ",J0055 =  " & Decimal.Parse(J0055.Text).ToString()
        sql = sql & ",J0056 =  " & Decimal.Parse(J0056.Text).ToString()
        sql = sql & ",J0057 =  " & Decimal.Parse(J0057.Text).ToString()
        sql = sql & ",J0058 =  " & Decimal.Parse(J0058.Text).ToString()
        sql = sql & ",J0059 =  " & Decimal.Parse(J0059.Text).ToString()
        sql = sql & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString()
        sql = sql & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString()
        sql = sql & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString()
        sql = sql & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString()
        sql = sql & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString()
        sql = sql & ",J0075 =  " & Decimal.Parse(J0075.Text).ToString()
        sql = sql & ",J0076 =  " & Decimal.Parse(J0076.Text).ToString()
        sql = sql & ",J0078 =  " & Decimal.Parse(J0078.Text).ToString()
        sql = sql & ",J0079 =  " & Decimal.Parse(J0079.Text).ToString()
        sql = sql & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString()
        sql = sql & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString()
        sql = sql & ",J0083 =  " & Decimal.Parse(J0083.Text).ToString()
        sql = sql & ",J0085 =  " & Decimal.Parse(J0085.Text).ToString()
        sql = sql & ",J0086 =  " & Decimal.Parse(J0086.Text).ToString()
        sql = sql & ",J0088 =  " & Decimal.Parse(J0088.Text).ToString()
        sql = sql & ",J0089 =  " & Decimal.Parse(J0089.Text).ToString()
        sql = sql & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString()
        sql = sql & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString()
        sql = sql & ",J0093 =  " & Decimal.Parse(J0093.Text).ToString()
        sql = sql & ",J0095 =  " & Decimal.Parse(J0095.Text).ToString()
        sql = sql & ",J0096 =  " & Decimal.Parse(J0096.Text).ToString()
        sql = sql & ",J0098 =  " & Decimal.Parse(J0098.Text).ToString()
        sql = sql & ",J0099 =  " & Decimal.Parse(J0099.Text).ToString()
        sql = sql & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString()
        sql = sql & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString()
        sql = sql & ",J0103 =  " & Decimal.Parse(J0103.Text).ToString()
        sql = sql & ",J0105 =  " & Decimal.Parse(J0105.Text).ToString()
        sql = sql & ",J0106 =  " & Decimal.Parse(J0106.Text).ToString()
        sql = sql & ",J0108 =  " & Decimal.Parse(J0108.Text).ToString()
        sql = sql & ",J0109 =  " & Decimal.Parse(J0109.Text).ToString()
        sql = sql & ",J0111 =  " & Decimal.Parse(J0111.Text).ToString()
        sql = sql & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString()
        sql = sql & ",J0113 =  " & Decimal.Parse(J0113.Text).ToString()
        sql = sql & ",J0115 =  " & Decimal.Parse(J0115.Text).ToString()
        sql = sql & ",J0116 =  " & Decimal.Parse(J0116.Text).ToString()
        sql = sql & ",J0118 =  " & Decimal.Parse(J0118.Text).ToString()
        sql = sql & ",J0119 =  " & Decimal.Parse(J0119.Text).ToString()
        sql = sql & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString()
        sql = sql & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString()
        sql = sql & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString()
        sql = sql & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString()
        sql = sql & ",J0133 =  " & Decimal.Parse(J0133.Text).ToString()
        sql = sql & ",J0135 =  " & Decimal.Parse(J0135.Text).ToString()
        sql = sql & ",J0136 =  " & Decimal.Parse(J0136.Text).ToString()
        sql = sql & ",J0137 =  " & Decimal.Parse(J0137.Text).ToString()
        sql = sql & ",J0138 =  " & Decimal.Parse(J0138.Text).ToString()
        sql = sql & ",J0139 =  " & Decimal.Parse(J0139.Text).ToString()
        sql = sql & ",J0141 =  " & Decimal.Parse(J0141.Text).ToString()
        sql = sql & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString()
        sql = sql & ",J0143 =  " & Decimal.Parse(J0143.Text).ToString()
        sql = sql & ",J0145 =  " & Decimal.Parse(J0145.Text).ToString()
        sql = sql & ",J0146 =  " & Decimal.Parse(J0146.Text).ToString()
        sql = sql & ",J0147 =  " & Decimal.Parse(J0147.Text).ToString()
        sql = sql & ",J0148 =  " & Decimal.Parse(J0148.Text).ToString()
        sql = sql & ",J0149 =  " & Decimal.Parse(J0149.Text).ToString()
        sql = sql & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        sql = sql & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString()
        sql = sql & ",J0161 =  " & Decimal.Parse(J0161.Text).ToString()
        sql = sql & ",J0162 =  " & Decimal.Parse(J0162.Text).ToString()
        sql = sql & ",J0163 =  " & Decimal.Parse(J0163.Text).ToString()
        sql = sql & ",J0165 =  " & Decimal.Parse(J0165.Text).ToString()
        sql = sql & ",J0166 =  " & Decimal.Parse(J0166.Text).ToString()
        sql = sql & ",J0167 =  " & Decimal.Parse(J0167.Text).ToString()
        sql = sql & ",J0168 =  " & Decimal.Parse(J0168.Text).ToString()
        sql = sql & ",J0169 =  " & Decimal.Parse(J0169.Text).ToString()
        sql = sql & ",J0171 =  " & Decimal.Parse(J0171.Text).ToString()
        sql = sql & ",J0172 =  " & Decimal.Parse(J0172.Text).ToString()
        sql = sql & ",J0173 =  " & Decimal.Parse(J0173.Text).ToString()
        sql = sql & ",J0175 =  " & Decimal.Parse(J0175.Text).ToString()
        sql = sql & ",J0176 =  " & Decimal.Parse(J0176.Text).ToString()
        sql = sql & ",J0177 =  " & Decimal.Parse(J0177.Text).ToString()
        sql = sql & ",J0178 =  " & Decimal.Parse(J0178.Text).ToString()
        sql = sql & ",J0179 =  " & Decimal.Parse(J0179.Text).ToString()
        sql = sql & ",J0181 =  " & Decimal.Parse(J0181.Text).ToString()
        sql = sql & ",J0182 =  " & Decimal.Parse(J0182.Text).ToString()
        sql = sql & ",J0191 =  " & Decimal.Parse(J0191.Text).ToString()
        sql = sql & ",J0192 =  " & Decimal.Parse(J0192.Text).ToString()
        sql = sql & ",J0193 =  " & Decimal.Parse(J0193.Text).ToString()

        ' The new stamp gupdchk(0) is written, but the WHERE clause below only matches while
        ' UPDCHK still equals gupdchk(1). If the row was changed since that stamp was read, zero
        ' rows are updated.
        sql = sql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as bare numbers.
        ' The literals 001 and 299 are numeric, so HCD must also lie in 1..299, the same bounds
        ' passed to JS画 in 戻るボタン_Click. An insurer number outside that range matches nothing.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & " and  HCD between 001 and 299"
        sql = sql & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return sql

    End Function


    ''' <summary>
    ''' Only runs Data_Check and opens no connection, so nothing is written here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As System.EventArgs) Handles ﾁｪｯｸボタン.Click

        Call Data_Check()

    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As System.EventArgs) Handles 登録ボタン.Click

        '更新チェックのオブジェクト作成
        Dim Kousin As New OdbcDbIf
        ' Holds a copy of all three gupdchk slots taken before the transaction, so the catch block
        ' can put the previous stamps back.
        Dim UpdChkParam() As String = {String.Empty, String.Empty, String.Empty}            '更新チェック用配列
        Dim errst As String = System.Reflection.MethodBase.GetCurrentMethod.Name        'エラー発生メソッド名

        ' When Gamen_Check returns False, the method stops before connecting, and gupdchk is left
        ' untouched.
        If Not Gamen_Check() Then
            Exit Sub                            'エラーの場合SUBを抜ける！
        End If

        UpdChkParam(0) = gupdchk(0)             '最新更新日時保存
        UpdChkParam(1) = gupdchk(1)             '最終更新前
        UpdChkParam(2) = gupdchk(2)             '最終更新前

        Try
            ' Connect is inside the Try, so a failed connection also goes through the catch
            ' (rollback, log, alert) and the Finally Disconnect.
            Kousin.Connect("kokuho", "kokuho", "kokuho", -1)
            Kousin.BeginTransaction()      'トランザクション開始

            ' Data_Update, J07035更 and Data_Set run in this order between BeginTransaction and
            ' CommitTransaction. A throw from any of them skips the commit and rolls back all
            ' three.
            Call Data_Update(Kousin)

            '最終更新日更新
            Dim Kousin_obj As ClsKousin
            ' ClsKousin receives the same Kousin object that holds the open transaction, plus the
            ' three key values copied through the initializer.
            Kousin_obj = New ClsKousin(Kousin) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
            Kousin_obj.J07035更(0)

            Call Data_Set(Kousin)

            Kousin.CommitTransaction()     'トランザクション終了
            戻るボタン.OnClientClick = ""
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception

            ' On failure, slot 0 is cleared, slots 1 and 2 get their pre-attempt values back, and
            ' the array is stored under Session("UpdChk").
            gupdchk(0) = String.Empty
            gupdchk(1) = UpdChkParam(1)             '最終更新前
            gupdchk(2) = UpdChkParam(2)             '最終更新前
            Session("UpdChk") = gupdchk

            Kousin.RollbackTransaction()               'ロールバック

            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browse As String = Me.Request.Browser.Browser + Me.Request.Browser.Version

            ' The log entry combines client IP, browser name with version, user id, page name, the
            ' method name captured in errst, and the exception's source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, browse, Me.guserid, "J07035画", errst, ex.Source, ex.Message))
            Call JMsgBox(errst, ex.Message)                 'エラー通知
        Finally
            ' Runs on both success and failure, so the connection is closed whatever path was
            ' taken.
            Kousin.Disconnect()
        End Try

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As System.EventArgs) Handles 仕様ボタン.Click

        ' The four-digit year of gﾈﾝﾄﾞ is placed between "PDF/J070305_" and ".pdf". Each year
        ' therefore opens its own specification PDF.
        Window_Open("PDF/J070305_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub



    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click


        '共通メニューから遷移
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        '-----------------------------------------------------------------------------------------------
        '入力画面の日付と都道府県番号と保険者番号をヘッダー部の年度、都道府県コード、保険者コードにセット
        '-----------------------------------------------------------------------------------------------
        If 戻るボタン.OnClientClick = "" Then
            Dim obj As ClsJan
            obj = New ClsJan()
            ' The last two arguments, 1 and 299, match the HCD range used in the UPDATE statement.
            obj.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（５）", "")

        Else
            Dim Kousin As New OdbcDbIf
            Dim strSql As String
            Dim Temp As Decimal

            ' The cancel DELETE uses only the three key columns. Unlike the UPDATE, it has neither
            ' the HCD range check nor the UPDCHK check.
            strSql = "Delete From JISY0823" _
                        & " Where NENDO ='" & gﾈﾝﾄﾞ & "'" _
                        & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                        & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ _
                        & ";"

            ' Temp comes from cm.Refer2, called with 実績有無表, FLG48, the same key and an empty last
            ' argument. Only a zero result lets the DELETE run; any other value keeps the row.
            Temp = cm.Refer2("実績有無表", "FLG48", "NENDO ='" & gﾈﾝﾄﾞ & "'" _
                                                   & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                                                   & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

            If Temp = 0 Then
                Kousin.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' This is a single statement with no transaction. Disconnect and Dispose in
                    ' the Finally run even if it throws.
                    Kousin.ExecuteSql5(strSql, -1)         '更新実行
                Finally
                    Kousin.Disconnect()
                    Kousin.Dispose()
                End Try
            End If

            ' The cancel is logged whether or not the DELETE actually ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（５）（キャンセル）", "")

        End If

        ' Both branches end here: the page goes to gmenu, or to JMENU1.aspx when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　別ウインドウ起動（印刷プレビュー）
    '-------------------------------------------------------------------------------
    '　引数
    '       pName           : 新しいウインドウの名前
    '       pTitle          : TITLE（省略した場合、印刷プレビュー）
    '-------------------------------------------------------------------------------
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' RegisterStartupScript ignores a second script registered with the same type and key. A
        ' random suffix therefore lets several windows be opened in one request. Next(99999)
        ' yields 0..99998, padded to five digits, so 42 becomes "00042".
        Dim r As New System.Random()
        Dim strKey As String = r.Next(99999).ToString("00000")

        ' pTitle is passed as window.open's second argument, the target window name. Calls with
        ' the same title reuse one browser window, sized 900 by 750 at the top-left.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + strKey, _
                                           "<script type='text/javascript'>window.open('" + _
                                           pName + "','" + _
                                           pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Carriage returns, line feeds and both quote kinds are removed so pMsg2 fits inside the
        ' single-quoted JavaScript literal. For example, "can't" followed by a line break and
        ' "save" becomes "cantsave".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, so only the first JMsgBox in a request produces an alert. The
        ' VB text "\n" reaches JavaScript as an escape and splits the two messages onto separate
        ' lines.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub
End Class
