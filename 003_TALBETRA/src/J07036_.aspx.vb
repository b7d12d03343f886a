' Provides the entry screen for the JISY08F32B values: 登録ボタン runs Gamen_Check, then calls
' Data_Update, the two ClsKousin steps and Data_Set inside one ODBC transaction, committing only
' if all of them succeed. Sql_Update_Set_02 builds an UPDATE from the text boxes that is guarded
' by the UPDCHK stamps held in gupdchk. A successful registration clears 戻るボタン.OnClientClick, and
' 戻るボタン_Click reads that to choose between calling JS画 and deleting the rows for the current key.
' Window_Open and JMsgBox push client script into the response.
Imports System.Data.Odbc

Partial Public Class J07036F画
    Inherits System.Web.UI.Page

    Private gmenu As String                     'pm.menu    保持用

    Private pm As ClsCommon.Param_Struct

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' Decimal.Parse throws on empty or non-numeric text, so the string is built only when all 31
    ''' numeric boxes hold numbers; each value is written back with Decimal.ToString, which follows
    ''' the current culture.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim sSql As String = ""
        sSql += "UPDATE JISY08F32B SET "
        sSql += " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        sSql += ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        sSql += ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        sSql += ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        sSql += ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        sSql += ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        sSql += ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        sSql += ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        sSql += ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        sSql += ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        sSql += ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        sSql += ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        sSql += ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        sSql += ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        sSql += ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        sSql += ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        sSql += ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        sSql += ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        sSql += ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        sSql += ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        sSql += ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        sSql += ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        sSql += ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        sSql += ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        sSql += ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        sSql += ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        sSql += ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        sSql += ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        sSql += ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        sSql += ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        sSql += ",J4509 =  " & Decimal.Parse(J4509.Text).ToString
        ' The new stamp is gupdchk(0), and the filter below requires the stored UPDCHK to still
        ' equal gupdchk(2), so a row that has changed since it was read is left alone and the
        ' statement affects zero rows.
        sSql += ",UPDCHK = '" & gupdchk(0) & "'"
        ' Equality on HCD plus the 001–299 range means a code outside that range matches nothing:
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 5 updates its DIV 0 row, 999 updates none.
        sSql += "  where NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'" & _
                "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                "  and   HCD between 001 and 299"
        sSql += " AND UPDCHK = '" & gupdchk(2) & "'"
        sSql += " AND DIV = 0;"
        Return sSql
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        Dim odbcDB As New OdbcDbIf
        Dim bkupdchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Nothing is written unless Gamen_Check returns True; the three stamps are copied first so
        ' a failure can put them back.
        If Gamen_Check() Then
            bkupdchk(0) = gupdchk(0)
            bkupdchk(1) = gupdchk(1)
            bkupdchk(2) = gupdchk(2)
            Try
                '接続
                odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Every step up to the commit uses this one connection and transaction, so an
                ' exception in any of them rolls back all the work done before it.
                odbcDB.BeginTransaction()
                Data_Update(odbcDB)
                Dim kousin As New ClsKousin(odbcDB) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
                kousin.J07036F更1(0)
                kousin.J07036F更2(0)
                Data_Set(odbcDB)
                odbcDB.CommitTransaction()
                戻るボタン.OnClientClick = ""
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()
            Catch ex As Exception
                ' Stamp 0 is emptied rather than restored, stamps 1 and 2 get their pre-click
                ' values, and the array is stored back in Session under UpdChk.
                gupdchk(0) = String.Empty
                gupdchk(1) = bkupdchk(1)
                gupdchk(2) = bkupdchk(2)
                Session("UpdChk") = gupdchk
                odbcDB.RollbackTransaction()
                Dim sIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim sBrowser As String = Request.Browser.Browser & Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sIpAddress, sBrowser, guserid, "J07036F画", sMethodName, ex.Source, ex.Message))
                JMsgBox(sMethodName, ex.Message)
            Finally
                '切断
                odbcDB.Disconnect()
            End Try
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        Window_Open("PDF/J070306F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1 the user is sent back at once; Response.Redirect ends the response,
        ' so neither JS画 nor the deletes run.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' After a successful registration the JS画 path runs; otherwise both tables lose their rows
        ' for this NENDO, TCD and HCD.
        If 戻るボタン.OnClientClick = "" Then
            Dim jan As New ClsJan()
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式７－３（６）附表", "")
        Else
            Dim odbcDB As New OdbcDbIf
            Dim sSql As String = "Delete From JISY08F31B Where NENDO ='" & CStr(gﾈﾝﾄﾞ) & "'  And TCD = " & CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " And HCD = " & CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & ";"
            sSql += "Delete From JISY08F32B Where NENDO ='" & CStr(gﾈﾝﾄﾞ) & "' And TCD = " & CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " And HCD = " & CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & ";"
            ' The deletes run only when cm.Refer2, given 実績有無表, FLG74 and the same key, returns 0;
            ' both statements go in one ExecuteSql5 call on a fresh connection that is closed and
            ' disposed even if it throws.
            If cm.Refer2("実績有無表", "FLG74", "NENDO ='" & CStr(gﾈﾝﾄﾞ) & "' And TCD = " & CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " And HCD = " & CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), "") = 0 Then
                odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    odbcDB.ExecuteSql5(sSql, -1)
                Finally
                    odbcDB.Disconnect()
                    odbcDB.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式７－３（６）附表（キャンセル）", "")
        End If

        ' An empty gmenu falls back to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim rtn As Integer
        Dim r As New Random()
        ' Random.Next(99999) gives 0 to 99998, formatted to five digits (42 becomes Key00042), so
        ' several windows opened in one response get distinct script keys; a repeated key would be
        ' ignored.
        rtn = r.Next(99999)
        Page.ClientScript.RegisterStartupScript(Me.GetType(), "Key" + rtn.ToString("00000"), "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' pMsg2 loses CR, LF and both quote kinds so it cannot end the alert string early, while pMsg1
    ''' goes in unchanged; with the fixed key Mess1, only the first message registered in a response
    ''' is shown.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'スクリプト側のsingle quote(')が問題であった。
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        Page.ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub
End Class
