Imports System.Data.Odbc

Partial Public Class GB0画81
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the UPDATE for GETUB02 from every B text box. The column order does not follow the
    ''' declaration order, so check both lists when adding a field.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Dim Sql As String

        Sql = "UPDATE GETUB02 SET "
        ' Every box must hold text Decimal.Parse accepts. An empty or non-numeric box throws here,
        ' before any SQL is built, so nothing is saved.
        Sql = Sql & " G0B220 =  " & Decimal.Parse(B220.Text).ToString
        Sql = Sql & ",G0B231 =  " & Decimal.Parse(B231.Text).ToString
        Sql = Sql & ",G0B232 =  " & Decimal.Parse(B232.Text).ToString
        Sql = Sql & ",G0B221 =  " & Decimal.Parse(B221.Text).ToString
        Sql = Sql & ",G0B233 =  " & Decimal.Parse(B233.Text).ToString
        Sql = Sql & ",G0B246 =  " & Decimal.Parse(B246.Text).ToString
        Sql = Sql & ",G0B234 =  " & Decimal.Parse(B234.Text).ToString
        Sql = Sql & ",G0B235 =  " & Decimal.Parse(B235.Text).ToString
        Sql = Sql & ",G0B293 =  " & Decimal.Parse(B293.Text).ToString
        Sql = Sql & ",G0B294 =  " & Decimal.Parse(B294.Text).ToString
        Sql = Sql & ",G0B295 =  " & Decimal.Parse(B295.Text).ToString
        Sql = Sql & ",G0B305 =  " & Decimal.Parse(B305.Text).ToString
        Sql = Sql & ",G0B296 =  " & Decimal.Parse(B296.Text).ToString
        Sql = Sql & ",G0B306 =  " & Decimal.Parse(B306.Text).ToString
        Sql = Sql & ",G0B473 =  " & Decimal.Parse(B473.Text).ToString
        Sql = Sql & ",G0B297 =  " & Decimal.Parse(B297.Text).ToString
        Sql = Sql & ",G0B298 =  " & Decimal.Parse(B298.Text).ToString
        Sql = Sql & ",G0B247 =  " & Decimal.Parse(B247.Text).ToString
        Sql = Sql & ",G0B299 =  " & Decimal.Parse(B299.Text).ToString
        Sql = Sql & ",G0B301 =  " & Decimal.Parse(B301.Text).ToString
        Sql = Sql & ",G0B302 =  " & Decimal.Parse(B302.Text).ToString
        Sql = Sql & ",G0B307 =  " & Decimal.Parse(B307.Text).ToString
        Sql = Sql & ",G0B308 =  " & Decimal.Parse(B308.Text).ToString
        Sql = Sql & ",G0B309 =  " & Decimal.Parse(B309.Text).ToString
        Sql = Sql & ",G0B310 =  " & Decimal.Parse(B310.Text).ToString
        Sql = Sql & ",G0B318 =  " & Decimal.Parse(B318.Text).ToString
        Sql = Sql & ",G0B311 =  " & Decimal.Parse(B311.Text).ToString
        Sql = Sql & ",G0B319 =  " & Decimal.Parse(B319.Text).ToString
        Sql = Sql & ",G0B300 =  " & Decimal.Parse(B300.Text).ToString
        Sql = Sql & ",G0B303 =  " & Decimal.Parse(B303.Text).ToString
        Sql = Sql & ",G0B304 =  " & Decimal.Parse(B304.Text).ToString
        Sql = Sql & ",G0B312 =  " & Decimal.Parse(B312.Text).ToString
        Sql = Sql & ",G0B320 =  " & Decimal.Parse(B320.Text).ToString
        Sql = Sql & ",G0B313 =  " & Decimal.Parse(B313.Text).ToString
        Sql = Sql & ",G0B322 =  " & Decimal.Parse(B322.Text).ToString
        Sql = Sql & ",G0B314 =  " & Decimal.Parse(B314.Text).ToString
        Sql = Sql & ",G0B321 =  " & Decimal.Parse(B321.Text).ToString
        Sql = Sql & ",G0B323 =  " & Decimal.Parse(B323.Text).ToString
        Sql = Sql & ",G0B315 =  " & Decimal.Parse(B315.Text).ToString
        Sql = Sql & ",G0B254 =  " & Decimal.Parse(B254.Text).ToString
        Sql = Sql & ",G0B255 =  " & Decimal.Parse(B255.Text).ToString
        Sql = Sql & ",G0B316 =  " & Decimal.Parse(B316.Text).ToString
        Sql = Sql & ",G0B317 =  " & Decimal.Parse(B317.Text).ToString
        Sql = Sql & ",G0B259 =  " & Decimal.Parse(B259.Text).ToString
        Sql = Sql & ",G0B226 =  " & Decimal.Parse(B226.Text).ToString
        Sql = Sql & ",G0B244 =  " & Decimal.Parse(B244.Text).ToString
        Sql = Sql & ",G0B229 =  " & Decimal.Parse(B229.Text).ToString
        Sql = Sql & ",G0B256 =  " & Decimal.Parse(B256.Text).ToString
        Sql = Sql & ",G0B260 =  " & Decimal.Parse(B260.Text).ToString
        Sql = Sql & ",G0B257 =  " & Decimal.Parse(B257.Text).ToString
        Sql = Sql & ",G0B325 =  " & Decimal.Parse(B325.Text).ToString
        Sql = Sql & ",G0B278 =  " & Decimal.Parse(B278.Text).ToString
        Sql = Sql & ",G0B279 =  " & Decimal.Parse(B279.Text).ToString
        Sql = Sql & ",G0B280 =  " & Decimal.Parse(B280.Text).ToString
        Sql = Sql & ",G0B281 =  " & Decimal.Parse(B281.Text).ToString
        Sql = Sql & ",G0B282 =  " & Decimal.Parse(B282.Text).ToString
        ' UPDCHK is written with gupdchk(0), but the row matches only while it still holds
        ' gupdchk(2). If another save changed UPDCHK first, no row is updated.
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The row key is TCD, HCD, NENDO and TUKI. The two dates go into the text in their default
        ' string form.
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(2) & "';"

        Return Sql

    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Call Data_Check()

    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        ' Data_Update runs only when Gamen_Check passes. The back button's OnClientClick is
        ' cleared only after a save.
        If Me.Gamen_Check = True Then
            Call Data_Update()
            '戻る時の処理の追加
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Insurer numbers 1 to 887 get GB0画81.pdf. Every other number, including 0, gets
        ' GB0画81S.pdf.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Call Window_Open("PDF/GB0画81.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GB0画81S.pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect ends the request, so when gLock is 1 nothing below runs: no log, no
        ' delete.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means the figures were saved, so the back button takes the normal
        ' return path. Otherwise it is a cancel and the unconfirmed rows are deleted.
        ' OnClientClick is kept in view state, so a save in an earlier postback still counts.
        If 戻るボタン.OnClientClick = "" Then
            Dim G As New GanClass
            ' The same 1 to 887 range decides between GS画 and GSK戻 as in the PDF choice.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Call G.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                Call G.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If
            '                                                                               処理名取得のため
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表", "")
        Else
            Dim D As New OdbcDbIf
            ' Cancel deletes only for insurers 1 to 887. For other numbers it only writes the log.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                ' One batch deletes the same key from GETUB0 and GETUB02, so both tables lose the
                ' month's rows together.
                Dim sql As String = "Delete From GETUB0 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                sql = sql & "Delete From GETUB02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                '                                              確報時は事業月報入力済の物をキャンセルした場合には月年を元に戻す
                If (gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05") And modString.Left(gﾈﾝﾄﾞ, 4) <> modString.Left(gﾈﾝｹﾞﾂ, 4) Then
                    '                                                                                       確報
                    If cm.Refer2("月年有無表", "FLG07", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        ' The rows are deleted only when Refer2 returns 0 for the flag. FLG07 is
                        ' checked when TUKI is April or May and the first four characters of NENDO
                        ' and TUKI differ; FLG02 is checked in every other case.
                        D.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                        D.ExecuteSql5(sql, -1)
                        D.Disconnect()
                        D.Dispose()
                    End If
                Else
                    '                                                                                       速報
                    If cm.Refer2("月年有無表", "FLG02", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1", "") = 0 Then
                        ' Same delete as above, used when the FLG02 check applies.
                        D.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                        D.ExecuteSql5(sql, -1)
                        D.Disconnect()
                        D.Dispose()
                    End If
                End If
            End If
            ' The cancel log is written even when the flag check skipped the delete.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表（キャンセル）", "")
        End If

        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    Protected Sub 転記ボタン_Click(sender As Object, e As EventArgs) Handles 転記ボタン.Click

        ' Copies seven fields into their paired fields and overwrites whatever they held. Nothing
        ' is saved until 登録 is pressed.
        B186.Text = B175.Text
        B188.Text = B177.Text
        B231.Text = B220.Text
        B233.Text = B221.Text
        B318.Text = B310.Text
        B319.Text = B311.Text
        B322.Text = B313.Text
    End Sub

    ' *******************************************************
    ' メソッド    : Window_Open
    ' 機能        : 指定URLのwindowを開く
    ' 返り値      : なし
    ' *******************************************************
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim rc As Integer
        Dim rnd As New System.Random
        ' Next(99999) returns 0 to 99998. It is padded to five digits, e.g. 42 gives "Key00042",
        ' so several windows opened in one response get different keys. If two calls draw the same
        ' number, the second script is not registered.
        rc = rnd.Next(99999)
        ' pTitle becomes the window name. Opening another PDF with the same name reuses that
        ' window instead of opening a new one.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rc.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ' *******************************************************
    ' サブルーチン  : JMsgBox
    ' 機能        : 任意のメッセージボックスを作成
    ' 返り値      : なし
    ' *******************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        '--- 禁則文字排除
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' The key "Mess1" is fixed, so only the first JMsgBox in a response shows an alert. Only
        ' pMsg2 has quotes and line breaks removed.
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
