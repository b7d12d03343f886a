Partial Public Class GB0画82
    Inherits System.Web.UI.Page


#Region "Initial"

#End Region

#Region "定数"
#End Region


#Region "項目チェック"

#End Region

#Region "データ更新（UPDATE）文作成"

    ''' <summary>
    ''' Builds the UPDATE for GETUB02 from every B-field text box. Decimal.Parse throws on an empty
    ''' or non-numeric box, so all of these fields must hold a number before this runs.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Dim strSQL As String

        strSQL = "UPDATE GETUB02 SET "
        strSQL = strSQL & " G0B220 =  " & Decimal.Parse(B220.Text).ToString
        strSQL = strSQL & ",G0B231 =  " & Decimal.Parse(B231.Text).ToString
        strSQL = strSQL & ",G0B235 =  " & Decimal.Parse(B235.Text).ToString
        strSQL = strSQL & ",G0B236 =  " & Decimal.Parse(B236.Text).ToString
        strSQL = strSQL & ",G0B237 =  " & Decimal.Parse(B237.Text).ToString
        strSQL = strSQL & ",G0B246 =  " & Decimal.Parse(B246.Text).ToString
        strSQL = strSQL & ",G0B222 =  " & Decimal.Parse(B222.Text).ToString
        strSQL = strSQL & ",G0B328 =  " & Decimal.Parse(B328.Text).ToString
        strSQL = strSQL & ",G0B329 =  " & Decimal.Parse(B329.Text).ToString
        strSQL = strSQL & ",G0B331 =  " & Decimal.Parse(B331.Text).ToString

        strSQL = strSQL & ",G0B241 =  " & Decimal.Parse(B241.Text).ToString
        strSQL = strSQL & ",G0B223 =  " & Decimal.Parse(B223.Text).ToString
        strSQL = strSQL & ",G0B224 =  " & Decimal.Parse(B224.Text).ToString
        strSQL = strSQL & ",G0B243 =  " & Decimal.Parse(B243.Text).ToString
        strSQL = strSQL & ",G0B228 =  " & Decimal.Parse(B228.Text).ToString
        strSQL = strSQL & ",G0B299 =  " & Decimal.Parse(B299.Text).ToString

        strSQL = strSQL & ",G0B330 =  " & Decimal.Parse(B330.Text).ToString
        strSQL = strSQL & ",G0B332 =  " & Decimal.Parse(B332.Text).ToString
        strSQL = strSQL & ",G0B248 =  " & Decimal.Parse(B248.Text).ToString
        strSQL = strSQL & ",G0B333 =  " & Decimal.Parse(B333.Text).ToString
        strSQL = strSQL & ",G0B249 =  " & Decimal.Parse(B249.Text).ToString
        strSQL = strSQL & ",G0B334 =  " & Decimal.Parse(B334.Text).ToString
        strSQL = strSQL & ",G0B250 =  " & Decimal.Parse(B250.Text).ToString
        strSQL = strSQL & ",G0B258 =  " & Decimal.Parse(B258.Text).ToString
        strSQL = strSQL & ",G0B251 =  " & Decimal.Parse(B251.Text).ToString
        strSQL = strSQL & ",G0B252 =  " & Decimal.Parse(B252.Text).ToString
        strSQL = strSQL & ",G0B253 =  " & Decimal.Parse(B253.Text).ToString
        strSQL = strSQL & ",G0B254 =  " & Decimal.Parse(B254.Text).ToString
        strSQL = strSQL & ",G0B255 =  " & Decimal.Parse(B255.Text).ToString
        strSQL = strSQL & ",G0B316 =  " & Decimal.Parse(B316.Text).ToString
        strSQL = strSQL & ",G0B259 =  " & Decimal.Parse(B259.Text).ToString
        strSQL = strSQL & ",G0B226 =  " & Decimal.Parse(B226.Text).ToString
        strSQL = strSQL & ",G0B244 =  " & Decimal.Parse(B244.Text).ToString
        strSQL = strSQL & ",G0B229 =  " & Decimal.Parse(B229.Text).ToString
        strSQL = strSQL & ",G0B256 =  " & Decimal.Parse(B256.Text).ToString
        strSQL = strSQL & ",G0B260 =  " & Decimal.Parse(B260.Text).ToString
        strSQL = strSQL & ",G0B257 =  " & Decimal.Parse(B257.Text).ToString

        strSQL = strSQL & ",G0B278 =  " & Decimal.Parse(B278.Text).ToString
        strSQL = strSQL & ",G0B279 =  " & Decimal.Parse(B279.Text).ToString
        strSQL = strSQL & ",G0B280 =  " & Decimal.Parse(B280.Text).ToString
        strSQL = strSQL & ",G0B281 =  " & Decimal.Parse(B281.Text).ToString
        strSQL = strSQL & ",G0B282 =  " & Decimal.Parse(B282.Text).ToString
        strSQL = strSQL & ",G0B283 =  " & Decimal.Parse(B283.Text).ToString
        strSQL = strSQL & ",G0B284 =  " & Decimal.Parse(B284.Text).ToString
        strSQL = strSQL & ",G0B285 =  " & Decimal.Parse(B285.Text).ToString
        strSQL = strSQL & ",G0B286 =  " & Decimal.Parse(B286.Text).ToString
        strSQL = strSQL & ",G0B287 =  " & Decimal.Parse(B287.Text).ToString
        strSQL = strSQL & ",G0B288 =  " & Decimal.Parse(B288.Text).ToString

        ' UPDCHK is written with gupdchk(0), but the row only matches while it still holds
        ' gupdchk(2). If another save has changed UPDCHK in the meantime, no row matches and
        ' nothing is written.
        strSQL = strSQL & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The row key is TCD, HCD, NENDO and TUKI. The cancel DELETEs build the same key from the
        ' same variables, so both must stay in step.
        strSQL = strSQL & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(2) & "';"
        Return strSQL
    End Function

#End Region

#Region "チェックボタン処理"
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub
#End Region

#Region "登録ボタン処理"
    ''' <summary>
    ''' A failed screen check leaves the back button untouched. After a save, OnClientClick is
    ''' cleared, and the back handler reads that empty value as "saved" and skips the cancel delete.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        '画面項目チェック
        If Gamen_Check() = False Then
            Exit Sub
        End If
        'データ登録
        Data_Update()

        戻るボタン.OnClientClick = ""
        JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()
    End Sub
