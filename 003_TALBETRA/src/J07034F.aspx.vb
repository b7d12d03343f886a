' Handles entry and registration for one JISY08F32D row. When Gamen_Check returns True, the
' register button does its work inside one ODBC transaction: it calls Data_Update, runs
' ClsKousin.J07034F更1 and J07034F更2, and calls Data_Set. It commits only if all of these succeed.
' The back button then does one of two things: if a registration has emptied its OnClientClick,
' the data is kept; otherwise the JISY08F31D and JISY08F32D rows for the year and codes are
' deleted, unless FLG209 is non-zero. gupdchk carries the UPDCHK values that guard the update
' against concurrent changes.
Imports System
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Partial Public Class J07034F画
    Inherits System.Web.UI.Page

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ together select the row in every SQL string here;
    ''' guserid goes into the log calls.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝﾄﾞ As Date
    Private gmenu As String

    ''' <summary>
    ''' Each text box goes through Decimal.Parse, so blank or non-numeric text throws
    ''' FormatException before any SQL is returned, and the parsed number rather than the raw text
    ''' is written.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String          ' 計画値・実績値
        Dim Sql As String = ""
        Sql = Sql & "UPDATE JISY08F32D SET "

        Sql = Sql & " J0151 =  " & decimal.Parse(J0151.Text).ToString
        Sql = Sql & ",J1501 =  " & decimal.Parse(J1501.Text).ToString
        Sql = Sql & ",J1502 =  " & decimal.Parse(J1502.Text).ToString
        Sql = Sql & ",J1503 =  " & decimal.Parse(J1503.Text).ToString
        Sql = Sql & ",J1504 =  " & decimal.Parse(J1504.Text).ToString
        Sql = Sql & ",J1505 =  " & decimal.Parse(J1505.Text).ToString
        Sql = Sql & ",J1506 =  " & decimal.Parse(J1506.Text).ToString
        Sql = Sql & ",J1508 =  " & decimal.Parse(J1508.Text).ToString
        Sql = Sql & ",J1509 =  " & decimal.Parse(J1509.Text).ToString
        Sql = Sql & ",J2501 =  " & decimal.Parse(J2501.Text).ToString
        Sql = Sql & ",J2502 =  " & decimal.Parse(J2502.Text).ToString
        Sql = Sql & ",J2503 =  " & decimal.Parse(J2503.Text).ToString
        Sql = Sql & ",J2504 =  " & decimal.Parse(J2504.Text).ToString
        Sql = Sql & ",J2505 =  " & decimal.Parse(J2505.Text).ToString
        Sql = Sql & ",J2506 =  " & decimal.Parse(J2506.Text).ToString
        Sql = Sql & ",J2508 =  " & decimal.Parse(J2508.Text).ToString
        Sql = Sql & ",J2509 =  " & decimal.Parse(J2509.Text).ToString
        Sql = Sql & ",J3501 =  " & decimal.Parse(J3501.Text).ToString
        Sql = Sql & ",J3502 =  " & decimal.Parse(J3502.Text).ToString
        Sql = Sql & ",J3503 =  " & decimal.Parse(J3503.Text).ToString
        Sql = Sql & ",J3504 =  " & decimal.Parse(J3504.Text).ToString
        Sql = Sql & ",J3505 =  " & decimal.Parse(J3505.Text).ToString
        Sql = Sql & ",J3508 =  " & decimal.Parse(J3508.Text).ToString
        Sql = Sql & ",J3509 =  " & decimal.Parse(J3509.Text).ToString
        Sql = Sql & ",J4501 =  " & decimal.Parse(J4501.Text).ToString
        Sql = Sql & ",J4502 =  " & decimal.Parse(J4502.Text).ToString
        Sql = Sql & ",J4503 =  " & decimal.Parse(J4503.Text).ToString
        Sql = Sql & ",J4504 =  " & decimal.Parse(J4504.Text).ToString
        Sql = Sql & ",J4505 =  " & decimal.Parse(J4505.Text).ToString
        Sql = Sql & ",J4508 =  " & decimal.Parse(J4508.Text).ToString
        Sql = Sql & ",J4509 =  " & decimal.Parse(J4509.Text).ToString
        ' UPDCHK becomes gupdchk(0) only where the stored UPDCHK still equals gupdchk(2), so a row
        ' changed by someone else since it was read is not matched and is left as it is.
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The range test means an HCD outside 1 to 299 matches nothing (001 is just 1):
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 150 updates its row, 999 updates none, and only rows with DIV 0 are
        ' touched.
        Sql = Sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  " _
          & " and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
          & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
          & "  and   HCD between 001 and 299"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(2) & "'"
        Sql = Sql & " AND DIV = 0;"
        Return Sql
    End Function


    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        Dim Odbc As New OdbcDbIf
        ' Snapshot of gupdchk taken before anything runs, so the catch block can put elements 1
        ' and 2 back to their values from before this attempt.
        Dim UpdChk As String() = {String.Empty, String.Empty, String.Empty}
        Dim StackTraceMessage As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        If Gamen_Check() = True Then
            UpdChk(0) = gupdchk(0)
            UpdChk(1) = gupdchk(1)
            UpdChk(2) = gupdchk(2)
            Try
                Odbc.Connect()
                ' ClsKousin is handed the same OdbcDbIf, and the commit comes only after Data_Set,
                ' so an exception from any step skips the commit and reaches the rollback.
                Odbc.BeginTransaction()

                Data_Update(Odbc)

                Dim cKousin As New ClsKousin(Odbc)
                cKousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                cKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                cKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                cKousin.J07034F更1(0)
                cKousin.J07034F更2(0)

                Data_Set(Odbc)
                ' After the commit the back button's OnClientClick is emptied; 戻るボタン_Click reads
                ' that empty value as the sign that data was registered and skips the delete.
                Odbc.CommitTransaction()
                戻るボタン.OnClientClick = ""

                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception
                '変更前の値を参照し表示
                gupdchk(0) = String.Empty
                ' gupdchk(0) is cleared and elements 1 and 2 are restored, then the array is
                ' stored in Session under UpdChk, so the next request works from the values before
                ' this attempt.
                gupdchk(1) = UpdChk(1)
                gupdchk(2) = UpdChk(2)
                Session("UpdChk") = gupdchk

                Odbc.RollbackTransaction()
                Dim pIP As String = System.Web.HttpContext.Current.Request.UserHostAddress 'IPアドレス
                Dim pBr As String = Me.Request.Browser.Browser & Me.Request.Browser.Version   'ブラウザ名(バージョン)
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, pIP, pBr, guserid, "J07034F画", StackTraceMessage, ex.Source, ex.Message))
                JMsgBox(StackTraceMessage, ex.Message)
            Finally
                Odbc.Disconnect()
            End Try
        End If
    End Sub
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        ' The file name carries the four-digit year of gﾈﾝﾄﾞ, so each year needs its own PDF in
        ' the PDF folder.
        Window_Open("PDF/J070304F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1 the page leaves at once; Response.Redirect ends the response, so the
        ' keep or delete logic below does not run.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        '取消された時は削除する
        If 戻るボタン.OnClientClick = "" Then
            ' Reached once a registration has emptied OnClientClick: the data stays, and
            ' ClsJan.JS画 gets the year, the codes and the fixed arguments 0, 0, 1, 299 before the
            ' log entry.
            Dim jan As New ClsJan
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（４）附表", "")

        Else
            Dim Odbc As New OdbcDbIf
            ' Both deletes share one string, separated by semicolons, and go to the database in a
            ' single ExecuteSql5 call.
            Dim Sql As String = "Delete From JISY08F31D Where NENDO ='" & gﾈﾝﾄﾞ & _
                "'  And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            Sql = Sql & "Delete From JISY08F32D Where NENDO ='" & gﾈﾝﾄﾞ & _
                       "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                       " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The rows are removed only when Refer2 returns 0 for FLG209 of the same year and
            ' codes; any other value keeps them, and only the cancel log is written.
            Dim kyssituch As Decimal = cm.Refer2("実績有無表", "FLG209", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            If kyssituch = 0 Then
                Odbc.Connect()
                Try
                    Odbc.ExecuteSql5(Sql, -1)
                Finally
                    Odbc.Disconnect()
                    Odbc.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（４）附表（キャンセル）", "")
        End If
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' The script key is Key plus a random number from 0 to 99998 padded to five digits (42 gives
    ''' Key00042), so several popups in one response usually get different keys;
    ''' RegisterStartupScript ignores a repeated key.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        '印刷画面のポップアップ
        Dim r As New Random()
        Dim s As Integer = r.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & s.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    ''' <summary>
    ''' Line breaks and both quote marks are removed from pMsg2 so it cannot end the single-quoted
    ''' string. The key is always Mess1, so only the first message registered in a response appears.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(ControlChars.Cr, "").Replace(ControlChars.Lf, "").Replace("'", "").Replace(ControlChars.Quote, "")
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub


End Class
