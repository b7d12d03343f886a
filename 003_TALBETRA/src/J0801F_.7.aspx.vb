' Runs a web form whose text boxes hold decimal values for one JISY09F12 row, keyed by gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The register button calls Gamen_Check, then runs Data_Update,
' two ClsKousin calls and Data_Set in one ODBC transaction, committing only if all of them
' succeed. On failure it rolls back and restores the gupdchk tokens in the session. The return
' button either logs the finished entry or, in the cancel case, deletes the JISY09F11 and
' JISY09F12 rows for the key, then redirects. After a commit, 戻るボタン.OnClientClick is cleared, and
' that emptiness selects which return path runs.
Imports TALBETRA.ClsComFnc
Imports System.Data.Odbc

Partial Public Class J0801F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' User id written into both the activity log and the error log.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Together with gﾈﾝﾄﾞ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ this is the key that every SQL statement here filters
    ''' on and that is handed to ClsKousin and ClsJan.JS画.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' As a Date it enters the SQL quotes through Visual Basic's culture-dependent default
    ''' date-to-string conversion, while the PDF name uses only its four-digit year.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Redirect target for the return button; an empty string falls back to JMENU1.aspx.
    ''' </summary>
    Private gmenu As String

    ''' <summary>
    ''' Builds the UPDATE text only, executing nothing; the column names match the text box IDs one
    ''' to one.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim wSql As String
        Sql_Update_Set_02 = ""

        wSql = ""
        wSql = wSql & "UPDATE JISY09F12 SET "

        ' Decimal.Parse throws on empty or non-numeric text, so one bad box aborts the whole
        ' build; grouped input such as "1,234" parses and is written back as 1234.
        wSql = wSql & " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        wSql = wSql & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        wSql = wSql & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        wSql = wSql & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        wSql = wSql & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        wSql = wSql & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        wSql = wSql & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        wSql = wSql & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        wSql = wSql & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString

        wSql = wSql & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        wSql = wSql & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        wSql = wSql & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        wSql = wSql & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        wSql = wSql & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        wSql = wSql & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        wSql = wSql & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        wSql = wSql & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString

        wSql = wSql & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        wSql = wSql & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        wSql = wSql & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        wSql = wSql & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        wSql = wSql & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        wSql = wSql & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        wSql = wSql & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString

        wSql = wSql & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        wSql = wSql & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        wSql = wSql & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        wSql = wSql & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        wSql = wSql & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        wSql = wSql & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        wSql = wSql & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString

        ' UPDCHK is set to the token in gupdchk(0), while the WHERE clause requires the stored
        ' value to equal gupdchk(2), so the statement matches zero rows when the stored token
        ' differs.
        wSql = wSql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The HCD range check means a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 300 to 887 updates nothing; the same
        ' bounds are passed to ClsJan.JS画.
        wSql = wSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  " _
            & " and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887"
        wSql = wSql & " AND UPDCHK = '" & gupdchk(2) & "'"
        wSql = wSql & " AND DIV = 0;"

        Sql_Update_Set_02 = wSql
    End Function
    ''' <summary>
    ''' 入力内容チェック処理
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As System.EventArgs) Handles ﾁｪｯｸボタン.Click

        Call Data_Check()

    End Sub
    ''' <summary>
    ''' 登録ボタン処理
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim dbDef As New OdbcDbIf
        ' The three tokens are copied before the transaction so the catch block can put slots 1
        ' and 2 back after a failure.
        Dim wUpdChk() As String = {String.Empty, String.Empty, String.Empty}
        Dim wMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' A False result ends the click before any connection is opened.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        wUpdChk(0) = gupdchk(0)
        wUpdChk(1) = gupdchk(1)
        wUpdChk(2) = gupdchk(2)
        Try
            ' Everything from Data_Update to Data_Set shares this one transaction, so a failure in
            ' any step also undoes the earlier steps.
            dbDef.Connect("kokuho", "kokuho", "kokuho", -1)
            'トランザクション開始
            dbDef.BeginTransaction()

            Call Data_Update(dbDef)

            ' The ClsKousin instance is created on dbDef and given the same three key values
            ' before J0801F更1 and J0801F更2 are each called with 0.
            Dim rc As New ClsKousin(dbDef)
            rc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            rc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            rc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            rc.J0801F更1(0)
            rc.J0801F更2(0)

            Data_Set(dbDef)

            'トランザクション終了
            dbDef.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' OnClientClick has just been cleared, so a later return click takes the logging path
            ' instead of deleting the rows.
            JMsgBox("データ登録", "入力したデータを登録しました。")

            Me.戻るボタン.Focus()

        Catch ex As Exception
            ' The failed attempt's token in slot 0 is cleared while slots 1 and 2 revert to their
            ' pre-click values, and the array is written back to Session("UpdChk") so the next
            ' request reads them.
            gupdchk(0) = String.Empty
            gupdchk(1) = wUpdChk(1)
            gupdchk(2) = wUpdChk(2)
            Session("UpdChk") = gupdchk
            dbDef.RollbackTransaction()
            ' The log line records client address, browser name and version, user, page, method,
            ' exception source and message; the message is then shown through JMsgBox.
            Dim wClientIp As String = HttpContext.Current.Request.UserHostAddress
            Dim wClientBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, wClientIp, wClientBrowser, guserid, "J0801F画", wMethodName, ex.Source, ex.Message))
            JMsgBox(wMethodName, ex.Message)
        Finally
            ' Runs after both commit and rollback.
            dbDef.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' 仕様ボタン処理
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The four-digit year of gﾈﾝﾄﾞ is put into the file name, so each year needs its own PDF
        ' under PDF/.
        Call Window_Open("PDF/J080100F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
    ''' <summary>
    ''' 戻るボタン処理
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1 the page redirects at once; Response.Redirect ends the response, so
        ' neither the logging nor the delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Call Response.Redirect("JMENU1.aspx")
            Else
                Call Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick, as left by a committed registration, means the entry is logged
        ' as completed; otherwise the visit is handled as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            Dim jan As New ClsJan

            ' ClsJan.JS画 gets the key plus 0, 0 and the same 300 to 887 HCD range used by the
            ' update.
            Call jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－１附表", "")

        Else
            Dim dbDef As New OdbcDbIf
            Dim wSql As String = ""
            ' Both deletes are joined with semicolons and sent in a single ExecuteSql5 call.
            wSql = "Delete From JISY09F11 Where NENDO ='" & gﾈﾝﾄﾞ & "'  And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            wSql = wSql & "Delete From JISY09F12 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The rows are deleted only when the cm.Refer2 call on FLG17 of 実績有無表 for the same key
            ' returns 0; any other result keeps them.
            If cm.Refer2("実績有無表", "FLG17", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                dbDef.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    dbDef.ExecuteSql5(wSql, -1)
                Finally
                    dbDef.Disconnect()
                    dbDef.Dispose()
                End Try
            End If
            ' The cancel is logged whether or not the delete ran.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－１附表（キャンセル）", "")

        End If

        If gmenu = "" Then
            Call Response.Redirect("JMENU1.aspx")
        Else
            Call Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' 入力チェック処理
    ''' </summary>
    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles 入力07.CheckedChanged, 入力08.CheckedChanged, 入力09.CheckedChanged, 入力16.CheckedChanged, 入力17.CheckedChanged, 入力18.CheckedChanged, 入力25.CheckedChanged, 入力26.CheckedChanged, 入力27.CheckedChanged, 入力34.CheckedChanged, 入力35.CheckedChanged, 入力36.CheckedChanged
        ' The last two characters of the sender's ID give the row, e.g. 入力16 gives 16, reformatted
        ' as "16" to find J001816 and J001916.
        Dim wInNo As Integer = CInt(Right(sender.id, 2))
        ' Checked makes both boxes editable on white, unchecked makes them read-only on cream;
        ' either way, focus then moves to the J0018 box.
        If CType(Me.Page.FindControl("入力" & wInNo.ToString("00")), CheckBox).Checked = True Then
            CType(Me.Page.FindControl("J0018" & wInNo.ToString("00")), TextBox).ReadOnly = False
            CType(Me.Page.FindControl("J0018" & wInNo.ToString("00")), TextBox).Style.Add("background-color", "#FFFFFF") '白
            CType(Me.Page.FindControl("J0019" & wInNo.ToString("00")), TextBox).ReadOnly = False
            CType(Me.Page.FindControl("J0019" & wInNo.ToString("00")), TextBox).Style.Add("background-color", "#FFFFFF") '白
        Else
            CType(Me.Page.FindControl("J0018" & wInNo.ToString("00")), TextBox).ReadOnly = True
            CType(Me.Page.FindControl("J0018" & wInNo.ToString("00")), TextBox).Style.Add("background-color", "#FFFFC0") 'ｸﾘｰﾑ
            CType(Me.Page.FindControl("J0019" & wInNo.ToString("00")), TextBox).ReadOnly = True
            CType(Me.Page.FindControl("J0019" & wInNo.ToString("00")), TextBox).Style.Add("background-color", "#FFFFC0") 'ｸﾘｰﾑ
        End If
        CType(Me.Page.FindControl("J0018" & wInNo.ToString("00")), TextBox).Focus()

    End Sub

    ''' <summary>
    ''' Random.Next(99999) yields 0 to 99998, formatted to five digits (42 becomes Key00042), giving
    ''' each registered startup script its own key so a second window in the same request is not
    ''' ignored as a duplicate.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim rnd As New Random '乱数オブジェクトを生成する
        Dim tno As Integer

        tno = rnd.Next(99999)

        Dim strScript As String = "<script type='text/javascript'>" _
                                & "window.open('" _
                                & pName _
                                & "','" _
                                & pTitle _
                                & "','" _
                                & "scrollbars=yes,left=0,top=0,resizable=yes," _
                                & "width=900,height=750" _
                                & "')" _
                                & "</script>"

        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & tno.ToString("00000"), strScript)

    End Sub
    ''' <summary>
    ''' MsgBox表示処理
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, pMsg2 As String)
        ' Carriage returns, line feeds and both quote kinds are removed from the second message
        ' because they would break the single-quoted JavaScript string; pMsg1 is inserted
        ' unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' With the fixed key Mess1, only the first JMsgBox call in a request produces an alert,
        ' and later calls are ignored.
        Call ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
