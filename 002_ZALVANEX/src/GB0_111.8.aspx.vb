' Handles one data-entry page: a check button, a save button, a button that opens a formula PDF, a
' back button and a button that copies between fields. It also builds the SQL that inserts and
' updates the period's rows in GETUB0 and GETUB02. Each UPDATE changes a row only while its UPDCHK
' still holds the value read earlier, and it writes a new UPDCHK, so zero affected rows means the
' row changed meanwhile. A successful save clears 戻るボタン.OnClientClick, and the back button reads
' that to choose between logging the save and cancelling. On cancel it deletes the period's rows
' before redirecting.
Imports Microsoft.VisualBasic
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Math
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class GB0画111
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Builds one literal UPDATE for GETUB02. Each listed TextBox is run through Decimal.Parse and
    ''' written back with ToString, so empty or non-numeric text throws FormatException and no
    ''' statement is returned. Under a culture that uses a comma as the group separator, "1,200"
    ''' parses to 1200 and is written as 1200. Unlike Sql_Update_Prm, no values go through
    ''' parameters.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        ' Only this first clause has no leading comma; every later clause starts with one, so the
        ' SET list stays valid whatever is added after it.
        Sql_Update_Set_02 = "UPDATE GETUB02 SET "
        Sql_Update_Set_02 = Sql_Update_Set_02 & " G0B220 =  " & Decimal.Parse(B220.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B226 =  " & Decimal.Parse(B226.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B229 =  " & Decimal.Parse(B229.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B231 =  " & Decimal.Parse(B231.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B235 =  " & Decimal.Parse(B235.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B244 =  " & Decimal.Parse(B244.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B246 =  " & Decimal.Parse(B246.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B254 =  " & Decimal.Parse(B254.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B255 =  " & Decimal.Parse(B255.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B256 =  " & Decimal.Parse(B256.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B257 =  " & Decimal.Parse(B257.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B259 =  " & Decimal.Parse(B259.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B260 =  " & Decimal.Parse(B260.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B278 =  " & Decimal.Parse(B278.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B279 =  " & Decimal.Parse(B279.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B280 =  " & Decimal.Parse(B280.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B281 =  " & Decimal.Parse(B281.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B282 =  " & Decimal.Parse(B282.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B293 =  " & Decimal.Parse(B293.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B294 =  " & Decimal.Parse(B294.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B295 =  " & Decimal.Parse(B295.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B296 =  " & Decimal.Parse(B296.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B297 =  " & Decimal.Parse(B297.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B298 =  " & Decimal.Parse(B298.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B299 =  " & Decimal.Parse(B299.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B300 =  " & Decimal.Parse(B300.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B301 =  " & Decimal.Parse(B301.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B302 =  " & Decimal.Parse(B302.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B303 =  " & Decimal.Parse(B303.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B304 =  " & Decimal.Parse(B304.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B309 =  " & Decimal.Parse(B309.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B312 =  " & Decimal.Parse(B312.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B313 =  " & Decimal.Parse(B313.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B314 =  " & Decimal.Parse(B314.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B315 =  " & Decimal.Parse(B315.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B316 =  " & Decimal.Parse(B316.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B317 =  " & Decimal.Parse(B317.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B320 =  " & Decimal.Parse(B320.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B321 =  " & Decimal.Parse(B321.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B322 =  " & Decimal.Parse(B322.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B323 =  " & Decimal.Parse(B323.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B325 =  " & Decimal.Parse(B325.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B473 =  " & Decimal.Parse(B473.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B474 =  " & Decimal.Parse(B474.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B475 =  " & Decimal.Parse(B475.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B476 =  " & Decimal.Parse(B476.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B477 =  " & Decimal.Parse(B477.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B478 =  " & Decimal.Parse(B478.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B479 =  " & Decimal.Parse(B479.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B480 =  " & Decimal.Parse(B480.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B481 =  " & Decimal.Parse(B481.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B482 =  " & Decimal.Parse(B482.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B483 =  " & Decimal.Parse(B483.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B484 =  " & Decimal.Parse(B484.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B485 =  " & Decimal.Parse(B485.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B486 =  " & Decimal.Parse(B486.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B487 =  " & Decimal.Parse(B487.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B488 =  " & Decimal.Parse(B488.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B489 =  " & Decimal.Parse(B489.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B490 =  " & Decimal.Parse(B490.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B491 =  " & Decimal.Parse(B491.Text).ToString()
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B492 =  " & Decimal.Parse(B492.Text).ToString()

        ' These columns are written as 0 on every save, whatever the screen shows.
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B221 = 0"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B232 = 0"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B233 = 0"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B234 = 0"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B247 = 0"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B305 = 0"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B306 = 0"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B307 = 0"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B308 = 0"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B310 = 0"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B311 = 0"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B318 = 0"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",G0B319 = 0"

        ' The new check value written on success is gupdchk(0), the same value that Sql_Update_Prm
        ' writes.
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",UPDCHK = '" & gupdchk(0) & "'"
        ' TCD and HCD are inserted unquoted as numbers, while NENDO and TUKI are quoted as
        ' strings.
        Sql_Update_Set_02 = Sql_Update_Set_02 & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        ' The row must still carry gupdchk(2), whereas Sql_Update_Set_01 compares against
        ' gupdchk(1). The trailing semicolon lets this statement be appended to others in one
        ' batch.
        Sql_Update_Set_02 = Sql_Update_Set_02 & " AND UPDCHK = '" & gupdchk(2) & "';"

    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    ''' <summary>
    ''' Saving needs Gamen_Check to pass and then Data_Update to succeed. If Data_Update returns
    ''' False, the method exits before OnClientClick is cleared, so the back button still takes its
    ''' cancel path.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        If Gamen_Check() = True Then
            If Data_Update() = False Then Exit Sub
            戻るボタン.OnClientClick = ""   '画面移動を可能にする
            ' JMsgBox registers its script under the fixed key "Mess1", so only the first message
            ' registered in a request appears.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()              '戻るボタンにフォーカス設定
        End If
    End Sub

    ''' <summary>
    ''' The same HCD range test, 1 to 887 inclusive, also picks the branches in 戻るボタン_Click. For
    ''' example, 887 opens GB0画111.pdf, while 0 or 888 opens GB0画111S.pdf.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Window_Open("PDF/GB0画111.pdf", "計算式表示")
        Else
            Window_Open("PDF/GB0画111S.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Chooses between the saved path and the cancel path from the state left by 登録ボタン_Click, then
    ''' returns to the menu.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect with one argument ends the response, so when pm.gLock is 1 nothing
        ' below runs: no gantt update, no log and no delete.
        If pm.gLock = 1 Then
            ' An empty gmenu falls back to GMENU11.aspx. The same rule repeats at the end of this
            ' method.
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' OnClientClick is empty only after a save has succeeded, because 登録ボタン_Click clears it
        ' and the control keeps that value across postbacks.
        If 戻るボタン.OnClientClick = "" Then
            '===========================
            'ガントチャート編集
            '===========================
            Dim g As New GanClass
            ' In-range HCD calls GS画 with a final argument of 0; any other HCD calls GSK戻 with
            ' only TCD and the month.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                g.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                g.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If

            ' The saved path writes the plain entry-processing log text.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表", "")
        Else
            ' The cancel path runs when no save succeeded on this screen.
            Dim odbc As New OdbcDbIf

            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Dim WSQL As String 'SQL文文字列

                ' Both DELETE statements go into one string, separated by semicolons, and run
                ' through a single ExecuteSql5 call. The key is the same on both tables: NENDO,
                ' TUKI, TCD and HCD.
                WSQL = "Delete From GETUB0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                WSQL = WSQL & "Delete From GETUB02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

                ' When the month formats as 04 or 05 and the first four characters of gﾈﾝﾄﾞ differ
                ' from those of gﾈﾝｹﾞﾂ, FLG07 is checked. Otherwise FLG02 is checked. For example,
                ' month 06 always goes to FLG02.
                If (gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05") And Left(gﾈﾝﾄﾞ, 4) <> Left(gﾈﾝｹﾞﾂ, 4) Then       'H29予算/決算年間更新 2017/05/19
                    ' The rows are deleted only when cm.Refer2 yields 0 for FLG07 on this TUKI,
                    ' TCD and HCD with DIV = 1. Any other result leaves them in place.
                    If cm.Refer2("月年有無表", "FLG07", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then          'H29決算時は新月年有無表参照 2017/05/23
                        ' The Finally block disconnects and disposes the connection even when
                        ' ExecuteSql5 throws. The exception still propagates, and in that case the
                        ' log and the redirect below are skipped.
                        odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                        Try
                            odbc.ExecuteSql5(WSQL, -1)
                        Finally
                            odbc.Disconnect()
                            odbc.Dispose()
                        End Try
                    End If
                Else
                    ' This branch uses the same rule as the FLG07 branch, but tests FLG02.
                    If cm.Refer2("月年有無表", "FLG02", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then             'DpSSのため画面が複数表示されることを考慮して病床数連番は1で検索 2017/05/19
                        odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                        Try
                            odbc.ExecuteSql5(WSQL, -1)
                        Finally
                            odbc.Disconnect()
                            odbc.Dispose()
                        End Try
                    End If        'H29予算/決算年間更新 2017/05/19
                End If

            End If
            ' The cancel log is written whether or not a delete ran, including for HCD outside 1
            ' to 887, where no delete is attempted.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表（キャンセル）", "")
        End If

        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Only the Text of these paired fields is copied; nothing reaches the database until the save
    ''' button is used.
    ''' </summary>
    Protected Sub 転記ボタン_Click(sender As Object, e As EventArgs) Handles 転記ボタン.Click

        B186.Text = B175.Text
        B231.Text = B220.Text
        B320.Text = B312.Text
        B322.Text = B313.Text
        B480.Text = B479.Text
        B489.Text = B488.Text

    End Sub

    ''' <summary>
    ''' pTitle is passed as the window name to window.open, so both calls from 仕様ボタン_Click use
    ''' "計算式表示" as the target.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Next(99999) returns 0 to 98998 plus the rest up to 99998, and the 00000 format pads it,
        ' so 42 becomes Key00042. A random key keeps several scripts in one request from
        ' colliding; two calls that draw the same number would register only the first script.
        Dim wKey As Integer = New Random().Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & wKey.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote characters are removed from pMsg2 so it cannot break the
        ' single-quoted JavaScript string. pMsg1 is inserted unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The VB literal "\n" reaches the script as backslash-n, which JavaScript reads as a line
        ' break between the title and the message.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    ''' <summary>
    ''' GETUB0 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_01(ByRef prm As Object()) As String
        ' Whatever array the caller passed is replaced, because Sql_Insert_Prm assigns a new array
        ' to prm.
        Return Sql_Insert_Prm("GETUB0", prm)
    End Function

    ''' <summary>
    ''' GETUB02 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_02(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUB02", prm)
    End Function

    ''' <summary>
    ''' GETUB0 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01(ByRef prm As Object()) As String
        ' The order of the pairs fixes the order of both the SET clauses and their parameters.
        ' TextBox entries are parsed as Decimal in Sql_Update_Prm, while the three 備考 entries are
        ' passed as plain strings. The old check value is gupdchk(1).
        Return Sql_Update_Prm("GETUB0", New Object(,) {
            {"G0B023", B23},
            {"G0B030", B30},
            {"G0B033", B33},
            {"G0B035", B35},
            {"G0B036", B36},
            {"G0B037", B37},
            {"G0B038", B38},
            {"G0B039", B39},
            {"G0B040", B40},
            {"G0B041", B41},
            {"G0B042", B42},
            {"G0B043", B43},
            {"G0B044", B44},
            {"G0B071", B71},
            {"G0B072", B72},
            {"G0B073", B73},
            {"G0B074", B74},
            {"G0B075", B75},
            {"G0B077", B77},
            {"G0B078", B78},
            {"G0B079", B79},
            {"G0B080", B80},
            {"G0B084", B84},
            {"G0B085", B85},
            {"G0B090", B90},
            {"G0B091", B91},
            {"G0B092", B92},
            {"G0B093", B93},
            {"G0B094", B94},
            {"G0B095", B95},
            {"G0B096", B96},
            {"G0B097", B97},
            {"G0B098", B98},
            {"G0B099", B99},
            {"G0B100", B100},
            {"G0B101", B101},
            {"G0B102", B102},
            {"G0B103", B103},
            {"G0B104", B104},
            {"G0B105", B105},
            {"G0B106", B106},
            {"G0B107", B107},
            {"G0B108", B108},
            {"G0B109", B109},
            {"G0B110", B110},
            {"G0B111", B111},
            {"G0B112", B112},
            {"G0B113", B113},
            {"G0B114", B114},
            {"G0B115", B115},
            {"G0B116", B116},
            {"G0B117", B117},
            {"G0B118", B118},
            {"G0B119", B119},
            {"G0B120", B120},
            {"G0B121", B121},
            {"G0B122", B122},
            {"G0B123", B123},
            {"G0B124", B124},
            {"G0B125", B125},
            {"G0B126", B126},
            {"G0B127", B127},
            {"G0B128", B128},
            {"G0B129", B129},
            {"G0B130", B130},
            {"G0B131", B131},
            {"G0B132", B132},
            {"G0B133", B133},
            {"G0B134", B134},
            {"G0B135", B135},
            {"G0B136", B136},
            {"G0B137", B137},
            {"G0B138", B138},
            {"G0B139", B139},
            {"G0B140", B140},
            {"G0B141", B141},
            {"G0B142", B142},
            {"G0B143", B143},
            {"G0B152", B152},
            {"G0B154", B154},
            {"G0B159", B159},
            {"G0B160", B160},
            {"G0B161", B161},
            {"G0B162", B162},
            {"G0B163", B163},
            {"G0B174", B174},
            {"G0B175", B175},
            {"G0B185", B185},
            {"G0B186", B186},
            {"G0B190", B190},
            {"G0B201", B201},
            {"G0B207", B207},
            {"G0B208", B208},
            {"G0B209", B209},
            {"G0B210", B210},
            {"G0B211", B211},
            {"GYB4_2", YB4_2},
            {"GYB5_2", YB5_2},
            {"GYB6_2", YB6_2},
            {"GYB7_1", YB7_1},
            {"GYB7_2", YB7_2},
            {"GYB8_1", YB8_1},
            {"GYB8_2", YB8_2},
            {"GYB9_1", YB9_1},
            {"RITU01", B率1},
            {"RITU02", B率2},
            {"RITU03", B率3},
            {"MSG101", 備考01.Text},
            {"MSG102", 備考02.Text},
            {"MSG103", 備考03.Text}}, gupdchk(1), prm)
    End Function

    ''' <summary>
    ''' 表 tbl にキー行（年度・年月・都道府県・保険者・区分・チェックキー）を追加する INSERT。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Prm(ByVal tbl As String, ByRef prm As Object()) As String
        ' The six values line up with the six placeholders in the column order below. SEL is
        ' always 0 and CDATE is set by the database's now().
        prm = New Object() {gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv, gchkkey}
        Return "INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())"
    End Function

    ''' <summary>
    ''' 表 tbl の項目（列名, テキストボックス＝数値 または 文字列）を更新する UPDATE。値は prm に入る。
    ''' UPDCHK が読んだとき（oldchk）のままの行だけを新しい UPDCHK（gupdchk(0)）にし、その行を返す（0 行は他のユーザが更新済）
    ''' </summary>
    Private Function Sql_Update_Prm(ByVal tbl As String, ByVal 項目(,) As Object, ByVal oldchk As String, ByRef prm As Object()) As String
        ' UPDCHK is the first placeholder, so the parameter list starts with the new check value
        ' gupdchk(0).
        Dim Sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
        Dim p As New List(Of Object) From {gupdchk(0)}
        ' GetUpperBound(0) is the last row index. With three pairs the loop runs i = 0 to 2 and
        ' adds three SET clauses, giving 1 + 3 + 5 = 9 parameters in total.
        For i As Integer = 0 To 項目.GetUpperBound(0)
            Sql &= ", " & 項目(i, 0) & " = ?"
            ' Any TextBox value goes through Decimal.Parse of its Text, so blank or non-numeric
            ' input throws here. Every other value is added as it is.
            p.Add(If(TypeOf 項目(i, 1) Is TextBox, Decimal.Parse(項目(i, 1).Text), 項目(i, 1)))
        Next
        ' The UPDATE sits in a WITH clause and returns UPDCHK, so the outer SELECT yields one row
        ' per updated row. Zero rows means no row with this key still held oldchk.
        Sql &= " WHERE TCD = ? AND HCD = ? AND NENDO = ? AND TUKI = ? AND UPDCHK = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        ' The key values follow all SET values, in the same order as the WHERE placeholders: TCD,
        ' HCD, NENDO, TUKI, then the old check value.
        p.AddRange(New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, oldchk})
        prm = p.ToArray
        Return Sql
    End Function

End Class
