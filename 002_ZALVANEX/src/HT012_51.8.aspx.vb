' Code-behind for an entry page that saves numeric text-box values into five tables: HENKT12,
' HENKT122, HENKT123, HENKT124 and HENKT125. Every table's row is keyed by gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and each one is guarded by the UPDCHK values held in gupdchk. 登録ボタン_Click
' saves only after Gamen_Check and Data_Update succeed, and then it empties 戻るボタン.OnClientClick.
' 戻るボタン_Click reads that property as a flag. When it is empty, the row is completed through
' GanClass and a log entry is written. Otherwise the page counts as cancelled, so the rows for the
' key are deleted from all five tables before the page redirects back to the menu.
Partial Public Class HT012画51
    Inherits System.Web.UI.Page

#Region "更新SQL作成"
    ''' <summary>
    ''' Builds one UPDATE for HENKT12 from the page's text boxes. Control Hxyz feeds column H0xyz,
    ''' so H011 fills H0011. Each group of columns ends in 1, 2, 3, 4 and 7, except the H002x group,
    ''' which has no H0022. Every value is parsed as a Decimal and then written back as a bare
    ''' numeric literal. An empty or non-numeric box throws FormatException, and the statement is
    ''' never returned.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim sSql As String = "UPDATE HENKT12 SET "
        ' Decimal.Parse accepts the default number style, so " 1,234 " becomes 1234 and "007"
        ' becomes 7. A decimal keeps its scale, so "1.50" is written as 1.50.
        sSql = sSql & " H0011 =  " & Decimal.Parse(H011.Text).ToString()
        sSql = sSql & ",H0012 =  " & Decimal.Parse(H012.Text).ToString()
        sSql = sSql & ",H0013 =  " & Decimal.Parse(H013.Text).ToString()
        sSql = sSql & ",H0014 =  " & Decimal.Parse(H014.Text).ToString()
        sSql = sSql & ",H0017 =  " & Decimal.Parse(H017.Text).ToString()
        sSql = sSql & ",H0301 =  " & Decimal.Parse(H301.Text).ToString()
        sSql = sSql & ",H0302 =  " & Decimal.Parse(H302.Text).ToString()
        sSql = sSql & ",H0303 =  " & Decimal.Parse(H303.Text).ToString()
        sSql = sSql & ",H0304 =  " & Decimal.Parse(H304.Text).ToString()
        sSql = sSql & ",H0307 =  " & Decimal.Parse(H307.Text).ToString()
        sSql = sSql & ",H0021 =  " & Decimal.Parse(H021.Text).ToString()
        sSql = sSql & ",H0023 =  " & Decimal.Parse(H023.Text).ToString()
        sSql = sSql & ",H0024 =  " & Decimal.Parse(H024.Text).ToString()
        sSql = sSql & ",H0027 =  " & Decimal.Parse(H027.Text).ToString()
        sSql = sSql & ",H0031 =  " & Decimal.Parse(H031.Text).ToString()
        sSql = sSql & ",H0032 =  " & Decimal.Parse(H032.Text).ToString()
        sSql = sSql & ",H0033 =  " & Decimal.Parse(H033.Text).ToString()
        sSql = sSql & ",H0034 =  " & Decimal.Parse(H034.Text).ToString()
        sSql = sSql & ",H0037 =  " & Decimal.Parse(H037.Text).ToString()
        sSql = sSql & ",H0041 =  " & Decimal.Parse(H041.Text).ToString()
        sSql = sSql & ",H0042 =  " & Decimal.Parse(H042.Text).ToString()
        sSql = sSql & ",H0043 =  " & Decimal.Parse(H043.Text).ToString()
        sSql = sSql & ",H0044 =  " & Decimal.Parse(H044.Text).ToString()
        sSql = sSql & ",H0047 =  " & Decimal.Parse(H047.Text).ToString()
        sSql = sSql & ",H0051 =  " & Decimal.Parse(H051.Text).ToString()
        sSql = sSql & ",H0052 =  " & Decimal.Parse(H052.Text).ToString()
        sSql = sSql & ",H0053 =  " & Decimal.Parse(H053.Text).ToString()
        sSql = sSql & ",H0054 =  " & Decimal.Parse(H054.Text).ToString()
        sSql = sSql & ",H0057 =  " & Decimal.Parse(H057.Text).ToString()
        sSql = sSql & ",H0071 =  " & Decimal.Parse(H071.Text).ToString()
        sSql = sSql & ",H0072 =  " & Decimal.Parse(H072.Text).ToString()
        sSql = sSql & ",H0073 =  " & Decimal.Parse(H073.Text).ToString()
        sSql = sSql & ",H0074 =  " & Decimal.Parse(H074.Text).ToString()
        sSql = sSql & ",H0077 =  " & Decimal.Parse(H077.Text).ToString()
        sSql = sSql & ",H0081 =  " & Decimal.Parse(H081.Text).ToString()
        sSql = sSql & ",H0082 =  " & Decimal.Parse(H082.Text).ToString()
        sSql = sSql & ",H0083 =  " & Decimal.Parse(H083.Text).ToString()
        sSql = sSql & ",H0084 =  " & Decimal.Parse(H084.Text).ToString()
        sSql = sSql & ",H0087 =  " & Decimal.Parse(H087.Text).ToString()
        ' Stamps the row with the new check value gupdchk(0). The same element is written by all
        ' five builders, so the tables share one stamp after a save.
        sSql = sSql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' TUKI is compared as a quoted string, while TCD and HCD are inserted unquoted as numbers.
        ' The same three-part key appears in every builder and in the cancel deletes.
        sSql = sSql & "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' The row matches only if its UPDCHK still equals the value expected for this table,
        ' gupdchk(1). If another save changed the stamp in between, the statement updates zero
        ' rows instead of overwriting that save. The trailing semicolon ends the statement.
        sSql = sSql & " AND UPDCHK = '" & gupdchk(1) & "';"
        Return sSql
    End Function

    ''' <summary>
    ''' Same pattern for HENKT122, using controls H311 to H397. The H033x group has no H0332. The
    ''' expected stamp is taken from gupdchk(2).
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim sSql As String = "UPDATE HENKT122 SET "
        sSql = sSql & " H0311 =  " & Decimal.Parse(H311.Text).ToString()
        sSql = sSql & ",H0312 =  " & Decimal.Parse(H312.Text).ToString()
        sSql = sSql & ",H0313 =  " & Decimal.Parse(H313.Text).ToString()
        sSql = sSql & ",H0314 =  " & Decimal.Parse(H314.Text).ToString()
        sSql = sSql & ",H0317 =  " & Decimal.Parse(H317.Text).ToString()
        sSql = sSql & ",H0321 =  " & Decimal.Parse(H321.Text).ToString()
        sSql = sSql & ",H0322 =  " & Decimal.Parse(H322.Text).ToString()
        sSql = sSql & ",H0323 =  " & Decimal.Parse(H323.Text).ToString()
        sSql = sSql & ",H0324 =  " & Decimal.Parse(H324.Text).ToString()
        sSql = sSql & ",H0327 =  " & Decimal.Parse(H327.Text).ToString()
        sSql = sSql & ",H0331 =  " & Decimal.Parse(H331.Text).ToString()
        sSql = sSql & ",H0333 =  " & Decimal.Parse(H333.Text).ToString()
        sSql = sSql & ",H0334 =  " & Decimal.Parse(H334.Text).ToString()
        sSql = sSql & ",H0337 =  " & Decimal.Parse(H337.Text).ToString()
        sSql = sSql & ",H0361 =  " & Decimal.Parse(H361.Text).ToString()
        sSql = sSql & ",H0362 =  " & Decimal.Parse(H362.Text).ToString()
        sSql = sSql & ",H0363 =  " & Decimal.Parse(H363.Text).ToString()
        sSql = sSql & ",H0364 =  " & Decimal.Parse(H364.Text).ToString()
        sSql = sSql & ",H0367 =  " & Decimal.Parse(H367.Text).ToString()
        sSql = sSql & ",H0381 =  " & Decimal.Parse(H381.Text).ToString()
        sSql = sSql & ",H0382 =  " & Decimal.Parse(H382.Text).ToString()
        sSql = sSql & ",H0383 =  " & Decimal.Parse(H383.Text).ToString()
        sSql = sSql & ",H0384 =  " & Decimal.Parse(H384.Text).ToString()
        sSql = sSql & ",H0387 =  " & Decimal.Parse(H387.Text).ToString()
        sSql = sSql & ",H0391 =  " & Decimal.Parse(H391.Text).ToString()
        sSql = sSql & ",H0392 =  " & Decimal.Parse(H392.Text).ToString()
        sSql = sSql & ",H0393 =  " & Decimal.Parse(H393.Text).ToString()
        sSql = sSql & ",H0394 =  " & Decimal.Parse(H394.Text).ToString()
        sSql = sSql & ",H0397 =  " & Decimal.Parse(H397.Text).ToString()
        sSql = sSql & ",UPDCHK = '" & gupdchk(0) & "'"
        sSql = sSql & "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        sSql = sSql & " AND UPDCHK = '" & gupdchk(2) & "';"
        Return sSql
    End Function

    ''' <summary>
    ''' Same pattern for HENKT123, using controls H401 to H487. The H042x group has no H0422, and
    ''' the expected stamp comes from gupdchk(3).
    ''' </summary>
    Private Function Sql_Update_Set_03() As String
        Dim sSql As String = "UPDATE HENKT123 SET "
        sSql = sSql & " H0401 =  " & Decimal.Parse(H401.Text).ToString()
        sSql = sSql & ",H0402 =  " & Decimal.Parse(H402.Text).ToString()
        sSql = sSql & ",H0403 =  " & Decimal.Parse(H403.Text).ToString()
        sSql = sSql & ",H0404 =  " & Decimal.Parse(H404.Text).ToString()
        sSql = sSql & ",H0407 =  " & Decimal.Parse(H407.Text).ToString()
        sSql = sSql & ",H0411 =  " & Decimal.Parse(H411.Text).ToString()
        sSql = sSql & ",H0412 =  " & Decimal.Parse(H412.Text).ToString()
        sSql = sSql & ",H0413 =  " & Decimal.Parse(H413.Text).ToString()
        sSql = sSql & ",H0414 =  " & Decimal.Parse(H414.Text).ToString()
        sSql = sSql & ",H0417 =  " & Decimal.Parse(H417.Text).ToString()
        sSql = sSql & ",H0421 =  " & Decimal.Parse(H421.Text).ToString()
        sSql = sSql & ",H0423 =  " & Decimal.Parse(H423.Text).ToString()
        sSql = sSql & ",H0424 =  " & Decimal.Parse(H424.Text).ToString()
        sSql = sSql & ",H0427 =  " & Decimal.Parse(H427.Text).ToString()
        sSql = sSql & ",H0451 =  " & Decimal.Parse(H451.Text).ToString()
        sSql = sSql & ",H0452 =  " & Decimal.Parse(H452.Text).ToString()
        sSql = sSql & ",H0453 =  " & Decimal.Parse(H453.Text).ToString()
        sSql = sSql & ",H0454 =  " & Decimal.Parse(H454.Text).ToString()
        sSql = sSql & ",H0457 =  " & Decimal.Parse(H457.Text).ToString()
        sSql = sSql & ",H0471 =  " & Decimal.Parse(H471.Text).ToString()
        sSql = sSql & ",H0472 =  " & Decimal.Parse(H472.Text).ToString()
        sSql = sSql & ",H0473 =  " & Decimal.Parse(H473.Text).ToString()
        sSql = sSql & ",H0474 =  " & Decimal.Parse(H474.Text).ToString()
        sSql = sSql & ",H0477 =  " & Decimal.Parse(H477.Text).ToString()
        sSql = sSql & ",H0481 =  " & Decimal.Parse(H481.Text).ToString()
        sSql = sSql & ",H0482 =  " & Decimal.Parse(H482.Text).ToString()
        sSql = sSql & ",H0483 =  " & Decimal.Parse(H483.Text).ToString()
        sSql = sSql & ",H0484 =  " & Decimal.Parse(H484.Text).ToString()
        sSql = sSql & ",H0487 =  " & Decimal.Parse(H487.Text).ToString()
        sSql = sSql & ",UPDCHK = '" & gupdchk(0) & "'"
        sSql = sSql & "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        sSql = sSql & " AND UPDCHK = '" & gupdchk(3) & "';"
        Return sSql
    End Function

    ''' <summary>
    ''' Same pattern for HENKT124, using controls H491 to H577. The H051x group has no H0512, and
    ''' the expected stamp comes from gupdchk(4).
    ''' </summary>
    Private Function Sql_Update_Set_04() As String
        Dim sSql As String = "UPDATE HENKT124 SET "
        sSql = sSql & " H0491 =  " & Decimal.Parse(H491.Text).ToString()
        sSql = sSql & ",H0492 =  " & Decimal.Parse(H492.Text).ToString()
        sSql = sSql & ",H0493 =  " & Decimal.Parse(H493.Text).ToString()
        sSql = sSql & ",H0494 =  " & Decimal.Parse(H494.Text).ToString()
        sSql = sSql & ",H0497 =  " & Decimal.Parse(H497.Text).ToString()
        sSql = sSql & ",H0501 =  " & Decimal.Parse(H501.Text).ToString()
        sSql = sSql & ",H0502 =  " & Decimal.Parse(H502.Text).ToString()
        sSql = sSql & ",H0503 =  " & Decimal.Parse(H503.Text).ToString()
        sSql = sSql & ",H0504 =  " & Decimal.Parse(H504.Text).ToString()
        sSql = sSql & ",H0507 =  " & Decimal.Parse(H507.Text).ToString()
        sSql = sSql & ",H0511 =  " & Decimal.Parse(H511.Text).ToString()
        sSql = sSql & ",H0513 =  " & Decimal.Parse(H513.Text).ToString()
        sSql = sSql & ",H0514 =  " & Decimal.Parse(H514.Text).ToString()
        sSql = sSql & ",H0517 =  " & Decimal.Parse(H517.Text).ToString()
        sSql = sSql & ",H0541 =  " & Decimal.Parse(H541.Text).ToString()
        sSql = sSql & ",H0542 =  " & Decimal.Parse(H542.Text).ToString()
        sSql = sSql & ",H0543 =  " & Decimal.Parse(H543.Text).ToString()
        sSql = sSql & ",H0544 =  " & Decimal.Parse(H544.Text).ToString()
        sSql = sSql & ",H0547 =  " & Decimal.Parse(H547.Text).ToString()
        sSql = sSql & ",H0561 =  " & Decimal.Parse(H561.Text).ToString()
        sSql = sSql & ",H0562 =  " & Decimal.Parse(H562.Text).ToString()
        sSql = sSql & ",H0563 =  " & Decimal.Parse(H563.Text).ToString()
        sSql = sSql & ",H0564 =  " & Decimal.Parse(H564.Text).ToString()
        sSql = sSql & ",H0567 =  " & Decimal.Parse(H567.Text).ToString()
        sSql = sSql & ",H0571 =  " & Decimal.Parse(H571.Text).ToString()
        sSql = sSql & ",H0572 =  " & Decimal.Parse(H572.Text).ToString()
        sSql = sSql & ",H0573 =  " & Decimal.Parse(H573.Text).ToString()
        sSql = sSql & ",H0574 =  " & Decimal.Parse(H574.Text).ToString()
        sSql = sSql & ",H0577 =  " & Decimal.Parse(H577.Text).ToString()
        sSql = sSql & ",UPDCHK = '" & gupdchk(0) & "'"
        sSql = sSql & "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        sSql = sSql & " AND UPDCHK = '" & gupdchk(4) & "';"
        Return sSql
    End Function

    ''' <summary>
    ''' Same pattern for HENKT125, with 50 columns that run H126x to H129x and then H100x to H105x.
    ''' Here each control name already has four digits and equals the column name, so H1261 feeds
    ''' H1261. The H102x group has no H1022, and the expected stamp comes from gupdchk(5).
    ''' </summary>
    Private Function Sql_Update_Set_05() As String
        Dim sSql As String = "UPDATE HENKT125 SET "
        sSql = sSql & " H1261 =  " & Decimal.Parse(H1261.Text).ToString()
        sSql = sSql & ",H1262 =  " & Decimal.Parse(H1262.Text).ToString()
        sSql = sSql & ",H1263 =  " & Decimal.Parse(H1263.Text).ToString()
        sSql = sSql & ",H1264 =  " & Decimal.Parse(H1264.Text).ToString()
        sSql = sSql & ",H1267 =  " & Decimal.Parse(H1267.Text).ToString()
        sSql = sSql & ",H1271 =  " & Decimal.Parse(H1271.Text).ToString()
        sSql = sSql & ",H1272 =  " & Decimal.Parse(H1272.Text).ToString()
        sSql = sSql & ",H1273 =  " & Decimal.Parse(H1273.Text).ToString()
        sSql = sSql & ",H1274 =  " & Decimal.Parse(H1274.Text).ToString()
        sSql = sSql & ",H1277 =  " & Decimal.Parse(H1277.Text).ToString()
        sSql = sSql & ",H1281 =  " & Decimal.Parse(H1281.Text).ToString()
        sSql = sSql & ",H1282 =  " & Decimal.Parse(H1282.Text).ToString()
        sSql = sSql & ",H1283 =  " & Decimal.Parse(H1283.Text).ToString()
        sSql = sSql & ",H1284 =  " & Decimal.Parse(H1284.Text).ToString()
        sSql = sSql & ",H1287 =  " & Decimal.Parse(H1287.Text).ToString()
        sSql = sSql & ",H1291 =  " & Decimal.Parse(H1291.Text).ToString()
        sSql = sSql & ",H1292 =  " & Decimal.Parse(H1292.Text).ToString()
        sSql = sSql & ",H1293 =  " & Decimal.Parse(H1293.Text).ToString()
        sSql = sSql & ",H1294 =  " & Decimal.Parse(H1294.Text).ToString()
        sSql = sSql & ",H1297 =  " & Decimal.Parse(H1297.Text).ToString()
        sSql = sSql & ",H1001 =  " & Decimal.Parse(H1001.Text).ToString()
        sSql = sSql & ",H1002 =  " & Decimal.Parse(H1002.Text).ToString()
        sSql = sSql & ",H1003 =  " & Decimal.Parse(H1003.Text).ToString()
        sSql = sSql & ",H1004 =  " & Decimal.Parse(H1004.Text).ToString()
        sSql = sSql & ",H1007 =  " & Decimal.Parse(H1007.Text).ToString()
        sSql = sSql & ",H1011 =  " & Decimal.Parse(H1011.Text).ToString()
        sSql = sSql & ",H1012 =  " & Decimal.Parse(H1012.Text).ToString()
        sSql = sSql & ",H1013 =  " & Decimal.Parse(H1013.Text).ToString()
        sSql = sSql & ",H1014 =  " & Decimal.Parse(H1014.Text).ToString()
        sSql = sSql & ",H1017 =  " & Decimal.Parse(H1017.Text).ToString()
        sSql = sSql & ",H1021 =  " & Decimal.Parse(H1021.Text).ToString()
        sSql = sSql & ",H1023 =  " & Decimal.Parse(H1023.Text).ToString()
        sSql = sSql & ",H1024 =  " & Decimal.Parse(H1024.Text).ToString()
        sSql = sSql & ",H1027 =  " & Decimal.Parse(H1027.Text).ToString()
        sSql = sSql & ",H1031 =  " & Decimal.Parse(H1031.Text).ToString()
        sSql = sSql & ",H1032 =  " & Decimal.Parse(H1032.Text).ToString()
        sSql = sSql & ",H1033 =  " & Decimal.Parse(H1033.Text).ToString()
        sSql = sSql & ",H1034 =  " & Decimal.Parse(H1034.Text).ToString()
        sSql = sSql & ",H1037 =  " & Decimal.Parse(H1037.Text).ToString()
        sSql = sSql & ",H1041 =  " & Decimal.Parse(H1041.Text).ToString()
        sSql = sSql & ",H1042 =  " & Decimal.Parse(H1042.Text).ToString()
        sSql = sSql & ",H1043 =  " & Decimal.Parse(H1043.Text).ToString()
        sSql = sSql & ",H1044 =  " & Decimal.Parse(H1044.Text).ToString()
        sSql = sSql & ",H1047 =  " & Decimal.Parse(H1047.Text).ToString()
        sSql = sSql & ",H1051 =  " & Decimal.Parse(H1051.Text).ToString()
        sSql = sSql & ",H1052 =  " & Decimal.Parse(H1052.Text).ToString()
        sSql = sSql & ",H1053 =  " & Decimal.Parse(H1053.Text).ToString()
        sSql = sSql & ",H1054 =  " & Decimal.Parse(H1054.Text).ToString()
        sSql = sSql & ",H1057 =  " & Decimal.Parse(H1057.Text).ToString()
        sSql = sSql & ",UPDCHK = '" & gupdchk(0) & "'"
        sSql = sSql & "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        sSql = sSql & " AND UPDCHK = '" & gupdchk(5) & "';"
        Return sSql
    End Function
