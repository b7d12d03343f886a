' Handles one data-entry screen for table JISY0933. The register button checks the form, then
' writes the screen's numeric fields and an UPDCHK token in a single transaction. The return
' button leaves the screen, and on the cancel path may delete the row first. Sql_Update_Set_01
' builds the UPDATE that carries the text boxes into the row keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, guarded by the previous UPDCHK value. The return button's OnClientClick doubles as
' shared state: the register handler clears it after a commit, and the return handler reads it to
' choose between the saved and cancel paths.
Imports System.Data.Odbc
Partial Public Class J07034画
    Inherits System.Web.UI.Page

#Region "事前処理"
    ''' <summary>
    ''' Builds the UPDATE by appending to the function's own name, which VB returns as the result.
    ''' Each text box goes through Decimal.Parse first, so an empty or non-numeric box throws
    ''' FormatException and no statement is produced. A value such as "12.50" is emitted unchanged
    ''' as " J0001 =  12.50". The first column has no leading comma and every later one has one, so
    ''' an added column needs its own comma.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Sql_Update_Set_01 = "UPDATE JISY0933 SET "
        Sql_Update_Set_01 += " J0001 =  " + Decimal.Parse(J0001.Text).ToString
        Sql_Update_Set_01 += ",J0011 =  " + Decimal.Parse(J0011.Text).ToString
        Sql_Update_Set_01 += ",J0012 =  " + Decimal.Parse(J0012.Text).ToString
        Sql_Update_Set_01 += ",J0013 =  " + Decimal.Parse(J0013.Text).ToString
        Sql_Update_Set_01 += ",J0015 =  " + Decimal.Parse(J0015.Text).ToString
        Sql_Update_Set_01 += ",J0016 =  " + Decimal.Parse(J0016.Text).ToString
        Sql_Update_Set_01 += ",J0017 =  " + Decimal.Parse(J0017.Text).ToString
        Sql_Update_Set_01 += ",J0018 =  " + Decimal.Parse(J0018.Text).ToString
        Sql_Update_Set_01 += ",J0019 =  " + Decimal.Parse(J0019.Text).ToString
        Sql_Update_Set_01 += ",J0021 =  " + Decimal.Parse(J0021.Text).ToString
        Sql_Update_Set_01 += ",J0022 =  " + Decimal.Parse(J0022.Text).ToString
        Sql_Update_Set_01 += ",J0023 =  " + Decimal.Parse(J0023.Text).ToString
        Sql_Update_Set_01 += ",J0025 =  " + Decimal.Parse(J0025.Text).ToString
        Sql_Update_Set_01 += ",J0026 =  " + Decimal.Parse(J0026.Text).ToString
        Sql_Update_Set_01 += ",J0027 =  " + Decimal.Parse(J0027.Text).ToString
        Sql_Update_Set_01 += ",J0028 =  " + Decimal.Parse(J0028.Text).ToString
        Sql_Update_Set_01 += ",J0029 =  " + Decimal.Parse(J0029.Text).ToString
        Sql_Update_Set_01 += ",J0031 =  " + Decimal.Parse(J0031.Text).ToString
        Sql_Update_Set_01 += ",J0032 =  " + Decimal.Parse(J0032.Text).ToString
        Sql_Update_Set_01 += ",J0033 =  " + Decimal.Parse(J0033.Text).ToString
        Sql_Update_Set_01 += ",J0035 =  " + Decimal.Parse(J0035.Text).ToString
        Sql_Update_Set_01 += ",J0036 =  " + Decimal.Parse(J0036.Text).ToString
        Sql_Update_Set_01 += ",J0037 =  " + Decimal.Parse(J0037.Text).ToString
        Sql_Update_Set_01 += ",J0038 =  " + Decimal.Parse(J0038.Text).ToString
        Sql_Update_Set_01 += ",J0039 =  " + Decimal.Parse(J0039.Text).ToString
        Sql_Update_Set_01 += ",J0041 =  " + Decimal.Parse(J0041.Text).ToString
        Sql_Update_Set_01 += ",J0042 =  " + Decimal.Parse(J0042.Text).ToString
        Sql_Update_Set_01 += ",J0043 =  " + Decimal.Parse(J0043.Text).ToString
        Sql_Update_Set_01 += ",J0045 =  " + Decimal.Parse(J0045.Text).ToString
        Sql_Update_Set_01 += ",J0046 =  " + Decimal.Parse(J0046.Text).ToString
        Sql_Update_Set_01 += ",J0047 =  " + Decimal.Parse(J0047.Text).ToString
        Sql_Update_Set_01 += ",J0048 =  " + Decimal.Parse(J0048.Text).ToString
        Sql_Update_Set_01 += ",J0049 =  " + Decimal.Parse(J0049.Text).ToString
        Sql_Update_Set_01 += ",J0051 =  " + Decimal.Parse(J0051.Text).ToString
        Sql_Update_Set_01 += ",J0052 =  " + Decimal.Parse(J0052.Text).ToString
        Sql_Update_Set_01 += ",J0053 =  " + Decimal.Parse(J0053.Text).ToString
        Sql_Update_Set_01 += ",J0055 =  " + Decimal.Parse(J0055.Text).ToString
        Sql_Update_Set_01 += ",J0056 =  " + Decimal.Parse(J0056.Text).ToString
        Sql_Update_Set_01 += ",J0057 =  " + Decimal.Parse(J0057.Text).ToString
        Sql_Update_Set_01 += ",J0058 =  " + Decimal.Parse(J0058.Text).ToString
        Sql_Update_Set_01 += ",J0059 =  " + Decimal.Parse(J0059.Text).ToString
        Sql_Update_Set_01 += ",J0061 =  " + Decimal.Parse(J0061.Text).ToString
        Sql_Update_Set_01 += ",J0062 =  " + Decimal.Parse(J0062.Text).ToString
        Sql_Update_Set_01 += ",J0071 =  " + Decimal.Parse(J0071.Text).ToString
        Sql_Update_Set_01 += ",J0072 =  " + Decimal.Parse(J0072.Text).ToString
        Sql_Update_Set_01 += ",J0073 =  " + Decimal.Parse(J0073.Text).ToString
        Sql_Update_Set_01 += ",J0075 =  " + Decimal.Parse(J0075.Text).ToString
        Sql_Update_Set_01 += ",J0076 =  " + Decimal.Parse(J0076.Text).ToString
        Sql_Update_Set_01 += ",J0078 =  " + Decimal.Parse(J0078.Text).ToString
        Sql_Update_Set_01 += ",J0079 =  " + Decimal.Parse(J0079.Text).ToString
        Sql_Update_Set_01 += ",J0081 =  " + Decimal.Parse(J0081.Text).ToString
        Sql_Update_Set_01 += ",J0082 =  " + Decimal.Parse(J0082.Text).ToString
        Sql_Update_Set_01 += ",J0083 =  " + Decimal.Parse(J0083.Text).ToString
        Sql_Update_Set_01 += ",J0085 =  " + Decimal.Parse(J0085.Text).ToString
        Sql_Update_Set_01 += ",J0086 =  " + Decimal.Parse(J0086.Text).ToString
        Sql_Update_Set_01 += ",J0088 =  " + Decimal.Parse(J0088.Text).ToString
        Sql_Update_Set_01 += ",J0089 =  " + Decimal.Parse(J0089.Text).ToString
        Sql_Update_Set_01 += ",J0091 =  " + Decimal.Parse(J0091.Text).ToString
        Sql_Update_Set_01 += ",J0092 =  " + Decimal.Parse(J0092.Text).ToString
        Sql_Update_Set_01 += ",J0093 =  " + Decimal.Parse(J0093.Text).ToString
        Sql_Update_Set_01 += ",J0095 =  " + Decimal.Parse(J0095.Text).ToString
        Sql_Update_Set_01 += ",J0096 =  " + Decimal.Parse(J0096.Text).ToString
        Sql_Update_Set_01 += ",J0098 =  " + Decimal.Parse(J0098.Text).ToString
        Sql_Update_Set_01 += ",J0099 =  " + Decimal.Parse(J0099.Text).ToString
        Sql_Update_Set_01 += ",J0101 =  " + Decimal.Parse(J0101.Text).ToString
        Sql_Update_Set_01 += ",J0102 =  " + Decimal.Parse(J0102.Text).ToString
        Sql_Update_Set_01 += ",J0103 =  " + Decimal.Parse(J0103.Text).ToString
        Sql_Update_Set_01 += ",J0105 =  " + Decimal.Parse(J0105.Text).ToString
        Sql_Update_Set_01 += ",J0106 =  " + Decimal.Parse(J0106.Text).ToString
        Sql_Update_Set_01 += ",J0108 =  " + Decimal.Parse(J0108.Text).ToString
        Sql_Update_Set_01 += ",J0109 =  " + Decimal.Parse(J0109.Text).ToString
        Sql_Update_Set_01 += ",J0111 =  " + Decimal.Parse(J0111.Text).ToString
        Sql_Update_Set_01 += ",J0112 =  " + Decimal.Parse(J0112.Text).ToString
        Sql_Update_Set_01 += ",J0113 =  " + Decimal.Parse(J0113.Text).ToString
        Sql_Update_Set_01 += ",J0115 =  " + Decimal.Parse(J0115.Text).ToString
        Sql_Update_Set_01 += ",J0116 =  " + Decimal.Parse(J0116.Text).ToString
        Sql_Update_Set_01 += ",J0118 =  " + Decimal.Parse(J0118.Text).ToString
        Sql_Update_Set_01 += ",J0119 =  " + Decimal.Parse(J0119.Text).ToString
        Sql_Update_Set_01 += ",J0121 =  " + Decimal.Parse(J0121.Text).ToString
        Sql_Update_Set_01 += ",J0122 =  " + Decimal.Parse(J0122.Text).ToString
        Sql_Update_Set_01 += ",J0131 =  " + Decimal.Parse(J0131.Text).ToString
        Sql_Update_Set_01 += ",J0132 =  " + Decimal.Parse(J0132.Text).ToString
        Sql_Update_Set_01 += ",J0133 =  " + Decimal.Parse(J0133.Text).ToString
        Sql_Update_Set_01 += ",J0135 =  " + Decimal.Parse(J0135.Text).ToString
        Sql_Update_Set_01 += ",J0136 =  " + Decimal.Parse(J0136.Text).ToString
        Sql_Update_Set_01 += ",J0137 =  " + Decimal.Parse(J0137.Text).ToString
        Sql_Update_Set_01 += ",J0138 =  " + Decimal.Parse(J0138.Text).ToString
        Sql_Update_Set_01 += ",J0139 =  " + Decimal.Parse(J0139.Text).ToString
        Sql_Update_Set_01 += ",J0141 =  " + Decimal.Parse(J0141.Text).ToString
        Sql_Update_Set_01 += ",J0142 =  " + Decimal.Parse(J0142.Text).ToString
        Sql_Update_Set_01 += ",J0143 =  " + Decimal.Parse(J0143.Text).ToString
        Sql_Update_Set_01 += ",J0145 =  " + Decimal.Parse(J0145.Text).ToString
        Sql_Update_Set_01 += ",J0146 =  " + Decimal.Parse(J0146.Text).ToString
        Sql_Update_Set_01 += ",J0147 =  " + Decimal.Parse(J0147.Text).ToString
        Sql_Update_Set_01 += ",J0148 =  " + Decimal.Parse(J0148.Text).ToString
        Sql_Update_Set_01 += ",J0149 =  " + Decimal.Parse(J0149.Text).ToString
        Sql_Update_Set_01 += ",J0151 =  " + Decimal.Parse(J0151.Text).ToString
        Sql_Update_Set_01 += ",J0152 =  " + Decimal.Parse(J0152.Text).ToString
        Sql_Update_Set_01 += ",J0161 =  " + Decimal.Parse(J0161.Text).ToString
        Sql_Update_Set_01 += ",J0162 =  " + Decimal.Parse(J0162.Text).ToString
        Sql_Update_Set_01 += ",J0163 =  " + Decimal.Parse(J0163.Text).ToString
        Sql_Update_Set_01 += ",J0165 =  " + Decimal.Parse(J0165.Text).ToString
        Sql_Update_Set_01 += ",J0166 =  " + Decimal.Parse(J0166.Text).ToString
        Sql_Update_Set_01 += ",J0167 =  " + Decimal.Parse(J0167.Text).ToString
        Sql_Update_Set_01 += ",J0168 =  " + Decimal.Parse(J0168.Text).ToString
        Sql_Update_Set_01 += ",J0169 =  " + Decimal.Parse(J0169.Text).ToString
        Sql_Update_Set_01 += ",J0171 =  " + Decimal.Parse(J0171.Text).ToString
        Sql_Update_Set_01 += ",J0172 =  " + Decimal.Parse(J0172.Text).ToString
        Sql_Update_Set_01 += ",J0173 =  " + Decimal.Parse(J0173.Text).ToString
        Sql_Update_Set_01 += ",J0175 =  " + Decimal.Parse(J0175.Text).ToString
        Sql_Update_Set_01 += ",J0176 =  " + Decimal.Parse(J0176.Text).ToString
        Sql_Update_Set_01 += ",J0177 =  " + Decimal.Parse(J0177.Text).ToString
        Sql_Update_Set_01 += ",J0178 =  " + Decimal.Parse(J0178.Text).ToString
        Sql_Update_Set_01 += ",J0179 =  " + Decimal.Parse(J0179.Text).ToString
        Sql_Update_Set_01 += ",J0181 =  " + Decimal.Parse(J0181.Text).ToString
        Sql_Update_Set_01 += ",J0182 =  " + Decimal.Parse(J0182.Text).ToString
        Sql_Update_Set_01 += ",J0191 =  " + Decimal.Parse(J0191.Text).ToString
        Sql_Update_Set_01 += ",J0192 =  " + Decimal.Parse(J0192.Text).ToString
        Sql_Update_Set_01 += ",J0193 =  " + Decimal.Parse(J0193.Text).ToString
        ' The row receives the new token gupdchk(0), while the WHERE clause below matches only a
        ' row still holding gupdchk(1). If UPDCHK has been changed in the meantime, the statement
        ' updates zero rows rather than overwriting that change.
        Sql_Update_Set_01 += ",UPDCHK = '" + gupdchk(0) + "'"
        ' gﾈﾝﾄﾞ is quoted as text, while TCD and HCD are written as bare numbers. The extra range
        ' test limits the update to HCD 1 through 299, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside that range
        ' matches no row.
        Sql_Update_Set_01 += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                            "  and  TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + _
                            "  and  HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " and  HCD between 001 and 299"
        Sql_Update_Set_01 += " AND UPDCHK = '" + gupdchk(1) + "';"
    End Function

