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
End Class