#End Region

#Region "メニューバー関連処理"
#Region "MasterBaseのボタンクリックイベント"
    ''' <summary>
    ''' Check button. It runs only the validation and saves nothing, and unlike registration it is
    ''' not gated by Gamen_Check.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        'ﾁｪｯｸ処理を行う
        Call Data_Check()
        ' Runs after Data_Check on every click, whatever the check found.
        Call BkColorReset()
    End Sub

    ''' <summary>
    ''' Register button. Nothing is written unless Gamen_Check returns True. If Data_Update returns
    ''' False, the sub exits early, so 戻るボタン.OnClientClick keeps its value and the return button
    ''' still takes the cancel path.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        ' Emptying 戻るボタン.OnClientClick after a successful update is what tells 戻るボタン_Click that
        ' data was saved rather than abandoned.
        If Gamen_Check() = True Then
            '''''''''''''''''''''''''''''''''''''
            '更新処理（追加処理）
            '''''''''''''''''''''''''''''''''''''
            If Data_Update() = False Then Exit Sub
            '戻るボタンのOnClientClickをクリア
            戻るボタン.OnClientClick = ""
            'メニュー表示され登録ボタン空（背景色グレー）＞F2だとOnClientClickの"return confirm関数でキャンセルできない
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the calculation PDF in a separate browser window named 計算式表示 through a registered
    ''' startup script. The page itself does not change.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        'ｸﾘｯｸ時にPDFを開く
        Call Window_Open("PDF/HT012画51.pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' Return button. Its behaviour depends first on pm.gLock and then on whether
    ''' 戻るボタン.OnClientClick has been emptied by a successful registration.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        Dim idb As OdbcDbIf 'ODBCアクセス用
        Dim sSql As String
        Dim gc As GanClass 'UPDCHK取得クラス

        '呼び出し区分（0:一覧より、1:メニューより）
        Select Case pm.gLock
            ' When pm.gLock is 1, the sub redirects at once. Response.Redirect with one argument
            ' ends the response, so the logging and deletes below are skipped. Any other value
            ' falls through.
            Case 1
                'メニューから
                If gmenu = "" Then
                    ' An empty gmenu falls back to B1MENU11.aspx. The same rule is repeated at the
                    ' end of the sub.
                    Response.Redirect("B1MENU11.aspx")
                Else
                    Response.Redirect(gmenu)
                End If
        End Select

        ' An empty OnClientClick means 登録ボタン_Click completed a save during this page's life. A
        ' non-empty one means the user is leaving without registering.
        If 戻るボタン.OnClientClick = "" Then
            gc = New GanClass
            ' Called with the same three key values used in the SQL, and with 0 as the last
            ' argument. The log line follows it and is written with the non-cancel label.
            gc.HT画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            'ログの書き込み
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "入力処理　別添１－２（１）", "")
        Else
            idb = New OdbcDbIf
            ' Cancel path: one batch of five DELETE statements removes this key's row from every
            ' table the builders update. The semicolons let ExecuteSql5 receive them as a single
            ' string.
            sSql = "Delete From HENKT12 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql = sSql & "Delete From HENKT122 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql = sSql & "Delete From HENKT123 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql = sSql & "Delete From HENKT124 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql = sSql & "Delete From HENKT125 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The deletes run only when pm.gB22 is 0. The cancellation log entry below is written
            ' in either case.
            If pm.gB22 = 0 Then
                idb.Connect("kokuho", "kokuho", "kokuho", -1)
                ' The Finally block disconnects and disposes the connection even if the batch
                ' throws. The exception still propagates, so the log and redirect are then
                ' skipped.
                Try
                    idb.ExecuteSql5(sSql, -1)
                Finally
                    idb.Disconnect()
                    idb.Dispose()
                End Try
            End If
            'ログの書き込み
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "入力処理　別添１－２（１）（キャンセル）", "")
        End If

        ' Final redirect for every path not already redirected by the pm.gLock check. Exit Sub is
        ' reached only if the redirect does not end the response.
        If gmenu = "" Then
            Response.Redirect("B1MENU11.aspx")
            Exit Sub
        End If
        Response.Redirect(gmenu)

    End Sub

#End Region
#End Region


#Region "ユーザー定義関数(共通)"
    ''' <summary>
    ''' Opens pName in a new browser window after the page loads, by registering a window.open
    ''' startup script. pTitle is the window name, so a second call with the same name reuses that
    ''' window rather than opening another.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' Random(99999) yields 0 to 99998, and the value is formatted to five digits, so 42
        ' becomes Key00042. A different key on each call keeps RegisterStartupScript from
        ' discarding a second script in the same request, because it registers a given type and
        ' key only once.
        Dim num As Integer = New System.Random().Next(99999)
        Dim sScript As String
        sScript = "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "'," & "'scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & num.ToString("00000"), sScript)
    End Sub


    ''' <summary>
    ''' Shows a browser alert with pMsg1 on the first line and pMsg2 on the second. For example,
    ''' 登録ボタン_Click produces "データ登録", then "入力したデータを登録しました。".
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        'ポップアップ上でのみ改行
        pMsg2 = pMsg2.Replace(Chr(13), "").Replace(Chr(10), "").Replace("'", "").Replace(Chr(34), "")
        ' The \n is left as written in the string so that JavaScript turns it into the line break.
        ' The key Mess1 is fixed, so only the first JMsgBox call in a request registers an alert,
        ' and later calls in the same request are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

#End Region

End Class
