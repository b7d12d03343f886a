Imports Microsoft.VisualBasic
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Math
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class GB0画111
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Builds the UPDATE for GETUB02 from every input box. Decimal.Parse throws on empty or
    ''' non-numeric text, so each box must already hold a number when this runs.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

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

        ' These columns have no box on this page and are reset to 0 on every save.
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

        ' Optimistic concurrency: the row gets the new stamp gupdchk(0) only if its UPDCHK still
        ' equals gupdchk(2). If someone saved in between, no row matches and nothing is written.
        ' gupdchk needs at least three elements.
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The row key is prefecture, insurer, fiscal year and month. The two dates go in as their
        ' default string form, the same form used by the deletes on cancel.
        Sql_Update_Set_02 = Sql_Update_Set_02 & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql_Update_Set_02 = Sql_Update_Set_02 & " AND UPDCHK = '" & gupdchk(2) & "';"

    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Checks the entries without saving them.
        Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Nothing is saved unless Gamen_Check returns True.
        If Gamen_Check() = True Then
            Data_Update()
            戻るボタン.OnClientClick = ""   '画面移動を可能にする
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()              '戻るボタンにフォーカス設定
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Insurer numbers 1 to 887 get one spec PDF and all others the S variant. The same range
        ' split recurs in 戻るボタン_Click.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Window_Open("PDF/GB0画111.pdf", "計算式表示")
        Else
            Window_Open("PDF/GB0画111S.pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When locked, Response.Redirect ends the request here, so neither the chart update, the
        ' delete nor the log below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means this page saved the data (see 登録ボタン_Click). The value
        ' persists across postbacks in view state. Otherwise leaving is treated as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            '===========================
            'ガントチャート編集
            '===========================
            Dim g As New GanClass
            ' Insurers 1 to 887 update their own chart entry. Others update by prefecture and
            ' month only.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                g.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                g.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表", "")
        Else
            Dim odbc As New OdbcDbIf

            ' Only insurers 1 to 887 have their rows deleted on cancel. For the rest, the cancel
            ' is only logged.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Dim WSQL As String 'SQL文文字列

                ' Both statements go in one batch so the GETUB0 and GETUB02 rows for the same key
                ' are removed together.
                WSQL = "Delete From GETUB0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                WSQL = WSQL & "Delete From GETUB02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

                ' April and May of a month whose year text differs from the fiscal year's are
                ' checked against FLG07 instead of FLG02. For example, fiscal year 2016 with month
                ' 2017-05 takes the FLG07 branch. This compares the first four characters of each
                ' date as text, which are the year only when the date format starts with the year.
                If (gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05") And Left(gﾈﾝﾄﾞ, 4) <> Left(gﾈﾝｹﾞﾂ, 4) Then       'H29予算/決算年間更新 2017/05/19
                    ' The draft rows are deleted only when Refer2 returns 0 for the flag with DIV
                    ' = 1. Any other result leaves both tables untouched.
                    If cm.Refer2("月年有無表", "FLG07", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then          'H29決算時は新月年有無表参照 2017/05/23
                        odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                        odbc.ExecuteSql5(WSQL, -1)
                        odbc.Disconnect()
                        odbc.Dispose()
                    End If
                Else
                    If cm.Refer2("月年有無表", "FLG02", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then             'DpSSのため画面が複数表示されることを考慮して病床数連番は1で検索 2017/05/19
                        odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                        odbc.ExecuteSql5(WSQL, -1)
                        odbc.Disconnect()
                        odbc.Dispose()
                    End If        'H29予算/決算年間更新 2017/05/19
                End If

            End If
            ' The cancel log entry is written whether or not a delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表（キャンセル）", "")
        End If

        ' With no return page set, the default menu is used.
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Copies six values box to box, overwriting the target without a check. Nothing is stored
    ''' until 登録 is pressed.
    ''' </summary>
    Protected Sub 転記ボタン_Click(sender As Object, e As EventArgs) Handles 転記ボタン.Click

        B186.Text = B175.Text
        B231.Text = B220.Text
        B320.Text = B312.Text
        B322.Text = B313.Text
        B480.Text = B479.Text
        B489.Text = B488.Text

    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' A fresh key per call lets several windows open from one response, because a script with
        ' a type/key already registered is ignored. Next(99999) gives 0 to 99998; 42 becomes
        ' "Key00042". A repeated key drops the later window.
        Dim wKey As Integer = New Random().Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & wKey.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and quotes are removed so the text cannot end the JavaScript string literal
        ' early.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The fixed key "Mess1" means only the first message registered in a response is shown.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    ''' <summary>
    ''' GETUB0 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_01() As String
        Dim Sql As String

        Sql = "INSERT INTO GETUB0 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"

        Return Sql
    End Function

    ''' <summary>
    ''' GETUB02 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_02() As String
        Dim Sql As String

        Sql = "INSERT INTO GETUB02 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"

        Return Sql
    End Function

    ''' <summary>
    ''' GETUB0 の画面項目を更新する UPDATE。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim Sql As String

        Sql = "UPDATE GETUB0 SET "
        Sql = Sql & " G0B023 =  " & Decimal.Parse(B23.Text).ToString
        Sql = Sql & ",G0B030 =  " & Decimal.Parse(B30.Text).ToString
        Sql = Sql & ",G0B033 =  " & Decimal.Parse(B33.Text).ToString
        Sql = Sql & ",G0B035 =  " & Decimal.Parse(B35.Text).ToString
        Sql = Sql & ",G0B036 =  " & Decimal.Parse(B36.Text).ToString
        Sql = Sql & ",G0B037 =  " & Decimal.Parse(B37.Text).ToString
        Sql = Sql & ",G0B038 =  " & Decimal.Parse(B38.Text).ToString
        Sql = Sql & ",G0B039 =  " & Decimal.Parse(B39.Text).ToString
        Sql = Sql & ",G0B040 =  " & Decimal.Parse(B40.Text).ToString
        Sql = Sql & ",G0B041 =  " & Decimal.Parse(B41.Text).ToString
        Sql = Sql & ",G0B042 =  " & Decimal.Parse(B42.Text).ToString
        Sql = Sql & ",G0B043 =  " & Decimal.Parse(B43.Text).ToString
        Sql = Sql & ",G0B044 =  " & Decimal.Parse(B44.Text).ToString
        Sql = Sql & ",G0B071 =  " & Decimal.Parse(B71.Text).ToString
        Sql = Sql & ",G0B072 =  " & Decimal.Parse(B72.Text).ToString
        Sql = Sql & ",G0B073 =  " & Decimal.Parse(B73.Text).ToString
        Sql = Sql & ",G0B074 =  " & Decimal.Parse(B74.Text).ToString
        Sql = Sql & ",G0B075 =  " & Decimal.Parse(B75.Text).ToString
        Sql = Sql & ",G0B077 =  " & Decimal.Parse(B77.Text).ToString
        Sql = Sql & ",G0B078 =  " & Decimal.Parse(B78.Text).ToString
        Sql = Sql & ",G0B079 =  " & Decimal.Parse(B79.Text).ToString
        Sql = Sql & ",G0B080 =  " & Decimal.Parse(B80.Text).ToString
        Sql = Sql & ",G0B084 =  " & Decimal.Parse(B84.Text).ToString
        Sql = Sql & ",G0B085 =  " & Decimal.Parse(B85.Text).ToString
        Sql = Sql & ",G0B090 =  " & Decimal.Parse(B90.Text).ToString
        Sql = Sql & ",G0B091 =  " & Decimal.Parse(B91.Text).ToString
        Sql = Sql & ",G0B092 =  " & Decimal.Parse(B92.Text).ToString
        Sql = Sql & ",G0B093 =  " & Decimal.Parse(B93.Text).ToString
        Sql = Sql & ",G0B094 =  " & Decimal.Parse(B94.Text).ToString
        Sql = Sql & ",G0B095 =  " & Decimal.Parse(B95.Text).ToString
        Sql = Sql & ",G0B096 =  " & Decimal.Parse(B96.Text).ToString
        Sql = Sql & ",G0B097 =  " & Decimal.Parse(B97.Text).ToString
        Sql = Sql & ",G0B098 =  " & Decimal.Parse(B98.Text).ToString
        Sql = Sql & ",G0B099 =  " & Decimal.Parse(B99.Text).ToString
        Sql = Sql & ",G0B100 =  " & Decimal.Parse(B100.Text).ToString
        Sql = Sql & ",G0B101 =  " & Decimal.Parse(B101.Text).ToString
        Sql = Sql & ",G0B102 =  " & Decimal.Parse(B102.Text).ToString
        Sql = Sql & ",G0B103 =  " & Decimal.Parse(B103.Text).ToString
        Sql = Sql & ",G0B104 =  " & Decimal.Parse(B104.Text).ToString
        Sql = Sql & ",G0B105 =  " & Decimal.Parse(B105.Text).ToString
        Sql = Sql & ",G0B106 =  " & Decimal.Parse(B106.Text).ToString
        Sql = Sql & ",G0B107 =  " & Decimal.Parse(B107.Text).ToString
        Sql = Sql & ",G0B108 =  " & Decimal.Parse(B108.Text).ToString
        Sql = Sql & ",G0B109 =  " & Decimal.Parse(B109.Text).ToString
        Sql = Sql & ",G0B110 =  " & Decimal.Parse(B110.Text).ToString
        Sql = Sql & ",G0B111 =  " & Decimal.Parse(B111.Text).ToString
        Sql = Sql & ",G0B112 =  " & Decimal.Parse(B112.Text).ToString
        Sql = Sql & ",G0B113 =  " & Decimal.Parse(B113.Text).ToString
        Sql = Sql & ",G0B114 =  " & Decimal.Parse(B114.Text).ToString
        Sql = Sql & ",G0B115 =  " & Decimal.Parse(B115.Text).ToString
        Sql = Sql & ",G0B116 =  " & Decimal.Parse(B116.Text).ToString
        Sql = Sql & ",G0B117 =  " & Decimal.Parse(B117.Text).ToString
        Sql = Sql & ",G0B118 =  " & Decimal.Parse(B118.Text).ToString
        Sql = Sql & ",G0B119 =  " & Decimal.Parse(B119.Text).ToString
        Sql = Sql & ",G0B120 =  " & Decimal.Parse(B120.Text).ToString
        Sql = Sql & ",G0B121 =  " & Decimal.Parse(B121.Text).ToString
        Sql = Sql & ",G0B122 =  " & Decimal.Parse(B122.Text).ToString
        Sql = Sql & ",G0B123 =  " & Decimal.Parse(B123.Text).ToString
        Sql = Sql & ",G0B124 =  " & Decimal.Parse(B124.Text).ToString
        Sql = Sql & ",G0B125 =  " & Decimal.Parse(B125.Text).ToString
        Sql = Sql & ",G0B126 =  " & Decimal.Parse(B126.Text).ToString
        Sql = Sql & ",G0B127 =  " & Decimal.Parse(B127.Text).ToString
        Sql = Sql & ",G0B128 =  " & Decimal.Parse(B128.Text).ToString
        Sql = Sql & ",G0B129 =  " & Decimal.Parse(B129.Text).ToString
        Sql = Sql & ",G0B130 =  " & Decimal.Parse(B130.Text).ToString
        Sql = Sql & ",G0B131 =  " & Decimal.Parse(B131.Text).ToString
        Sql = Sql & ",G0B132 =  " & Decimal.Parse(B132.Text).ToString
        Sql = Sql & ",G0B133 =  " & Decimal.Parse(B133.Text).ToString
        Sql = Sql & ",G0B134 =  " & Decimal.Parse(B134.Text).ToString
        Sql = Sql & ",G0B135 =  " & Decimal.Parse(B135.Text).ToString
        Sql = Sql & ",G0B136 =  " & Decimal.Parse(B136.Text).ToString
        Sql = Sql & ",G0B137 =  " & Decimal.Parse(B137.Text).ToString
        Sql = Sql & ",G0B138 =  " & Decimal.Parse(B138.Text).ToString
        Sql = Sql & ",G0B139 =  " & Decimal.Parse(B139.Text).ToString
        Sql = Sql & ",G0B140 =  " & Decimal.Parse(B140.Text).ToString
        Sql = Sql & ",G0B141 =  " & Decimal.Parse(B141.Text).ToString
        Sql = Sql & ",G0B142 =  " & Decimal.Parse(B142.Text).ToString
        Sql = Sql & ",G0B143 =  " & Decimal.Parse(B143.Text).ToString
        Sql = Sql & ",G0B152 =  " & Decimal.Parse(B152.Text).ToString
        Sql = Sql & ",G0B154 =  " & Decimal.Parse(B154.Text).ToString
        Sql = Sql & ",G0B159 =  " & Decimal.Parse(B159.Text).ToString
        Sql = Sql & ",G0B160 =  " & Decimal.Parse(B160.Text).ToString
        Sql = Sql & ",G0B161 =  " & Decimal.Parse(B161.Text).ToString
        Sql = Sql & ",G0B162 =  " & Decimal.Parse(B162.Text).ToString
        Sql = Sql & ",G0B163 =  " & Decimal.Parse(B163.Text).ToString
        Sql = Sql & ",G0B174 =  " & Decimal.Parse(B174.Text).ToString
        Sql = Sql & ",G0B175 =  " & Decimal.Parse(B175.Text).ToString
        Sql = Sql & ",G0B185 =  " & Decimal.Parse(B185.Text).ToString
        Sql = Sql & ",G0B186 =  " & Decimal.Parse(B186.Text).ToString
        Sql = Sql & ",G0B190 =  " & Decimal.Parse(B190.Text).ToString
        Sql = Sql & ",G0B201 =  " & Decimal.Parse(B201.Text).ToString
        Sql = Sql & ",G0B207 =  " & Decimal.Parse(B207.Text).ToString
        Sql = Sql & ",G0B208 =  " & Decimal.Parse(B208.Text).ToString
        Sql = Sql & ",G0B209 =  " & Decimal.Parse(B209.Text).ToString
        Sql = Sql & ",G0B210 =  " & Decimal.Parse(B210.Text).ToString
        Sql = Sql & ",G0B211 =  " & Decimal.Parse(B211.Text).ToString
        Sql = Sql & ",GYB4_2 =  " & Decimal.Parse(YB4_2.Text).ToString
        Sql = Sql & ",GYB5_2 =  " & Decimal.Parse(YB5_2.Text).ToString
        Sql = Sql & ",GYB6_2 =  " & Decimal.Parse(YB6_2.Text).ToString
        Sql = Sql & ",GYB7_1 =  " & Decimal.Parse(YB7_1.Text).ToString
        Sql = Sql & ",GYB7_2 =  " & Decimal.Parse(YB7_2.Text).ToString
        Sql = Sql & ",GYB8_1 =  " & Decimal.Parse(YB8_1.Text).ToString
        Sql = Sql & ",GYB8_2 =  " & Decimal.Parse(YB8_2.Text).ToString
        Sql = Sql & ",GYB9_1 =  " & Decimal.Parse(YB9_1.Text).ToString
        Sql = Sql & ",RITU01 =  " & Decimal.Parse(B率1.Text).ToString
        Sql = Sql & ",RITU02 =  " & Decimal.Parse(B率2.Text).ToString
        Sql = Sql & ",RITU03 =  " & Decimal.Parse(B率3.Text).ToString
        Sql = Sql & ",MSG101 = '" & Replace(備考01.Text, "'", "''") & "'"
        Sql = Sql & ",MSG102 = '" & Replace(備考02.Text, "'", "''") & "'"
        Sql = Sql & ",MSG103 = '" & Replace(備考03.Text, "'", "''") & "'"
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'" & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return Sql
    End Function

End Class
