' Saves one row of table JISY0813 from a page of numeric text boxes, keyed by a year, a prefecture
' code and an insurer code, and guarded by an update-check token. The register handler validates
' the screen, opens an ODBC transaction, runs the generated UPDATE, then a follow-up update
' through ClsKousin, then Data_Set, and commits. On any failure it rolls back, restores the token
' held in session and logs the error. The back handler reads the back button's OnClientClick as a
' flag: it is blank after a successful save, so the handler refreshes and logs; otherwise it may
' delete the row. Either way it then redirects to the menu.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports TALBETRA.Log

Partial Public Class J07031画
    Inherits System.Web.UI.Page

#Region "----SQL_STRING----"
    ''' <summary>
    ''' Builds the UPDATE as plain text. Each box goes through Decimal.Parse, so a blank or
    ''' non-numeric entry throws FormatException here, before any SQL exists. ToString then writes
    ''' the parsed number back using the current culture, so "12.50" is emitted as 12.50.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Sql_Update_Set_01 = "UPDATE JISY0813 SET "
        Sql_Update_Set_01 += " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        Sql_Update_Set_01 += ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        Sql_Update_Set_01 += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        Sql_Update_Set_01 += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        Sql_Update_Set_01 += ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        Sql_Update_Set_01 += ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        Sql_Update_Set_01 += ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        Sql_Update_Set_01 += ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        Sql_Update_Set_01 += ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        Sql_Update_Set_01 += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        Sql_Update_Set_01 += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        Sql_Update_Set_01 += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        Sql_Update_Set_01 += ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        Sql_Update_Set_01 += ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        Sql_Update_Set_01 += ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        Sql_Update_Set_01 += ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        Sql_Update_Set_01 += ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        Sql_Update_Set_01 += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        Sql_Update_Set_01 += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        Sql_Update_Set_01 += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        Sql_Update_Set_01 += ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        Sql_Update_Set_01 += ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        Sql_Update_Set_01 += ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        Sql_Update_Set_01 += ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        Sql_Update_Set_01 += ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        Sql_Update_Set_01 += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        Sql_Update_Set_01 += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        Sql_Update_Set_01 += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        Sql_Update_Set_01 += ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        Sql_Update_Set_01 += ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        Sql_Update_Set_01 += ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        Sql_Update_Set_01 += ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        Sql_Update_Set_01 += ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        Sql_Update_Set_01 += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        Sql_Update_Set_01 += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        Sql_Update_Set_01 += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        Sql_Update_Set_01 += ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        Sql_Update_Set_01 += ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        Sql_Update_Set_01 += ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        Sql_Update_Set_01 += ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        Sql_Update_Set_01 += ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        Sql_Update_Set_01 += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        Sql_Update_Set_01 += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        Sql_Update_Set_01 += ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        Sql_Update_Set_01 += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        Sql_Update_Set_01 += ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        Sql_Update_Set_01 += ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        Sql_Update_Set_01 += ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        Sql_Update_Set_01 += ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        Sql_Update_Set_01 += ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        Sql_Update_Set_01 += ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        Sql_Update_Set_01 += ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        Sql_Update_Set_01 += ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        Sql_Update_Set_01 += ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        Sql_Update_Set_01 += ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        Sql_Update_Set_01 += ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        Sql_Update_Set_01 += ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        Sql_Update_Set_01 += ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        Sql_Update_Set_01 += ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        Sql_Update_Set_01 += ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        Sql_Update_Set_01 += ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        Sql_Update_Set_01 += ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        Sql_Update_Set_01 += ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        Sql_Update_Set_01 += ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        Sql_Update_Set_01 += ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        Sql_Update_Set_01 += ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        Sql_Update_Set_01 += ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        Sql_Update_Set_01 += ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        Sql_Update_Set_01 += ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        Sql_Update_Set_01 += ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        Sql_Update_Set_01 += ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        Sql_Update_Set_01 += ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        Sql_Update_Set_01 += ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        Sql_Update_Set_01 += ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        Sql_Update_Set_01 += ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        Sql_Update_Set_01 += ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        Sql_Update_Set_01 += ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        Sql_Update_Set_01 += ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        Sql_Update_Set_01 += ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        Sql_Update_Set_01 += ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        Sql_Update_Set_01 += ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        Sql_Update_Set_01 += ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        Sql_Update_Set_01 += ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        Sql_Update_Set_01 += ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        Sql_Update_Set_01 += ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        Sql_Update_Set_01 += ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        Sql_Update_Set_01 += ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        Sql_Update_Set_01 += ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        Sql_Update_Set_01 += ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        Sql_Update_Set_01 += ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        Sql_Update_Set_01 += ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        Sql_Update_Set_01 += ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        Sql_Update_Set_01 += ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        Sql_Update_Set_01 += ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        Sql_Update_Set_01 += ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        Sql_Update_Set_01 += ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        Sql_Update_Set_01 += ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        Sql_Update_Set_01 += ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        Sql_Update_Set_01 += ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        Sql_Update_Set_01 += ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        Sql_Update_Set_01 += ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        Sql_Update_Set_01 += ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        Sql_Update_Set_01 += ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        Sql_Update_Set_01 += ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        Sql_Update_Set_01 += ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        Sql_Update_Set_01 += ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        Sql_Update_Set_01 += ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        Sql_Update_Set_01 += ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        Sql_Update_Set_01 += ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        Sql_Update_Set_01 += ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        Sql_Update_Set_01 += ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        Sql_Update_Set_01 += ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        Sql_Update_Set_01 += ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        Sql_Update_Set_01 += ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        Sql_Update_Set_01 += ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        Sql_Update_Set_01 += ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        Sql_Update_Set_01 += ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        Sql_Update_Set_01 += ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        Sql_Update_Set_01 += ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        Sql_Update_Set_01 += ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        Sql_Update_Set_01 += ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        ' UPDCHK is set to gupdchk(0), while the WHERE clause further down requires the row still
        ' to hold gupdchk(1). If another save has changed UPDCHK in the meantime, the statement
        ' matches no row.
        Sql_Update_Set_01 += ",UPDCHK = '" & gupdchk(0) & "'"
        ' The key values are concatenated straight into the text, with the year quoted through
        ' VB's default string conversion. The HCD range limits the update to insurer codes 1
        ' through 887, so a row with HCD 900 is never touched even when its key matches.
        Sql_Update_Set_01 += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 001 and 887"
        Sql_Update_Set_01 += " AND UPDCHK = '" & gupdchk(1) & "';"

    End Function
