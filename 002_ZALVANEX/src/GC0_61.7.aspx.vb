Imports System.Data.Odbc
Imports System.Web
Imports System.Data.OleDb
Imports System.Web.UI.WebControls

Partial Public Class GC0画61
    Inherits System.Web.UI.Page

#Region "SQL文の作成"

    ''' <summary>
    ''' Builds one UPDATE for GETUC05 from every C5xx/C6xx box. Each box must hold text
    ''' Decimal.Parse accepts, or an exception is thrown before any SQL exists. The order of the SET
    ''' items has no effect on the result.
    ''' </summary>
    Private Function Sql_Update_Set_05() As String

        Dim SQL_Text As String = "UPDATE GETUC05 SET "

        SQL_Text &= " G0C510 =  " & Decimal.Parse(C510.Text).ToString
        SQL_Text &= ",G0C511 =  " & Decimal.Parse(C511.Text).ToString
        SQL_Text &= ",G0C512 =  " & Decimal.Parse(C512.Text).ToString
        SQL_Text &= ",G0C513 =  " & Decimal.Parse(C513.Text).ToString
        SQL_Text &= ",G0C514 =  " & Decimal.Parse(C514.Text).ToString
        SQL_Text &= ",G0C515 =  " & Decimal.Parse(C515.Text).ToString
        SQL_Text &= ",G0C516 =  " & Decimal.Parse(C516.Text).ToString
        SQL_Text &= ",G0C517 =  " & Decimal.Parse(C517.Text).ToString
        SQL_Text &= ",G0C518 =  " & Decimal.Parse(C518.Text).ToString
        SQL_Text &= ",G0C519 =  " & Decimal.Parse(C519.Text).ToString
        SQL_Text &= ",G0C520 =  " & Decimal.Parse(C520.Text).ToString
        SQL_Text &= ",G0C521 =  " & Decimal.Parse(C521.Text).ToString
        SQL_Text &= ",G0C522 =  " & Decimal.Parse(C522.Text).ToString
        SQL_Text &= ",G0C523 =  " & Decimal.Parse(C523.Text).ToString
        SQL_Text &= ",G0C524 =  " & Decimal.Parse(C524.Text).ToString
        SQL_Text &= ",G0C525 =  " & Decimal.Parse(C525.Text).ToString
        SQL_Text &= ",G0C526 =  " & Decimal.Parse(C526.Text).ToString
        SQL_Text &= ",G0C527 =  " & Decimal.Parse(C527.Text).ToString
        SQL_Text &= ",G0C528 =  " & Decimal.Parse(C528.Text).ToString
        SQL_Text &= ",G0C529 =  " & Decimal.Parse(C529.Text).ToString
        SQL_Text &= ",G0C530 =  " & Decimal.Parse(C530.Text).ToString
        SQL_Text &= ",G0C531 =  " & Decimal.Parse(C531.Text).ToString
        SQL_Text &= ",G0C532 =  " & Decimal.Parse(C532.Text).ToString
        SQL_Text &= ",G0C533 =  " & Decimal.Parse(C533.Text).ToString
        SQL_Text &= ",G0C534 =  " & Decimal.Parse(C534.Text).ToString
        SQL_Text &= ",G0C535 =  " & Decimal.Parse(C535.Text).ToString
        SQL_Text &= ",G0C536 =  " & Decimal.Parse(C536.Text).ToString
        SQL_Text &= ",G0C537 =  " & Decimal.Parse(C537.Text).ToString
        SQL_Text &= ",G0C538 =  " & Decimal.Parse(C538.Text).ToString
        SQL_Text &= ",G0C539 =  " & Decimal.Parse(C539.Text).ToString
        SQL_Text &= ",G0C540 =  " & Decimal.Parse(C540.Text).ToString
        SQL_Text &= ",G0C541 =  " & Decimal.Parse(C541.Text).ToString
        SQL_Text &= ",G0C542 =  " & Decimal.Parse(C542.Text).ToString
        SQL_Text &= ",G0C543 =  " & Decimal.Parse(C543.Text).ToString
        SQL_Text &= ",G0C544 =  " & Decimal.Parse(C544.Text).ToString
        SQL_Text &= ",G0C545 =  " & Decimal.Parse(C545.Text).ToString
        SQL_Text &= ",G0C546 =  " & Decimal.Parse(C546.Text).ToString
        SQL_Text &= ",G0C547 =  " & Decimal.Parse(C547.Text).ToString
        SQL_Text &= ",G0C548 =  " & Decimal.Parse(C548.Text).ToString
        SQL_Text &= ",G0C627 =  " & Decimal.Parse(C627.Text).ToString
        SQL_Text &= ",G0C628 =  " & Decimal.Parse(C628.Text).ToString
        SQL_Text &= ",G0C629 =  " & Decimal.Parse(C629.Text).ToString
        SQL_Text &= ",G0C630 =  " & Decimal.Parse(C630.Text).ToString
        SQL_Text &= ",G0C631 =  " & Decimal.Parse(C631.Text).ToString
        SQL_Text &= ",G0C549 =  " & Decimal.Parse(C549.Text).ToString
        SQL_Text &= ",G0C550 =  " & Decimal.Parse(C550.Text).ToString
        SQL_Text &= ",G0C551 =  " & Decimal.Parse(C551.Text).ToString
        SQL_Text &= ",G0C552 =  " & Decimal.Parse(C552.Text).ToString
        SQL_Text &= ",G0C553 =  " & Decimal.Parse(C553.Text).ToString
        SQL_Text &= ",G0C554 =  " & Decimal.Parse(C554.Text).ToString
        SQL_Text &= ",G0C555 =  " & Decimal.Parse(C555.Text).ToString
        SQL_Text &= ",G0C556 =  " & Decimal.Parse(C556.Text).ToString
        SQL_Text &= ",G0C557 =  " & Decimal.Parse(C557.Text).ToString
        SQL_Text &= ",G0C558 =  " & Decimal.Parse(C558.Text).ToString

        ' Optimistic check: the new stamp gupdchk(0) is written in the same statement that
        ' requires UPDCHK to still equal gupdchk(5). If another session has re-stamped the row, no
        ' row matches and nothing is written.
        SQL_Text &= ",UPDCHK = '" & Replace(gupdchk(0), "'", "''") & "'"
        ' The row is chosen by TCD, HCD and TUKI only. NENDO is not part of this key, although the
        ' cancel deletes use it.
        SQL_Text &= "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        SQL_Text &= " AND UPDCHK = '" & Replace(gupdchk(5), "'", "''") & "';"

        Return SQL_Text

    End Function

#End Region

#Region "チェック処理"
    ''' <summary>
    ''' Runs the figure check only. Nothing is saved here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

#End Region

#Region "ボタン"
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Nothing is written unless Gamen_Check passes. This also keeps unparsable boxes away from
        ' Sql_Update_Set_05.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        Call Data_Update()

        戻るボタン.OnClientClick = ""
        Call JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The same 1 to 887 split also picks which PDF opens and which GanClass call runs on
        ' finish.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Call Window_Open("PDF/GC0画61.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GC0画61S.pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect(url) ends the response by aborting the thread, so when gLock is 1 none
        ' of the finish or cancel work below runs.
        If pm.gLock = 1 Then

            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If

        End If

        ' An empty OnClientClick means the figures were registered. Anything else is treated as a
        ' cancel of an unfinished report.
        If 戻るボタン.OnClientClick = "" Then

            Dim iGSK08 As New GanClass

            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Call iGSK08.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                Call iGSK08.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If

            '実行Log書込み
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｃ表（１）", "")

        Else

            Dim OdbcIf As New OdbcDbIf

            ' Rows are removed only for numbers 1 to 887. Outside that range nothing is deleted,
            ' but the cancel is still logged.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Dim sql As String
                ' All five tables are cleared with the same NENDO, TUKI, TCD and HCD key. They are
                ' sent as one batch further down.
                sql = "Delete From GETUC0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                sql &= "Delete From GETUC02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                sql &= "Delete From GETUC03 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                sql &= "Delete From GETUC04 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                sql &= "Delete From GETUC05 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

                '月年有無表のFLG03が０の時のみＤELETE
                If cm.Refer2("月年有無表", "FLG03", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                    ' The connection is opened only when the batch will run, so a refused delete
                    ' costs no connection.
                    OdbcIf.Connect("kokuho", "kokuho", "kokuho", -1)
                    OdbcIf.ExecuteSql5(sql, -1)
                    OdbcIf.Disconnect()
                    OdbcIf.Dispose()
                End If

            End If

            '実行Log書込み
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｃ表（１）（キャンセル）", "")

        End If

        ' Both the finish path and the cancel path end here. An empty gmenu falls back to the main
        ' menu page.
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim iRnd As New Random
        ' A fresh key per call lets more than one window script be registered, because a repeated
        ' type and key pair is ignored. Next(99999) gives 0 to 99998, padded to five digits, for
        ' example 42 becomes "00042".
        Dim iNo As String = iRnd.Next(99999).ToString("00000")
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & iNo, "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' pMsg2 is placed inside a single-quoted JavaScript string, so line breaks and quote marks
        ' are removed first.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is fixed at "Mess1", so only the first message registered in a request is sent
        ' to the browser.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
#End Region

End Class
