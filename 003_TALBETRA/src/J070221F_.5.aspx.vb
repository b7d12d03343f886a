' Code-behind for an entry page that saves numeric fields from text boxes into table JISY08KF722
' for one year, prefecture and insurer number, and can remove that input again on cancel.
' Registration validates, opens one transaction, runs the UPDATE built by Sql_Update_Set_02, calls
' two ClsKousin steps, reloads the screen and commits. On failure it rolls back and restores the
' gupdchk tokens in Session. A cleared OnClientClick on the back button marks a finished
' registration, and the back handler reads it to choose between logging and returning, or deleting
' the rows.
Imports System.Data.OleDb
Imports System.Web.UI.WebControls

Partial Public Class J070221F画
    Inherits System.Web.UI.Page

    '大タイトル,県番号,保健者,年度保存変数
    Private gmenu As String

    '更新用SQL
    Private Function Sql_Update_Set_02() As String
        Dim strSQL As String

        strSQL = ""
        strSQL += "UPDATE JISY08KF722 SET "
        strSQL += " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        strSQL += ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        strSQL += ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        strSQL += ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        strSQL += ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        strSQL += ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        strSQL += ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        strSQL += ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        strSQL += ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        strSQL += ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        strSQL += ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        strSQL += ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        strSQL += ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        strSQL += ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        strSQL += ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        strSQL += ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        strSQL += ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        strSQL += ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        strSQL += ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        strSQL += ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        strSQL += ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        strSQL += ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        strSQL += ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        strSQL += ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        strSQL += ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        strSQL += ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        strSQL += ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        strSQL += ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        strSQL += ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        strSQL += ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        strSQL += ",J4509 =  " & Decimal.Parse(J4509.Text).ToString
        strSQL += ",UPDCHK = '" & gupdchk(0) & "'"
        ' Rows whose HCD is outside 300 to 887 are never updated, whatever the insurer number is.
        strSQL += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                  "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                  "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                  "  and   HCD between 300 and 887" & _
                  "   and   KBN = '" & gskbn1 & "'"
        strSQL += " AND UPDCHK = '" & gupdchk(2) & "'"
        strSQL += " AND DIV = 0;"

        Return strSQL
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim db As New OdbcDbIf
        Dim bakupdchk(2) As String
        Dim strTitle As String

        ' Holds the handler name "登録ボタン_Click", used as the log entry and the alert title on
        ' failure.
        strTitle = System.Reflection.MethodBase.GetCurrentMethod().Name

        'check
        If Gamen_Check() = False Then
            ' A failed check returns before any connection is opened or any token is changed.
            Exit Sub
        End If
        ' Keeps copies of the three tokens so the catch block can put them back.
        bakupdchk(0) = gupdchk(0)
        bakupdchk(1) = gupdchk(1)
        bakupdchk(2) = gupdchk(2)

        Try

            'connect
            db.Connect("kokuho", "kokuho", "<db-password>", -1)
            ' The update, both ClsKousin steps and the reload share this transaction, so an
            ' exception in any of them undoes all of them.
            db.BeginTransaction()

            'update
            Call Data_Update(db)

            Dim Kousin1 As New ClsKousin(db)
            Kousin1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            Kousin1.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            Kousin1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            Kousin1.J070221F更1(0, gskbn1)
            Kousin1.J070221F更2(0, gskbn1)


            '再表示処理
            Data_Set(db)

            ' The commit comes only after the reload succeeds. Clearing OnClientClick next is the
            ' success signal that 戻るボタン_Click checks.
            db.CommitTransaction()

            戻るボタン.OnClientClick = ""

            'Mess
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' Blanks the new token and restores the other two, then stores the array in Session,
            ' so the next attempt starts from the old expected value.
            gupdchk(0) = String.Empty
            gupdchk(1) = bakupdchk(1)
            gupdchk(2) = bakupdchk(2)
            Session("UpdChk") = gupdchk

            db.RollbackTransaction()

            Dim ipaddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim uagent As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipaddress, uagent, guserid, "J070221F画", strTitle, ex.Source, ex.Message))

            JMsgBox(strTitle, ex.Message)
        Finally
            ' Runs on both success and failure, so the connection is always closed.
            db.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name comes from the year of gﾈﾝﾄﾞ. A year of 2023 opens
        ' "PDF/J0702021F_2023.pdf".
        Call Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        Dim WORK_STR As String = "入力処理"
        Dim WORK_PROC_FLG As String = ""

        ' Response.Redirect ends the request by default, so when pm.gLock is 1 nothing below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        Select Case gskbn1
            Case "7221"
                WORK_STR = WORK_STR & "　様式第７－２（その２－１）附表"
                WORK_PROC_FLG = "FLG229"
            Case "7222"
                WORK_STR = WORK_STR & "　様式第７－２（その２－２）附表"
                WORK_PROC_FLG = "FLG231"
            Case "7223"
                WORK_STR = WORK_STR & "　様式第７－２（その２－３）附表"
                WORK_PROC_FLG = "FLG255"
            Case "7224"
                WORK_STR = WORK_STR & "　様式第７－２（その２－４）附表"
                WORK_PROC_FLG = "FLG271"
            Case "7225"
                WORK_STR = WORK_STR & "　様式第７－２（その２－５）附表"
                WORK_PROC_FLG = "FLG284"
            Case "7226"
                WORK_STR = WORK_STR & "　様式第７－２（その２－６）附表"
                WORK_PROC_FLG = "FLG306"
            Case "7227"
                WORK_STR = WORK_STR & "　様式第７－２（その２－７）附表"
                WORK_PROC_FLG = "FLG330"
            Case "7228"
                WORK_STR = WORK_STR & "　様式第７－２（その２－８）附表"
                WORK_PROC_FLG = "FLG332"
            Case "7229"
                WORK_STR = WORK_STR & "　様式第７－２（その２－９）附表"
                WORK_PROC_FLG = "FLG334"
            Case "722A"
                WORK_STR = WORK_STR & "　様式第７－２（その２－１０）附表"
                WORK_PROC_FLG = "FLG365"
            Case Else
                WORK_STR = WORK_STR & ""
                WORK_PROC_FLG = ""
        End Select

        ' Empty means registration finished, so the page logs the entry and leaves. Otherwise the
        ' input is treated as cancelled.
        If 戻るボタン.OnClientClick = "" Then   '正常終了であればメニューへ、でなければ何もしない
            Dim ClsJan As New ClsJan
            ClsJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", WORK_STR, "")
        Else
            ' 入力データを削除（キャンセル時）
            Dim db As New OdbcDbIf
            Dim sql As String
            ' Both statements go to the database as one batch and remove the same year, form,
            ' prefecture and insurer key from JISY08KF721 and JISY08KF722.
            sql = "Delete From JISY08KF721 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & gskbn1 & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql = sql & "Delete From JISY08KF722 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & gskbn1 & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' Rows are deleted only when Refer2 returns 0 for this form's flag column in 実績有無表.
            If cm.Refer2("実績有無表", WORK_PROC_FLG, "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then 'データがなければ（入力していない）
                db.Connect("kokuho", "kokuho", "<db-password>", -1)
                Try
                    db.ExecuteSql5(sql, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            ' The cancel is logged whether or not rows were deleted.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", WORK_STR & "（キャンセル）", "")
        End If

        ' Without a stored menu address the user returns to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Opens a popup through a startup script. A random five-digit key, such as 42 giving
    ''' "Key00042", lets several popups be registered on one page.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim nRand As New Random
        Dim nKey As Integer = nRand.Next(99999)
        Dim strScript As String = ""

        strScript = "<script type='text/javascript'>"
        strScript += "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        strScript += "</script>"

        ClientScript.RegisterStartupScript(Me.GetType, "Key" & nKey.ToString("00000"), strScript)
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Removes line breaks and quotes from the body so it fits inside the single-quoted
        ' JavaScript string. The title is not cleaned.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, so only the first alert registered in a request is sent.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
