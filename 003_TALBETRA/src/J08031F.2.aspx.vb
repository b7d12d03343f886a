' Code-behind for a web page that edits one record in table JISY09F32. The record is keyed by the
' fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The register handler runs Data_Update, two
' ClsKousin steps and Data_Set inside one transaction. A failure rolls all of them back and
' restores the gupdchk check values. The back button's OnClientClick doubles as a flag: it is
' cleared only after a successful register. The back handler uses it to choose between a follow-up
' call and deleting the key's rows.
Option Explicit On

Imports System.Web

Partial Public Class J08031F画
    Inherits System.Web.UI.Page

    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer         ''//都道府県番号
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer           ''//保険者番号
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Redirect target for leaving the page; when it is empty, JMENU1.aspx is used instead.
    ''' </summary>
    Private gmenu As String

    ''' <summary>
    ''' Decimal.Parse throws on empty or non-numeric text, so every J text box must hold a number
    ''' before this runs. The WHERE clause matches only while UPDCHK still equals gupdchk(2), and
    ''' the SET clause writes gupdchk(0). If another update has changed UPDCHK, or HCD lies outside
    ''' 300–887 (for example 250), zero rows match.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim ostr As String

        ostr = ""
        ostr = ostr + "UPDATE JISY09F32 SET "
        ostr = ostr + " J0151 =  " + Decimal.Parse(J0151.Text).ToString
        ostr = ostr + ",J1501 =  " + Decimal.Parse(J1501.Text).ToString
        ostr = ostr + ",J1502 =  " + Decimal.Parse(J1502.Text).ToString
        ostr = ostr + ",J1503 =  " + Decimal.Parse(J1503.Text).ToString
        ostr = ostr + ",J1504 =  " + Decimal.Parse(J1504.Text).ToString
        ostr = ostr + ",J1505 =  " + Decimal.Parse(J1505.Text).ToString
        ostr = ostr + ",J1506 =  " + Decimal.Parse(J1506.Text).ToString
        ostr = ostr + ",J1508 =  " + Decimal.Parse(J1508.Text).ToString
        ostr = ostr + ",J1509 =  " + Decimal.Parse(J1509.Text).ToString
        ostr = ostr + ",J2501 =  " + Decimal.Parse(J2501.Text).ToString
        ostr = ostr + ",J2502 =  " + Decimal.Parse(J2502.Text).ToString
        ostr = ostr + ",J2503 =  " + Decimal.Parse(J2503.Text).ToString
        ostr = ostr + ",J2504 =  " + Decimal.Parse(J2504.Text).ToString
        ostr = ostr + ",J2505 =  " + Decimal.Parse(J2505.Text).ToString
        ostr = ostr + ",J2506 =  " + Decimal.Parse(J2506.Text).ToString
        ostr = ostr + ",J2508 =  " + Decimal.Parse(J2508.Text).ToString
        ostr = ostr + ",J2509 =  " + Decimal.Parse(J2509.Text).ToString
        ostr = ostr + ",J3501 =  " + Decimal.Parse(J3501.Text).ToString
        ostr = ostr + ",J3502 =  " + Decimal.Parse(J3502.Text).ToString
        ostr = ostr + ",J3503 =  " + Decimal.Parse(J3503.Text).ToString
        ostr = ostr + ",J3504 =  " + Decimal.Parse(J3504.Text).ToString
        ostr = ostr + ",J3505 =  " + Decimal.Parse(J3505.Text).ToString
        ostr = ostr + ",J3508 =  " + Decimal.Parse(J3508.Text).ToString
        ostr = ostr + ",J3509 =  " + Decimal.Parse(J3509.Text).ToString
        ostr = ostr + ",J4501 =  " + Decimal.Parse(J4501.Text).ToString
        ostr = ostr + ",J4502 =  " + Decimal.Parse(J4502.Text).ToString
        ostr = ostr + ",J4503 =  " + Decimal.Parse(J4503.Text).ToString
        ostr = ostr + ",J4504 =  " + Decimal.Parse(J4504.Text).ToString
        ostr = ostr + ",J4505 =  " + Decimal.Parse(J4505.Text).ToString
        ostr = ostr + ",J4508 =  " + Decimal.Parse(J4508.Text).ToString
        ostr = ostr + ",J4509 =  " + Decimal.Parse(J4509.Text).ToString
        ostr = ostr + ",UPDCHK = '" + gupdchk(0) + "'"
        ostr = ostr + "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                  + "  and   TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                  + "   and   HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                  + "  and   HCD between 300 and 887"
        ostr = ostr + " AND UPDCHK = '" + gupdchk(2) + "'"
        ostr = ostr + " AND DIV = 0;"

        Return ostr
    End Function

    ''' <summary>
    ''' Only runs Data_Check and never opens a connection.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim Odbc As New OdbcDbIf
        ' Snapshot of gupdchk, taken so the catch block can put back the values in force before
        ' this attempt.
        Dim OldUpd() As String = {String.Empty, String.Empty, String.Empty}
        Dim Method_Name = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' When Gamen_Check fails, nothing is connected or written.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        OldUpd(0) = gupdchk(0)
        OldUpd(1) = gupdchk(1)
        OldUpd(2) = gupdchk(2)

        Try
            Odbc.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)

            Odbc.BeginTransaction()


            ' Order matters. The rows written here are what the ClsKousin steps and Data_Set then
            ' work on, and sharing one transaction lets a rollback undo all of them together.
            Call Data_Update(Odbc)

            Dim sc As New ClsKousin(Odbc)
            sc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            sc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            sc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            sc.J08031F更1(0)
            sc.J08031F更2(0)

            Call Data_Set(Odbc)

            ' Clearing OnClientClick records the successful register, which the back handler
            ' tests.
            Odbc.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()

        Catch ex As Exception

            ' gupdchk(0) is blanked and the other two slots are restored, then the array is saved
            ' back to Session("UpdChk") so a retry uses the earlier check values.
            gupdchk(0) = String.Empty
            gupdchk(1) = OldUpd(1)
            gupdchk(2) = OldUpd(2)
            Session("UpdChk") = gupdchk

            Odbc.RollbackTransaction()

            Dim HostIP As String = HttpContext.Current.Request.UserHostAddress
            Dim ClientInfo As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, HostIP, ClientInfo, guserid, "J08031F画", Method_Name, ex.Source, ex.Message))

            Call JMsgBox(Method_Name, ex.Message)

        Finally
            ' Runs on both success and failure, so the connection is always released.
            Odbc.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The file name ends in the four-digit year of gﾈﾝﾄﾞ, giving PDF/J080301F_ followed by
        ' that year and .pdf.
        Call Window_Open("PDF/J080301F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' Response.Redirect(url) ends the request, so when gLock is 1 none of the code below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        If 戻るボタン.OnClientClick = "" Then
            Dim J As ClsJan = New ClsJan

            ' The 300 and 887 arguments are the same HCD bounds used in the update's WHERE clause.
            J.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            '直ちにログを書き込む
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－３（１）附表", "")

        Else

            Dim Odbc As New OdbcDbIf
            Dim sSql As String = ""
            Dim iAns As Decimal

            ' Both DELETE statements go into one string so that a single ExecuteSql5 call runs
            ' them.
            sSql = "Delete From JISY09F31 Where NENDO ='" & gﾈﾝﾄﾞ & "' " _
                & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            sSql = sSql + "Delete From JISY09F32 Where NENDO ='" & gﾈﾝﾄﾞ & "'" _
                & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            '------------------------
            ' 実績有無確認
            '------------------------
            iAns = cm.Refer2("実績有無表", "FLG19", "NENDO ='" & gﾈﾝﾄﾞ & "' " _
                    & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            ' Rows are deleted only when the FLG19 lookup for the same key returns 0.
            If iAns = 0 Then
                Odbc.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
                Try
                    Odbc.ExecuteSql5(sSql, -1)
                Finally
                    Odbc.Disconnect()
                    ' An exception from the delete still propagates after this cleanup, which
                    ' skips the log entry and the redirect.
                    Odbc.Dispose()
                End Try
            End If

            '直ちにログを書き込む
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式８－３（１）附表（キャンセル）", "")
        End If

        ' Both branches end here with the same redirect rule as gLock.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ' 指定されたPDFを別ウィンドウで開く
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim rnd As New Random
        ' Next(99999) gives 0–99998, formatted to five digits (42 becomes Key00042). The keys
        ' differ so that several opens in one request are each registered rather than dropped as
        ' duplicates.
        Dim key As Integer = rnd.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + key.ToString("00000"), _
                "<script type='text/javascript'>" + _
                "window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" + _
                "</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote characters are removed so the text cannot break out of the
        ' single-quoted alert literal.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' Because the key "Mess1" is fixed, only the first alert registered in a request is
        ' emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", _
                                               "<script type='text/javascript'>" + _
                                               "alert('" + pMsg1 + "\n" + pMsg2 + "'); " + _
                                               "</script>")
    End Sub

End Class
