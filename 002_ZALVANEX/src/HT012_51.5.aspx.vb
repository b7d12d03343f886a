' Validates the edited insurer data on the page and builds the query that loads it. Data_Check
' copies the page's key fields (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ, gdiv) into a
' ClsCheckB1 checker and runs its checks. It then queries the HJERR table once per error code, and
' for each hit it marks a label, counts the error and paints the matching text box red. Finally it
' stores pm in session and opens the error print window. Sql_Select_Set reads the same key fields,
' so they must be set before either method runs.
Imports System.Web.UI.WebControls

Partial Public Class HT012画51
    Inherits System.Web.UI.Page

    '----------　各画面毎に設定する項目　ここから　----------

    Private Function Data_Check() As Boolean
        ' Earlier red highlighting is cleared first, so only fields that fail on this run end up
        ' red.
        BkColorReset() 'カラーを復元
        ' The result becomes True whenever the checks run to the end, even if errors were counted;
        ' it stays False only when an exception is caught.
        Data_Check = False 'エラーあり
        ' The checker is opened here and closed in the Finally block, so it is released on both
        ' the normal path and the exception path.
        Dim cst10 As New ClsCheckB1()
        cst10.Open()

        ' The checker receives the same year-month and code values that Sql_Select_Set uses in its
        ' WHERE clause.
        cst10.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cst10.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cst10.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cst10.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ

        cst10.gdiv = gdiv           'GDIV

        ' tbox keeps the first failing text box in check order: each block assigns it only while
        ' it is still Nothing, so later failures never replace it.
        Dim tbox As TextBox = Nothing
        ' エラー数 counts error codes that have at least one '×' row, not the number of rows; at most
        ' 15 codes are checked.
        Dim エラー数 As Integer = 0
        Try

            エラー数 = 0
            ' Every marker label is blanked before the lookups, so a field that passes this time
            ' shows no "ERR" left over from an earlier run.
            H11MK.Text = ""
            H12MK.Text = ""
            H14MK.Text = ""
            H1001MK.Text = ""
            H1002MK.Text = ""
            H1004MK.Text = ""
            H311MK.Text = ""
            H312MK.Text = ""
            H314MK.Text = ""
            H401MK.Text = ""
            H402MK.Text = ""
            H404MK.Text = ""
            H491MK.Text = ""
            H492MK.Text = ""
            H494MK.Text = ""

            tbox = Nothing

            ' The three checker calls must run before any Exist lookup below, because those
            ' lookups read the HJERR table and see whatever these calls leave in it.
            cst10.HJERRW削()

            cst10.HT012CHK31(0)    '保険者編集チェック処理へ
            cst10.HJERR作(20)               '項目定義したチェックでエラー処理

            '1出力
            '行番号1=HJERR111
            If cst10.Exist(1, "EHB1221", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' Each block follows the same pattern: if any HJERR row with this ERRCD has 正誤 =
                ' '×', the marker shows "ERR" and the count goes up by one. For example, if only
                ' EHB1222 and EHB1223 have such rows, the count is 2, H012 turns red and becomes
                ' tbox, and H14MK shows "ERR".
                H11MK.Text = "ERR"
                エラー数 += 1
                If tbox Is Nothing = True Then
                    tbox = H011
                End If
                ' The failing input is painted red; BkColorReset at the start of the next check is
                ' what clears it again.
                H011.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cst10.Exist(1, "EHB1222", "HJERR", "ERRCD", "正誤 = '×' ") = True Then '１件でもあればエラー
                H12MK.Text = "ERR"
                エラー数 += 1
                If tbox Is Nothing = True Then
                    tbox = H012
                End If
                H012.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cst10.Exist(1, "EHB1223", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' The third code in each group of three (EHB1223, 1243, 1228, 1233, 1238) only
                ' sets its marker and the count; no text box is coloured or chosen as tbox.
                H14MK.Text = "ERR"
                エラー数 += 1
            End If

            If cst10.Exist(1, "EHB1241", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' The same three-code pattern repeats for the H1001/H1002/H1004 group, with codes
                ' EHB1241 to EHB1243.
                H1001MK.Text = "ERR"
                エラー数 += 1
                If tbox Is Nothing = True Then
                    tbox = H1001
                End If
                H1001.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cst10.Exist(1, "EHB1242", "HJERR", "ERRCD", "正誤 = '×' ") = True Then '１件でもあればエラー
                H1002MK.Text = "ERR"
                エラー数 += 1
                If tbox Is Nothing = True Then
                    tbox = H1002
                End If
                H1002.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cst10.Exist(1, "EHB1243", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                H1004MK.Text = "ERR"
                エラー数 += 1
            End If

            If cst10.Exist(1, "EHB1226", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' Group H311/H312/H314 uses codes EHB1226 to EHB1228.
                H311MK.Text = "ERR"
                エラー数 += 1
                If tbox Is Nothing = True Then
                    tbox = H311
                End If
                H311.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cst10.Exist(1, "EHB1227", "HJERR", "ERRCD", "正誤 = '×' ") = True Then '１件でもあればエラー
                H312MK.Text = "ERR"
                エラー数 += 1
                If tbox Is Nothing = True Then
                    tbox = H312
                End If
                H312.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cst10.Exist(1, "EHB1228", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                H314MK.Text = "ERR"
                エラー数 += 1
            End If

            If cst10.Exist(1, "EHB1231", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' Group H401/H402/H404 uses codes EHB1231 to EHB1233.
                H401MK.Text = "ERR"
                エラー数 += 1
                If tbox Is Nothing = True Then
                    tbox = H401
                End If
                H401.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cst10.Exist(1, "EHB1232", "HJERR", "ERRCD", "正誤 = '×' ") = True Then '１件でもあればエラー
                H402MK.Text = "ERR"
                エラー数 += 1
                If tbox Is Nothing = True Then
                    tbox = H402
                End If
                H402.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cst10.Exist(1, "EHB1233", "HJERR", "ERRCD", "正誤 = '×' ") = True Then '１件でもあればエラー
                H404MK.Text = "ERR"
                エラー数 += 1
            End If

            If cst10.Exist(1, "EHB1236", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' Group H491/H492/H494 uses codes EHB1236 to EHB1238.
                H491MK.Text = "ERR"
                エラー数 += 1
                If tbox Is Nothing = True Then
                    tbox = H491
                End If
                H491.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cst10.Exist(1, "EHB1237", "HJERR", "ERRCD", "正誤 = '×' ") = True Then '１件でもあればエラー
                H492MK.Text = "ERR"
                エラー数 += 1
                If tbox Is Nothing = True Then
                    tbox = H492
                End If
                H492.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If
            If cst10.Exist(1, "EHB1238", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                H494MK.Text = "ERR"
                エラー数 += 1
            End If

            エラー表示.Visible = True
            Me.エラー数.Text = エラー数
            ' pm is updated and written to Session("Param") before GPRINT.aspx is opened with
            ' P=ERR3, so the session holds the new value when that page is requested.
            pm.gikbn1 = 1   'ギロック区分
            Session("Param") = pm
            ' The print window opens on every successful run, including runs with zero errors.
            Window_Open("GPRINT.aspx?P=ERR3", "エラー印刷")

            エラー表示.Text = "エラー　" + エラー数.ToString("#0") + " 件"
            '*************************************
            Data_Check = True
        Catch ex As Exception
            ' On failure the message is shown and the colours are reset, so any fields already
            ' painted red before the exception are cleared; the function returns False.
            JMsgBox("Data_Check", ex.Message)
            BkColorReset() 'カラーを復元
        Finally
            ' Close runs on both the success and the exception paths, pairing with the Open above.
            cst10.Close()
        End Try
    End Function
    ''' <summary>
    ''' SQLSelect文字列作成関数
    ''' </summary>
    Private Function Sql_Select_Set() As String
        ' Builds one SELECT across five tables. Each column gets an alias with its table prefix
        ' (for example tb3_H0407), so same-named columns such as UPDCHK remain distinct in the
        ' result set.
        Dim str As String = ""
        str = "select "
        str += " tb1.TUKI as tb1_TUKI"
        str += ",tb1.DIV as tb1_DIV"
        str += ",tb1.TCD as tb1_TCD"
        str += ",tb1.HCD as tb1_HCD"
        str += ",tb1.H0017 as tb1_H0017"
        str += ",tb1.H0013 as tb1_H0013"
        str += ",tb1.H0012 as tb1_H0012"
        str += ",tb1.H0011 as tb1_H0011"
        str += ",tb1.H0021 as tb1_H0021"
        str += ",tb1.H0031 as tb1_H0031"
        str += ",tb1.H0041 as tb1_H0041"
        str += ",tb1.H0071 as tb1_H0071"
        str += ",tb1.H0023 as tb1_H0023"
        str += ",tb1.H0027 as tb1_H0027"
        str += ",tb1.H0032 as tb1_H0032"
        str += ",tb1.H0033 as tb1_H0033"
        str += ",tb1.H0037 as tb1_H0037"
        str += ",tb1.H0042 as tb1_H0042"
        str += ",tb1.H0043 as tb1_H0043"
        str += ",tb1.H0047 as tb1_H0047"
        str += ",tb1.H0072 as tb1_H0072"
        str += ",tb1.H0073 as tb1_H0073"
        str += ",tb1.H0077 as tb1_H0077"
        str += ",tb1.H0301 as tb1_H0301"
        str += ",tb1.H0302 as tb1_H0302"
        str += ",tb1.H0303 as tb1_H0303"
        str += ",tb1.H0307 as tb1_H0307"
        str += ",tb1.H0014 as tb1_H0014"
        str += ",tb1.H0304 as tb1_H0304"
        str += ",tb1.H0024 as tb1_H0024"
        str += ",tb1.H0034 as tb1_H0034"
        str += ",tb1.H0044 as tb1_H0044"
        str += ",tb1.H0051 as tb1_H0051"
        str += ",tb1.H0052 as tb1_H0052"
        str += ",tb1.H0053 as tb1_H0053"
        str += ",tb1.H0054 as tb1_H0054"
        str += ",tb1.H0057 as tb1_H0057"
        str += ",tb1.H0074 as tb1_H0074"
        str += ",tb1.H0081 as tb1_H0081"
        str += ",tb1.H0082 as tb1_H0082"
        str += ",tb1.H0083 as tb1_H0083"
        str += ",tb1.H0084 as tb1_H0084"
        str += ",tb1.H0087 as tb1_H0087"
        ' The tb2 to tb5 column blocks each come from one joined table. Any column added here
        ' needs the matching alias wherever the result is read.
        str += ",tb2.H0317 as tb2_H0317"
        str += ",tb2.H0313 as tb2_H0313"
        str += ",tb2.H0312 as tb2_H0312"
        str += ",tb2.H0311 as tb2_H0311"
        str += ",tb2.H0331 as tb2_H0331"
        str += ",tb2.H0361 as tb2_H0361"
        str += ",tb2.H0381 as tb2_H0381"
        str += ",tb2.H0333 as tb2_H0333"
        str += ",tb2.H0337 as tb2_H0337"
        str += ",tb2.H0362 as tb2_H0362"
        str += ",tb2.H0363 as tb2_H0363"
        str += ",tb2.H0367 as tb2_H0367"
        str += ",tb2.H0382 as tb2_H0382"
        str += ",tb2.H0383 as tb2_H0383"
        str += ",tb2.H0387 as tb2_H0387"
        str += ",tb2.H0321 as tb2_H0321"
        str += ",tb2.H0322 as tb2_H0322"
        str += ",tb2.H0323 as tb2_H0323"
        str += ",tb2.H0327 as tb2_H0327"
        str += ",tb2.H0314 as tb2_H0314"
        str += ",tb2.H0324 as tb2_H0324"
        str += ",tb2.H0334 as tb2_H0334"
        str += ",tb2.H0364 as tb2_H0364"
        str += ",tb2.H0384 as tb2_H0384"
        str += ",tb2.H0391 as tb2_H0391"
        str += ",tb2.H0392 as tb2_H0392"
        str += ",tb2.H0393 as tb2_H0393"
        str += ",tb2.H0394 as tb2_H0394"
        str += ",tb2.H0397 as tb2_H0397"
        str += ",tb3.H0407 as tb3_H0407"
        str += ",tb3.H0403 as tb3_H0403"
        str += ",tb3.H0402 as tb3_H0402"
        str += ",tb3.H0401 as tb3_H0401"
        str += ",tb3.H0421 as tb3_H0421"
        str += ",tb3.H0451 as tb3_H0451"
        str += ",tb3.H0471 as tb3_H0471"
        str += ",tb3.H0423 as tb3_H0423"
        str += ",tb3.H0427 as tb3_H0427"
        str += ",tb3.H0452 as tb3_H0452"
        str += ",tb3.H0453 as tb3_H0453"
        str += ",tb3.H0457 as tb3_H0457"
        str += ",tb3.H0472 as tb3_H0472"
        str += ",tb3.H0473 as tb3_H0473"
        str += ",tb3.H0477 as tb3_H0477"
        str += ",tb3.H0411 as tb3_H0411"
        str += ",tb3.H0412 as tb3_H0412"
        str += ",tb3.H0413 as tb3_H0413"
        str += ",tb3.H0417 as tb3_H0417"
        str += ",tb3.H0404 as tb3_H0404"
        str += ",tb3.H0414 as tb3_H0414"
        str += ",tb3.H0424 as tb3_H0424"
        str += ",tb3.H0454 as tb3_H0454"
        str += ",tb3.H0474 as tb3_H0474"
        str += ",tb3.H0481 as tb3_H0481"
        str += ",tb3.H0482 as tb3_H0482"
        str += ",tb3.H0483 as tb3_H0483"
        str += ",tb3.H0484 as tb3_H0484"
        str += ",tb3.H0487 as tb3_H0487"
        str += ",tb4.H0497 as tb4_H0497"
        str += ",tb4.H0493 as tb4_H0493"
        str += ",tb4.H0492 as tb4_H0492"
        str += ",tb4.H0491 as tb4_H0491"
        str += ",tb4.H0511 as tb4_H0511"
        str += ",tb4.H0541 as tb4_H0541"
        str += ",tb4.H0561 as tb4_H0561"
        str += ",tb4.H0513 as tb4_H0513"
        str += ",tb4.H0517 as tb4_H0517"
        str += ",tb4.H0542 as tb4_H0542"
        str += ",tb4.H0543 as tb4_H0543"
        str += ",tb4.H0547 as tb4_H0547"
        str += ",tb4.H0562 as tb4_H0562"
        str += ",tb4.H0563 as tb4_H0563"
        str += ",tb4.H0567 as tb4_H0567"
        str += ",tb4.H0501 as tb4_H0501"
        str += ",tb4.H0502 as tb4_H0502"
        str += ",tb4.H0503 as tb4_H0503"
        str += ",tb4.H0507 as tb4_H0507"
        str += ",tb4.H0494 as tb4_H0494"
        str += ",tb4.H0504 as tb4_H0504"
        str += ",tb4.H0514 as tb4_H0514"
        str += ",tb4.H0544 as tb4_H0544"
        str += ",tb4.H0564 as tb4_H0564"
        str += ",tb4.H0571 as tb4_H0571"
        str += ",tb4.H0572 as tb4_H0572"
        str += ",tb4.H0573 as tb4_H0573"
        str += ",tb4.H0574 as tb4_H0574"
        str += ",tb4.H0577 as tb4_H0577"
        str += ",tb5.H1261 as tb5_H1261"
        str += ",tb5.H1262 as tb5_H1262"
        str += ",tb5.H1263 as tb5_H1263"
        str += ",tb5.H1267 as tb5_H1267"
        str += ",tb5.H1271 as tb5_H1271"
        str += ",tb5.H1272 as tb5_H1272"
        str += ",tb5.H1273 as tb5_H1273"
        str += ",tb5.H1277 as tb5_H1277"
        str += ",tb5.H1281 as tb5_H1281"
        str += ",tb5.H1282 as tb5_H1282"
        str += ",tb5.H1283 as tb5_H1283"
        str += ",tb5.H1287 as tb5_H1287"
        str += ",tb5.H1291 as tb5_H1291"
        str += ",tb5.H1292 as tb5_H1292"
        str += ",tb5.H1293 as tb5_H1293"
        str += ",tb5.H1297 as tb5_H1297"
        str += ",tb5.H1001 as tb5_H1001"
        str += ",tb5.H1002 as tb5_H1002"
        str += ",tb5.H1003 as tb5_H1003"
        str += ",tb5.H1007 as tb5_H1007"
        str += ",tb5.H1011 as tb5_H1011"
        str += ",tb5.H1012 as tb5_H1012"
        str += ",tb5.H1013 as tb5_H1013"
        str += ",tb5.H1017 as tb5_H1017"
        str += ",tb5.H1021 as tb5_H1021"
        str += ",tb5.H1023 as tb5_H1023"
        str += ",tb5.H1027 as tb5_H1027"
        str += ",tb5.H1031 as tb5_H1031"
        str += ",tb5.H1032 as tb5_H1032"
        str += ",tb5.H1033 as tb5_H1033"
        str += ",tb5.H1037 as tb5_H1037"
        str += ",tb5.H1041 as tb5_H1041"
        str += ",tb5.H1042 as tb5_H1042"
        str += ",tb5.H1043 as tb5_H1043"
        str += ",tb5.H1047 as tb5_H1047"
        str += ",tb5.H1264 as tb5_H1264"
        str += ",tb5.H1274 as tb5_H1274"
        str += ",tb5.H1284 as tb5_H1284"
        str += ",tb5.H1294 as tb5_H1294"
        str += ",tb5.H1004 as tb5_H1004"
        str += ",tb5.H1014 as tb5_H1014"
        str += ",tb5.H1024 as tb5_H1024"
        str += ",tb5.H1034 as tb5_H1034"
        str += ",tb5.H1044 as tb5_H1044"
        str += ",tb5.H1051 as tb5_H1051"
        str += ",tb5.H1052 as tb5_H1052"
        str += ",tb5.H1053 as tb5_H1053"
        str += ",tb5.H1054 as tb5_H1054"
        str += ",tb5.H1057 as tb5_H1057"
        ' UPDCHK is selected from all five tables separately, giving one value per table for the
        ' loaded key.
        str += ",tb1.UPDCHK as tb1_UPDCHK"
        str += ",tb2.UPDCHK as tb2_UPDCHK"
        str += ",tb3.UPDCHK as tb3_UPDCHK"
        str += ",tb4.UPDCHK as tb4_UPDCHK"
        str += ",tb5.UPDCHK as tb5_UPDCHK"
        ' HENKT12 is the base table; the four others are attached to it by inner joins.
        str += " from HENKT12 as tb1"
        ' Inner joins on TUKI, TCD and HCD mean a row is returned only if all five tables hold a
        ' row with that key. If any one table is missing it, the result is empty.
        str += " inner join HENKT122 as tb2 on tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        str += " inner join HENKT123 as tb3 on tb1.TUKI =  tb3.TUKI and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        str += " inner join HENKT124 as tb4 on tb1.TUKI =  tb4.TUKI and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        str += " inner join HENKT125 as tb5 on tb1.TUKI =  tb5.TUKI and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        ' TUKI is compared as quoted text, while TCD and HCD are inserted unquoted via ToString.
        ' For example, year-month "X" with codes 13 and 100 gives "where tb1.TUKI = 'X' and
        ' tb1.TCD = 13 and tb1.HCD = 100;". Chr(32) supplies the separating spaces.
        str += "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'" & Chr(32)
        str += "  and" & Chr(32)
        str += "  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & Chr(32)
        str += "  and" & Chr(32)
        str += "  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The statement ends with a semicolon, so the returned string is one complete statement.
        str += ";"
        Return str
    End Function
End Class
