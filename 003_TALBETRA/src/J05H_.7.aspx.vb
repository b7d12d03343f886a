' Saves the numeric J0xxx text boxes of this page into one JISY06 row inside a single ODBC
' transaction, and also opens a formula PDF and leaves the page. 登録ボタン_Click and 戻るボタン_Click share
' state through 戻るボタン.OnClientClick. A committed save clears it, and the back handler then logs
' completion. While it is still set, the back handler treats the visit as a cancel and may delete
' the row. The check values in gupdchk guard the UPDATE's WHERE clause and are put back into
' Session("UpdChk") when a save fails.
Partial Public Class J05H画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds one UPDATE that copies each J0xxx text box into the column of the same name. A blank
    ''' or non-numeric box makes Decimal.Parse throw before any SQL is returned. UPDCHK is set to
    ''' gupdchk(0), but only where the stored UPDCHK still equals gupdchk(1). A row changed since it
    ''' was read therefore matches nothing and stays as it is.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim WORK As String = "" 'UPDATE JISY06 SET :値 
        WORK = "UPDATE JISY06 SET "
        ' Parsing then printing normalises the text: with a culture whose group separator is a
        ' comma, "1,234" becomes 1234 in the SQL.
        WORK &= " J0011 =  " & Decimal.Parse(J0011.Text).ToString
        WORK &= ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        WORK &= ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        WORK &= ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        WORK &= ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        WORK &= ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        WORK &= ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        WORK &= ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        WORK &= ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        WORK &= ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        WORK &= ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        WORK &= ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        WORK &= ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        WORK &= ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        WORK &= ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        WORK &= ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        WORK &= ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        WORK &= ",J0066 =  " & Decimal.Parse(J0066.Text).ToString
        WORK &= ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        WORK &= ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        WORK &= ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        WORK &= ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        WORK &= ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        WORK &= ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        WORK &= ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        WORK &= ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        WORK &= ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        WORK &= ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        WORK &= ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        WORK &= ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        WORK &= ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        WORK &= ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        WORK &= ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        WORK &= ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        WORK &= ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        WORK &= ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        WORK &= ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        WORK &= ",J0114 =  " & Decimal.Parse(J0114.Text).ToString
        WORK &= ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        WORK &= ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        WORK &= ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        WORK &= ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        WORK &= ",J0124 =  " & Decimal.Parse(J0124.Text).ToString
        WORK &= ",J0125 =  " & Decimal.Parse(J0125.Text).ToString
        WORK &= ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        WORK &= ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        WORK &= ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        WORK &= ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        WORK &= ",J0153 =  " & Decimal.Parse(J0153.Text).ToString
        WORK &= ",J0154 =  " & Decimal.Parse(J0154.Text).ToString
        WORK &= ",J0155 =  " & Decimal.Parse(J0155.Text).ToString
        WORK &= ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        WORK &= ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        WORK &= ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        WORK &= ",J0164 =  " & Decimal.Parse(J0164.Text).ToString
        WORK &= ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        WORK &= ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        WORK &= ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        WORK &= ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        WORK &= ",J0174 =  " & Decimal.Parse(J0174.Text).ToString
        WORK &= ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        WORK &= ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        WORK &= ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        WORK &= ",J0183 =  " & Decimal.Parse(J0183.Text).ToString
        WORK &= ",J0184 =  " & Decimal.Parse(J0184.Text).ToString
        WORK &= ",J0185 =  " & Decimal.Parse(J0185.Text).ToString
        WORK &= ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        WORK &= ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        WORK &= ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        WORK &= ",J0194 =  " & Decimal.Parse(J0194.Text).ToString
        WORK &= ",J0195 =  " & Decimal.Parse(J0195.Text).ToString
        WORK &= ",J0201 =  " & Decimal.Parse(J0201.Text).ToString
        WORK &= ",J0202 =  " & Decimal.Parse(J0202.Text).ToString
        WORK &= ",J0203 =  " & Decimal.Parse(J0203.Text).ToString
        WORK &= ",J0204 =  " & Decimal.Parse(J0204.Text).ToString
        WORK &= ",J0205 =  " & Decimal.Parse(J0205.Text).ToString
        WORK &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' HCD is compared as a number, so 001 is just 1. An insurer outside 1 to 299, for example
        ' 999, matches no row at all.
        WORK &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                "  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                " and  HCD between 001 and 299 " & _
                " and  DIV = 01"
        WORK &= " AND UPDCHK = '" & gupdchk(1) & "';" 'UPDATE JISY06 SET :値 
        Return WORK
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    ''' <summary>
    ''' Runs only when Gamen_Check passes. In one transaction it calls Data_Update, then
    ''' ClsKousin.J05H更(0) with year, prefecture and insurer copied in, then Data_Set, and commits
    ''' after all three. Any exception rolls everything back, restores the check values, logs the
    ''' error and shows an alert.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        '入力掟チェック
        Dim odbc As New OdbcDbIf

        ' The copies are taken before any database work, so the Catch block can put back what the
        ' page held before this attempt.
        Dim svupdchk() As String = {String.Empty, String.Empty, String.Empty}
        ' The handler's own name becomes the procedure name in the log and the alert title on
        ' failure.
        Dim procname As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        If Gamen_Check() = True Then
            svupdchk(0) = gupdchk(0)
            svupdchk(1) = gupdchk(1)
            svupdchk(2) = gupdchk(2)
            Try
                odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                odbc.BeginTransaction()
                Data_Update(odbc)
                Dim kousin = New ClsKousin(odbc)
                kousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kousin.J05H更(0)
                Data_Set(odbc)
                odbc.CommitTransaction()
                ' 戻るボタン_Click reads an empty OnClientClick as "saved". Button keeps this property
                ' in view state, so the change survives to the next postback.
                Me.戻るボタン.OnClientClick = ""
                JMsgBox("データ登録", "入力したデータを登録しました。")
                Me.戻るボタン.Focus()
            Catch ex As Exception
                ' The new check value is dropped and the earlier ones restored. The session then
                ' holds the same values it had before this attempt.
                gupdchk(0) = String.Empty
                gupdchk(1) = svupdchk(1)
                gupdchk(2) = svupdchk(2)
                Session("UpdChk") = gupdchk
                odbc.RollbackTransaction()
                'ＩＰアドレス、ポート番号取得
                Dim ipAddress As String = HttpContext.Current.Request.UserHostAddress
                'ブラウザーの種類、バージョン番号
                Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAddress, strBrowser, guserid, "J05H画", procname, ex.Source, ex.Message))
                JMsgBox(procname, ex.Message)
                'データベースの切断
            Finally
                odbc.Disconnect()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The file name carries the four-digit year of gﾈﾝﾄﾞ, so each year needs its own PDF under
    ''' PDF/.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        Window_Open("PDF/J050000H_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
    ''' <summary>
    ''' Response.Redirect ends the response. Under gLock = 1 the page therefore leaves at once and
    ''' nothing below runs.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        '終了ﾎﾞﾀﾝﾘﾝｸ用
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' Empty means 登録ボタン_Click committed. Otherwise the visit counts as a cancel.
        If Me.戻るボタン.OnClientClick = "" Then
            Dim jans As New ClsJan
            jans.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式５（補助表）", "")
        Else
            Dim odbc As New OdbcDbIf
            ' The cancel delete targets the DIV 01 row for this year, prefecture and insurer,
            ' without the HCD 1 to 299 limit that the update uses.
            Dim wrkstr As String = "Delete From JISY06 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 01 " & _
            " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The delete runs only when FLG69 in 実績有無表 reads 0. Any other value leaves the row in
            ' place.
            Dim flg69 As Decimal = cm.Refer2("実績有無表", "FLG69", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            If flg69 = 0 Then
                ' Connect sits before Try. Once connected, Disconnect and Dispose run even if the
                ' delete throws.
                odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    odbc.ExecuteSql5(wrkstr, -1)
                Finally
                    odbc.Disconnect()
                    odbc.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式５（補助表）（キャンセル）", "")
        End If
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
    ''' <summary>
    ''' Each call registers under "Key" plus a random five-digit number, so Next returning 42 gives
    ''' Key00042. ClientScript keeps one script per key, so a fixed key would drop later windows in
    ''' the same response.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim rnum As New Random
        Dim strWinOp As String = "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rnum.Next(99999).ToString("00000"), strWinOp)
    End Sub
    ''' <summary>
    ''' Only pMsg2 loses CR, LF and both quote marks, so "it's" becomes "its". The fixed key Mess1
    ''' means only the first message registered in a response is shown.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
