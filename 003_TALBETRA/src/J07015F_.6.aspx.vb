' Code-behind for an ASP.NET data-entry page that writes screen values to JISY08F12A and manages
' leaving the page. The register button validates the screen, then opens one ODBC transaction in
' which Data_Update, the two ClsKousin steps and Data_Set run before the commit. On any failure it
' rolls back and restores the gupdchk tokens. After a successful save it clears OnClientClick on
' the back button, and the back button's handler tests that value to choose between unlocking and
' deleting rows. Checkboxes toggle whether their paired text boxes can be edited. Window_Open and
' JMsgBox emit client script for pop-ups and alerts.
Imports System.Data.Odbc
Imports System.Math
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Public Class J07015F画
    Inherits System.Web.UI.Page

    Dim guserid As String  'ユーザーＩＤ
    ''' <summary>
    ''' Key values shared by the SQL, ClsKousin, ClsJan and logging calls: TCD and HCD in the WHERE
    ''' clauses, and NENDO for the year.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Redirect target on exit; an empty value falls back to JMENU1.aspx.
    ''' </summary>
    Dim gmenu As String

#Region "Other Function"
    ''' <summary>
    ''' Builds an UPDATE statement by concatenation; Decimal.Parse throws a FormatException on empty
    ''' or non-numeric text, so the caller must validate the text boxes first.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Dim SqlstrU As String

        SqlstrU = ""
        SqlstrU = SqlstrU & "UPDATE JISY08F12A SET "
        SqlstrU = SqlstrU & " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        SqlstrU = SqlstrU & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        SqlstrU = SqlstrU & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        SqlstrU = SqlstrU & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        SqlstrU = SqlstrU & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        SqlstrU = SqlstrU & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        SqlstrU = SqlstrU & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        SqlstrU = SqlstrU & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        SqlstrU = SqlstrU & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        SqlstrU = SqlstrU & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        SqlstrU = SqlstrU & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        SqlstrU = SqlstrU & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        SqlstrU = SqlstrU & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        SqlstrU = SqlstrU & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        SqlstrU = SqlstrU & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        SqlstrU = SqlstrU & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        SqlstrU = SqlstrU & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        SqlstrU = SqlstrU & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        SqlstrU = SqlstrU & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        SqlstrU = SqlstrU & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        SqlstrU = SqlstrU & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        SqlstrU = SqlstrU & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        SqlstrU = SqlstrU & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        SqlstrU = SqlstrU & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        SqlstrU = SqlstrU & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        SqlstrU = SqlstrU & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        SqlstrU = SqlstrU & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        SqlstrU = SqlstrU & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        SqlstrU = SqlstrU & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        SqlstrU = SqlstrU & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        SqlstrU = SqlstrU & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString

        ' Writes the new token gupdchk(0) while the WHERE clause below matches the stored token
        ' gupdchk(2), so the row changes only if nobody else updated it since it was read.
        SqlstrU = SqlstrU & ",UPDCHK = '" & gupdchk(0) & "'"

        SqlstrU = SqlstrU & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                            "  and   HCD between 001 and 299"

        SqlstrU = SqlstrU & " AND UPDCHK = '" & gupdchk(2) & "'"

        SqlstrU = SqlstrU & " AND DIV = 0;"

        Sql_Update_Set_02 = SqlstrU

    End Function
#End Region

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Call Data_Check()

    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim objDb As New OdbcDbIf
        ' A snapshot of the tokens, taken before the transaction, so the Catch block can restore
        ' elements 1 and 2.
        Dim updchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim PutMsg As String
        Dim Proc As System.Reflection.MethodBase
        Dim JS As Boolean

        Proc = System.Reflection.MethodBase.GetCurrentMethod()
        PutMsg = Proc.Name

        '画面チェック
        JS = Gamen_Check()
        ' Returns before any connection is opened, so a failed screen check leaves the database
        ' untouched.
        If JS = False Then
            Exit Sub
        End If

        updchk(0) = gupdchk(0)
        updchk(1) = gupdchk(1)
        updchk(2) = gupdchk(2)

        Try

            objDb.Connect("kokuho", "kokuho", "kokuho", -1)
            objDb.BeginTransaction()

            Call Data_Update(objDb)

            ' ClsKousin is given the same objDb, so the calls that follow use the connection that
            ' holds the open transaction.
            Dim Kousin As New ClsKousin(objDb) With {
                .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ,
                .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            }
            Call Kousin.J07015F更1(0)
            Call Kousin.J07015F更2(0)

            Call Data_Set(objDb)

            ' The commit is reached only if every earlier step in the Try succeeded, so the
            ' update, the recalculations and Data_Set commit or roll back together.
            Call objDb.CommitTransaction()

            戻るボタン.OnClientClick = ""

            ' The cleared OnClientClick on the line above is what 戻るボタン_Click tests to treat the
            ' data as saved.
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' Clears the new token and puts back the old ones, then stores the array in
            ' Session("UpdChk") so a retry starts from the state before the failed attempt.
            gupdchk(0) = String.Empty
            gupdchk(1) = updchk(1)
            gupdchk(2) = updchk(2)
            Session("UpdChk") = gupdchk
            objDb.RollbackTransaction()
            Dim UserIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim BrowserInfo As String = Request.Browser.Browser + Request.Browser.Version
            ' The log entry carries the client IP, the browser name and version, the user ID, the
            ' page and method names, and the exception source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIp, BrowserInfo, guserid, "J07015F画", PutMsg, ex.Source, ex.Message))
            Call JMsgBox(PutMsg, ex.Message)
        Finally
            ' Runs on both the success and failure paths.
            objDb.Disconnect()
        End Try

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        Const C_PDF = "PDF/J070105F_"
        ' The file name ends with the four-digit year of gﾈﾝﾄﾞ, in the form PDF/J070105F_yyyy.pdf.
        Call Window_Open(C_PDF & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        Dim objDb As OdbcDbIf
        Dim strDel As String

        ' When pm.gLock is 1, Response.Redirect ends the response, so neither the unlock nor the
        ' delete below runs.
        If pm.gLock = 1 Then

            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If

        End If

        ' An empty OnClientClick, as left by a successful registration, takes the plain-exit path;
        ' otherwise the exit is treated as a cancel.
        If 戻るボタン.OnClientClick = "" Then

            'ロック解除
            Dim janL As New ClsJan
            Call janL.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（５）附表", "")
        Else
            objDb = New OdbcDbIf

            ' Both DELETE statements go into one string and are run by a single ExecuteSql5 call.
            strDel = "Delete From JISY08F11A Where NENDO ='" & gﾈﾝﾄﾞ & "' " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            strDel = strDel & "Delete From JISY08F12A Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' Rows are deleted only when Refer2 on FLG63 for this key returns 0.
            If cm.Refer2("実績有無表", "FLG63", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                objDb.Connect("kokuho", "kokuho", "kokuho", -1)
                ' The Finally closes and disposes the connection even when the delete throws, and
                ' the exception still propagates.
                Try
                    objDb.ExecuteSql5(strDel, -1)
                Finally
                    objDb.Disconnect()
                    objDb.Dispose()
                End Try
            End If

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（５）附表（キャンセル）", "")

        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles _
        入力13.CheckedChanged, 入力14.CheckedChanged, 入力15.CheckedChanged,
        入力28.CheckedChanged, 入力29.CheckedChanged, 入力30.CheckedChanged,
        入力43.CheckedChanged, 入力44.CheckedChanged, 入力45.CheckedChanged,
        入力58.CheckedChanged, 入力59.CheckedChanged, 入力60.CheckedChanged

        Dim No As Integer

        ' The last two characters of the control ID give the row; for example, 入力28 yields 28,
        ' which addresses J001828 and J001928.
        No = Right(sender.id, 2)

        ' A checked box makes both text boxes editable with a white background; an unchecked box
        ' makes them read-only with a #FFFFC0 background.
        If CType(Me.Page.FindControl("入力" & No.ToString("00")), CheckBox).Checked Then
            CType(Me.Page.FindControl("J0018" & No.ToString("00")), TextBox).ReadOnly = False
            CType(Me.Page.FindControl("J0018" & No.ToString("00")), TextBox).Style.Add("background-color", "#FFFFFF")
            CType(Me.Page.FindControl("J0019" & No.ToString("00")), TextBox).ReadOnly = False
            CType(Me.Page.FindControl("J0019" & No.ToString("00")), TextBox).Style.Add("background-color", "#FFFFFF")
        Else
            CType(Me.Page.FindControl("J0018" & No.ToString("00")), TextBox).ReadOnly = True
            CType(Me.Page.FindControl("J0018" & No.ToString("00")), TextBox).Style.Add("background-color", "#FFFFC0")
            CType(Me.Page.FindControl("J0019" & No.ToString("00")), TextBox).ReadOnly = True
            CType(Me.Page.FindControl("J0019" & No.ToString("00")), TextBox).Style.Add("background-color", "#FFFFC0")
        End If

        ' Focus moves to the first box of the row whichever way the box was toggled.
        CType(Me.Page.FindControl("J0018" & No.ToString("00")), TextBox).Focus()

    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim i As New Random
        ' A random five-digit key lets several windows be registered in the same response; a
        ' repeated key would make the later script be ignored.
        Dim WinName As Integer = i.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & WinName.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & "</script>")
    End Sub

    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        ' Removes line breaks and quote characters so the text cannot end the JavaScript string
        ' literal early.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' The fixed key Mess1 means only the first alert registered in a request is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
