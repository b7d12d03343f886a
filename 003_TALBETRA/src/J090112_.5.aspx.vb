' Code-behind for a data-entry page that saves 100 numeric text boxes into one JISY1011 row,
' picked by year (gﾈﾝﾄﾞ), TCD, HCD and DIV 2, and then leaves through a return button. Registering
' checks the screen, saves a copy of gupdchk, and runs Data_Update, ClsKousin.J090112更 and
' Data_Set inside one ODBC transaction before committing. On success it clears
' 戻るボタン.OnClientClick; on failure it rolls back, restores gupdchk and logs the error. The return
' button tests that cleared property to choose between calling ClsJan.JS画 and deleting the row.
' Alerts and pop-up windows are sent to the browser as registered client scripts.
Option Explicit On
Imports Microsoft.VisualBasic

Imports System.Data.Odbc
Imports System.Data.SqlClient

Imports System.Math
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class J090112画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' 画面の必須チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean
        ' kensu counts failed checks and focusctl names the box to focus; a nonzero count shows an
        ' alert and returns False, which makes 登録ボタン_Click stop before it opens any connection.
        Dim kensu As Integer = 0
        Dim focusctl As TextBox = Nothing

        If kensu <> 0 Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            focusctl.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Builds one UPDATE statement that sets 100 columns: J01xx to J05xx, each with rows 1 to 5 and
    ''' columns 1 to 4. Each value is its text box parsed as Decimal and written back as plain
    ''' digits, so a blank or non-numeric box throws FormatException and no SQL is returned.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim wrk_Sql As String

        wrk_Sql = "UPDATE JISY1011 SET "
        ' Decimal.Parse uses the current culture with group separators allowed, so under a culture
        ' whose separator is a comma, "1,234" is written into the SQL as 1234.
        wrk_Sql = wrk_Sql & " J0111 =  " & Decimal.Parse(J0111.Text).ToString
        wrk_Sql = wrk_Sql & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        wrk_Sql = wrk_Sql & ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        wrk_Sql = wrk_Sql & ",J0114 =  " & Decimal.Parse(J0114.Text).ToString
        wrk_Sql = wrk_Sql & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        wrk_Sql = wrk_Sql & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        wrk_Sql = wrk_Sql & ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        wrk_Sql = wrk_Sql & ",J0124 =  " & Decimal.Parse(J0124.Text).ToString
        wrk_Sql = wrk_Sql & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        wrk_Sql = wrk_Sql & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        wrk_Sql = wrk_Sql & ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        wrk_Sql = wrk_Sql & ",J0134 =  " & Decimal.Parse(J0134.Text).ToString
        wrk_Sql = wrk_Sql & ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        wrk_Sql = wrk_Sql & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        wrk_Sql = wrk_Sql & ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        wrk_Sql = wrk_Sql & ",J0144 =  " & Decimal.Parse(J0144.Text).ToString
        wrk_Sql = wrk_Sql & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        wrk_Sql = wrk_Sql & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        wrk_Sql = wrk_Sql & ",J0153 =  " & Decimal.Parse(J0153.Text).ToString
        wrk_Sql = wrk_Sql & ",J0154 =  " & Decimal.Parse(J0154.Text).ToString
        wrk_Sql = wrk_Sql & ",J0211 =  " & Decimal.Parse(J0211.Text).ToString
        wrk_Sql = wrk_Sql & ",J0212 =  " & Decimal.Parse(J0212.Text).ToString
        wrk_Sql = wrk_Sql & ",J0213 =  " & Decimal.Parse(J0213.Text).ToString
        wrk_Sql = wrk_Sql & ",J0214 =  " & Decimal.Parse(J0214.Text).ToString
        wrk_Sql = wrk_Sql & ",J0221 =  " & Decimal.Parse(J0221.Text).ToString
        wrk_Sql = wrk_Sql & ",J0222 =  " & Decimal.Parse(J0222.Text).ToString
        wrk_Sql = wrk_Sql & ",J0223 =  " & Decimal.Parse(J0223.Text).ToString
        wrk_Sql = wrk_Sql & ",J0224 =  " & Decimal.Parse(J0224.Text).ToString
        wrk_Sql = wrk_Sql & ",J0231 =  " & Decimal.Parse(J0231.Text).ToString
        wrk_Sql = wrk_Sql & ",J0232 =  " & Decimal.Parse(J0232.Text).ToString
        wrk_Sql = wrk_Sql & ",J0233 =  " & Decimal.Parse(J0233.Text).ToString
        wrk_Sql = wrk_Sql & ",J0234 =  " & Decimal.Parse(J0234.Text).ToString
        wrk_Sql = wrk_Sql & ",J0241 =  " & Decimal.Parse(J0241.Text).ToString
        wrk_Sql = wrk_Sql & ",J0242 =  " & Decimal.Parse(J0242.Text).ToString
        wrk_Sql = wrk_Sql & ",J0243 =  " & Decimal.Parse(J0243.Text).ToString
        wrk_Sql = wrk_Sql & ",J0244 =  " & Decimal.Parse(J0244.Text).ToString
        wrk_Sql = wrk_Sql & ",J0251 =  " & Decimal.Parse(J0251.Text).ToString
        wrk_Sql = wrk_Sql & ",J0252 =  " & Decimal.Parse(J0252.Text).ToString
        wrk_Sql = wrk_Sql & ",J0253 =  " & Decimal.Parse(J0253.Text).ToString
        wrk_Sql = wrk_Sql & ",J0254 =  " & Decimal.Parse(J0254.Text).ToString
        wrk_Sql = wrk_Sql & ",J0311 =  " & Decimal.Parse(J0311.Text).ToString
        wrk_Sql = wrk_Sql & ",J0312 =  " & Decimal.Parse(J0312.Text).ToString
        wrk_Sql = wrk_Sql & ",J0313 =  " & Decimal.Parse(J0313.Text).ToString
        wrk_Sql = wrk_Sql & ",J0314 =  " & Decimal.Parse(J0314.Text).ToString
        wrk_Sql = wrk_Sql & ",J0321 =  " & Decimal.Parse(J0321.Text).ToString
        wrk_Sql = wrk_Sql & ",J0322 =  " & Decimal.Parse(J0322.Text).ToString
        wrk_Sql = wrk_Sql & ",J0323 =  " & Decimal.Parse(J0323.Text).ToString
        wrk_Sql = wrk_Sql & ",J0324 =  " & Decimal.Parse(J0324.Text).ToString
        wrk_Sql = wrk_Sql & ",J0331 =  " & Decimal.Parse(J0331.Text).ToString
        wrk_Sql = wrk_Sql & ",J0332 =  " & Decimal.Parse(J0332.Text).ToString
        wrk_Sql = wrk_Sql & ",J0333 =  " & Decimal.Parse(J0333.Text).ToString
        wrk_Sql = wrk_Sql & ",J0334 =  " & Decimal.Parse(J0334.Text).ToString
        wrk_Sql = wrk_Sql & ",J0341 =  " & Decimal.Parse(J0341.Text).ToString
        wrk_Sql = wrk_Sql & ",J0342 =  " & Decimal.Parse(J0342.Text).ToString
        wrk_Sql = wrk_Sql & ",J0343 =  " & Decimal.Parse(J0343.Text).ToString
        wrk_Sql = wrk_Sql & ",J0344 =  " & Decimal.Parse(J0344.Text).ToString
        wrk_Sql = wrk_Sql & ",J0351 =  " & Decimal.Parse(J0351.Text).ToString
        wrk_Sql = wrk_Sql & ",J0352 =  " & Decimal.Parse(J0352.Text).ToString
        wrk_Sql = wrk_Sql & ",J0353 =  " & Decimal.Parse(J0353.Text).ToString
        wrk_Sql = wrk_Sql & ",J0354 =  " & Decimal.Parse(J0354.Text).ToString
        wrk_Sql = wrk_Sql & ",J0411 =  " & Decimal.Parse(J0411.Text).ToString
        wrk_Sql = wrk_Sql & ",J0412 =  " & Decimal.Parse(J0412.Text).ToString
        wrk_Sql = wrk_Sql & ",J0413 =  " & Decimal.Parse(J0413.Text).ToString
        wrk_Sql = wrk_Sql & ",J0414 =  " & Decimal.Parse(J0414.Text).ToString
        wrk_Sql = wrk_Sql & ",J0421 =  " & Decimal.Parse(J0421.Text).ToString
        wrk_Sql = wrk_Sql & ",J0422 =  " & Decimal.Parse(J0422.Text).ToString
        wrk_Sql = wrk_Sql & ",J0423 =  " & Decimal.Parse(J0423.Text).ToString
        wrk_Sql = wrk_Sql & ",J0424 =  " & Decimal.Parse(J0424.Text).ToString
        wrk_Sql = wrk_Sql & ",J0431 =  " & Decimal.Parse(J0431.Text).ToString
        wrk_Sql = wrk_Sql & ",J0432 =  " & Decimal.Parse(J0432.Text).ToString
        wrk_Sql = wrk_Sql & ",J0433 =  " & Decimal.Parse(J0433.Text).ToString
        wrk_Sql = wrk_Sql & ",J0434 =  " & Decimal.Parse(J0434.Text).ToString
        wrk_Sql = wrk_Sql & ",J0441 =  " & Decimal.Parse(J0441.Text).ToString
        wrk_Sql = wrk_Sql & ",J0442 =  " & Decimal.Parse(J0442.Text).ToString
        wrk_Sql = wrk_Sql & ",J0443 =  " & Decimal.Parse(J0443.Text).ToString
        wrk_Sql = wrk_Sql & ",J0444 =  " & Decimal.Parse(J0444.Text).ToString
        wrk_Sql = wrk_Sql & ",J0451 =  " & Decimal.Parse(J0451.Text).ToString
        wrk_Sql = wrk_Sql & ",J0452 =  " & Decimal.Parse(J0452.Text).ToString
        wrk_Sql = wrk_Sql & ",J0453 =  " & Decimal.Parse(J0453.Text).ToString
        wrk_Sql = wrk_Sql & ",J0454 =  " & Decimal.Parse(J0454.Text).ToString
        wrk_Sql = wrk_Sql & ",J0511 =  " & Decimal.Parse(J0511.Text).ToString
        wrk_Sql = wrk_Sql & ",J0512 =  " & Decimal.Parse(J0512.Text).ToString
        wrk_Sql = wrk_Sql & ",J0513 =  " & Decimal.Parse(J0513.Text).ToString
        wrk_Sql = wrk_Sql & ",J0514 =  " & Decimal.Parse(J0514.Text).ToString
        wrk_Sql = wrk_Sql & ",J0521 =  " & Decimal.Parse(J0521.Text).ToString
        wrk_Sql = wrk_Sql & ",J0522 =  " & Decimal.Parse(J0522.Text).ToString
        wrk_Sql = wrk_Sql & ",J0523 =  " & Decimal.Parse(J0523.Text).ToString
        wrk_Sql = wrk_Sql & ",J0524 =  " & Decimal.Parse(J0524.Text).ToString
        wrk_Sql = wrk_Sql & ",J0531 =  " & Decimal.Parse(J0531.Text).ToString
        wrk_Sql = wrk_Sql & ",J0532 =  " & Decimal.Parse(J0532.Text).ToString
        wrk_Sql = wrk_Sql & ",J0533 =  " & Decimal.Parse(J0533.Text).ToString
        wrk_Sql = wrk_Sql & ",J0534 =  " & Decimal.Parse(J0534.Text).ToString
        wrk_Sql = wrk_Sql & ",J0541 =  " & Decimal.Parse(J0541.Text).ToString
        wrk_Sql = wrk_Sql & ",J0542 =  " & Decimal.Parse(J0542.Text).ToString
        wrk_Sql = wrk_Sql & ",J0543 =  " & Decimal.Parse(J0543.Text).ToString
        wrk_Sql = wrk_Sql & ",J0544 =  " & Decimal.Parse(J0544.Text).ToString
        wrk_Sql = wrk_Sql & ",J0551 =  " & Decimal.Parse(J0551.Text).ToString
        wrk_Sql = wrk_Sql & ",J0552 =  " & Decimal.Parse(J0552.Text).ToString
        wrk_Sql = wrk_Sql & ",J0553 =  " & Decimal.Parse(J0553.Text).ToString
        wrk_Sql = wrk_Sql & ",J0554 =  " & Decimal.Parse(J0554.Text).ToString
        ' The new check value gupdchk(0) is written along with the data, while the WHERE clause
        ' below requires the stored value to still equal gupdchk(1); if another save has changed
        ' UPDCHK in the meantime, no row matches.
        wrk_Sql = wrk_Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' HCD must both equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and lie between 300 and 887, so a key outside that
        ' range updates nothing; DIV = 02 compares as the number 2.
        wrk_Sql = wrk_Sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                          & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                          & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                          & " and  HCD between 300 and 887 " _
                          & " and  DIV = 02"
        wrk_Sql = wrk_Sql & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return wrk_Sql
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim odbc As New OdbcDbIf()
        ' Declared with upper bound 8, so it holds exactly the 9 elements that Array.Copy moves in
        ' both directions.
        Dim updchk_old(8) As String
        Dim sub_name As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' The copy is taken before the transaction so that the catch block can put back any
        ' gupdchk values changed during a failed attempt.
        Array.Copy(gupdchk, updchk_old, 9)

        Try
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The update, J090112更 and the reload through Data_Set all share this one transaction,
            ' so any exception among them undoes every write.
            odbc.BeginTransaction()

            Data_Update(odbc)

            Dim jk As New ClsKousin(odbc)

            ' The three key fields are copied to jk before J090112更(0) is called.
            jk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            jk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            jk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            jk.J090112更(0)
            'データの再セット
            Data_Set(odbc)

            ' Commits only after Data_Set has reloaded the screen; clearing OnClientClick then
            ' marks the page as registered for 戻るボタン_Click.
            odbc.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception

            ' gupdchk is restored and gupdchk(0) is blanked, then written back to Session "UpdChk"
            ' so later requests see the restored values.
            Array.Copy(updchk_old, gupdchk, 9)
            gupdchk(0) = String.Empty
            Session.Item("UpdChk") = gupdchk

            odbc.RollbackTransaction()
            Dim remoteHost As String = HttpContext.Current.Request.UserHostAddress()
            Dim AppName As String = Request.Browser.Browser & Request.Browser.Version

            ' The log line records the client address, browser name and version, user, page and
            ' method names, and the exception source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, remoteHost, AppName, guserid, "J090112画", sub_name, ex.Source, ex.Message))

            JMsgBox(sub_name, ex.Message)
        Finally
            ' Runs on both success and failure, so the connection is closed whichever path was
            ' taken.
            odbc.Disconnect()
        End Try

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the specification PDF whose file name ends in the four-digit year formatted from
        ' gﾈﾝﾄﾞ, in a window titled 計算式表示.
        Window_Open("PDF/J0901012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        Dim sql As String

        ' When pm.gLock is 1, the page redirects at once, and Response.Redirect ends the request,
        ' so no logging or deleting follows.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means 登録ボタン_Click committed, so JS画 runs with the keys and the
        ' range 300 to 887; otherwise the visit counts as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            Dim jc As New ClsJan()
            jc.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理" & "　様式９－１（その１－２）", "")
        Else
            Dim odbc As New OdbcDbIf()
            ' This delete has no HCD range and no UPDCHK condition; it removes the DIV 2 row for
            ' the year, TCD and HCD.
            sql = "Delete From JISY1011 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 02 " _
                                                         & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                                                         & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The row is deleted only when Refer2 returns 0 for FLG357 of 実績有無表 with the same
            ' year, TCD and HCD.
            If cm.Refer2("実績有無表", "FLG357", "NENDO ='" & gﾈﾝﾄﾞ & "'" _
                                       & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                                       & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' Runs outside any transaction, and Finally both disconnects and disposes the
                    ' connection even if the delete throws.
                    odbc.ExecuteSql5(sql, -1)
                Finally
                    odbc.Disconnect()
                    odbc.Dispose()
                End Try
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理" & "　様式９－１（その１－２）（キャンセル）", "")

        End If

        ' Goes back to gmenu when it is set, otherwise to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' Random.Next(99999) gives 0 to 99998, formatted as five digits (42 gives "Key00042"), so
        ' repeated pop-ups in one response usually get distinct script keys.
        Dim NewKey As Integer = New Random().Next(99999)

        ' pName and pTitle are placed as they are inside single-quoted JavaScript strings, and the
        ' window opens at the top left at 900 by 750 with scrollbars and resizing.
        ClientScript.RegisterStartupScript(Me.GetType(), _
                                           "Key" & NewKey.ToString("00000"), _
                                           "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Strips CR, LF and both quote characters from pMsg2 so it cannot end the JavaScript
        ' string early; "can't\r\n" becomes "cant".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is always "Mess1", and ASP.NET keeps only the first block registered under a
        ' given type and key, so only the first message of a request is shown; "\n" reaches the
        ' browser as a JavaScript newline between the two parts.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", _
        "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
