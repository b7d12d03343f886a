' Handles the buttons of a page that edits one JISY08B row selected by NENDO, TCD and HCD, and
' builds that row's UPDATE statement from the page's numeric text boxes. The register button runs
' Data_Update, the ClsKousin step and a reload on one ODBC connection inside one transaction, and
' commits only if all three succeed. The shared gupdchk array carries the UPDCHK values: the
' UPDATE writes element 0 and matches element 1, and a failed save restores elements 1 and 2 into
' Session. The back button branches on whether a save cleared its OnClientClick, calling
' ClsJan.JS画 or deleting the row, and then redirects to the menu.
Imports System.Data.Odbc
Partial Public Class J08032画
    Inherits System.Web.UI.Page

    '本画面特有のクラス変数をココに定義する

    Private Function Sql_Update_Set_01() As String
        '
        Dim wSQL As String
        ' Builds the whole UPDATE as one string. Each SET term passes a text box's text through
        ' Decimal.Parse, so a blank or non-numeric box throws FormatException here before any SQL
        ' is produced. Input such as ' 120 ' is written as 120.
        wSQL = "UPDATE JISY08B SET "
        wSQL += " J0001 =  " & Decimal.Parse(J0001.Text).ToString()
        wSQL += ",J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        wSQL += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString()
        wSQL += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString()
        wSQL += ",J0015 =  " & Decimal.Parse(J0015.Text).ToString()
        wSQL += ",J0016 =  " & Decimal.Parse(J0016.Text).ToString()
        wSQL += ",J0017 =  " & Decimal.Parse(J0017.Text).ToString()
        wSQL += ",J0018 =  " & Decimal.Parse(J0018.Text).ToString()
        wSQL += ",J0019 =  " & Decimal.Parse(J0019.Text).ToString()
        wSQL += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString()
        wSQL += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString()
        wSQL += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString()
        wSQL += ",J0025 =  " & Decimal.Parse(J0025.Text).ToString()
        wSQL += ",J0026 =  " & Decimal.Parse(J0026.Text).ToString()
        wSQL += ",J0027 =  " & Decimal.Parse(J0027.Text).ToString()
        wSQL += ",J0028 =  " & Decimal.Parse(J0028.Text).ToString()
        wSQL += ",J0029 =  " & Decimal.Parse(J0029.Text).ToString()
        wSQL += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString()
        wSQL += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString()
        wSQL += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString()
        wSQL += ",J0035 =  " & Decimal.Parse(J0035.Text).ToString()
        wSQL += ",J0036 =  " & Decimal.Parse(J0036.Text).ToString()
        wSQL += ",J0037 =  " & Decimal.Parse(J0037.Text).ToString()
        wSQL += ",J0038 =  " & Decimal.Parse(J0038.Text).ToString()
        wSQL += ",J0039 =  " & Decimal.Parse(J0039.Text).ToString()
        wSQL += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString()
        wSQL += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString()
        wSQL += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString()
        wSQL += ",J0045 =  " & Decimal.Parse(J0045.Text).ToString()
        wSQL += ",J0046 =  " & Decimal.Parse(J0046.Text).ToString()
        wSQL += ",J0047 =  " & Decimal.Parse(J0047.Text).ToString()
        wSQL += ",J0048 =  " & Decimal.Parse(J0048.Text).ToString()
        wSQL += ",J0049 =  " & Decimal.Parse(J0049.Text).ToString()
        wSQL += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString()
        wSQL += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString()
        wSQL += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString()
        wSQL += ",J0055 =  " & Decimal.Parse(J0055.Text).ToString()
        wSQL += ",J0056 =  " & Decimal.Parse(J0056.Text).ToString()
        wSQL += ",J0057 =  " & Decimal.Parse(J0057.Text).ToString()
        wSQL += ",J0058 =  " & Decimal.Parse(J0058.Text).ToString()
        wSQL += ",J0059 =  " & Decimal.Parse(J0059.Text).ToString()
        wSQL += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString()
        wSQL += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString()
        wSQL += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString()
        wSQL += ",J0072 =  " & Decimal.Parse(J0072.Text).ToString()
        wSQL += ",J0073 =  " & Decimal.Parse(J0073.Text).ToString()
        wSQL += ",J0075 =  " & Decimal.Parse(J0075.Text).ToString()
        wSQL += ",J0076 =  " & Decimal.Parse(J0076.Text).ToString()
        wSQL += ",J0078 =  " & Decimal.Parse(J0078.Text).ToString()
        wSQL += ",J0079 =  " & Decimal.Parse(J0079.Text).ToString()
        wSQL += ",J0081 =  " & Decimal.Parse(J0081.Text).ToString()
        wSQL += ",J0082 =  " & Decimal.Parse(J0082.Text).ToString()
        wSQL += ",J0083 =  " & Decimal.Parse(J0083.Text).ToString()
        wSQL += ",J0085 =  " & Decimal.Parse(J0085.Text).ToString()
        wSQL += ",J0086 =  " & Decimal.Parse(J0086.Text).ToString()
        wSQL += ",J0088 =  " & Decimal.Parse(J0088.Text).ToString()
        wSQL += ",J0089 =  " & Decimal.Parse(J0089.Text).ToString()
        wSQL += ",J0091 =  " & Decimal.Parse(J0091.Text).ToString()
        wSQL += ",J0092 =  " & Decimal.Parse(J0092.Text).ToString()
        wSQL += ",J0093 =  " & Decimal.Parse(J0093.Text).ToString()
        wSQL += ",J0095 =  " & Decimal.Parse(J0095.Text).ToString()
        wSQL += ",J0096 =  " & Decimal.Parse(J0096.Text).ToString()
        wSQL += ",J0098 =  " & Decimal.Parse(J0098.Text).ToString()
        wSQL += ",J0099 =  " & Decimal.Parse(J0099.Text).ToString()
        wSQL += ",J0101 =  " & Decimal.Parse(J0101.Text).ToString()
        wSQL += ",J0102 =  " & Decimal.Parse(J0102.Text).ToString()
        wSQL += ",J0103 =  " & Decimal.Parse(J0103.Text).ToString()
        wSQL += ",J0105 =  " & Decimal.Parse(J0105.Text).ToString()
        wSQL += ",J0106 =  " & Decimal.Parse(J0106.Text).ToString()
        wSQL += ",J0108 =  " & Decimal.Parse(J0108.Text).ToString()
        wSQL += ",J0109 =  " & Decimal.Parse(J0109.Text).ToString()
        wSQL += ",J0111 =  " & Decimal.Parse(J0111.Text).ToString()
        wSQL += ",J0112 =  " & Decimal.Parse(J0112.Text).ToString()
        wSQL += ",J0113 =  " & Decimal.Parse(J0113.Text).ToString()
        wSQL += ",J0115 =  " & Decimal.Parse(J0115.Text).ToString()
        wSQL += ",J0116 =  " & Decimal.Parse(J0116.Text).ToString()
        wSQL += ",J0118 =  " & Decimal.Parse(J0118.Text).ToString()
        wSQL += ",J0119 =  " & Decimal.Parse(J0119.Text).ToString()
        wSQL += ",J0121 =  " & Decimal.Parse(J0121.Text).ToString()
        wSQL += ",J0122 =  " & Decimal.Parse(J0122.Text).ToString()
        wSQL += ",J0131 =  " & Decimal.Parse(J0131.Text).ToString()
        wSQL += ",J0132 =  " & Decimal.Parse(J0132.Text).ToString()
        wSQL += ",J0133 =  " & Decimal.Parse(J0133.Text).ToString()
        wSQL += ",J0135 =  " & Decimal.Parse(J0135.Text).ToString()
        wSQL += ",J0136 =  " & Decimal.Parse(J0136.Text).ToString()
        wSQL += ",J0137 =  " & Decimal.Parse(J0137.Text).ToString()
        wSQL += ",J0138 =  " & Decimal.Parse(J0138.Text).ToString()
        wSQL += ",J0139 =  " & Decimal.Parse(J0139.Text).ToString()
        wSQL += ",J0141 =  " & Decimal.Parse(J0141.Text).ToString()
        wSQL += ",J0142 =  " & Decimal.Parse(J0142.Text).ToString()
        wSQL += ",J0143 =  " & Decimal.Parse(J0143.Text).ToString()
        wSQL += ",J0145 =  " & Decimal.Parse(J0145.Text).ToString()
        wSQL += ",J0146 =  " & Decimal.Parse(J0146.Text).ToString()
        wSQL += ",J0147 =  " & Decimal.Parse(J0147.Text).ToString()
        wSQL += ",J0148 =  " & Decimal.Parse(J0148.Text).ToString()
        wSQL += ",J0149 =  " & Decimal.Parse(J0149.Text).ToString()
        wSQL += ",J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        wSQL += ",J0152 =  " & Decimal.Parse(J0152.Text).ToString()
        wSQL += ",J0161 =  " & Decimal.Parse(J0161.Text).ToString()
        wSQL += ",J0162 =  " & Decimal.Parse(J0162.Text).ToString()
        wSQL += ",J0163 =  " & Decimal.Parse(J0163.Text).ToString()
        wSQL += ",J0165 =  " & Decimal.Parse(J0165.Text).ToString()
        wSQL += ",J0166 =  " & Decimal.Parse(J0166.Text).ToString()
        wSQL += ",J0167 =  " & Decimal.Parse(J0167.Text).ToString()
        wSQL += ",J0168 =  " & Decimal.Parse(J0168.Text).ToString()
        wSQL += ",J0169 =  " & Decimal.Parse(J0169.Text).ToString()
        wSQL += ",J0171 =  " & Decimal.Parse(J0171.Text).ToString()
        wSQL += ",J0172 =  " & Decimal.Parse(J0172.Text).ToString()
        wSQL += ",J0173 =  " & Decimal.Parse(J0173.Text).ToString()
        wSQL += ",J0175 =  " & Decimal.Parse(J0175.Text).ToString()
        wSQL += ",J0176 =  " & Decimal.Parse(J0176.Text).ToString()
        wSQL += ",J0177 =  " & Decimal.Parse(J0177.Text).ToString()
        wSQL += ",J0178 =  " & Decimal.Parse(J0178.Text).ToString()
        wSQL += ",J0179 =  " & Decimal.Parse(J0179.Text).ToString()
        wSQL += ",J0181 =  " & Decimal.Parse(J0181.Text).ToString()
        wSQL += ",J0182 =  " & Decimal.Parse(J0182.Text).ToString()
        wSQL += ",J0191 =  " & Decimal.Parse(J0191.Text).ToString()
        wSQL += ",J0192 =  " & Decimal.Parse(J0192.Text).ToString()
        wSQL += ",J0193 =  " & Decimal.Parse(J0193.Text).ToString()
        ' UPDCHK is overwritten with gupdchk(0), while the WHERE clause at the end requires the
        ' stored value to still equal gupdchk(1). If another save has changed UPDCHK since the
        ' page read it, the statement matches no row and nothing is written.
        wSQL += ",UPDCHK = '" & gupdchk(0) & "'" '004-A 20170908 追加(更新チェック用)
        wSQL += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        wSQL += " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' The range test limits the update to HCD 300 to 887, the same bounds passed to JS画 in
        ' 戻るボタン_Click. With a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 250, the statement updates nothing even if the row
        ' exists.
        wSQL += "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and  HCD between 300 and 887"
        wSQL += " AND UPDCHK = '" & gupdchk(1) & "';"
        ' No database work happens here; the caller runs the returned text.
        Sql_Update_Set_01 = wSQL
    End Function

    '画面ボタン機能 - チェックボタン 20170130 add  (戻　aspx.designer.vbをコメント化すること)
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' This handler adds nothing beyond calling Data_Check.
        Call Data_Check()
    End Sub

    '画面ボタン機能 - 登録ボタン 20170130 add  (戻　aspx.designer.vbをコメント化すること)
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim objDb As New OdbcDbIf '追加
        Dim clsKS As ClsKousin
        ' buf snapshots the three gupdchk values so the Catch block can restore elements 1 and 2
        ' to what they held before the transaction began.
        Dim buf() As String = {String.Empty, String.Empty, String.Empty}
        Dim My_sub_name As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        '入力データのチェック
        If Gamen_Check() Then
            '004-A 20170908 更新チェック用(データーチェック後、Upd_Chkの内容を変数へ格納)
            buf(0) = gupdchk(0)
            buf(1) = gupdchk(1)
            buf(2) = gupdchk(2)
            Try
                ' Connect sits inside Try, so a connection failure also reaches the Catch logging
                ' and the Finally Disconnect.
                objDb.Connect("kokuho", "kokuho", "kokuho", -1) '追加
                objDb.BeginTransaction() '追加
                ' Data_Update, the ClsKousin step and the reload all receive this same objDb, so
                ' they share one connection and one transaction; a throw from any of them rolls
                ' back all of them.
                Call Data_Update(objDb) '更新処理 追加 

                ' ClsKousin takes the three key values as properties rather than arguments, so
                ' they must be copied onto it before J08032更 is called.
                clsKS = New ClsKousin(objDb) '追加
                clsKS.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ '追加
                clsKS.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '追加
                clsKS.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ '追加
                clsKS.J08032更(0) '追加
                ' The reload runs before the commit on the same connection, so the page shows the
                ' rows as this transaction left them; if it throws, the update is rolled back too.
                Call Data_Set(objDb) '再読込
                objDb.CommitTransaction() '追加
                戻るボタン.OnClientClick = ""
                ' Reached only after a successful commit; the message is registered as a client
                ' script and appears when the page reloads in the browser.
                Call JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()
            Catch ex As Exception
                ' gupdchk(0) is cleared rather than restored from buf(0), while elements 1 and 2
                ' return to their pre-save values and are written back to Session("UpdChk") for
                ' the next postback.
                gupdchk(0) = String.Empty
                gupdchk(1) = buf(1)
                gupdchk(2) = buf(2)
                Session("UpdChk") = gupdchk '004-A 20170908 更新チェック用

                ' Undoes everything done through objDb during this click.
                objDb.RollbackTransaction() '追加
                Dim wIP As String = System.Web.HttpContext.Current.Request.UserHostAddress '追加
                Dim wBrowser As String = Request.Browser.Browser & Request.Browser.Version   '追加
                ' The log line fills cm.ErrorLogMessageFormat with the client IP, browser name
                ' plus version, user id, page name, method name, and the exception's source and
                ' message.
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, wIP, wBrowser, guserid, "J08032画", My_sub_name, ex.Source, ex.Message))
                ' The method name becomes the alert's first line and the exception message its
                ' second.
                Call JMsgBox(My_sub_name, ex.Message) '追加
            Finally
                ' Disconnect runs on success and on failure alike.
                objDb.Disconnect() '追加
            End Try
        End If
    End Sub

    '画面ボタン機能 - 仕様ボタン 20170130 add  (戻　aspx.designer.vbをコメント化すること)
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The year of gﾈﾝﾄﾞ picks the PDF: for a date in 2017 this opens PDF/J080302_2017.pdf in a
        ' window named 計算式表示.
        Call Window_Open("PDF/J080302_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    '画面ボタン機能 - 戻るボタン 20170130 add  (戻　aspx.designer.vbをコメント化すること)
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        '実績_作成 追加
        Dim clsJan As ClsJan '追加
        ' When pm.gLock is 1 the user leaves at once. Response.Redirect with one argument ends the
        ' response, so neither branch below runs and nothing is passed to JS画 or deleted.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu) '追加
            End If
        End If
        ' An empty OnClientClick means a save ran on this page, because 登録ボタン_Click clears it
        ' after the commit. The Button keeps that value in ViewState across postbacks. Saved
        ' pages are finalised through JS画; otherwise the draft row may be discarded.
        If 戻るボタン.OnClientClick = "" Then
            clsJan = New ClsJan '追加
            ' The bounds 300 and 887 match the HCD range in the UPDATE's WHERE clause.
            clsJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887) '追加
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－３（２）", "") '確認用ログ書込み
        Else
            Dim SqlD As String
            Dim objDb As New OdbcDbIf '追加
            ' Unlike the UPDATE, this delete keys only on NENDO, TCD and HCD, with no HCD range or
            ' UPDCHK condition.
            SqlD = "Delete From JISY08B Where NENDO ='" & gﾈﾝﾄﾞ & "' " _
                 & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";" '追加
            ' The delete happens only when cm.Refer2 returns 0 for FLG55 of 実績有無表 on the same key.
            ' For any other value the row is kept and only the cancel log is written.
            If cm.Refer2("実績有無表", "FLG55", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then '追加
                objDb.Connect("kokuho", "kokuho", "kokuho", -1) '追加
                Try
                    ' The connection is opened without a transaction. Disconnect and Dispose run
                    ' whether or not the delete throws, and an exception still propagates out of
                    ' the handler.
                    objDb.ExecuteSql5(SqlD, -1) '追加
                Finally
                    objDb.Disconnect() '追加
                    objDb.Dispose() '追加
                End Try
            End If
            ' The cancel log is written whether or not the delete ran.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－３（２）（キャンセル）", "") '確認用ログ書込み
        End If
        ' Every path that reaches here leaves the page: to gmenu when it is set, and to
        ' JMENU1.aspx otherwise.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu) '追加
        End If
    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a new scrollable, resizable 900 by 750 window
    ''' at the screen's top left, using pTitle as the window name.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim Pwindow As New System.Random
        ' Next(99999) yields 0 to 99998, formatted to five digits, so 42 gives the key Key00042.
        ' Distinct keys let several windows be requested in one response, since ASP.NET keeps only
        ' the first script for a given type and key.
        Dim Rndm As Integer = Pwindow.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & Rndm.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Removes carriage returns, line feeds and both quote characters so the message fits on
        ' one line inside the single-quoted JavaScript literal; "can't\r\nsave" becomes
        ' "cantsave". pMsg1 is inserted unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' Because the key Mess1 is fixed, only the first JMsgBox call in a request is emitted, and
        ' later calls in the same postback are ignored. The JavaScript \n puts pMsg1 and pMsg2 on
        ' separate lines of the alert.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub


End Class
