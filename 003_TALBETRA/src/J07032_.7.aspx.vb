' Lets a user edit the JISY08A figures for one NENDO, TCD and HCD and either register or abandon
' them. On registration the numeric text boxes become an UPDATE guarded by an update-check token,
' and that update runs in one ODBC transaction together with the ClsKousin recalculation and
' Data_Set. The gupdchk array carries the new token in slot 0 and the expected stored token in
' slot 1, and it is written back to Session("UpdChk") when a save fails. 戻るボタン.OnClientClick
' doubles as a flag: once it is emptied by a successful save, leaving the page keeps the data,
' while otherwise leaving may delete the row.
Option Strict Off
Option Explicit On

Imports System.Web.UI
Imports System.Data.Odbc

Partial Public Class J07032画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the UPDATE text by concatenating every field box in a fixed column order. Each value
    ''' passes through Decimal.Parse, so an empty or non-numeric box throws a FormatException before
    ''' any SQL is returned.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim ss As String

        ss = "UPDATE JISY08A SET "

        ss = ss & " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        ss = ss & ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        ss = ss & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        ss = ss & ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        ss = ss & ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        ss = ss & ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        ss = ss & ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        ss = ss & ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        ss = ss & ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        ss = ss & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        ss = ss & ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        ss = ss & ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        ss = ss & ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        ss = ss & ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        ss = ss & ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        ss = ss & ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        ss = ss & ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        ss = ss & ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        ss = ss & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        ss = ss & ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        ss = ss & ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        ss = ss & ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        ss = ss & ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        ss = ss & ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        ss = ss & ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        ss = ss & ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        ss = ss & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        ss = ss & ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        ss = ss & ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        ss = ss & ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        ss = ss & ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        ss = ss & ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        ss = ss & ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        ss = ss & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        ss = ss & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        ss = ss & ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        ss = ss & ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        ss = ss & ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        ss = ss & ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        ss = ss & ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        ss = ss & ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        ss = ss & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        ss = ss & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        ss = ss & ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        ss = ss & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        ss = ss & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        ss = ss & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        ss = ss & ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        ss = ss & ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        ss = ss & ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        ss = ss & ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        ss = ss & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        ss = ss & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        ss = ss & ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        ss = ss & ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        ss = ss & ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        ss = ss & ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        ss = ss & ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        ss = ss & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        ss = ss & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        ss = ss & ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        ss = ss & ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        ss = ss & ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        ss = ss & ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        ss = ss & ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        ss = ss & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        ss = ss & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        ss = ss & ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        ss = ss & ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        ss = ss & ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        ss = ss & ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        ss = ss & ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        ss = ss & ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        ss = ss & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        ss = ss & ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        ss = ss & ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        ss = ss & ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        ss = ss & ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        ss = ss & ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        ss = ss & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        ss = ss & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        ss = ss & ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        ss = ss & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        ss = ss & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        ss = ss & ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        ss = ss & ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        ss = ss & ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        ss = ss & ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        ss = ss & ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        ss = ss & ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        ss = ss & ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        ss = ss & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        ss = ss & ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        ss = ss & ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        ss = ss & ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        ss = ss & ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        ss = ss & ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        ss = ss & ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        ss = ss & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        ss = ss & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        ss = ss & ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        ss = ss & ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        ss = ss & ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        ss = ss & ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        ss = ss & ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        ss = ss & ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        ss = ss & ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        ss = ss & ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        ss = ss & ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        ss = ss & ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        ss = ss & ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        ss = ss & ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        ss = ss & ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        ss = ss & ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        ss = ss & ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        ss = ss & ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        ss = ss & ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        ss = ss & ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        ss = ss & ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        ss = ss & ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        ss = ss & ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        ' UPDCHK is overwritten with the new token gupdchk(0), while the WHERE clause below still
        ' demands the old token gupdchk(1). If another save has changed UPDCHK since this page
        ' read it, the statement matches no row.
        ss = ss & ",UPDCHK = '" & gupdchk(0) & "'"

        ' NENDO is compared as a quoted string, while TCD and HCD are compared as bare numbers.
        ' The BETWEEN bound means an HCD such as 900 can never match, so no row is updated for it.
        ss = ss & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and  HCD between 001 and 887"
        ss = ss & " AND UPDCHK = '" & gupdchk(1) & "';"

        Sql_Update_Set_01 = ss

    End Function

    ''' <summary>
    ''' The check button only runs Data_Check and writes nothing to the database.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' Registers the page data: it runs Gamen_Check, then Data_Update, the ClsKousin step and
    ''' Data_Set inside one transaction, and commits only if all of them succeed.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim dbi As New OdbcDbIf
        ' Three slots, indexes 0 to 2, matching the three gupdchk entries.
        Dim ud(2) As String
        Dim nowMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        If Gamen_Check() Then
        Else
            Exit Sub
        End If

        ' The tokens are captured before any database work so the Catch block can restore slots 1
        ' and 2 to their values from before this attempt.
        ud(0) = gupdchk(0)
        ud(1) = gupdchk(1)
        ud(2) = gupdchk(2)
        Try
            dbi.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            dbi.BeginTransaction()
            Call Data_Update(dbi)

            ' ClsKousin is handed the same connection object that holds the open transaction, and
            ' it is keyed by the same year, TCD and HCD as the update.
            Dim cClsKousin As New ClsKousin(dbi)

            cClsKousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            cClsKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            cClsKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            cClsKousin.J07032更(0)

            Call Data_Set(dbi)
            ' The commit happens only after all three steps have succeeded. Emptying
            ' 戻るボタン.OnClientClick right after it is what makes 戻るボタン_Click take its keep-data
            ' branch instead of the delete branch.
            dbi.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            ' Slot 0 is cleared and slots 1 and 2 are restored, then the array is stored back in
            ' the session, so a retry starts from the pre-attempt tokens.
            gupdchk(0) = String.Empty
            gupdchk(1) = ud(1)
            gupdchk(2) = ud(2)
            Session("UpdChk") = gupdchk

            ' The rollback undoes Data_Update, the ClsKousin step and Data_Set together; no
            ' partial save survives.
            dbi.RollbackTransaction()
            Dim nowIPAdress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim nowDevcInfo As String = Request.Browser.Browser & Request.Browser.Version
            ' The log line records the client address, the browser name and version, the user, the
            ' page, the method and the exception before the user sees the alert.
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, nowIPAdress, nowDevcInfo, guserid, "J07032画", nowMethodName, ex.Source, ex.Message))
            JMsgBox(nowMethodName, ex.Message)
        Finally
            ' Disconnect runs on both the success and the failure path.
            dbi.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The spec PDF name comes from the year of gﾈﾝﾄﾞ; for example, a 2024 value opens
        ' PDF/J070302_2024.pdf.
        Call Window_Open("PDF/J070302_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the page, first either finalising or cancelling the current entry, and always ends in
    ''' a redirect.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        Dim strsql As String

        ' Response.Redirect with its default arguments ends the response, so when gLock is 1 none
        ' of the finalise or cancel logic below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If


        ' An empty OnClientClick, as 登録ボタン_Click leaves it after a commit, selects the keep-data
        ' path: ClsJan.JS画 is called for HCD range 1 to 887 and a normal log entry is written.
        If 戻るボタン.OnClientClick = "" Then   'スルー

            Dim jj As New ClsJan
            jj.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（２）", "")

        Else
            Dim dbi As New OdbcDbIf
            ' The delete is keyed only by NENDO, TCD and HCD; unlike the update, it has no HCD
            ' range and no UPDCHK condition.
            strsql = "Delete From JISY08A Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The row is deleted only when cm.Refer2 returns 0 for FLG23 of this key in 実績有無表. The
            ' cancel log entry below is written either way.
            If cm.Refer2("実績有無表", "FLG23", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                dbi.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                Try
                    dbi.ExecuteSql5(strsql, -1)
                Finally
                    dbi.Disconnect()
                    dbi.Dispose()
                End Try
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（２）（キャンセル）", "")

        End If

        ' With no menu stored in gmenu, the user returns to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Opens a browser window through a startup script, with pTitle used as the window name. The
    ''' key gets a random 5-digit suffix, for example Next returning 42 gives Key00042, so several
    ''' windows registered in one request rarely share a key and get dropped as duplicates.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim pKey As New Random()
        ClientScript.RegisterStartupScript(Me.[GetType](), "Key" & pKey.Next(99999).ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' The line breaks and quotes removed from pMsg2 would otherwise end or break the
        ' JavaScript string literal inside alert().
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "") 'Chr(34) = ["]
        ' The fixed key Mess1 means only the first message registered during a request is emitted,
        ' because ASP.NET ignores a second block with the same type and key.
        ClientScript.RegisterClientScriptBlock(Me.[GetType](), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