#End Region

    ''' <summary>
    ''' Runs validation only; nothing is written to the database.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        Dim odbc As New OdbcDbIf
        ' Snapshot of the three token elements, taken before Data_Update can change them, so the
        ' catch block can restore them.
        Dim OldUpdChk As String() = {String.Empty, String.Empty, String.Empty}
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' A failed screen check returns before any connection is opened.
        If Gamen_Check() = False Then Exit Sub

        OldUpdChk(0) = gupdchk(0)
        OldUpdChk(1) = gupdchk(1)
        OldUpdChk(2) = gupdchk(2)

        Try

            'データベース接続オープン
            odbc.Connect("kokuho", "kokuho", "kokuho")
            ' The UPDATE, the ClsKousin step and Data_Set all share this transaction, so an
            ' exception in any of them rolls back all three.
            odbc.BeginTransaction()

            'データーベース更新処理
            Data_Update(odbc)

            ' Receives the same connection and the same three key values as the UPDATE. The keys
            ' must be assigned before J07031更 is called.
            Dim kou As New ClsKousin(odbc)
            kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kou.J07031更(0)

            ' Runs last, on the same connection inside the open transaction, after both updates.
            Data_Set(odbc)

            ' After the commit, the back button's client script is cleared; the back handler
            ' treats an empty OnClientClick as proof that a save succeeded.
            odbc.CommitTransaction()
            戻るボタン.OnClientClick = "" '20190725

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' On failure, element 0 is emptied and elements 1 and 2 are restored from the
            ' snapshot. The array is then stored back in session so the next request sees the
            ' restored values.
            gupdchk(0) = String.Empty
            gupdchk(1) = OldUpdChk(1)
            gupdchk(2) = OldUpdChk(2)
            Session("UpdChk") = gupdchk
            ' Undoes everything done since BeginTransaction.
            odbc.RollbackTransaction()

            Dim Usr_Hostname = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Usr_Browser = Request.Browser.Browser & Request.Browser.Version
            ' The log line records client address, browser name and version, user, page name,
            ' handler name, and the exception's source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, Usr_Hostname, Usr_Browser, guserid, "J07031画", methodName, ex.Source, ex.Message))
            JMsgBox(methodName, ex.Message)

        Finally
            ' Runs on both the success and failure paths, so the connection is closed either way.
            odbc.Disconnect()
        End Try
    End Sub

    '仕様ボタン押下時処理
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name comes from the four-digit year, for example a 2019 year opens
        ' PDF/J070301_2019.pdf.
        Window_Open("PDF/J070301_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    '別ウィンドウを開く
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' The random key keeps separate startup scripts registered in one response from sharing a
        ' key. Next(99999) yields 0 through 99998, and 42 becomes "Key00042".
        Dim mKey As Integer
        Dim ms As New Random

        mKey = ms.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType,
                                           "Key" & mKey.ToString("00000"),
                                           "<script type='text/javascript'>" &
                                            "window.open('" & pName & "','" & pTitle & "','" &
                                            "scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750" &
                                            "')" &
                                           "</script>")
    End Sub

    ''' <summary>
    ''' pMsg2 has CR, LF and both quote characters removed so it can sit inside the single-quoted
    ''' alert string. Because the key "Mess1" is fixed, only the first message registered in a
    ''' request is emitted.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    ''' <summary>
    ''' Return path from the page. It can refresh and log after a save, or remove an empty row after
    ''' a cancel, and it always ends by redirecting to the menu.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        Dim vRet As Integer

        ' When pm.gLock is 1, the handler redirects at once. Response.Redirect ends the response,
        ' so the refresh, logging and delete below are skipped.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' A blank OnClientClick means the register handler committed during this page's life. Any
        ' other value means the user is leaving without a successful save.
        If 戻るボタン.OnClientClick = "" Then
            'データを更新した後だったら↓。色を修正するのは操作履歴だけ。
            Dim jan As New ClsJan
            ' Refreshes using the same key and the same insurer range, 1 to 887, that the UPDATE
            ' is limited to.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（１）")
        Else
            '選択画面で空データを登録した場合、空データを削除する('２０１４/１２/２６)
            Dim strSQL As String
            Dim strCount As Decimal
            Dim odbc As New OdbcDbIf
            ' Unlike the UPDATE, this DELETE has no HCD range and no UPDCHK condition, so it
            ' removes the row for the key whatever its token.
            strSQL = "Delete From JISY0813 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            strCount = cm.Refer2("実績有無表", "FLG47", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            ' The delete only runs when the FLG47 value read just above is 0; any other value
            ' keeps the row.
            If strCount = 0 Then
                odbc.Connect("kokuho", "kokuho", "kokuho")
                ' The connection is opened before the Try, so a failed connect is not covered by
                ' this Finally.
                Try
                    vRet = odbc.ExecuteSql5(strSQL)
                Finally
                    ' Closes and disposes even if the delete throws. The exception still
                    ' propagates, skipping the cancel log entry and the redirect.
                    odbc.Disconnect()
                    odbc.Dispose()
                End Try
            End If
            ' The log text is marked as a cancel, so cancelled and saved exits can be told apart
            ' in the history.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（１）（キャンセル）")
        End If

        ' With no stored menu address, JMENU1.aspx is the default target.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

End Class
