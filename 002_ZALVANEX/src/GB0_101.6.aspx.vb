Option Strict Off
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class GB0画101
    Inherits System.Web.UI.Page

    '----------------------------------------------------------------------
    '　UPDATE文（テキスト設定）
    '----------------------------------------------------------------------
    Private Function Sql_Update_Set_02() As String
        Dim s = "UPDATE GETUB02 SET "
        ' Decimal.Parse throws on blank or non-numeric text, so every box must hold a number
        ' before this runs. Each value is written into the statement as literal text, not as a
        ' parameter.
        s &= " G0B220 =  " & Decimal.Parse(Me.B220.Text).ToString
        s &= ",G0B231 =  " & Decimal.Parse(Me.B231.Text).ToString
        s &= ",G0B232 =  " & Decimal.Parse(Me.B232.Text).ToString
        s &= ",G0B221 =  " & Decimal.Parse(Me.B221.Text).ToString
        s &= ",G0B233 =  " & Decimal.Parse(Me.B233.Text).ToString
        s &= ",G0B246 =  " & Decimal.Parse(Me.B246.Text).ToString
        s &= ",G0B234 =  " & Decimal.Parse(Me.B234.Text).ToString
        s &= ",G0B235 =  " & Decimal.Parse(Me.B235.Text).ToString
        s &= ",G0B293 =  " & Decimal.Parse(Me.B293.Text).ToString
        s &= ",G0B294 =  " & Decimal.Parse(Me.B294.Text).ToString
        s &= ",G0B295 =  " & Decimal.Parse(Me.B295.Text).ToString
        s &= ",G0B305 =  " & Decimal.Parse(Me.B305.Text).ToString
        s &= ",G0B296 =  " & Decimal.Parse(Me.B296.Text).ToString
        s &= ",G0B306 =  " & Decimal.Parse(Me.B306.Text).ToString
        s &= ",G0B473 =  " & Decimal.Parse(Me.B473.Text).ToString
        s &= ",G0B474 =  " & Decimal.Parse(Me.B474.Text).ToString
        s &= ",G0B475 =  " & Decimal.Parse(Me.B475.Text).ToString
        s &= ",G0B476 =  " & Decimal.Parse(Me.B476.Text).ToString
        s &= ",G0B477 =  " & Decimal.Parse(Me.B477.Text).ToString
        s &= ",G0B297 =  " & Decimal.Parse(Me.B297.Text).ToString
        s &= ",G0B298 =  " & Decimal.Parse(Me.B298.Text).ToString
        s &= ",G0B247 =  " & Decimal.Parse(Me.B247.Text).ToString
        s &= ",G0B299 =  " & Decimal.Parse(Me.B299.Text).ToString
        s &= ",G0B301 =  " & Decimal.Parse(Me.B301.Text).ToString
        s &= ",G0B302 =  " & Decimal.Parse(Me.B302.Text).ToString
        s &= ",G0B307 =  " & Decimal.Parse(Me.B307.Text).ToString
        s &= ",G0B308 =  " & Decimal.Parse(Me.B308.Text).ToString
        s &= ",G0B309 =  " & Decimal.Parse(Me.B309.Text).ToString
        s &= ",G0B310 =  " & Decimal.Parse(Me.B310.Text).ToString
        s &= ",G0B318 =  " & Decimal.Parse(Me.B318.Text).ToString
        s &= ",G0B311 =  " & Decimal.Parse(Me.B311.Text).ToString
        s &= ",G0B319 =  " & Decimal.Parse(Me.B319.Text).ToString
        s &= ",G0B300 =  " & Decimal.Parse(Me.B300.Text).ToString
        s &= ",G0B303 =  " & Decimal.Parse(Me.B303.Text).ToString
        s &= ",G0B304 =  " & Decimal.Parse(Me.B304.Text).ToString
        s &= ",G0B312 =  " & Decimal.Parse(Me.B312.Text).ToString
        s &= ",G0B320 =  " & Decimal.Parse(Me.B320.Text).ToString
        s &= ",G0B313 =  " & Decimal.Parse(Me.B313.Text).ToString
        s &= ",G0B322 =  " & Decimal.Parse(Me.B322.Text).ToString
        s &= ",G0B314 =  " & Decimal.Parse(Me.B314.Text).ToString
        s &= ",G0B321 =  " & Decimal.Parse(Me.B321.Text).ToString
        s &= ",G0B323 =  " & Decimal.Parse(Me.B323.Text).ToString
        s &= ",G0B315 =  " & Decimal.Parse(Me.B315.Text).ToString
        s &= ",G0B254 =  " & Decimal.Parse(Me.B254.Text).ToString
        s &= ",G0B255 =  " & Decimal.Parse(Me.B255.Text).ToString
        s &= ",G0B316 =  " & Decimal.Parse(Me.B316.Text).ToString
        s &= ",G0B317 =  " & Decimal.Parse(Me.B317.Text).ToString
        s &= ",G0B259 =  " & Decimal.Parse(Me.B259.Text).ToString
        s &= ",G0B226 =  " & Decimal.Parse(Me.B226.Text).ToString
        s &= ",G0B244 =  " & Decimal.Parse(Me.B244.Text).ToString
        s &= ",G0B229 =  " & Decimal.Parse(Me.B229.Text).ToString
        s &= ",G0B256 =  " & Decimal.Parse(Me.B256.Text).ToString
        s &= ",G0B260 =  " & Decimal.Parse(Me.B260.Text).ToString
        s &= ",G0B257 =  " & Decimal.Parse(Me.B257.Text).ToString
        s &= ",G0B325 =  " & Decimal.Parse(Me.B325.Text).ToString
        s &= ",G0B278 =  " & Decimal.Parse(Me.B278.Text).ToString
        s &= ",G0B279 =  " & Decimal.Parse(Me.B279.Text).ToString
        s &= ",G0B280 =  " & Decimal.Parse(Me.B280.Text).ToString
        s &= ",G0B281 =  " & Decimal.Parse(Me.B281.Text).ToString
        s &= ",G0B282 =  " & Decimal.Parse(Me.B282.Text).ToString
        ' The row gets gupdchk(0) as its new check value, so a second save from a stale screen no
        ' longer matches the condition below.
        s &= ",UPDCHK = '" & gupdchk(0) & "'"                               '更新チェック
        ' The four conditions TCD, HCD, NENDO and TUKI together select one insurer's row for one
        ' month. The dates are written as text using the Date's default string form.
        s &= "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString            '道府県番号
        s &= "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString                 '保健者番号
        s &= "  and  NENDO = '" & gﾈﾝﾄﾞ & "'"
        s &= "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        ' The update matches only while the stored UPDCHK still equals gupdchk(2), the value the
        ' screen read. If another save changed it in the meantime, no row is updated.
        s &= " AND UPDCHK = '" & gupdchk(2) & "';"                 '画面チェック用
        Return s
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Data_Update runs only when Gamen_Check returns True. Otherwise the screen stays as
        ' entered, with no message.
        If Gamen_Check() Then
            Data_Update()
            ' An empty OnClientClick marks the data as saved. 戻るボタン_Click tests for this to take
            ' the normal return path instead of the cancel deletion.
            Me.戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            Me.戻るボタン.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This copies seven fields into their paired fields and overwrites whatever they held. No
    ''' parsing happens here, so a blank source gives a blank target.
    ''' </summary>
    Protected Sub 転記ボタン_Click(sender As Object, e As EventArgs) Handles 転記ボタン.Click
        '転記

        B186.Text = B175.Text
        B188.Text = B177.Text
        B231.Text = B220.Text
        B233.Text = B221.Text
        B318.Text = B310.Text
        B319.Text = B311.Text
        B322.Text = B313.Text
    End Sub
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' Response.Redirect ends the request, so a locked screen leaves before any logging or
        ' deletion below.
        If pm.gLock = 1 Then
            'ロック中の場合は戻るしかない
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' A non-empty OnClientClick means nothing was registered on this screen, so leaving is
        ' treated as a cancel.
        If Me.戻るボタン.OnClientClick = "" Then
            Dim ckp As New GanClass
            ' Insurer numbers 1 to 887 use GS画 and all others use GSK戻. The same range also
            ' decides whether cancel deletes rows and which PDF 仕様ボタン opens.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                ckp.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                ckp.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, Me.HNM.Text, "事業月報", "入力処理　Ｂ表", "")
        Else        'キャンセル時の処理
            Dim db As OdbcDbIf = New OdbcDbIf
            ' Outside 1 to 887, a cancel only writes the log and deletes nothing.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then

                ' Both statements go in one batch, so the GETUB0 and GETUB02 rows for the month
                ' are removed together by a single ExecuteSql5 call.
                Dim Sql = "Delete From GETUB0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                Sql &= "Delete From GETUB02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                ' April and May are tested against FLG07 when the first four characters of NENDO
                ' and TUKI differ. For example, with year-first text, NENDO 2023 and TUKI 2024-04
                ' differ. Every other month is tested against FLG02.
                If (gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05") And Left(gﾈﾝﾄﾞ, 4) <> Left(gﾈﾝｹﾞﾂ, 4) Then
                    ' Rows are deleted only when the flag is 0. Any other value keeps the month's
                    ' records.
                    If cm.Refer2("月年有無表", "FLG07", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        ' The connection is opened only when a deletion will actually run.
                        db.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
                        db.ExecuteSql5(Sql, -1)
                        db.Disconnect()
                        db.Dispose()
                    End If
                Else
                    If cm.Refer2("月年有無表", "FLG02", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        db.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
                        db.ExecuteSql5(Sql, -1)
                        db.Disconnect()
                        db.Dispose()
                    End If
                End If
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, Me.HNM.Text, "事業月報", "入力処理　Ｂ表（キャンセル）", "")
        End If
        ' An empty gmenu falls back to GMENU11.aspx; otherwise the user returns to the calling
        ' page.
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Window_Open("PDF/GB0画101.pdf", "計算式表示")
        Else
            Window_Open("PDF/GB0画101S.pdf", "計算式表示")
        End If
    End Sub
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim typeCS As Type = Me.GetType
        Dim cName As String
        Dim cs As ClientScriptManager = Page.ClientScript
        Dim r As Random = New Random()
        Dim i As Integer = r.Next(99999)
        ' r.Next(99999) gives 0 to 99998, formatted to five digits, so 42 becomes Key00042.
        ' ClientScriptManager ignores a second script with the same type and key, so each call
        ' needs its own key.
        cName = "Key" + i.ToString("00000")
        ' pName and pTitle are placed in the script without escaping. Both callers here pass fixed
        ' strings.
        cs.RegisterStartupScript(typeCS, cName, "<script type='text/javascript'>" &
                                 "window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim CS As ClientScriptManager = Page.ClientScript
        ' Only pMsg2 has CR, LF, single quotes and double quotes removed, which keeps the text
        ' inside the alert string literal. pMsg1 is inserted as given.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' The fixed key Mess1 means only the first alert registered in a request is emitted.
        CS.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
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
        Sql = Sql & " G0B174 =  " & Decimal.Parse(B174.Text).ToString
        Sql = Sql & ",G0B071 =  " & Decimal.Parse(B71.Text).ToString
        Sql = Sql & ",G0B072 =  " & Decimal.Parse(B72.Text).ToString
        Sql = Sql & ",G0B175 =  " & Decimal.Parse(B175.Text).ToString
        Sql = Sql & ",G0B186 =  " & Decimal.Parse(B186.Text).ToString
        Sql = Sql & ",G0B073 =  " & Decimal.Parse(B73.Text).ToString
        Sql = Sql & ",G0B021 =  " & Decimal.Parse(B21.Text).ToString
        Sql = Sql & ",G0B187 =  " & Decimal.Parse(B187.Text).ToString
        Sql = Sql & ",G0B074 =  " & Decimal.Parse(B74.Text).ToString
        Sql = Sql & ",G0B176 =  " & Decimal.Parse(B176.Text).ToString
        Sql = Sql & ",G0B075 =  " & Decimal.Parse(B75.Text).ToString
        Sql = Sql & ",G0B177 =  " & Decimal.Parse(B177.Text).ToString
        Sql = Sql & ",G0B188 =  " & Decimal.Parse(B188.Text).ToString
        Sql = Sql & ",G0B152 =  " & Decimal.Parse(B152.Text).ToString
        Sql = Sql & ",G0B022 =  " & Decimal.Parse(B22.Text).ToString
        Sql = Sql & ",G0B189 =  " & Decimal.Parse(B189.Text).ToString
        Sql = Sql & ",G0B154 =  " & Decimal.Parse(B154.Text).ToString
        Sql = Sql & ",G0B023 =  " & Decimal.Parse(B23.Text).ToString
        Sql = Sql & ",G0B190 =  " & Decimal.Parse(B190.Text).ToString
        Sql = Sql & ",G0B077 =  " & Decimal.Parse(B77.Text).ToString
        Sql = Sql & ",G0B030 =  " & Decimal.Parse(B30.Text).ToString
        Sql = Sql & ",G0B078 =  " & Decimal.Parse(B78.Text).ToString
        Sql = Sql & ",G0B079 =  " & Decimal.Parse(B79.Text).ToString
        Sql = Sql & ",G0B080 =  " & Decimal.Parse(B80.Text).ToString
        Sql = Sql & ",G0B081 =  " & Decimal.Parse(B81.Text).ToString
        Sql = Sql & ",G0B082 =  " & Decimal.Parse(B82.Text).ToString
        Sql = Sql & ",G0B207 =  " & Decimal.Parse(B207.Text).ToString
        Sql = Sql & ",G0B156 =  " & Decimal.Parse(B156.Text).ToString
        Sql = Sql & ",G0B083 =  " & Decimal.Parse(B83.Text).ToString
        Sql = Sql & ",G0B033 =  " & Decimal.Parse(B33.Text).ToString
        Sql = Sql & ",G0B084 =  " & Decimal.Parse(B84.Text).ToString
        Sql = Sql & ",G0B208 =  " & Decimal.Parse(B208.Text).ToString
        Sql = Sql & ",G0B210 =  " & Decimal.Parse(B210.Text).ToString
        Sql = Sql & ",G0B085 =  " & Decimal.Parse(B85.Text).ToString
        Sql = Sql & ",G0B209 =  " & Decimal.Parse(B209.Text).ToString
        Sql = Sql & ",G0B211 =  " & Decimal.Parse(B211.Text).ToString
        Sql = Sql & ",GYB4_2 =  " & Decimal.Parse(YB4_2.Text).ToString
        Sql = Sql & ",GYB5_2 =  " & Decimal.Parse(YB5_2.Text).ToString
        Sql = Sql & ",GYB6_2 =  " & Decimal.Parse(YB6_2.Text).ToString
        Sql = Sql & ",G0B035 =  " & Decimal.Parse(B35.Text).ToString
        Sql = Sql & ",G0B037 =  " & Decimal.Parse(B37.Text).ToString
        Sql = Sql & ",G0B039 =  " & Decimal.Parse(B39.Text).ToString
        Sql = Sql & ",G0B090 =  " & Decimal.Parse(B90.Text).ToString
        Sql = Sql & ",G0B091 =  " & Decimal.Parse(B91.Text).ToString
        Sql = Sql & ",G0B093 =  " & Decimal.Parse(B93.Text).ToString
        Sql = Sql & ",G0B201 =  " & Decimal.Parse(B201.Text).ToString
        Sql = Sql & ",G0B036 =  " & Decimal.Parse(B36.Text).ToString
        Sql = Sql & ",G0B185 =  " & Decimal.Parse(B185.Text).ToString
        Sql = Sql & ",G0B038 =  " & Decimal.Parse(B38.Text).ToString
        Sql = Sql & ",G0B094 =  " & Decimal.Parse(B94.Text).ToString
        Sql = Sql & ",G0B040 =  " & Decimal.Parse(B40.Text).ToString
        Sql = Sql & ",G0B092 =  " & Decimal.Parse(B92.Text).ToString
        Sql = Sql & ",G0B095 =  " & Decimal.Parse(B95.Text).ToString
        Sql = Sql & ",G0B041 =  " & Decimal.Parse(B41.Text).ToString
        Sql = Sql & ",G0B042 =  " & Decimal.Parse(B42.Text).ToString
        Sql = Sql & ",G0B043 =  " & Decimal.Parse(B43.Text).ToString
        Sql = Sql & ",G0B044 =  " & Decimal.Parse(B44.Text).ToString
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
        Sql = Sql & ",G0B159 =  " & Decimal.Parse(B159.Text).ToString
        Sql = Sql & ",G0B160 =  " & Decimal.Parse(B160.Text).ToString
        Sql = Sql & ",G0B161 =  " & Decimal.Parse(B161.Text).ToString
        Sql = Sql & ",G0B162 =  " & Decimal.Parse(B162.Text).ToString
        Sql = Sql & ",G0B163 =  " & Decimal.Parse(B163.Text).ToString
        Sql = Sql & ",G0B139 =  " & Decimal.Parse(B139.Text).ToString
        Sql = Sql & ",G0B140 =  " & Decimal.Parse(B140.Text).ToString
        Sql = Sql & ",G0B141 =  " & Decimal.Parse(B141.Text).ToString
        Sql = Sql & ",G0B142 =  " & Decimal.Parse(B142.Text).ToString
        Sql = Sql & ",G0B143 =  " & Decimal.Parse(B143.Text).ToString
        Sql = Sql & ",RITU01 =  " & Decimal.Parse(B率1.Text).ToString
        Sql = Sql & ",RITU02 =  " & Decimal.Parse(B率2.Text).ToString
        Sql = Sql & ",RITU03 =  " & Decimal.Parse(B率3.Text).ToString
        Sql = Sql & ",GYB7_1 =  " & Decimal.Parse(YB7_1.Text).ToString
        Sql = Sql & ",GYB7_2 =  " & Decimal.Parse(YB7_2.Text).ToString
        Sql = Sql & ",GYB8_1 =  " & Decimal.Parse(YB8_1.Text).ToString
        Sql = Sql & ",GYB8_2 =  " & Decimal.Parse(YB8_2.Text).ToString
        Sql = Sql & ",GYB9_1 =  " & Decimal.Parse(YB9_1.Text).ToString
        Sql = Sql & ",MSG101 = '" & Replace(備考01.Text, "'", "''") & "'"
        Sql = Sql & ",MSG102 = '" & Replace(備考02.Text, "'", "''") & "'"
        Sql = Sql & ",MSG103 = '" & Replace(備考03.Text, "'", "''") & "'"
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'" & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return Sql
    End Function

End Class
