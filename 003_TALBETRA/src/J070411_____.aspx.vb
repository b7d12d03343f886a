' Code-behind for an entry page that saves a grid of decimal text boxes into one JISY08K7 row,
' keyed by year (gﾈﾝﾄﾞ), TCD, HCD and KBN (gskbn1), and handles leaving the page. Saving runs
' Gamen_Check, then Data_Update, ClsKousin.J070411更 and Data_Set inside one ODBC transaction. A
' successful save clears 戻るボタン.OnClientClick, and 戻るボタン_Click later reads that as the sign the
' save succeeded. The UPDATE guards against concurrent edits with the gupdchk array: element 1 is
' the UPDCHK value the row must still hold, and element 0 is the value written in its place.
' Messages and pop-up windows reach the browser as registered JavaScript blocks.
Partial Public Class J070411画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the UPDATE text for every input box on the form. Decimal.Parse throws FormatException
    ''' for blank or non-numeric text, so every box must be validated before this runs. The numeric
    ''' values are concatenated unquoted.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim sql As String

        sql = "UPDATE JISY08K7 SET "
        sql = sql & " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        sql = sql & ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        sql = sql & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        sql = sql & ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        sql = sql & ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        sql = sql & ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        sql = sql & ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        sql = sql & ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        sql = sql & ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        sql = sql & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        sql = sql & ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        sql = sql & ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        sql = sql & ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        sql = sql & ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        sql = sql & ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        sql = sql & ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        sql = sql & ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        sql = sql & ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        sql = sql & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        sql = sql & ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        sql = sql & ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        sql = sql & ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        sql = sql & ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        sql = sql & ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        sql = sql & ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        sql = sql & ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        sql = sql & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        sql = sql & ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        sql = sql & ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        sql = sql & ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        sql = sql & ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        sql = sql & ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        sql = sql & ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        sql = sql & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        sql = sql & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        sql = sql & ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        sql = sql & ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        sql = sql & ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        sql = sql & ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        sql = sql & ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        sql = sql & ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        sql = sql & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        sql = sql & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        sql = sql & ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        sql = sql & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        sql = sql & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        sql = sql & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        sql = sql & ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        sql = sql & ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        sql = sql & ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        sql = sql & ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        sql = sql & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        sql = sql & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        sql = sql & ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        sql = sql & ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        sql = sql & ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        sql = sql & ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        sql = sql & ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        sql = sql & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        sql = sql & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        sql = sql & ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        sql = sql & ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        sql = sql & ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        sql = sql & ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        sql = sql & ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        sql = sql & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        sql = sql & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        sql = sql & ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        sql = sql & ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        sql = sql & ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        sql = sql & ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        sql = sql & ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        sql = sql & ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        sql = sql & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        sql = sql & ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        sql = sql & ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        sql = sql & ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        sql = sql & ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        sql = sql & ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        sql = sql & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        sql = sql & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        sql = sql & ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        sql = sql & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        sql = sql & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        sql = sql & ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        sql = sql & ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        sql = sql & ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        sql = sql & ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        sql = sql & ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        sql = sql & ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        sql = sql & ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        sql = sql & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        sql = sql & ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        sql = sql & ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        sql = sql & ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        sql = sql & ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        sql = sql & ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        sql = sql & ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        sql = sql & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        sql = sql & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        sql = sql & ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        sql = sql & ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        sql = sql & ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        sql = sql & ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        sql = sql & ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        sql = sql & ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        sql = sql & ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        sql = sql & ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        sql = sql & ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        sql = sql & ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        sql = sql & ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        sql = sql & ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        sql = sql & ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        sql = sql & ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        sql = sql & ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        sql = sql & ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        sql = sql & ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        sql = sql & ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        sql = sql & ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        sql = sql & ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        sql = sql & ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        ' The row's check value is replaced with gupdchk(0). The quotes are doubled so a value
        ' such as O'x is written as 'O''x'.
        sql = sql & ",UPDCHK = '" & Replace(gupdchk(0), "'", "''") & "'"
        ' HCD BETWEEN is inclusive. Keys with an HCD below 300 or above 887 match no row, so
        ' nothing is updated for them.
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                  & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                  & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                  & " and  HCD between 300 and 887 " _
                  & " and  KBN = '" & Replace(gskbn1, "'", "''") & "'"
        ' This is the concurrency guard. With gupdchk(1)="A" and gupdchk(0)="B", a row holding "A"
        ' becomes "B". A second attempt that still expects "A" then matches zero rows.
        sql = sql & " AND UPDCHK = '" & Replace(gupdchk(1), "'", "''") & "';"

        Sql_Update_Set_01 = sql
    End Function
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Call Data_Check()

    End Sub
    ''' <summary>
    ''' Saves the form. All database work shares one connection and transaction, so it either
    ''' commits together or rolls back together.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim odb As New OdbcDbIf
        ' These copies of the concurrency keys, taken before any database work, let the Catch
        ' block restore them after a failure.
        Dim gupdchk_old() As String = {String.Empty, String.Empty, String.Empty}
        Dim wrk_inf As String

        ' The method name is used as the error log entry's location and as the alert title on
        ' failure.
        wrk_inf = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' Validation runs before the key copy or any connection, so a failed check leaves gupdchk
        ' and the database untouched.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        '   キー退避
        gupdchk_old(0) = gupdchk(0)
        gupdchk_old(1) = gupdchk(1)
        gupdchk_old(2) = gupdchk(2)

        Try
            odb.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The transaction starts before the first update so the three steps below are atomic.
            odb.BeginTransaction()

            Call Data_Update(odb)

            ' ClsKousin receives the same odb, so its update joins this transaction. The key
            ' fields must be copied onto it before J070411更 is called.
            Dim ck As New ClsKousin(odb)
            ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            Call ck.J070411更(0, gskbn1)

            ' Data_Set runs after both updates and still inside the transaction.
            Call Data_Set(odb)

            odb.CommitTransaction()

            ' Clearing the client-side handler marks the page as saved. 戻るボタン_Click tests for an
            ' empty OnClientClick to choose between the normal exit and the cancel-and-delete
            ' path.
            Me.戻るボタン.OnClientClick = String.Empty

            Call JMsgBox("データ登録", "入力したデータを登録しました。")

            Me.戻るボタン.Focus()                                           ' フォーカス設定

        Catch ex As Exception

            'チェック用ユニークキー復元
            gupdchk(0) = String.Empty
            ' Elements 1 and 2 go back to their values before the save. Element 0 is emptied,
            ' which undoes whatever the failed attempt did to these keys.
            gupdchk(1) = gupdchk_old(1)
            gupdchk(2) = gupdchk_old(2)

            ' The restored array is written back to the session under "UpdChk".
            Session("UpdChk") = gupdchk

            ' Rollback discards the partial work of Data_Update, ClsKousin and Data_Set together.
            odb.RollbackTransaction()

            'エラーログ書込み処理
            Dim strIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version()

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                                      strIpAddress, strBrowser,
                                      guserid, "J070411画", wrk_inf,
                                      ex.Source, ex.Message))

            ' The alert shows the method name as its title. JMsgBox strips quotes and line breaks
            ' from ex.Message.
            Call JMsgBox(wrk_inf, ex.Message)

        Finally

            ' Disconnect runs on success and on failure alike.
            odb.Disconnect()

        End Try


        Call JMsgBox("データ登録", "入力したデータを登録しました。")

    End Sub
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The year part of gﾈﾝﾄﾞ picks the document. A gﾈﾝﾄﾞ in year N opens PDF/J0704011_N.pdf in
        ' a window titled 計算式表示.
        Call Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
    ''' <summary>
    ''' Leaves the page. After a save it runs the follow-up calculation and logs the exit. Otherwise
    ''' it may delete the row and logs a cancel.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        Dim wrk_ﾒﾆｭｰ1 As String
        Dim wrk_ﾃﾞｰﾀ区分1 As String

        ' When gLock is 1, the page redirects at once. Response.Redirect(url) ends the response,
        ' so no logging or deletion below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        wrk_ﾒﾆｭｰ1 = "入力処理"
        wrk_ﾃﾞｰﾀ区分1 = ""

        ' Maps the form code to a title suffix for the log and to a column name in 実績有無表. For
        ' example, "7413" yields その１－３ and FLG262. An unknown code gives an empty suffix and an
        ' empty column name.
        Select Case gskbn1
            Case "7411"
                wrk_ﾒﾆｭｰ1 = wrk_ﾒﾆｭｰ1 & "　様式第７－４（その１－１）"
                wrk_ﾃﾞｰﾀ区分1 = "FLG242"
            Case "7412"
                wrk_ﾒﾆｭｰ1 = wrk_ﾒﾆｭｰ1 & "　様式第７－４（その１－２）"
                wrk_ﾃﾞｰﾀ区分1 = "FLG244"
            Case "7413"
                wrk_ﾒﾆｭｰ1 = wrk_ﾒﾆｭｰ1 & "　様式第７－４（その１－３）"
                wrk_ﾃﾞｰﾀ区分1 = "FLG262"
            Case "7414"
                wrk_ﾒﾆｭｰ1 = wrk_ﾒﾆｭｰ1 & "　様式第７－４（その１－４）"
                wrk_ﾃﾞｰﾀ区分1 = "FLG278"
            Case "7415"
                wrk_ﾒﾆｭｰ1 = wrk_ﾒﾆｭｰ1 & "　様式第７－４（その１－５）"
                wrk_ﾃﾞｰﾀ区分1 = "FLG291"
            Case "7416"
                wrk_ﾒﾆｭｰ1 = wrk_ﾒﾆｭｰ1 & "　様式第７－４（その１－６）"
                wrk_ﾃﾞｰﾀ区分1 = "FLG313"
            Case "7417"
                wrk_ﾒﾆｭｰ1 = wrk_ﾒﾆｭｰ1 & "　様式第７－４（その１－７）"
                wrk_ﾃﾞｰﾀ区分1 = "FLG349"
            Case "7418"
                wrk_ﾒﾆｭｰ1 = wrk_ﾒﾆｭｰ1 & "　様式第７－４（その１－８）"
                wrk_ﾃﾞｰﾀ区分1 = "FLG351"
            Case "7419"
                wrk_ﾒﾆｭｰ1 = wrk_ﾒﾆｭｰ1 & "　様式第７－４（その１－９）"
                wrk_ﾃﾞｰﾀ区分1 = "FLG353"
            Case "741A"
                wrk_ﾒﾆｭｰ1 = wrk_ﾒﾆｭｰ1 & "　様式第７－４（その１－１０）"
                wrk_ﾃﾞｰﾀ区分1 = "FLG372"
            Case Else
                wrk_ﾒﾆｭｰ1 = wrk_ﾒﾆｭｰ1 & ""
                wrk_ﾃﾞｰﾀ区分1 = ""
        End Select

        '   処理済みチェック
        If Me.戻るボタン.OnClientClick = "" Then


            Dim cJan As New ClsJan
            ' The 300 and 887 arguments match the HCD range used by the UPDATE filter.
            Call cJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            Call cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", wrk_ﾒﾆｭｰ1, "")
        Else

            Dim odb210 As New OdbcDbIf
            Dim sql210 As String

            ' This delete matches on year, KBN, TCD and HCD only. Unlike the UPDATE, it has no HCD
            ' range or UPDCHK condition.
            sql210 = "Delete From JISY08K7 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & Replace(gskbn1, "'", "''") & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The row is deleted only when cm.Refer2 returns 0 for the FLG column chosen above.
            ' Any other result keeps the row.
            If cm.Refer2("実績有無表", wrk_ﾃﾞｰﾀ区分1, "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then

                odb210.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Finally closes and disposes the connection even if the delete throws. The
                ' exception then still propagates and the redirect below is skipped.
                Try
                    odb210.ExecuteSql5(sql210, -1)
                Finally
                    odb210.Disconnect()
                    odb210.Dispose()
                End Try
            End If

            ' The cancel path logs the same title as the save path, with （キャンセル） appended.
            Call cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", wrk_ﾒﾆｭｰ1 & "（キャンセル）", "")

        End If

        ' An empty gmenu falls back to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If


    End Sub
    ''' <summary>
    ''' Opens pName in a resizable 900x750 pop-up by registering a startup script. The script runs
    ''' when the page reloads in the browser.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        Dim rnd_str As New Random
        Dim rtnStr As String = "<script type='text/javascript'>" + "window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"

        ' RegisterStartupScript ignores a second script with the same type and key. A random
        ' five-digit key (00000 to 99998) lets several windows open from one request unless two
        ' keys happen to collide.
        Call ClientScript.RegisterStartupScript(Me.GetType, "Key" & rnd_str.Next(99999).ToString("00000"), rtnStr)

    End Sub
    ''' <summary>
    ''' Shows a browser alert with pMsg1 on the first line and pMsg2 on the second.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim rtnStr As String

        ' Carriage returns, line feeds and both quote characters are removed from pMsg2 so it
        ' cannot end the single-quoted JavaScript literal. For example, "Can't" followed by a line
        ' break and "save" becomes "Cantsave".
        pMsg2 = pMsg2.Replace(vbCr, "")
        pMsg2 = pMsg2.Replace(vbLf, "")
        pMsg2 = pMsg2.Replace("'", "")
        pMsg2 = pMsg2.Replace("""", "")
        rtnStr = "<script type='text/javascript'>" + "alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>"

        ' The key "Mess1" is fixed, and RegisterClientScriptBlock ignores a repeat registration
        ' with the same type and key. Only the first JMsgBox call in a request reaches the
        ' browser.
        Call ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", rtnStr)

    End Sub
End Class