#End Region

#Region "仕様ボタン処理"
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Insurer numbers 1–887 get one spec PDF and every other number gets the S variant.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Window_Open("PDF/GB0画82.pdf", "計算式表示")
        Else
            Window_Open("PDF/GB0画82S.pdf", "計算式表示")
        End If
    End Sub
#End Region

#Region "戻るボタン処理"
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect(url) ends the response, so with gLock = 1 the page leaves here without
        ' logging, deleting or calling GanClass.
        If pm.gLock = 1 Then

            If gmenu = "" Then

                Response.Redirect("GMENU11.aspx")

            Else

                Response.Redirect(gmenu)

            End If

        End If

        ' Empty only after the save handler has cleared it. Any other value makes this leave count
        ' as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            Dim ag As New GanClass
            ' The 1–887 range on the insurer number is the same split used by the spec button.
            ' Change both together.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                ag.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                ag.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表", "")
        Else
            Dim Sql As String
            Dim odbc As New OdbcDbIf
            ' Rows are deleted only for insurer numbers 1–887. Outside that range a cancel is just
            ' logged.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                ' Both DELETE statements go into one string separated by semicolons and are sent
                ' in a single ExecuteSql5 call. They clear GETUB0 and GETUB02 under the same
                ' four-column key.
                Sql = "Delete From GETUB0 Where NENDO ='" & gﾈﾝﾄﾞ & _
                      "' And TUKI ='" & gﾈﾝｹﾞﾂ & _
                      "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                      " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
                Sql = Sql & "Delete From GETUB02 Where NENDO ='" & gﾈﾝﾄﾞ & _
                      "' And TUKI ='" & gﾈﾝｹﾞﾂ & _
                      "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                      " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

                '2019/08/08 追加
                If (gﾈﾝｹﾞﾂ.ToString("MM") = "04" Or gﾈﾝｹﾞﾂ.ToString("MM") = "05") _
                    And Left(gﾈﾝﾄﾞ, 4) <> Left(gﾈﾝｹﾞﾂ, 4) Then

                    ' This branch is for April or May when the first four characters of the fiscal
                    ' year and the month differ. For example, fiscal year 2019 with month April
                    ' 2020 checks FLG07, while every other month checks FLG02.
                    Dim Kbn As Decimal

                    Kbn = cm.Refer2("月年有無表",
                            "FLG07",
                            "TUKI ='" & gﾈﾝｹﾞﾂ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1",
                            "")
                    ' The rows are removed only when Refer2 returns 0. Any other value leaves both
                    ' tables as they are.
                    If Kbn = 0 Then
                        ' The connection is opened only on the delete path, so a cancel that
                        ' deletes nothing makes no ODBC connection.
                        odbc.Connect("kokuho", "YOUR_DB_USER", "YOUR_DB_PASSWORD", -1)
                        odbc.ExecuteSql5(Sql, -1)
                        odbc.Disconnect()
                        odbc.Dispose()
                    End If

                Else

                    Dim Kbn As Decimal

                    Kbn = cm.Refer2("月年有無表",
                            "FLG02",
                            "TUKI ='" & gﾈﾝｹﾞﾂ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 1",
                            "")
                    If Kbn = 0 Then
                        odbc.Connect("kokuho", "YOUR_DB_USER", "YOUR_DB_PASSWORD", -1)
                        odbc.ExecuteSql5(Sql, -1)
                        odbc.Disconnect()
                        odbc.Dispose()
                    End If
                End If

            End If
            ' Logged as a cancel whether or not any rows were deleted.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表（キャンセル）", "")
        End If

        ' Reached after the save-or-cancel handling. With no menu given, it returns to
        ' GMENU11.aspx.
        If gmenu = "" Then

            Response.Redirect("GMENU11.aspx")

        Else

            Response.Redirect(gmenu)

        End If

    End Sub

