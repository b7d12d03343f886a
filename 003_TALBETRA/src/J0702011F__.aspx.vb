' Code-behind for a data-entry page that saves form figures into JISY08KF722, runs follow-up
' updates and either keeps or discards the entered data when the user leaves. Saving first runs
' Gamen_Check, then Data_Update, the two ClsKousin updates and Data_Set, all in one ODBC
' transaction. The gupdchk array is shared state that gets snapshotted, restored on failure and
' pushed back into Session("UpdChk"). After a successful save, 戻るボタン.OnClientClick is cleared, and
' the back handler reads that as a flag: kept data triggers the ClsJan step, otherwise rows are
' deleted.
Option Strict Off
Partial Public Class J070211F画
    Inherits System.Web.UI.Page

    Dim guserid As String            'ユーザＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝﾄﾞ As DateTime
    Dim gmenu As String              'JMENUから渡されたメニュー名
    Dim gskbn1 As String             '出産区分（年報）

    ''' <summary>
    ''' Builds one UPDATE from the text boxes. Each Decimal.Parse throws a FormatException on blank
    ''' or non-numeric text, so no SQL string is returned unless every box parses.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim sql As String = ""
        sql += "UPDATE JISY08KF722 SET "

        sql += " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        sql += ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        sql += ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        sql += ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        sql += ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        sql += ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        sql += ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        sql += ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        sql += ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        sql += ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        sql += ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        sql += ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        sql += ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        sql += ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        sql += ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        sql += ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        sql += ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        sql += ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        sql += ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        sql += ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        sql += ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        sql += ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        sql += ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        sql += ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        sql += ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        sql += ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        sql += ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        sql += ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        sql += ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        sql += ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        sql += ",J4509 =  " & Decimal.Parse(J4509.Text).ToString

        ' The row gets the token in gupdchk(0), but the WHERE clause only matches while UPDCHK
        ' still equals gupdchk(2). If another save has changed the token in the meantime, no row
        ' is updated.
        sql += ",UPDCHK = '" & gupdchk(0) & "'"

        ' gﾈﾝﾄﾞ is a DateTime, so it is concatenated in the default string format of the current
        ' culture. Rows whose HCD lies outside 300–887 never match.
        sql += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" _
             & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
             & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
             & "  and   HCD between 300 and 887" _
             & "   and   KBN = '" & gskbn1 & "'"
        sql += " AND UPDCHK = '" & gupdchk(2) & "'"
        sql += " AND DIV = 0;"

        Return sql
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check() '整合性チェック
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim db As New OdbcDbIf
        ' Holds a copy of gupdchk taken before the transaction, so the catch block can put slots 1
        ' and 2 back.
        Dim sv_updchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim proc As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        If Gamen_Check() Then
            sv_updchk(0) = gupdchk(0) : sv_updchk(1) = gupdchk(1) : sv_updchk(2) = gupdchk(2)

            Try
                db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                db.BeginTransaction()

                ' The order matters. Data_Update writes the inputs first, then ClsKousin works on
                ' the same db object inside the same transaction, and Data_Set runs last before
                ' the commit.
                Call Data_Update(db) '入力した内容をＤＢに反映

                '○整合性データの作成
                Dim ks As New ClsKousin(db) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}

                Call ks.J070211F更1(0, gskbn1)
                Call ks.J070211F更2(0, gskbn1)

                Call Data_Set(db)

                db.CommitTransaction()
                戻るボタン.OnClientClick = ""
                Call JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception
                ' On failure, slot 0 is cleared and slots 1 and 2 are restored from the snapshot.
                ' The array is then written back to the session before the rollback, so a retry
                ' starts from the earlier tokens.
                gupdchk(0) = String.Empty
                gupdchk(1) = sv_updchk(1) : gupdchk(2) = sv_updchk(2)
                Session("UpdChk") = gupdchk
                db.RollbackTransaction()

                Dim errorIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim errorBrowser As String = Request.Browser.Browser & Request.Browser.Version

                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, errorIP, errorBrowser, _
                    guserid, "J070211F画", proc, ex.Source, ex.Message))

                Call JMsgBox(proc, ex.Message)
            Finally
                ' Runs whether the save committed or failed.
                db.Disconnect()
            End Try
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name carries the four-digit year of gﾈﾝﾄﾞ. For example, a year in 2023 opens
        ' PDF/J0702011F_2023.pdf.
        Call Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1, Response.Redirect(url) ends the response, so no deletion or logging
        ' below takes place.
        If pm.gLock = 1 Then
            'メニュー
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        '対象テーブル
        Dim logname As String = "入力処理"
        Dim logrec As String = ""

        ' Maps the section code to a log label and to the column name passed to cm.Refer2. Any
        ' other code leaves both the suffix and the column empty.
        Select Case gskbn1
            Case "7211"
                logname = logname & "　様式第７－２（その１－１）附表"
                logrec = "FLG223"
            Case "7212"
                logname = logname & "　様式第７－２（その１－２）附表"
                logrec = "FLG226"
            Case "7213"
                logname = logname & "　様式第７－２（その１－３）附表"
                logrec = "FLG252"
            Case "7214"
                logname = logname & "　様式第７－２（その１－４）附表"
                logrec = "FLG268"
            Case "7215"
                logname = logname & "　様式第７－２（その１－５）附表"
                logrec = "FLG281"
            Case "7216"
                logname = logname & "　様式第７－２（その１－６）附表"
                logrec = "FLG303"
            Case "7217"
                logname = logname & "　様式第７－２（その１－７）附表"
                logrec = "FLG321"
            Case "7218"
                logname = logname & "　様式第７－２（その１－８）附表"
                logrec = "FLG324"
            Case "7219"
                logname = logname & "　様式第７－２（その１－９）附表"
                logrec = "FLG327"
            Case "721A"
                logname = logname & "　様式第７－２（その１－１０）附表"
                logrec = "FLG362"
            Case Else
                logname = logname & ""
                logrec = ""
        End Select

        ' An empty OnClientClick means data was saved in this visit. The ClsJan step then runs for
        ' HCD 300–887 before logging.
        If 戻るボタン.OnClientClick = "" Then
            Dim jn As New ClsJan
            Call jn.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            '-----ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", logname, "")
        Else
            Dim db As New OdbcDbIf
            Dim sql As String
            ' Both DELETE statements are sent in one string separated by semicolons and run in a
            ' single ExecuteSql5 call, with no transaction.
            sql = "Delete From JISY08KF721 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & gskbn1 & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql += "Delete From JISY08KF722 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & gskbn1 & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' Rows are deleted only when cm.Refer2 returns 0. In every other case only the cancel
            ' log entry is written.
            If cm.Refer2("実績有無表", logrec, "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                Try
                    db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                    db.ExecuteSql5(sql, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            '-----ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", logname & "（キャンセル）", "")
        End If
        'メニュー
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Opens a popup by registering a startup script. The random suffix from 0 to 99998 is padded
    ''' to five digits (42 becomes Key00042) so that several calls in one response normally get
    ''' distinct keys.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim rnd As New System.Random
        Dim i As Integer
        Dim s As String

        i = rnd.Next(99999)
        s = "<script type='text/javascript'>"
        s = s & "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        s = s & "</script>"

        ClientScript.RegisterStartupScript(Me.GetType, "Key" & i.ToString("00000"), s)
    End Sub

    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String) '（文言１　文言２）
        ' Removes CR, LF and both quote characters from the second text so it cannot end the
        ' single-quoted JavaScript string early.
        pMsg2 = pMsg2.Replace(ControlChars.Cr, "").Replace(ControlChars.Lf, "").Replace("'", "").Replace(Chr(34), "")
        ' The fixed key Mess1 means only the first alert registered in a response is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