#End Region

#Region "チェックボタン"
    ''' <summary>
    ''' Delegates entirely to Data_Check; unlike the register button, it opens no connection or
    ''' transaction here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub
#End Region

#Region "登録ボタン"
    ''' <summary>
    ''' Registers the screen in one transaction: Data_Update, then the ClsKousin step, then
    ''' Data_Set, committing only if all three succeed.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim Obj_OdbcDbIf As New OdbcDbIf
        ' Holds this handler's name, obtained by reflection, for use as the log's method field and
        ' as the alert title on failure.
        Dim user_name As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Snapshot of the three UPDCHK tokens, taken before the transaction so the catch block can
        ' restore the values that were current when the click started.
        Dim Updchk As String() = {String.Empty, String.Empty, String.Empty}

        ' If Gamen_Check returns anything but True, the handler returns without connecting.
        If Gamen_Check() = True Then
            Updchk(0) = gupdchk(0)
            Updchk(1) = gupdchk(1)
            Updchk(2) = gupdchk(2)
            Try
                ' Connect sits inside the Try, so a failed connection is also logged and shown to
                ' the user, and Finally still calls Disconnect.
                Call Obj_OdbcDbIf.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

                ' Every step from here to CommitTransaction shares this transaction, and a throw
                ' at any step reaches the rollback in the catch block.
                Obj_OdbcDbIf.BeginTransaction()
                Call Data_Update(Obj_OdbcDbIf)
                ' ClsKousin is built on the same OdbcDbIf object and receives the page's three key
                ' values before J07034更 is called.
                Dim 更 As New ClsKousin(Obj_OdbcDbIf)
                更.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                更.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                更.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                更.J07034更(0)
                ' Data_Set runs after the update steps and before the commit, on the same
                ' connection object.
                Call Data_Set(Obj_OdbcDbIf)
                ' After the commit, OnClientClick is cleared. 戻るボタン_Click reads that empty value
                ' as the registered case and skips its cancel-time delete.
                Obj_OdbcDbIf.CommitTransaction()
                戻るボタン.OnClientClick = String.Empty
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()
            Catch ex As Exception
                ' On failure, gupdchk(0) is cleared and slots 1 and 2 are restored from the
                ' snapshot. The array is then written back to Session("UpdChk").
                gupdchk(0) = String.Empty
                gupdchk(1) = Updchk(1)
                gupdchk(2) = Updchk(2)
                Session("UpdChk") = gupdchk
                ' The rollback comes before the error is logged with the client address, browser
                ' name and version, user id and this handler's name.
                Obj_OdbcDbIf.RollbackTransaction()
                Dim userHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim browserType As String = Request.Browser.Browser & Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHostAddress, browserType, guserid, "J07034画", user_name, ex.Source, ex.Message))
                ' The exception text is shown to the user; JMsgBox strips quotes and line breaks
                ' from it so it fits the alert literal.
                JMsgBox(user_name, ex.Message)
            Finally
                ' Disconnect runs on success and failure alike.
                Call Obj_OdbcDbIf.Disconnect()
            End Try
        Else
            Exit Sub
        End If
    End Sub
