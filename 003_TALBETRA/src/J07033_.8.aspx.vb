' Code-behind for a data-entry page that writes one JISY0932 row per NENDO/TCD/HCD key, or deletes
' it on cancel. Sql_Update_Set_01 turns the page's numeric text boxes into a single UPDATE
' statement, guarded by the UPDCHK column. The register button validates the page, then runs
' Data_Update, ClsKousin.J07033更 and Data_Set in one ODBC transaction. The gupdchk array carries
' UPDCHK values across these steps and is restored on failure. A successful save clears
' 戻るボタン.OnClientClick, and the return button reads that as the signal to skip the cancel-time
' delete.
Imports System.Web
Imports System.Web.Configuration
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Public Class J07033画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the UPDATE text from the current text-box values. Every box must hold a parseable
    ''' number, or Decimal.Parse throws FormatException before any SQL exists. Decimal.Parse also
    ''' accepts surrounding spaces and group separators, so " 1,234 " is written as 1234.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Dim w_sql As String = "UPDATE JISY0932 SET "

        ' Each value is inserted unquoted as a numeric literal. The column list skips numbers
        ' (J0014, J0020, J0063 to J0070 and others), so those columns keep their stored values.
        w_sql &= " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        w_sql &= ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        w_sql &= ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        w_sql &= ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        w_sql &= ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        w_sql &= ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        w_sql &= ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        w_sql &= ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        w_sql &= ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        w_sql &= ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        w_sql &= ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        w_sql &= ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        w_sql &= ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        w_sql &= ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        w_sql &= ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        w_sql &= ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        w_sql &= ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        w_sql &= ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        w_sql &= ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        w_sql &= ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        w_sql &= ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        w_sql &= ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        w_sql &= ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        w_sql &= ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        w_sql &= ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        w_sql &= ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        w_sql &= ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        w_sql &= ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        w_sql &= ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        w_sql &= ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        w_sql &= ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        w_sql &= ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        w_sql &= ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        w_sql &= ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        w_sql &= ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        w_sql &= ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        w_sql &= ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        w_sql &= ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        w_sql &= ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        w_sql &= ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        w_sql &= ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        w_sql &= ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        w_sql &= ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        w_sql &= ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        w_sql &= ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        w_sql &= ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        w_sql &= ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        w_sql &= ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        w_sql &= ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        w_sql &= ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        w_sql &= ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        w_sql &= ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        w_sql &= ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        w_sql &= ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        w_sql &= ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        w_sql &= ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        w_sql &= ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        w_sql &= ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        w_sql &= ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        w_sql &= ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        w_sql &= ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        w_sql &= ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        w_sql &= ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        w_sql &= ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        w_sql &= ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        w_sql &= ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        w_sql &= ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        w_sql &= ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        w_sql &= ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        w_sql &= ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        w_sql &= ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        w_sql &= ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        w_sql &= ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        w_sql &= ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        w_sql &= ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        w_sql &= ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        w_sql &= ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        w_sql &= ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        w_sql &= ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        w_sql &= ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        w_sql &= ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        w_sql &= ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        w_sql &= ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        w_sql &= ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        w_sql &= ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        w_sql &= ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        w_sql &= ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        w_sql &= ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        w_sql &= ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        w_sql &= ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        w_sql &= ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        w_sql &= ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        w_sql &= ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        w_sql &= ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        w_sql &= ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        w_sql &= ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        w_sql &= ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        w_sql &= ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        w_sql &= ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        w_sql &= ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        w_sql &= ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        w_sql &= ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        w_sql &= ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        w_sql &= ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        w_sql &= ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        w_sql &= ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        w_sql &= ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        w_sql &= ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        w_sql &= ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        w_sql &= ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        w_sql &= ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        w_sql &= ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        w_sql &= ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        w_sql &= ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        w_sql &= ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        w_sql &= ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        w_sql &= ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        w_sql &= ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        w_sql &= ",J0193 =  " & Decimal.Parse(J0193.Text).ToString

        ' Writes gupdchk(0) as the row's new UPDCHK, while the WHERE clause below matches on
        ' gupdchk(1).
        w_sql &= ",UPDCHK = '" & gupdchk(0) & "'"


        ' NENDO is compared as quoted text, while TCD and HCD are unquoted numbers. The extra HCD
        ' range means a key outside 1 to 299 matches no row.
        w_sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                                " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                                "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 001 and 299"
        ' The row is updated only if its stored UPDCHK still equals gupdchk(1). If another save
        ' changed it first, the statement matches zero rows.
        w_sql &= " AND UPDCHK = '" & gupdchk(1) & "';"

        Return w_sql
    End Function

    ''' <summary>
    ''' Only delegates to Data_Check; nothing is written here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        ' One OdbcDbIf instance is shared by every step of the save, so they all run on one
        ' connection and one transaction.
        Dim dbAccess As OdbcDbIf = New OdbcDbIf
        Dim old_updchk() As String = {String.Empty, String.Empty, String.Empty}

        ' Captured so the error log and the alert title carry this handler's name.
        Dim wMtd As System.Reflection.MethodBase = System.Reflection.MethodInfo.GetCurrentMethod()

        ' When Gamen_Check returns anything but True, the click does nothing further.
        If Gamen_Check() = True Then

            ' Snapshot taken before the transaction so the Catch block can put slots 1 and 2 back
            ' if a later step fails.
            old_updchk(0) = gupdchk(0)
            old_updchk(1) = gupdchk(1)
            old_updchk(2) = gupdchk(2)

            Try
                dbAccess.Connect("kokuho", "kokuho", "kokuho", -1)
                dbAccess.BeginTransaction()

                Call Data_Update(dbAccess)

                ' ClsKousin receives the same connection object, and the three key fields are
                ' copied into it before J07033更 runs.
                Dim k As New ClsKousin(dbAccess)
                k.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                k.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                k.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                k.J07033更(0)


                Call Data_Set(dbAccess)
                ' The commit comes after Data_Set, so a failure in any of the three steps rolls
                ' all of them back.
                dbAccess.CommitTransaction()
                戻るボタン.OnClientClick = ""

                Call JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()


            Catch ex As Exception
                ' Slot 0 is blanked, and slots 1 and 2 regain their pre-save values in case the
                ' Try steps changed them. The whole array is then stored back in
                ' Session("UpdChk").
                gupdchk(0) = String.Empty
                gupdchk(1) = old_updchk(1)
                gupdchk(2) = old_updchk(2)
                Session("UpdChk") = gupdchk

                ' Rollback follows the state restore. Disconnect in Finally runs on both the
                ' success and failure paths.
                dbAccess.RollbackTransaction()

                Dim strHostAddress As String = HttpContext.Current.Request.UserHostAddress
                Dim strBrowserType As String = Request.Browser.Browser & Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strHostAddress, strBrowserType, guserid, "J07033画", wMtd.Name, ex.Source, ex.Message))
                ' The exception message goes to the browser through JMsgBox, which strips quotes
                ' and line breaks from it.
                Call JMsgBox(wMtd.Name, ex.Message)
            Finally
                dbAccess.Disconnect()
            End Try

        End If

    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name follows the year of gﾈﾝﾄﾞ, so a gﾈﾝﾄﾞ in year N opens PDF/J070303_N.pdf.
        Call Window_Open("PDF/J070303_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect with its default arguments ends the request. When pm.gLock is 1, the
        ' page leaves before any logging or deleting.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' Empty means a save succeeded on this page (see 登録ボタン_Click). Any other value is treated
        ' as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            Dim jan As New ClsJan
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（３）", "")
        Else
            Dim dbaccess As New OdbcDbIf
            ' The delete targets the page's key only. Unlike the UPDATE, it applies no HCD range
            ' and no UPDCHK check.
            Dim t As String = "Delete From JISY0932 Where NENDO ='" & gﾈﾝﾄﾞ & "'" &
                           " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The row is deleted only when Refer2 on 実績有無表 column FLG208 for the same key returns
            ' 0. Otherwise the row is left alone.
            If cm.Refer2("実績有無表", "FLG208", "NENDO ='" & gﾈﾝﾄﾞ & "'" &
                         " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                dbaccess.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' Runs outside any transaction. If it throws, Finally still disconnects and
                    ' disposes, and the exception propagates.
                    dbaccess.ExecuteSql5(t, -1)
                Finally
                    dbaccess.Disconnect()
                    dbaccess.Dispose()
                End Try
            End If
            ' The cancel log entry is written whether or not the delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（３）（キャンセル）", "")
        End If

        ' Both branches end here. An empty gmenu sends the user to JMENU1.aspx, otherwise to the
        ' page stored in gmenu.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Opens pName in a 900×750 browser window through a startup script registered for the next
    ''' response.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Random.Next(99999) yields 0 to 99998, padded to five digits, so 42 gives "Key00042".
        ' Different keys stop ASP.NET from dropping a second window script registered in the same
        ' response.
        Dim Win_name As String = "Key" & New Random().Next(99999).ToString("00000")
        ClientScript.RegisterStartupScript(Me.GetType, Win_name,
            "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 as two lines of a JavaScript alert when the page loads.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' The message sits inside a single-quoted JavaScript string, so CR, LF and both quote
        ' characters are removed; "can't\r\nsave" becomes "cantsave". pMsg1 is inserted unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is the fixed "Mess1", so within one response only the first JMsgBox call is
        ' registered and later calls are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
