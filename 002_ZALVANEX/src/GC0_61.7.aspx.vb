' Code-behind for one entry screen whose figures live in five tables, GETUC0 and GETUC02 to
' GETUC05, each holding one row per TCD, HCD and TUKI. Sql_Select_Set reads all five rows joined
' together, the Sql_Insert_Set builders add bare key rows, and the Sql_Update_Set builders write
' the screen boxes back. Each update is guarded by the page-level gupdchk array: index 0 holds the
' new stamp, and indices 1 to 5 hold the stamp each table is expected to still carry. The register
' button marks the return button by clearing its OnClientClick. The return button then either runs
' the finish step or deletes the five rows as a cancel, logs the action and redirects to gmenu.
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

        ' The values are written into the SQL text as literals, not bound as parameters. Each one
        ' is the Decimal's ToString, so under a culture that uses a comma for thousands and a
        ' period for decimals, a box holding "1,234" becomes 1234, and "12.50" stays 12.50 because
        ' Decimal keeps its scale.
        Dim SQL_Text As String = "UPDATE GETUC05 SET "

        ' Only this first item has no leading comma. Every later item starts with one, so a column
        ' added in front of this line must take over the comma-free form.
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
        ' G0C627 to G0C631 come between G0C548 and G0C549 here, in the same position they take in
        ' the tb5 list of Sql_Select_Set.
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
        ' Unlike the statements built by Sql_Update_Prm, this UPDATE returns no rows. A failed
        ' stamp match can only be seen as zero rows affected.
        SQL_Text &= " AND UPDCHK = '" & Replace(gupdchk(5), "'", "''") & "';"

        ' The returned text is complete on its own and needs no prm array, unlike the other update
        ' builders, which return ? placeholders.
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

        ' If Data_Update returns False, the method exits before OnClientClick is cleared. A failed
        ' save therefore leaves the return button on its cancel path.
        If Data_Update() = False Then Exit Sub

        戻るボタン.OnClientClick = ""
        ' The OnClientClick cleared just above is kept in view state, so on the next postback
        ' 戻るボタン_Click sees it empty and takes the finish path. The alert shows pMsg1 and pMsg2 on
        ' two lines.
        Call JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The same 1 to 887 split also picks which PDF opens and which GanClass call runs on
        ' finish.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            ' The second argument becomes the window.open window name. Repeated clicks therefore
            ' reload the same named browser window instead of opening a new one each time.
            Call Window_Open("PDF/GC0画61.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GC0画61S.pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect(url) ends the response by aborting the thread, so when gLock is 1 none
        ' of the finish or cancel work below runs.
        If pm.gLock = 1 Then

            ' This is the same gmenu fallback used at the end of the method. It is repeated here
            ' because the redirect stops the handler before the code below runs.
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If

        End If

        ' An empty OnClientClick means the figures were registered. Anything else is treated as a
        ' cancel of an unfinished report.
        If 戻るボタン.OnClientClick = "" Then

            ' Which of the two GanClass methods runs is decided by the same 1 to 887 test as the
            ' cancel delete. The finish log below is written in both cases.
            Dim iGSK08 As New GanClass

            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                ' GS画 receives TCD, HCD and TUKI plus a literal 0. GSK戻 receives only TCD and
                ' TUKI, so HCD takes no part in the call for numbers outside 1 to 887.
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
                    ' The Finally block closes and releases the connection even when the batch
                    ' throws. The exception still propagates, so the cancel log and the redirect
                    ' below are skipped in that case.
                    Try
                        OdbcIf.ExecuteSql5(sql, -1)
                    Finally
                        ' Disconnect runs before Dispose, so the connection is closed before the
                        ' object is released.
                        OdbcIf.Disconnect()
                        OdbcIf.Dispose()
                    End Try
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

    ''' <summary>
    ''' pTitle defaults to 印刷画面 and becomes the browser window name, so callers that pass no title
    ''' share one window.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim iRnd As New Random
        ' A fresh key per call lets more than one window script be registered, because a repeated
        ' type and key pair is ignored. Next(99999) gives 0 to 99998, padded to five digits, for
        ' example 42 becomes "00042".
        Dim iNo As String = iRnd.Next(99999).ToString("00000")
        ' pName and pTitle go unchanged into single-quoted JavaScript strings, so neither may
        ' contain a single quote or a line break. RegisterStartupScript places the script at the
        ' end of the form, so the window opens after the page has rendered.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & iNo, "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Only pMsg2 is cleaned of quotes and line breaks, so pMsg1 must already be free of them. The
    ''' "\n" is a backslash and an n in the VB string, which JavaScript reads as a newline inside
    ''' the alert text.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' pMsg2 is placed inside a single-quoted JavaScript string, so line breaks and quote marks
        ' are removed first.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is fixed at "Mess1", so only the first message registered in a request is sent
        ' to the browser.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
#End Region

    ''' <summary>
    ''' 画面に出す GETUC0～GETUC05 の行を、都道府県・保険者・年月で読む SELECT（値は prm）
    ''' </summary>
    Private Function Sql_Select_Set(ByRef prm As Object()) As String
        ' Because the joins are inner joins, the query returns a row only when GETUC0 and all four
        ' other tables hold a row for the same TCD, HCD and TUKI. If any one is missing, the
        ' result is empty.
        Dim Sql As String = ""

        Sql = "select "
        Sql = Sql & " tb1.TUKI as tb1_TUKI"
        Sql = Sql & ",tb1.NENDO as tb1_NENDO"
        Sql = Sql & ",tb1.HCD as tb1_HCD"
        Sql = Sql & ",tb1.TCD as tb1_TCD"
        Sql = Sql & ",tb1.G0C001 as tb1_G0C001"
        Sql = Sql & ",tb1.G0C002 as tb1_G0C002"
        Sql = Sql & ",tb1.G0C003 as tb1_G0C003"
        Sql = Sql & ",tb1.G0C004 as tb1_G0C004"
        Sql = Sql & ",tb1.G0C006 as tb1_G0C006"
        Sql = Sql & ",tb1.G0C181 as tb1_G0C181"
        Sql = Sql & ",tb1.G0C182 as tb1_G0C182"
        Sql = Sql & ",tb1.G0C183 as tb1_G0C183"
        Sql = Sql & ",tb1.G0C184 as tb1_G0C184"
        Sql = Sql & ",tb1.G0C186 as tb1_G0C186"
        Sql = Sql & ",tb1.G0C094 as tb1_G0C094"
        Sql = Sql & ",tb1.G0C095 as tb1_G0C095"
        Sql = Sql & ",tb1.G0C096 as tb1_G0C096"
        Sql = Sql & ",tb1.G0C098 as tb1_G0C098"
        Sql = Sql & ",tb1.G0C007 as tb1_G0C007"
        Sql = Sql & ",tb1.G0C008 as tb1_G0C008"
        Sql = Sql & ",tb1.G0C009 as tb1_G0C009"
        Sql = Sql & ",tb1.G0C010 as tb1_G0C010"
        Sql = Sql & ",tb1.G0C012 as tb1_G0C012"
        Sql = Sql & ",tb1.G0C013 as tb1_G0C013"
        Sql = Sql & ",tb1.G0C014 as tb1_G0C014"
        Sql = Sql & ",tb1.G0C015 as tb1_G0C015"
        Sql = Sql & ",tb1.G0C016 as tb1_G0C016"
        Sql = Sql & ",tb1.G0C018 as tb1_G0C018"
        Sql = Sql & ",tb1.G0C019 as tb1_G0C019"
        Sql = Sql & ",tb1.G0C020 as tb1_G0C020"
        Sql = Sql & ",tb1.G0C021 as tb1_G0C021"
        Sql = Sql & ",tb1.G0C022 as tb1_G0C022"
        Sql = Sql & ",tb1.G0C024 as tb1_G0C024"
        Sql = Sql & ",tb1.G0C144 as tb1_G0C144"
        Sql = Sql & ",tb1.G0C145 as tb1_G0C145"
        Sql = Sql & ",tb1.G0C146 as tb1_G0C146"
        Sql = Sql & ",tb1.G0C147 as tb1_G0C147"
        Sql = Sql & ",tb1.G0C150 as tb1_G0C150"
        Sql = Sql & ",tb1.G0C099 as tb1_G0C099"
        Sql = Sql & ",tb1.G0C100 as tb1_G0C100"
        Sql = Sql & ",tb1.G0C101 as tb1_G0C101"
        Sql = Sql & ",tb1.G0C102 as tb1_G0C102"
        Sql = Sql & ",tb1.G0C104 as tb1_G0C104"
        Sql = Sql & ",tb1.G0C025 as tb1_G0C025"
        Sql = Sql & ",tb1.G0C026 as tb1_G0C026"
        Sql = Sql & ",tb1.G0C027 as tb1_G0C027"
        Sql = Sql & ",tb1.G0C028 as tb1_G0C028"
        Sql = Sql & ",tb1.G0C030 as tb1_G0C030"
        Sql = Sql & ",tb1.MSG101 as tb1_MSG101"
        Sql = Sql & ",tb1.MSG102 as tb1_MSG102"
        Sql = Sql & ",tb1.MSG103 as tb1_MSG103"
        Sql = Sql & ",tb2.G0C187 as tb2_G0C187"
        Sql = Sql & ",tb2.G0C188 as tb2_G0C188"
        Sql = Sql & ",tb2.G0C189 as tb2_G0C189"
        Sql = Sql & ",tb2.G0C190 as tb2_G0C190"
        Sql = Sql & ",tb2.G0C192 as tb2_G0C192"
        Sql = Sql & ",tb2.G0C193 as tb2_G0C193"
        Sql = Sql & ",tb2.G0C194 as tb2_G0C194"
        Sql = Sql & ",tb2.G0C195 as tb2_G0C195"
        Sql = Sql & ",tb2.G0C196 as tb2_G0C196"
        Sql = Sql & ",tb2.G0C198 as tb2_G0C198"
        Sql = Sql & ",tb2.G0C199 as tb2_G0C199"
        Sql = Sql & ",tb2.G0C200 as tb2_G0C200"
        Sql = Sql & ",tb2.G0C201 as tb2_G0C201"
        Sql = Sql & ",tb2.G0C203 as tb2_G0C203"
        Sql = Sql & ",tb2.G0C216 as tb2_G0C216"
        Sql = Sql & ",tb2.G0C217 as tb2_G0C217"
        Sql = Sql & ",tb2.G0C218 as tb2_G0C218"
        Sql = Sql & ",tb2.G0C219 as tb2_G0C219"
        Sql = Sql & ",tb2.G0C221 as tb2_G0C221"
        Sql = Sql & ",tb2.G0C222 as tb2_G0C222"
        Sql = Sql & ",tb2.G0C223 as tb2_G0C223"
        Sql = Sql & ",tb2.G0C224 as tb2_G0C224"
        Sql = Sql & ",tb2.G0C225 as tb2_G0C225"
        Sql = Sql & ",tb2.G0C227 as tb2_G0C227"
        Sql = Sql & ",tb2.G0C228 as tb2_G0C228"
        Sql = Sql & ",tb2.G0C229 as tb2_G0C229"
        Sql = Sql & ",tb2.G0C230 as tb2_G0C230"
        Sql = Sql & ",tb2.G0C231 as tb2_G0C231"
        Sql = Sql & ",tb2.G0C233 as tb2_G0C233"
        Sql = Sql & ",tb2.G0C234 as tb2_G0C234"
        Sql = Sql & ",tb2.G0C235 as tb2_G0C235"
        Sql = Sql & ",tb2.G0C236 as tb2_G0C236"
        Sql = Sql & ",tb2.G0C237 as tb2_G0C237"
        Sql = Sql & ",tb2.G0C239 as tb2_G0C239"
        Sql = Sql & ",tb3.G0C241 as tb3_G0C241"
        Sql = Sql & ",tb3.G0C242 as tb3_G0C242"
        Sql = Sql & ",tb3.G0C243 as tb3_G0C243"
        Sql = Sql & ",tb3.G0C244 as tb3_G0C244"
        Sql = Sql & ",tb3.G0C246 as tb3_G0C246"
        Sql = Sql & ",tb3.G0C247 as tb3_G0C247"
        Sql = Sql & ",tb3.G0C248 as tb3_G0C248"
        Sql = Sql & ",tb3.G0C249 as tb3_G0C249"
        Sql = Sql & ",tb3.G0C250 as tb3_G0C250"
        Sql = Sql & ",tb3.G0C252 as tb3_G0C252"
        Sql = Sql & ",tb3.G0C253 as tb3_G0C253"
        Sql = Sql & ",tb3.G0C254 as tb3_G0C254"
        Sql = Sql & ",tb3.G0C255 as tb3_G0C255"
        Sql = Sql & ",tb3.G0C257 as tb3_G0C257"
        Sql = Sql & ",tb3.G0C270 as tb3_G0C270"
        Sql = Sql & ",tb3.G0C271 as tb3_G0C271"
        Sql = Sql & ",tb3.G0C272 as tb3_G0C272"
        Sql = Sql & ",tb3.G0C273 as tb3_G0C273"
        Sql = Sql & ",tb3.G0C275 as tb3_G0C275"
        Sql = Sql & ",tb3.G0C276 as tb3_G0C276"
        Sql = Sql & ",tb3.G0C277 as tb3_G0C277"
        Sql = Sql & ",tb3.G0C278 as tb3_G0C278"
        Sql = Sql & ",tb3.G0C279 as tb3_G0C279"
        Sql = Sql & ",tb3.G0C281 as tb3_G0C281"
        Sql = Sql & ",tb3.G0C282 as tb3_G0C282"
        Sql = Sql & ",tb3.G0C283 as tb3_G0C283"
        Sql = Sql & ",tb3.G0C284 as tb3_G0C284"
        Sql = Sql & ",tb3.G0C285 as tb3_G0C285"
        Sql = Sql & ",tb3.G0C287 as tb3_G0C287"
        Sql = Sql & ",tb3.G0C288 as tb3_G0C288"
        Sql = Sql & ",tb3.G0C289 as tb3_G0C289"
        Sql = Sql & ",tb3.G0C290 as tb3_G0C290"
        Sql = Sql & ",tb3.G0C291 as tb3_G0C291"
        Sql = Sql & ",tb3.G0C293 as tb3_G0C293"
        Sql = Sql & ",tb4.G0C295 as tb4_G0C295"
        Sql = Sql & ",tb4.G0C296 as tb4_G0C296"
        Sql = Sql & ",tb4.G0C297 as tb4_G0C297"
        Sql = Sql & ",tb4.G0C298 as tb4_G0C298"
        Sql = Sql & ",tb4.G0C300 as tb4_G0C300"
        Sql = Sql & ",tb4.G0C301 as tb4_G0C301"
        Sql = Sql & ",tb4.G0C302 as tb4_G0C302"
        Sql = Sql & ",tb4.G0C303 as tb4_G0C303"
        Sql = Sql & ",tb4.G0C304 as tb4_G0C304"
        Sql = Sql & ",tb4.G0C306 as tb4_G0C306"
        Sql = Sql & ",tb4.G0C307 as tb4_G0C307"
        Sql = Sql & ",tb4.G0C308 as tb4_G0C308"
        Sql = Sql & ",tb4.G0C309 as tb4_G0C309"
        Sql = Sql & ",tb4.G0C311 as tb4_G0C311"
        Sql = Sql & ",tb4.G0C324 as tb4_G0C324"
        Sql = Sql & ",tb4.G0C325 as tb4_G0C325"
        Sql = Sql & ",tb4.G0C326 as tb4_G0C326"
        Sql = Sql & ",tb4.G0C327 as tb4_G0C327"
        Sql = Sql & ",tb4.G0C329 as tb4_G0C329"
        Sql = Sql & ",tb4.G0C330 as tb4_G0C330"
        Sql = Sql & ",tb4.G0C331 as tb4_G0C331"
        Sql = Sql & ",tb4.G0C332 as tb4_G0C332"
        Sql = Sql & ",tb4.G0C333 as tb4_G0C333"
        Sql = Sql & ",tb4.G0C335 as tb4_G0C335"
        Sql = Sql & ",tb4.G0C336 as tb4_G0C336"
        Sql = Sql & ",tb4.G0C337 as tb4_G0C337"
        Sql = Sql & ",tb4.G0C338 as tb4_G0C338"
        Sql = Sql & ",tb4.G0C339 as tb4_G0C339"
        Sql = Sql & ",tb4.G0C341 as tb4_G0C341"
        Sql = Sql & ",tb4.G0C342 as tb4_G0C342"
        Sql = Sql & ",tb4.G0C343 as tb4_G0C343"
        Sql = Sql & ",tb4.G0C344 as tb4_G0C344"
        Sql = Sql & ",tb4.G0C345 as tb4_G0C345"
        Sql = Sql & ",tb4.G0C347 as tb4_G0C347"
        Sql = Sql & ",tb5.G0C510 as tb5_G0C510"
        Sql = Sql & ",tb5.G0C511 as tb5_G0C511"
        Sql = Sql & ",tb5.G0C512 as tb5_G0C512"
        Sql = Sql & ",tb5.G0C513 as tb5_G0C513"
        Sql = Sql & ",tb5.G0C514 as tb5_G0C514"
        Sql = Sql & ",tb5.G0C515 as tb5_G0C515"
        Sql = Sql & ",tb5.G0C516 as tb5_G0C516"
        Sql = Sql & ",tb5.G0C517 as tb5_G0C517"
        Sql = Sql & ",tb5.G0C518 as tb5_G0C518"
        Sql = Sql & ",tb5.G0C519 as tb5_G0C519"
        Sql = Sql & ",tb5.G0C520 as tb5_G0C520"
        Sql = Sql & ",tb5.G0C521 as tb5_G0C521"
        Sql = Sql & ",tb5.G0C522 as tb5_G0C522"
        Sql = Sql & ",tb5.G0C523 as tb5_G0C523"
        Sql = Sql & ",tb5.G0C524 as tb5_G0C524"
        Sql = Sql & ",tb5.G0C525 as tb5_G0C525"
        Sql = Sql & ",tb5.G0C526 as tb5_G0C526"
        Sql = Sql & ",tb5.G0C527 as tb5_G0C527"
        Sql = Sql & ",tb5.G0C528 as tb5_G0C528"
        Sql = Sql & ",tb5.G0C529 as tb5_G0C529"
        Sql = Sql & ",tb5.G0C530 as tb5_G0C530"
        Sql = Sql & ",tb5.G0C531 as tb5_G0C531"
        Sql = Sql & ",tb5.G0C532 as tb5_G0C532"
        Sql = Sql & ",tb5.G0C533 as tb5_G0C533"
        Sql = Sql & ",tb5.G0C534 as tb5_G0C534"
        Sql = Sql & ",tb5.G0C535 as tb5_G0C535"
        Sql = Sql & ",tb5.G0C536 as tb5_G0C536"
        Sql = Sql & ",tb5.G0C537 as tb5_G0C537"
        Sql = Sql & ",tb5.G0C538 as tb5_G0C538"
        Sql = Sql & ",tb5.G0C539 as tb5_G0C539"
        Sql = Sql & ",tb5.G0C540 as tb5_G0C540"
        Sql = Sql & ",tb5.G0C541 as tb5_G0C541"
        Sql = Sql & ",tb5.G0C542 as tb5_G0C542"
        Sql = Sql & ",tb5.G0C543 as tb5_G0C543"
        Sql = Sql & ",tb5.G0C544 as tb5_G0C544"
        Sql = Sql & ",tb5.G0C545 as tb5_G0C545"
        Sql = Sql & ",tb5.G0C546 as tb5_G0C546"
        Sql = Sql & ",tb5.G0C547 as tb5_G0C547"
        Sql = Sql & ",tb5.G0C548 as tb5_G0C548"
        Sql = Sql & ",tb5.G0C627 as tb5_G0C627"
        Sql = Sql & ",tb5.G0C628 as tb5_G0C628"
        Sql = Sql & ",tb5.G0C629 as tb5_G0C629"
        Sql = Sql & ",tb5.G0C630 as tb5_G0C630"
        Sql = Sql & ",tb5.G0C631 as tb5_G0C631"
        Sql = Sql & ",tb5.G0C549 as tb5_G0C549"
        Sql = Sql & ",tb5.G0C550 as tb5_G0C550"
        Sql = Sql & ",tb5.G0C551 as tb5_G0C551"
        Sql = Sql & ",tb5.G0C552 as tb5_G0C552"
        Sql = Sql & ",tb5.G0C553 as tb5_G0C553"
        Sql = Sql & ",tb5.G0C554 as tb5_G0C554"
        Sql = Sql & ",tb5.G0C555 as tb5_G0C555"
        Sql = Sql & ",tb5.G0C556 as tb5_G0C556"
        Sql = Sql & ",tb5.G0C557 as tb5_G0C557"
        Sql = Sql & ",tb5.G0C558 as tb5_G0C558"
        ' One UPDCHK is read per table, tb1 to tb5, in the same table order as gupdchk(1) to
        ' gupdchk(5), which the update builders use as the expected stamps.
        Sql = Sql & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql = Sql & ",tb2.UPDCHK as tb2_UPDCHK"
        Sql = Sql & ",tb3.UPDCHK as tb3_UPDCHK"
        Sql = Sql & ",tb4.UPDCHK as tb4_UPDCHK"
        Sql = Sql & ",tb5.UPDCHK as tb5_UPDCHK"
        ' The joins match on TCD, HCD and TUKI only, the same key the updates use. NENDO takes no
        ' part in the join, so rows that differ only in NENDO would multiply the result.
        Sql = Sql & " from GETUC0 as tb1"
        Sql = Sql & " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        Sql = Sql & " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        Sql = Sql & " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        Sql = Sql & " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"
        ' The three ? markers are bound by position, so the order of prm on the next line must
        ' stay TCD, HCD, TUKI.
        Sql = Sql & "  where tb1.TCD = ? and tb1.HCD = ? and tb1.TUKI = ?"
        ' prm is passed ByRef and replaced outright, so any array the caller passed in is
        ' discarded.
        prm = New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ}

        Return Sql
    End Function

    ''' <summary>
    ''' GETUC0 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_01(ByRef prm As Object()) As String
        ' Each of the five insert builders differs only in the table name. All five produce the
        ' same six key values, so a key row can be added to each table in turn with identical
        ' keys.
        Return Sql_Insert_Prm("GETUC0", prm)
    End Function

    ''' <summary>
    ''' GETUC02 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_02(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUC02", prm)
    End Function

    ''' <summary>
    ''' GETUC03 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_03(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUC03", prm)
    End Function

    ''' <summary>
    ''' GETUC04 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_04(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUC04", prm)
    End Function

    ''' <summary>
    ''' GETUC05 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_05(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUC05", prm)
    End Function

    ''' <summary>
    ''' GETUC0 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01(ByRef prm As Object()) As String
        ' The number boxes are passed as the controls themselves, so Sql_Update_Prm parses them
        ' with Decimal.Parse. The three MSG entries are passed as .Text strings and bound
        ' unchanged. With 47 items, the statement has 1 + 47 + 4 = 52 placeholders.
        Return Sql_Update_Prm("GETUC0", New Object(,) {
            {"G0C001", C001},
            {"G0C002", C002},
            {"G0C003", C003},
            {"G0C004", C004},
            {"G0C006", C006},
            {"G0C181", C181},
            {"G0C182", C182},
            {"G0C183", C183},
            {"G0C184", C184},
            {"G0C186", C186},
            {"G0C094", C094},
            {"G0C095", C095},
            {"G0C096", C096},
            {"G0C098", C098},
            {"G0C007", C007},
            {"G0C008", C008},
            {"G0C009", C009},
            {"G0C010", C010},
            {"G0C012", C012},
            {"G0C013", C013},
            {"G0C014", C014},
            {"G0C015", C015},
            {"G0C016", C016},
            {"G0C018", C018},
            {"G0C019", C019},
            {"G0C020", C020},
            {"G0C021", C021},
            {"G0C022", C022},
            {"G0C024", C024},
            {"G0C144", C144},
            {"G0C145", C145},
            {"G0C146", C146},
            {"G0C147", C147},
            {"G0C150", C150},
            {"G0C099", C099},
            {"G0C100", C100},
            {"G0C101", C101},
            {"G0C102", C102},
            {"G0C104", C104},
            {"G0C025", C025},
            {"G0C026", C026},
            {"G0C027", C027},
            {"G0C028", C028},
            {"G0C030", C030},
            {"MSG101", MSG101.Text},
            {"MSG102", MSG102.Text},
            {"MSG103", MSG103.Text}}, gupdchk(1), prm)
    End Function

    ''' <summary>
    ''' GETUC02 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_02(ByRef prm As Object()) As String
        ' With 34 box entries, the statement and prm each carry 1 + 34 + 4 = 39 placeholders and
        ' values, counted as the new stamp, the 34 items, then TCD, HCD, TUKI and the old stamp.
        Return Sql_Update_Prm("GETUC02", New Object(,) {
            {"G0C187", C187},
            {"G0C188", C188},
            {"G0C189", C189},
            {"G0C190", C190},
            {"G0C192", C192},
            {"G0C193", C193},
            {"G0C194", C194},
            {"G0C195", C195},
            {"G0C196", C196},
            {"G0C198", C198},
            {"G0C199", C199},
            {"G0C200", C200},
            {"G0C201", C201},
            {"G0C203", C203},
            {"G0C216", C216},
            {"G0C217", C217},
            {"G0C218", C218},
            {"G0C219", C219},
            {"G0C221", C221},
            {"G0C222", C222},
            {"G0C223", C223},
            {"G0C224", C224},
            {"G0C225", C225},
            {"G0C227", C227},
            {"G0C228", C228},
            {"G0C229", C229},
            {"G0C230", C230},
            {"G0C231", C231},
            {"G0C233", C233},
            {"G0C234", C234},
            {"G0C235", C235},
            {"G0C236", C236},
            {"G0C237", C237},
            {"G0C239", C239}}, gupdchk(2), prm)
    End Function

    ''' <summary>
    ''' GETUC03 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_03(ByRef prm As Object()) As String
        ' This builder is shaped like Sql_Update_Set_02, with 34 entries and 39 parameters. The
        ' only differences are the table, the columns and the expected stamp gupdchk(3).
        Return Sql_Update_Prm("GETUC03", New Object(,) {
            {"G0C241", C241},
            {"G0C242", C242},
            {"G0C243", C243},
            {"G0C244", C244},
            {"G0C246", C246},
            {"G0C247", C247},
            {"G0C248", C248},
            {"G0C249", C249},
            {"G0C250", C250},
            {"G0C252", C252},
            {"G0C253", C253},
            {"G0C254", C254},
            {"G0C255", C255},
            {"G0C257", C257},
            {"G0C270", C270},
            {"G0C271", C271},
            {"G0C272", C272},
            {"G0C273", C273},
            {"G0C275", C275},
            {"G0C276", C276},
            {"G0C277", C277},
            {"G0C278", C278},
            {"G0C279", C279},
            {"G0C281", C281},
            {"G0C282", C282},
            {"G0C283", C283},
            {"G0C284", C284},
            {"G0C285", C285},
            {"G0C287", C287},
            {"G0C288", C288},
            {"G0C289", C289},
            {"G0C290", C290},
            {"G0C291", C291},
            {"G0C293", C293}}, gupdchk(3), prm)
    End Function

    ''' <summary>
    ''' GETUC04 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_04(ByRef prm As Object()) As String
        ' This builder is also 34 entries and 39 parameters. The expected stamp comes from
        ' gupdchk(4), matching tb4_UPDCHK in the select order.
        Return Sql_Update_Prm("GETUC04", New Object(,) {
            {"G0C295", C295},
            {"G0C296", C296},
            {"G0C297", C297},
            {"G0C298", C298},
            {"G0C300", C300},
            {"G0C301", C301},
            {"G0C302", C302},
            {"G0C303", C303},
            {"G0C304", C304},
            {"G0C306", C306},
            {"G0C307", C307},
            {"G0C308", C308},
            {"G0C309", C309},
            {"G0C311", C311},
            {"G0C324", C324},
            {"G0C325", C325},
            {"G0C326", C326},
            {"G0C327", C327},
            {"G0C329", C329},
            {"G0C330", C330},
            {"G0C331", C331},
            {"G0C332", C332},
            {"G0C333", C333},
            {"G0C335", C335},
            {"G0C336", C336},
            {"G0C337", C337},
            {"G0C338", C338},
            {"G0C339", C339},
            {"G0C341", C341},
            {"G0C342", C342},
            {"G0C343", C343},
            {"G0C344", C344},
            {"G0C345", C345},
            {"G0C347", C347}}, gupdchk(4), prm)
    End Function

    ''' <summary>
    ''' 表 tbl にキー行（年度・年月・都道府県・保険者・区分・チェックキー）を追加する INSERT。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Prm(ByVal tbl As String, ByRef prm As Object()) As String
        ' The order of the six values matches the six ? markers, which are NENDO, TUKI, TCD, HCD,
        ' DIV and CHKKEY. Swapping two entries here would write them into the wrong columns.
        prm = New Object() {gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv, gchkkey}
        ' SEL is fixed at 0 in the text, and CDATE takes the database's now() at insert time
        ' rather than a value from the web server.
        Return "INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())"
    End Function

    ''' <summary>
    ''' 表 tbl の項目（列名, テキストボックス＝数値 または 文字列）を更新する UPDATE。値は prm に入る。
    ''' UPDCHK が読んだとき（oldchk）のままの行だけを新しい UPDCHK（gupdchk(0)）にし、その行を返す（0 行は他のユーザが更新済）
    ''' </summary>
    Private Function Sql_Update_Prm(ByVal tbl As String, ByVal 項目(,) As Object, ByVal oldchk As String, ByRef prm As Object()) As String
        ' This is a data-modifying WITH around an UPDATE ... RETURNING, a form PostgreSQL
        ' supports. The outer SELECT yields the new stamp for each row actually updated, so the
        ' caller can tell success from a stamp mismatch by the row count.
        Dim Sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
        ' The new stamp is added first because SET UPDCHK = ? is the first placeholder in the
        ' text.
        Dim p As New List(Of Object) From {gupdchk(0)}
        ' GetUpperBound(0) is the last row index of the two-column array, so a 34-row array runs i
        ' from 0 to 33. Each row's first item is a column name joined in as text, and its second
        ' item is the value.
        For i As Integer = 0 To 項目.GetUpperBound(0)
            Sql &= ", " & 項目(i, 0) & " = ?"
            ' A TextBox value is parsed with Decimal.Parse, and a non-numeric box throws before
            ' prm is assigned, so the caller's prm stays as it was. Any other value, such as the
            ' MSG strings, is bound as it is.
            p.Add(If(TypeOf 項目(i, 1) Is TextBox, Decimal.Parse(項目(i, 1).Text), 項目(i, 1)))
        Next
        ' The WHERE markers come after all the SET markers, so the key values must be appended
        ' only after the loop, in the order TCD, HCD, TUKI and then oldchk.
        Sql &= " WHERE TCD = ? AND HCD = ? AND TUKI = ? AND UPDCHK = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        p.AddRange(New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, oldchk})
        ' prm is assigned only once the whole list is built, so a failed parse anywhere in the
        ' loop leaves the caller's array untouched.
        prm = p.ToArray
        Return Sql
    End Function

End Class