#End Region

#Region "仕様ボタン"
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The file name carries the four-digit year of gﾈﾝﾄﾞ, so a year YYYY gives
        ' PDF/J070304_YYYY.pdf and one PDF must exist per year. The title becomes the pop-up's
        ' window name.
        Call Window_Open("PDF/J070304_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")

        Exit Sub
    End Sub
#End Region

#Region "戻るボタン　"
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1 the user leaves at once. Response.Redirect with one argument ends the
        ' request, so neither the log nor the cancel delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means 登録ボタン_Click committed this entry, so the saved path runs;
        ' otherwise the entry is handled as cancelled.
        If 戻るボタン.OnClientClick = "" Then
            Dim JAN As New ClsJan
            ' The arguments are the three key values followed by 0, 0, 1 and 299; the last two
            ' match the HCD range used in the UPDATE.
            JAN.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text,
                       "実績報告", "入力処理　様式７－３（４）", "")
        Else
            ' On the cancel path, the delete covers every JISY0933 row for this year, TCD and HCD,
            ' with no UPDCHK condition.
            Dim jis0933table As String = "Delete From JISY0933 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            Dim Obj_OdbcDbIf As New OdbcDbIf
            ' The delete runs only when cm.Refer2 returns 0 for FLG210 of 実績有無表 under the same
            ' key. Any other result leaves the rows in place and only writes the cancel log.
            If cm.Refer2("実績有無表", "FLG210", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' Connect is outside the Try, so if it throws, neither Disconnect nor Dispose is
                ' reached and the exception leaves the handler.
                Obj_OdbcDbIf.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
                Try
                    Obj_OdbcDbIf.ExecuteSql5(jis0933table, -1)
                Finally
                    ' Disconnect and Dispose run even if the delete throws.
                    Obj_OdbcDbIf.Disconnect()
                    Obj_OdbcDbIf.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text,
          "実績報告", "入力処理　様式７－３（４）（キャンセル）", "")
        End If

        ' Both paths end by returning to gmenu, or to JMENU1.aspx when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
            Exit Sub
        Else
            Response.Redirect(gmenu)
            Exit Sub
        End If
    End Sub
#End Region

#Region "ポップアップウインドウを開く"
    ''' <summary>
    ''' Opens pName in a new browser window through a window.open startup script that runs when the
    ''' returned page loads. Because pTitle is the window name, a second call with the same title
    ''' reuses that window.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim iRnd As New System.Random()
        ' Random.Next(99999) yields 0 to 99998, formatted to five digits, so 42 becomes Key00042.
        ' A fresh key stops RegisterStartupScript from dropping a second script in the same
        ' request, though two equal draws still collide.
        Dim Key As Integer = iRnd.Next(99999)          'キーを求める
        Dim Str As String = "<script type='text/javascript'>window.open('" & pName & _
          "','" & _
          pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750'" & _
          ")</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + Key.ToString("00000"), Str)
    End Sub

#End Region

#Region "JavaScriptのAlertをだす"
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both quote characters are removed because the text is placed inside a
        ' single-quoted JavaScript string.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' With the fixed key Mess1, only the first alert registered in a request is emitted, and
        ' later calls with the same type and key are ignored. The VB literal \n reaches JavaScript
        ' as an escape, putting pMsg1 and pMsg2 on separate lines.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
#End Region

End Class
