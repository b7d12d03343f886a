' Handles the buttons of a data-entry page: it checks input, saves it in one database transaction,
' opens a PDF of calculation rules, and returns to a menu. 登録ボタン_Click runs only after Gamen_Check
' passes, and it runs Data_Update, two ClsKousin updates and Data_Set inside one ODBC transaction.
' Sql_Update_Set_02 builds an UPDATE that writes only when the stored UPDCHK still equals
' gupdchk(2). After a commit, 戻るボタン.OnClientClick is cleared, and 戻るボタン_Click reads that empty
' value to choose between logging a normal exit and deleting the JISY08F41A/JISY08F42A rows for
' the current key. gupdchk is kept in step with Session("UpdChk") when a save fails.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Entity
Imports System.Web.ModelBinding
Imports System.Reflection
Imports Microsoft.Reporting.WebForms

Partial Public Class J07045F画
    Inherits System.Web.UI.Page

    '*******************************************************************************
    '* クラス名       : J07045F画                                                  *
    '* クラス説明     : 実績報告入力処理　様式７－４（５）附表                     *
    '*-----------------------------------------------------------------------------*
    '* 作成日／作成者 : H28.12.7                                                   *
    '*-----------------------------------------------------------------------------*

    Private gmenu         As String

    'SQL文(update)②
    Private Function Sql_Update_Set_02() As String
        Dim sq1 As String = ""

        ' Each text box value goes through Decimal.Parse, so blank or non-numeric text throws
        ' FormatException before the statement is returned. Each value is written back as a plain
        ' number, so text "0012" becomes 12 in the SQL.
        sq1 &= "UPDATE JISY08F42A SET "
        sq1 &= " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        sq1 &= ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        sq1 &= ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        sq1 &= ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        sq1 &= ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        sq1 &= ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        sq1 &= ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        sq1 &= ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        sq1 &= ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        sq1 &= ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        sq1 &= ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        sq1 &= ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        sq1 &= ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        sq1 &= ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        sq1 &= ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        sq1 &= ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        sq1 &= ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        sq1 &= ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        sq1 &= ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        sq1 &= ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        sq1 &= ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        sq1 &= ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        sq1 &= ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        sq1 &= ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        sq1 &= ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        sq1 &= ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        sq1 &= ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        sq1 &= ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        sq1 &= ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        sq1 &= ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        sq1 &= ",J4509 =  " & Decimal.Parse(J4509.Text).ToString
        ' UPDCHK receives the new check value gupdchk(0), but the WHERE clause below requires the
        ' stored UPDCHK to still equal gupdchk(2). If another save has changed it in the meantime,
        ' the UPDATE matches no rows.
        sq1 &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and also lie between 1 and 299, so for an insurer number
        ' such as 999 the statement updates nothing. Only rows with DIV = 0 are touched.
        sq1 &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299"
        sq1 &= " AND UPDCHK = '" & gupdchk(2) & "'"
        sq1 &= " AND DIV = 0;"

        Return sq1
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Runs the checks only; nothing is written to the database.
        Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        Dim odb As New OdbcDbIf
        ' A snapshot of the three check values is taken before the transaction, so the Catch block
        ' can restore elements 1 and 2 after a failed save.
        Dim wupdchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Nothing is written unless Gamen_Check returns True.
        If Gamen_Check() Then
            wupdchk(0) = gupdchk(0)
            wupdchk(1) = gupdchk(1)
            wupdchk(2) = gupdchk(2)
            Try
                odb.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Data_Update, both ClsKousin steps and Data_Set share this transaction, so an
                ' exception in any of them rolls back all of them together.
                odb.BeginTransaction()
                Data_Update(odb)

                ' ClsKousin is given the same year, prefecture and insurer key as this page
                ' through the object initializer.
                Dim kousin As New ClsKousin(odb) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
                kousin.J07045F更1(0)
                kousin.J07045F更2(0)

                Data_Set(odb)
                ' The commit happens before 戻るボタン.OnClientClick is cleared. The empty value later
                ' tells 戻るボタン_Click that a save completed, so it skips the deletion branch.
                odb.CommitTransaction()
                戻るボタン.OnClientClick = ""
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception
                ' On failure, element 0 is blanked and elements 1 and 2 are restored from the
                ' snapshot. The array is then stored back in Session("UpdChk") before the
                ' rollback.
                gupdchk(0) = String.Empty
                gupdchk(1) = wupdchk(1)
                gupdchk(2) = wupdchk(2)
                Session("UpdChk") = gupdchk
                odb.RollbackTransaction()

                Dim hostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim browserName As String = Request.Browser.Browser & Request.Browser.Version
                ' The log entry records the client address, the browser name and version, the user
                ' id, the page and method name, and the exception source and message.
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, hostAddress, browserName, guserid, "J07045F画", methodName, ex.Source, ex.Message))
                JMsgBox(methodName, ex.Message)

            Finally
                ' Disconnect runs on success and on failure alike.
                odb.Disconnect()
            End Try
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        ' The file name carries the four-digit year of gﾈﾝﾄﾞ, so a gﾈﾝﾄﾞ in 2016 opens
        ' PDF/J070405F_2016.pdf in a window titled 計算式表示.
        Window_Open("PDF/J070405F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock = 1 the page leaves at once, because Response.Redirect ends the response,
        ' so neither logging nor deletion happens.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a save committed, so the exit is logged as normal.
        ' Otherwise the exit is treated as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            Dim jan As New ClsJan
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式７－４（５）附表", "")
        Else
            Dim odb As New OdbcDbIf
            ' Both DELETE statements are joined into one batch for a single ExecuteSql5 call.
            Dim sql As String = "Delete From JISY08F41A Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql &= "Delete From JISY08F42A Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The rows are deleted only when cm.Refer2 returns 0 for FLG66 in 実績有無表 under the same
            ' key. Otherwise they are kept and only the cancel log is written.
            If cm.Refer2("実績有無表", "FLG66", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                odb.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    odb.ExecuteSql5(sql, -1)
                Finally
                    odb.Disconnect()
                    odb.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式７－４（５）附表（キャンセル）", "")
        End If

        ' Both branches end here with a redirect to gmenu, or to JMENU1.aspx when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Random.Next(99999) yields 0 to 99998, formatted to five digits, so 42 gives the key
        ' Key00042. A fresh key lets each call register its own script, because a repeated
        ' type/key pair is ignored.
        Dim wRnd As Integer = New Random().Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & wRnd.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both kinds of quote are removed from pMsg2 so that it fits on one line
        ' inside the single-quoted alert literal.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' Because the key "Mess1" is fixed, only the first JMsgBox call registered in a request
        ' produces an alert.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
