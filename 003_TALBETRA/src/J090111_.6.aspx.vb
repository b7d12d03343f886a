' Code-behind for an ASP.NET entry page keyed by year (gﾈﾝﾄﾞ), TCD and HCD, which builds an UPDATE
' for table JISY1011 from a grid of decimal text boxes. The register button runs Gamen_Check, then
' calls Data_Update, a ClsKousin step and Data_Set inside one ODBC transaction, so they commit or
' roll back as a unit. The gupdchk array, also written back to Session("UpdChk") on failure, holds
' the two UPDCHK values the SQL writes and compares. The return button's OnClientClick is shared
' state: clearing it after a commit tells the return handler to take the finalise path instead of
' the delete path. Alerts and pop-up windows reach the browser as registered script blocks.
Imports System.Reflection
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J090111画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Returns True when no error was counted. Otherwise it shows one alert, puts focus on FocusSet
    ''' and returns False, and the register handler then stops before opening any connection.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim Errcnt As Integer = 0
        Dim FocusSet As WebControls.TextBox = Nothing

        If Errcnt <> 0 Then

            JMsgBox("データチェック", "入力内容を確認して下さい。")
            FocusSet.Focus()
            Return False
        End If

        Return True

    End Function

#Region " SQL文字列作成 "
    ''' <summary>
    ''' Builds one UPDATE for JISY1011 that writes all 150 grid columns (J0111 to J0556: five major
    ''' groups, five rows each, six columns per row) plus UPDCHK, each value taken from the text box
    ''' of the same name.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' *** テーブル更新用ＳＱＬ ***

        Const cTableOnr As String = "JISY1011"

        ' Only the first SET item has no leading comma. Every later item starts with one, so a new
        ' column must keep that pattern or the SET list breaks.
        Dim UpdateSqlSetQuery As String = "UPDATE " & cTableOnr & " SET "

        ' Decimal.Parse uses the current culture and throws FormatException on empty or
        ' non-numeric text, so the string is never built from a blank box. Under a culture with
        ' "," as the group separator, "1,234.50" becomes 1234.50 and is written as "1234.50".
        UpdateSqlSetQuery &= " J0111 =  " & Decimal.Parse(J0111.Text).ToString
        UpdateSqlSetQuery &= ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        UpdateSqlSetQuery &= ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        UpdateSqlSetQuery &= ",J0114 =  " & Decimal.Parse(J0114.Text).ToString
        UpdateSqlSetQuery &= ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        UpdateSqlSetQuery &= ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        UpdateSqlSetQuery &= ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        UpdateSqlSetQuery &= ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        UpdateSqlSetQuery &= ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        UpdateSqlSetQuery &= ",J0124 =  " & Decimal.Parse(J0124.Text).ToString
        UpdateSqlSetQuery &= ",J0125 =  " & Decimal.Parse(J0125.Text).ToString
        UpdateSqlSetQuery &= ",J0126 =  " & Decimal.Parse(J0126.Text).ToString
        UpdateSqlSetQuery &= ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        UpdateSqlSetQuery &= ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        UpdateSqlSetQuery &= ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        UpdateSqlSetQuery &= ",J0134 =  " & Decimal.Parse(J0134.Text).ToString
        UpdateSqlSetQuery &= ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        UpdateSqlSetQuery &= ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        UpdateSqlSetQuery &= ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        UpdateSqlSetQuery &= ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        UpdateSqlSetQuery &= ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        UpdateSqlSetQuery &= ",J0144 =  " & Decimal.Parse(J0144.Text).ToString
        UpdateSqlSetQuery &= ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        UpdateSqlSetQuery &= ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        UpdateSqlSetQuery &= ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        UpdateSqlSetQuery &= ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        UpdateSqlSetQuery &= ",J0153 =  " & Decimal.Parse(J0153.Text).ToString
        UpdateSqlSetQuery &= ",J0154 =  " & Decimal.Parse(J0154.Text).ToString
        UpdateSqlSetQuery &= ",J0155 =  " & Decimal.Parse(J0155.Text).ToString
        UpdateSqlSetQuery &= ",J0156 =  " & Decimal.Parse(J0156.Text).ToString
        UpdateSqlSetQuery &= ",J0211 =  " & Decimal.Parse(J0211.Text).ToString
        UpdateSqlSetQuery &= ",J0212 =  " & Decimal.Parse(J0212.Text).ToString
        UpdateSqlSetQuery &= ",J0213 =  " & Decimal.Parse(J0213.Text).ToString
        UpdateSqlSetQuery &= ",J0214 =  " & Decimal.Parse(J0214.Text).ToString
        UpdateSqlSetQuery &= ",J0215 =  " & Decimal.Parse(J0215.Text).ToString
        UpdateSqlSetQuery &= ",J0216 =  " & Decimal.Parse(J0216.Text).ToString
        UpdateSqlSetQuery &= ",J0221 =  " & Decimal.Parse(J0221.Text).ToString
        UpdateSqlSetQuery &= ",J0222 =  " & Decimal.Parse(J0222.Text).ToString
        UpdateSqlSetQuery &= ",J0223 =  " & Decimal.Parse(J0223.Text).ToString
        UpdateSqlSetQuery &= ",J0224 =  " & Decimal.Parse(J0224.Text).ToString
        UpdateSqlSetQuery &= ",J0225 =  " & Decimal.Parse(J0225.Text).ToString
        UpdateSqlSetQuery &= ",J0226 =  " & Decimal.Parse(J0226.Text).ToString
        UpdateSqlSetQuery &= ",J0231 =  " & Decimal.Parse(J0231.Text).ToString
        UpdateSqlSetQuery &= ",J0232 =  " & Decimal.Parse(J0232.Text).ToString
        UpdateSqlSetQuery &= ",J0233 =  " & Decimal.Parse(J0233.Text).ToString
        UpdateSqlSetQuery &= ",J0234 =  " & Decimal.Parse(J0234.Text).ToString
        UpdateSqlSetQuery &= ",J0235 =  " & Decimal.Parse(J0235.Text).ToString
        UpdateSqlSetQuery &= ",J0236 =  " & Decimal.Parse(J0236.Text).ToString
        UpdateSqlSetQuery &= ",J0241 =  " & Decimal.Parse(J0241.Text).ToString
        UpdateSqlSetQuery &= ",J0242 =  " & Decimal.Parse(J0242.Text).ToString
        UpdateSqlSetQuery &= ",J0243 =  " & Decimal.Parse(J0243.Text).ToString
        UpdateSqlSetQuery &= ",J0244 =  " & Decimal.Parse(J0244.Text).ToString
        UpdateSqlSetQuery &= ",J0245 =  " & Decimal.Parse(J0245.Text).ToString
        UpdateSqlSetQuery &= ",J0246 =  " & Decimal.Parse(J0246.Text).ToString
        UpdateSqlSetQuery &= ",J0251 =  " & Decimal.Parse(J0251.Text).ToString
        UpdateSqlSetQuery &= ",J0252 =  " & Decimal.Parse(J0252.Text).ToString
        UpdateSqlSetQuery &= ",J0253 =  " & Decimal.Parse(J0253.Text).ToString
        UpdateSqlSetQuery &= ",J0254 =  " & Decimal.Parse(J0254.Text).ToString
        UpdateSqlSetQuery &= ",J0255 =  " & Decimal.Parse(J0255.Text).ToString
        UpdateSqlSetQuery &= ",J0256 =  " & Decimal.Parse(J0256.Text).ToString
        UpdateSqlSetQuery &= ",J0311 =  " & Decimal.Parse(J0311.Text).ToString
        UpdateSqlSetQuery &= ",J0312 =  " & Decimal.Parse(J0312.Text).ToString
        UpdateSqlSetQuery &= ",J0313 =  " & Decimal.Parse(J0313.Text).ToString
        UpdateSqlSetQuery &= ",J0314 =  " & Decimal.Parse(J0314.Text).ToString
        UpdateSqlSetQuery &= ",J0315 =  " & Decimal.Parse(J0315.Text).ToString
        UpdateSqlSetQuery &= ",J0316 =  " & Decimal.Parse(J0316.Text).ToString
        UpdateSqlSetQuery &= ",J0321 =  " & Decimal.Parse(J0321.Text).ToString
        UpdateSqlSetQuery &= ",J0322 =  " & Decimal.Parse(J0322.Text).ToString
        UpdateSqlSetQuery &= ",J0323 =  " & Decimal.Parse(J0323.Text).ToString
        UpdateSqlSetQuery &= ",J0324 =  " & Decimal.Parse(J0324.Text).ToString
        UpdateSqlSetQuery &= ",J0325 =  " & Decimal.Parse(J0325.Text).ToString
        UpdateSqlSetQuery &= ",J0326 =  " & Decimal.Parse(J0326.Text).ToString
        UpdateSqlSetQuery &= ",J0331 =  " & Decimal.Parse(J0331.Text).ToString
        UpdateSqlSetQuery &= ",J0332 =  " & Decimal.Parse(J0332.Text).ToString
        UpdateSqlSetQuery &= ",J0333 =  " & Decimal.Parse(J0333.Text).ToString
        UpdateSqlSetQuery &= ",J0334 =  " & Decimal.Parse(J0334.Text).ToString
        UpdateSqlSetQuery &= ",J0335 =  " & Decimal.Parse(J0335.Text).ToString
        UpdateSqlSetQuery &= ",J0336 =  " & Decimal.Parse(J0336.Text).ToString
        UpdateSqlSetQuery &= ",J0341 =  " & Decimal.Parse(J0341.Text).ToString
        UpdateSqlSetQuery &= ",J0342 =  " & Decimal.Parse(J0342.Text).ToString
        UpdateSqlSetQuery &= ",J0343 =  " & Decimal.Parse(J0343.Text).ToString
        UpdateSqlSetQuery &= ",J0344 =  " & Decimal.Parse(J0344.Text).ToString
        UpdateSqlSetQuery &= ",J0345 =  " & Decimal.Parse(J0345.Text).ToString
        UpdateSqlSetQuery &= ",J0346 =  " & Decimal.Parse(J0346.Text).ToString
        UpdateSqlSetQuery &= ",J0351 =  " & Decimal.Parse(J0351.Text).ToString
        UpdateSqlSetQuery &= ",J0352 =  " & Decimal.Parse(J0352.Text).ToString
        UpdateSqlSetQuery &= ",J0353 =  " & Decimal.Parse(J0353.Text).ToString
        UpdateSqlSetQuery &= ",J0354 =  " & Decimal.Parse(J0354.Text).ToString
        UpdateSqlSetQuery &= ",J0355 =  " & Decimal.Parse(J0355.Text).ToString
        UpdateSqlSetQuery &= ",J0356 =  " & Decimal.Parse(J0356.Text).ToString
        UpdateSqlSetQuery &= ",J0411 =  " & Decimal.Parse(J0411.Text).ToString
        UpdateSqlSetQuery &= ",J0412 =  " & Decimal.Parse(J0412.Text).ToString
        UpdateSqlSetQuery &= ",J0413 =  " & Decimal.Parse(J0413.Text).ToString
        UpdateSqlSetQuery &= ",J0414 =  " & Decimal.Parse(J0414.Text).ToString
        UpdateSqlSetQuery &= ",J0415 =  " & Decimal.Parse(J0415.Text).ToString
        UpdateSqlSetQuery &= ",J0416 =  " & Decimal.Parse(J0416.Text).ToString
        UpdateSqlSetQuery &= ",J0421 =  " & Decimal.Parse(J0421.Text).ToString
        UpdateSqlSetQuery &= ",J0422 =  " & Decimal.Parse(J0422.Text).ToString
        UpdateSqlSetQuery &= ",J0423 =  " & Decimal.Parse(J0423.Text).ToString
        UpdateSqlSetQuery &= ",J0424 =  " & Decimal.Parse(J0424.Text).ToString
        UpdateSqlSetQuery &= ",J0425 =  " & Decimal.Parse(J0425.Text).ToString
        UpdateSqlSetQuery &= ",J0426 =  " & Decimal.Parse(J0426.Text).ToString
        UpdateSqlSetQuery &= ",J0431 =  " & Decimal.Parse(J0431.Text).ToString
        UpdateSqlSetQuery &= ",J0432 =  " & Decimal.Parse(J0432.Text).ToString
        UpdateSqlSetQuery &= ",J0433 =  " & Decimal.Parse(J0433.Text).ToString
        UpdateSqlSetQuery &= ",J0434 =  " & Decimal.Parse(J0434.Text).ToString
        UpdateSqlSetQuery &= ",J0435 =  " & Decimal.Parse(J0435.Text).ToString
        UpdateSqlSetQuery &= ",J0436 =  " & Decimal.Parse(J0436.Text).ToString
        UpdateSqlSetQuery &= ",J0441 =  " & Decimal.Parse(J0441.Text).ToString
        UpdateSqlSetQuery &= ",J0442 =  " & Decimal.Parse(J0442.Text).ToString
        UpdateSqlSetQuery &= ",J0443 =  " & Decimal.Parse(J0443.Text).ToString
        UpdateSqlSetQuery &= ",J0444 =  " & Decimal.Parse(J0444.Text).ToString
        UpdateSqlSetQuery &= ",J0445 =  " & Decimal.Parse(J0445.Text).ToString
        UpdateSqlSetQuery &= ",J0446 =  " & Decimal.Parse(J0446.Text).ToString
        UpdateSqlSetQuery &= ",J0451 =  " & Decimal.Parse(J0451.Text).ToString
        UpdateSqlSetQuery &= ",J0452 =  " & Decimal.Parse(J0452.Text).ToString
        UpdateSqlSetQuery &= ",J0453 =  " & Decimal.Parse(J0453.Text).ToString
        UpdateSqlSetQuery &= ",J0454 =  " & Decimal.Parse(J0454.Text).ToString
        UpdateSqlSetQuery &= ",J0455 =  " & Decimal.Parse(J0455.Text).ToString
        UpdateSqlSetQuery &= ",J0456 =  " & Decimal.Parse(J0456.Text).ToString
        UpdateSqlSetQuery &= ",J0511 =  " & Decimal.Parse(J0511.Text).ToString
        UpdateSqlSetQuery &= ",J0512 =  " & Decimal.Parse(J0512.Text).ToString
        UpdateSqlSetQuery &= ",J0513 =  " & Decimal.Parse(J0513.Text).ToString
        UpdateSqlSetQuery &= ",J0514 =  " & Decimal.Parse(J0514.Text).ToString
        UpdateSqlSetQuery &= ",J0515 =  " & Decimal.Parse(J0515.Text).ToString
        UpdateSqlSetQuery &= ",J0516 =  " & Decimal.Parse(J0516.Text).ToString
        UpdateSqlSetQuery &= ",J0521 =  " & Decimal.Parse(J0521.Text).ToString
        UpdateSqlSetQuery &= ",J0522 =  " & Decimal.Parse(J0522.Text).ToString
        UpdateSqlSetQuery &= ",J0523 =  " & Decimal.Parse(J0523.Text).ToString
        UpdateSqlSetQuery &= ",J0524 =  " & Decimal.Parse(J0524.Text).ToString
        UpdateSqlSetQuery &= ",J0525 =  " & Decimal.Parse(J0525.Text).ToString
        UpdateSqlSetQuery &= ",J0526 =  " & Decimal.Parse(J0526.Text).ToString
        UpdateSqlSetQuery &= ",J0531 =  " & Decimal.Parse(J0531.Text).ToString
        UpdateSqlSetQuery &= ",J0532 =  " & Decimal.Parse(J0532.Text).ToString
        UpdateSqlSetQuery &= ",J0533 =  " & Decimal.Parse(J0533.Text).ToString
        UpdateSqlSetQuery &= ",J0534 =  " & Decimal.Parse(J0534.Text).ToString
        UpdateSqlSetQuery &= ",J0535 =  " & Decimal.Parse(J0535.Text).ToString
        UpdateSqlSetQuery &= ",J0536 =  " & Decimal.Parse(J0536.Text).ToString
        UpdateSqlSetQuery &= ",J0541 =  " & Decimal.Parse(J0541.Text).ToString
        UpdateSqlSetQuery &= ",J0542 =  " & Decimal.Parse(J0542.Text).ToString
        UpdateSqlSetQuery &= ",J0543 =  " & Decimal.Parse(J0543.Text).ToString
        UpdateSqlSetQuery &= ",J0544 =  " & Decimal.Parse(J0544.Text).ToString
        UpdateSqlSetQuery &= ",J0545 =  " & Decimal.Parse(J0545.Text).ToString
        UpdateSqlSetQuery &= ",J0546 =  " & Decimal.Parse(J0546.Text).ToString
        UpdateSqlSetQuery &= ",J0551 =  " & Decimal.Parse(J0551.Text).ToString
        UpdateSqlSetQuery &= ",J0552 =  " & Decimal.Parse(J0552.Text).ToString
        UpdateSqlSetQuery &= ",J0553 =  " & Decimal.Parse(J0553.Text).ToString
        UpdateSqlSetQuery &= ",J0554 =  " & Decimal.Parse(J0554.Text).ToString
        UpdateSqlSetQuery &= ",J0555 =  " & Decimal.Parse(J0555.Text).ToString
        UpdateSqlSetQuery &= ",J0556 =  " & Decimal.Parse(J0556.Text).ToString
        ' Concurrency token: the row gets the new value gupdchk(0) only if it still holds
        ' gupdchk(1) (added in the WHERE below). If another session has changed UPDCHK since the
        ' page loaded, no row matches.
        UpdateSqlSetQuery &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' The HCD range test is in addition to the HCD equality. With an HCD of 250, no row is
        ' updated even when NENDO and TCD match.
        UpdateSqlSetQuery &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                            & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                            & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                            & " and  HCD between 300 and 887" _
                            & "  and  DIV = 00"
        UpdateSqlSetQuery &= " AND UPDCHK = '" & gupdchk(1) & "';"

        Return UpdateSqlSetQuery

    End Function
#End Region

    ''' <summary>
    ''' Runs the data check only. Nothing is written and no transaction is opened.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()

    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim cn As New OdbcDbIf
        ' Nine slots (0 to 8) take a copy of the nine gupdchk entries before the transaction, so a
        ' failure can restore the tokens as they were.
        Dim buff(8) As String
        Dim ProcName As String

        ' The name of the running method, used as the alert title and in the error log line.
        ProcName = System.Reflection.MethodInfo.GetCurrentMethod.Name

        '■■■ チェック処理 ■■■
        If Gamen_Check() = False Then
            Return
        End If

        '■■■ 更新処理 ■■■
        Array.Copy(gupdchk, buff, 9)
        ' The steps run in a fixed order inside one transaction: Data_Update, then the ClsKousin
        ' step, then Data_Set. An exception in any of them skips the commit and rolls back
        ' everything done so far.
        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1)

            cn.BeginTransaction()
            Data_Update(cn)

            ' The ClsKousin instance is built on the same open connection cn and receives the
            ' page's three key values.
            Dim kousin As New ClsKousin(cn) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
            kousin.J090111更(0)
            Data_Set(cn)

            cn.CommitTransaction()
            ' The return handler treats an empty OnClientClick as "already saved" and then skips
            ' the draft delete. This is set only after the commit.
            Me.戻るボタン.OnClientClick = ""
            ' Reached only after CommitTransaction has returned.
            JMsgBox("データ登録", "入力したデータを登録しました。")

            ' Focus moves to the return button, which after a save takes the finalise path.
            Me.戻るボタン.Focus()
        Catch ex As Exception
            ' Restores the pre-save tokens and blanks slot 0, then stores the array back in
            ' Session("UpdChk") so the next request sees the same state.
            Array.Copy(buff, gupdchk, 9)
            gupdchk(0) = String.Empty
            Session("UpdChk") = gupdchk
            cn.RollbackTransaction()
            ' Despite the variable name, this holds the client's host address, which is passed as
            ' the first log format argument.
            Dim nowTime As String = HttpContext.Current.Request.UserHostAddress
            Dim userCurrentBrowser As String = Me.Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, nowTime, userCurrentBrowser, guserid, "J090111画", ProcName, ex.Source, ex.Message))
            JMsgBox(ProcName, ex.Message)
        Finally
            ' Runs on both paths, after commit or after rollback.
            cn.Disconnect()
        End Try
    End Sub


    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF file name carries the four-digit year of gﾈﾝﾄﾞ, formatted as "yyyy", so each
        ' year opens its own spec file.
        Window_Open("PDF/J0901011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' Response.Redirect(url) ends the response. With the lock set, the page leaves at once,
        ' with no finalise, no delete and no log entry.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick marks a committed save (set by the register handler). A non-empty
        ' value means the user is leaving without saving.
        If 戻るボタン.OnClientClick = "" Then

            Dim jan As New ClsJan
            ' Finalise step for a saved record. It gets the same key values and the 300 to 887 HCD
            ' range that the UPDATE uses.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 00, 00, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９－１（その１－１）", "")

        Else

            Dim cn As New OdbcDbIf
            Dim sql_str As String

            ' The delete matches NENDO, DIV, TCD and HCD but has no HCD range test, unlike the
            ' UPDATE.
            sql_str = "Delete From " & "JISY1011" & " Where NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                                 " And DIV = 00 " & _
                                 " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                                 " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' Looks up FLG248 in 実績有無表 for the same year, TCD and HCD. The delete runs only when
            ' that lookup returns 0.
            Dim ret As Decimal = cm.Refer2("実績有無表", "FLG248", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            If ret = 0 Then
                ' Connect is outside the Try, so a failed connect throws before Finally is set up
                ' and skips Disconnect and Dispose.
                cn.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' Finally disconnects and disposes even when the delete throws, but it does
                    ' not catch the exception. In that case the cancel log entry and the redirect
                    ' below do not run.
                    cn.ExecuteSql5(sql_str, -1)
                Finally
                    cn.Disconnect()
                    cn.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９－１（その１－１）（キャンセル）", "")

        End If
        ' Both branches end here. An empty gmenu falls back to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub


    ''' <summary>
    ''' Opens pName in a new browser window named pTitle, through a startup script that runs after
    ''' the page loads.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim rnd As New Random
        ' Next(99999) returns 0 to 99998. Formatted with "00000", 42 becomes the key "Key00042",
        ' so several windows opened in one request get distinct registration keys.
        Dim key As Integer = rnd.Next(99999)
        Dim str As String = "<script type='text/javascript'>" & _
                            "window.open('" & pName & "','" & pTitle & _
                            "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"
        ' RegisterStartupScript ignores a second script registered with the same type and key,
        ' which is why each call gets a random key.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & key.ToString("00000"), str)

    End Sub

    ''' <summary>
    ''' Shows a JavaScript alert with pMsg1 as the first line and pMsg2 as the second.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        ' Removes CR, LF and both quote characters from pMsg2 so the text cannot end the
        ' single-quoted JavaScript string early. For example, "can't" is shown as "cant".
        pMsg2 = pMsg2.Replace(vbCr, ""). _
                      Replace(vbLf, ""). _
                      Replace("'", ""). _
                      Replace("""", "")

        ' The fixed key "Mess1" means only the first message registered in a request is kept;
        ' later calls with the same key are ignored. The "\n" in the script puts a line break
        ' between the two parts.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