#End Region

#Region "転記ボタン処理"
    ''' <summary>
    ''' Copies five totals on screen only, for example B175 into B186 and B249 into B334. Nothing is
    ''' stored until the register button saves.
    ''' </summary>
    Protected Sub 転記ボタン_Click(sender As Object, e As EventArgs) Handles 転記ボタン.Click
        B186.Text = B175.Text
        B200.Text = B179.Text
        B231.Text = B220.Text
        B333.Text = B248.Text
        B334.Text = B249.Text

    End Sub
#End Region


#Region "NOTICE表示"

    ''' <summary>
    ''' Opens a browser window through a startup script. The title is the window name, so opening
    ''' again with the same title reuses that window.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim sScript As String
        Dim r As New Random()
        Dim rno As Integer
        ' RegisterStartupScript ignores a second script with the same type and key. The random
        ' number gives each call its own key: Next(99999) returns 0–99998, so 42 becomes
        ' "Key00042".
        rno = r.Next(99999)
        sScript = "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rno.ToString("00000"), "<script type='text/javascript'>" & sScript & "</script>")

    End Sub

#End Region

#Region "全角文字制御"
    ''' <summary>
    ''' Shows an alert through a script block registered under the fixed key "Mess1". A second call
    ''' in the same response is ignored.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote marks are removed so the text cannot end the JavaScript string
        ' literal early. For example, "a'b" becomes "ab".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        Me.ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

#End Region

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
        Sql = Sql & ",G0B023 =  " & Decimal.Parse(B23.Text).ToString
        Sql = Sql & ",G0B190 =  " & Decimal.Parse(B190.Text).ToString
        Sql = Sql & ",G0B074 =  " & Decimal.Parse(B74.Text).ToString
        Sql = Sql & ",G0B024 =  " & Decimal.Parse(B24.Text).ToString
        Sql = Sql & ",G0B191 =  " & Decimal.Parse(B191.Text).ToString
        Sql = Sql & ",G0B075 =  " & Decimal.Parse(B75.Text).ToString
        Sql = Sql & ",G0B025 =  " & Decimal.Parse(B25.Text).ToString
        Sql = Sql & ",G0B192 =  " & Decimal.Parse(B192.Text).ToString
        Sql = Sql & ",G0B205 =  " & Decimal.Parse(B205.Text).ToString
        Sql = Sql & ",G0B152 =  " & Decimal.Parse(B152.Text).ToString
        Sql = Sql & ",G0B154 =  " & Decimal.Parse(B154.Text).ToString
        Sql = Sql & ",G0B028 =  " & Decimal.Parse(B28.Text).ToString
        Sql = Sql & ",G0B077 =  " & Decimal.Parse(B77.Text).ToString
        Sql = Sql & ",G0B078 =  " & Decimal.Parse(B78.Text).ToString
        Sql = Sql & ",G0B030 =  " & Decimal.Parse(B30.Text).ToString
        Sql = Sql & ",G0B195 =  " & Decimal.Parse(B195.Text).ToString
        Sql = Sql & ",G0B079 =  " & Decimal.Parse(B79.Text).ToString
        Sql = Sql & ",G0B080 =  " & Decimal.Parse(B80.Text).ToString
        Sql = Sql & ",G0B084 =  " & Decimal.Parse(B84.Text).ToString
        Sql = Sql & ",G0B207 =  " & Decimal.Parse(B207.Text).ToString
        Sql = Sql & ",G0B085 =  " & Decimal.Parse(B85.Text).ToString
        Sql = Sql & ",G0B215 =  " & Decimal.Parse(B215.Text).ToString
        Sql = Sql & ",G0B037 =  " & Decimal.Parse(B37.Text).ToString
        Sql = Sql & ",G0B039 =  " & Decimal.Parse(B39.Text).ToString
        Sql = Sql & ",G0B179 =  " & Decimal.Parse(B179.Text).ToString
        Sql = Sql & ",G0B200 =  " & Decimal.Parse(B200.Text).ToString
        Sql = Sql & ",G0B217 =  " & Decimal.Parse(B217.Text).ToString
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
        Sql = Sql & ",G0B180 =  " & Decimal.Parse(B180.Text).ToString
        Sql = Sql & ",G0B181 =  " & Decimal.Parse(B181.Text).ToString
        Sql = Sql & ",G0B182 =  " & Decimal.Parse(B182.Text).ToString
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
