' Builds SQL text that writes this form's numeric inputs into two tables, JB05001 and JB050012,
' for the row selected by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and DIV = 5. Each statement also stores a new
' UPDCHK stamp, but only where the row still holds an expected old stamp. The register handler
' runs Gamen_Check and then Data_Update, and stops at the first False. On success it clears
' 戻るボタン.OnClientClick, and the back handler later reads that as the sign that data was saved,
' which decides whether it calls JSK画 and which log text it writes. Helper routines register
' client script to open a window or show an alert.
Partial Public Class JB525画
    Inherits System.Web.UI.Page
#Region " 変数定義 "
#End Region

#Region " コントロール "
#End Region

#Region " データ項目作成処理 "
    ''' <summary>
    ''' Returns the UPDATE statement for JB05001 without running it. Every numeric box goes through
    ''' Decimal.Parse, so an empty or non-numeric entry throws FormatException and no SQL is
    ''' returned.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim sql_строка As String

        sql_строка = "UPDATE JB05001 SET "
        ' An empty NENDO box becomes SQL null. Otherwise single quotes are doubled inside the
        ' quoted literal, so AB'C is written as 'AB''C'.
        sql_строка += " NENDO = " & IIf(NENDO.Text = "", "null", ("'" & NENDO.Text.Replace("'", "''") & "'"))
        ' Decimal.Parse with its default number style accepts surrounding spaces and group
        ' separators, and ToString writes the value back without them, so " 1,200 " becomes 1200.
        ' The columns assigned here skip the numbers ending in 0, 4 and 8, so those columns keep
        ' their stored values.
        sql_строка += ",JB1011 =  " & Decimal.Parse(JB1011.Text).ToString()
        sql_строка += ",JB1012 =  " & Decimal.Parse(JB1012.Text).ToString()
        sql_строка += ",JB1013 =  " & Decimal.Parse(JB1013.Text).ToString()
        sql_строка += ",JB1015 =  " & Decimal.Parse(JB1015.Text).ToString()
        sql_строка += ",JB1016 =  " & Decimal.Parse(JB1016.Text).ToString()
        sql_строка += ",JB1017 =  " & Decimal.Parse(JB1017.Text).ToString()
        sql_строка += ",JB1019 =  " & Decimal.Parse(JB1019.Text).ToString()
        sql_строка += ",JB1021 =  " & Decimal.Parse(JB1021.Text).ToString()
        sql_строка += ",JB1022 =  " & Decimal.Parse(JB1022.Text).ToString()
        sql_строка += ",JB1023 =  " & Decimal.Parse(JB1023.Text).ToString()
        sql_строка += ",JB1025 =  " & Decimal.Parse(JB1025.Text).ToString()
        sql_строка += ",JB1026 =  " & Decimal.Parse(JB1026.Text).ToString()
        sql_строка += ",JB1027 =  " & Decimal.Parse(JB1027.Text).ToString()
        sql_строка += ",JB1029 =  " & Decimal.Parse(JB1029.Text).ToString()
        sql_строка += ",JB1031 =  " & Decimal.Parse(JB1031.Text).ToString()
        sql_строка += ",JB1032 =  " & Decimal.Parse(JB1032.Text).ToString()
        sql_строка += ",JB1033 =  " & Decimal.Parse(JB1033.Text).ToString()
        sql_строка += ",JB1035 =  " & Decimal.Parse(JB1035.Text).ToString()
        sql_строка += ",JB1036 =  " & Decimal.Parse(JB1036.Text).ToString()
        sql_строка += ",JB1037 =  " & Decimal.Parse(JB1037.Text).ToString()
        sql_строка += ",JB1039 =  " & Decimal.Parse(JB1039.Text).ToString()
        sql_строка += ",JB1041 =  " & Decimal.Parse(JB1041.Text).ToString()
        sql_строка += ",JB1042 =  " & Decimal.Parse(JB1042.Text).ToString()
        sql_строка += ",JB1043 =  " & Decimal.Parse(JB1043.Text).ToString()
        sql_строка += ",JB1045 =  " & Decimal.Parse(JB1045.Text).ToString()
        sql_строка += ",JB1046 =  " & Decimal.Parse(JB1046.Text).ToString()
        sql_строка += ",JB1047 =  " & Decimal.Parse(JB1047.Text).ToString()
        sql_строка += ",JB1049 =  " & Decimal.Parse(JB1049.Text).ToString()
        sql_строка += ",JB1051 =  " & Decimal.Parse(JB1051.Text).ToString()
        sql_строка += ",JB1052 =  " & Decimal.Parse(JB1052.Text).ToString()
        sql_строка += ",JB1053 =  " & Decimal.Parse(JB1053.Text).ToString()
        sql_строка += ",JB1055 =  " & Decimal.Parse(JB1055.Text).ToString()
        sql_строка += ",JB1056 =  " & Decimal.Parse(JB1056.Text).ToString()
        sql_строка += ",JB1057 =  " & Decimal.Parse(JB1057.Text).ToString()
        sql_строка += ",JB1059 =  " & Decimal.Parse(JB1059.Text).ToString()
        sql_строка += ",JB1061 =  " & Decimal.Parse(JB1061.Text).ToString()
        sql_строка += ",JB1062 =  " & Decimal.Parse(JB1062.Text).ToString()
        sql_строка += ",JB1063 =  " & Decimal.Parse(JB1063.Text).ToString()
        sql_строка += ",JB1065 =  " & Decimal.Parse(JB1065.Text).ToString()
        sql_строка += ",JB1066 =  " & Decimal.Parse(JB1066.Text).ToString()
        sql_строка += ",JB1067 =  " & Decimal.Parse(JB1067.Text).ToString()
        sql_строка += ",JB1069 =  " & Decimal.Parse(JB1069.Text).ToString()
        sql_строка += ",JB1071 =  " & Decimal.Parse(JB1071.Text).ToString()
        sql_строка += ",JB1072 =  " & Decimal.Parse(JB1072.Text).ToString()
        sql_строка += ",JB1073 =  " & Decimal.Parse(JB1073.Text).ToString()
        sql_строка += ",JB1075 =  " & Decimal.Parse(JB1075.Text).ToString()
        sql_строка += ",JB1076 =  " & Decimal.Parse(JB1076.Text).ToString()
        sql_строка += ",JB1077 =  " & Decimal.Parse(JB1077.Text).ToString()
        sql_строка += ",JB1079 =  " & Decimal.Parse(JB1079.Text).ToString()
        sql_строка += ",JB1081 =  " & Decimal.Parse(JB1081.Text).ToString()
        sql_строка += ",JB1082 =  " & Decimal.Parse(JB1082.Text).ToString()
        sql_строка += ",JB1083 =  " & Decimal.Parse(JB1083.Text).ToString()
        sql_строка += ",JB1085 =  " & Decimal.Parse(JB1085.Text).ToString()
        sql_строка += ",JB1086 =  " & Decimal.Parse(JB1086.Text).ToString()
        sql_строка += ",JB1087 =  " & Decimal.Parse(JB1087.Text).ToString()
        sql_строка += ",JB1089 =  " & Decimal.Parse(JB1089.Text).ToString()
        sql_строка += ",JB1091 =  " & Decimal.Parse(JB1091.Text).ToString()
        sql_строка += ",JB1092 =  " & Decimal.Parse(JB1092.Text).ToString()
        sql_строка += ",JB1093 =  " & Decimal.Parse(JB1093.Text).ToString()
        sql_строка += ",JB1095 =  " & Decimal.Parse(JB1095.Text).ToString()
        sql_строка += ",JB1096 =  " & Decimal.Parse(JB1096.Text).ToString()
        sql_строка += ",JB1097 =  " & Decimal.Parse(JB1097.Text).ToString()
        sql_строка += ",JB1099 =  " & Decimal.Parse(JB1099.Text).ToString()
        sql_строка += ",JB1101 =  " & Decimal.Parse(JB1101.Text).ToString()
        sql_строка += ",JB1102 =  " & Decimal.Parse(JB1102.Text).ToString()
        sql_строка += ",JB1103 =  " & Decimal.Parse(JB1103.Text).ToString()
        sql_строка += ",JB1105 =  " & Decimal.Parse(JB1105.Text).ToString()
        sql_строка += ",JB1106 =  " & Decimal.Parse(JB1106.Text).ToString()
        sql_строка += ",JB1107 =  " & Decimal.Parse(JB1107.Text).ToString()
        sql_строка += ",JB1109 =  " & Decimal.Parse(JB1109.Text).ToString()
        ' TCD is rewritten from the text box, while the WHERE clause matches on gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. If
        ' the two differ, the row's TCD changes.
        sql_строка += ",TCD =  " & Decimal.Parse(TCD.Text).ToString()
        ' The new stamp gupdchk(0) is written, and the WHERE clause below requires the old stamp
        ' gupdchk(1). If another update has changed UPDCHK since then, the statement matches zero
        ' rows.
        sql_строка += ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as a quoted literal, TCD as an unquoted number, and DIV is fixed at 5.
        ' The key uses gﾈﾝﾄﾞ, not the NENDO box assigned above.
        sql_строка += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and   DIV = 5"
        sql_строка += " AND UPDCHK = '" & gupdchk(1) & "';"

        Return sql_строка
    End Function

    ''' <summary>
    ''' Builds the matching UPDATE for JB050012. It uses the same key and the same new stamp
    ''' gupdchk(0), but checks the row against gupdchk(2), so each table is compared with its own
    ''' expected stamp. NENDO and TCD are not assigned here.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim sql_строка As String

        sql_строка = "UPDATE JB050012 SET "
        sql_строка += " JB1111 =  " & Decimal.Parse(JB1111.Text).ToString()
        sql_строка += ",JB1112 =  " & Decimal.Parse(JB1112.Text).ToString()
        sql_строка += ",JB1113 =  " & Decimal.Parse(JB1113.Text).ToString()
        sql_строка += ",JB1115 =  " & Decimal.Parse(JB1115.Text).ToString()
        sql_строка += ",JB1116 =  " & Decimal.Parse(JB1116.Text).ToString()
        sql_строка += ",JB1117 =  " & Decimal.Parse(JB1117.Text).ToString()
        sql_строка += ",JB1119 =  " & Decimal.Parse(JB1119.Text).ToString()
        sql_строка += ",JB1122 =  " & Decimal.Parse(JB1122.Text).ToString()
        sql_строка += ",JB1123 =  " & Decimal.Parse(JB1123.Text).ToString()
        sql_строка += ",JB1125 =  " & Decimal.Parse(JB1125.Text).ToString()
        sql_строка += ",JB1126 =  " & Decimal.Parse(JB1126.Text).ToString()
        sql_строка += ",JB1127 =  " & Decimal.Parse(JB1127.Text).ToString()
        sql_строка += ",JB1129 =  " & Decimal.Parse(JB1129.Text).ToString()
        ' JB1121 is listed after JB1129, which has no effect because the order of SET items does
        ' not matter. After JB1179 the columns jump to JB1281.
        sql_строка += ",JB1121 =  " & Decimal.Parse(JB1121.Text).ToString()
        sql_строка += ",JB1131 =  " & Decimal.Parse(JB1131.Text).ToString()
        sql_строка += ",JB1132 =  " & Decimal.Parse(JB1132.Text).ToString()
        sql_строка += ",JB1133 =  " & Decimal.Parse(JB1133.Text).ToString()
        sql_строка += ",JB1135 =  " & Decimal.Parse(JB1135.Text).ToString()
        sql_строка += ",JB1136 =  " & Decimal.Parse(JB1136.Text).ToString()
        sql_строка += ",JB1137 =  " & Decimal.Parse(JB1137.Text).ToString()
        sql_строка += ",JB1139 =  " & Decimal.Parse(JB1139.Text).ToString()
        sql_строка += ",JB1141 =  " & Decimal.Parse(JB1141.Text).ToString()
        sql_строка += ",JB1142 =  " & Decimal.Parse(JB1142.Text).ToString()
        sql_строка += ",JB1143 =  " & Decimal.Parse(JB1143.Text).ToString()
        sql_строка += ",JB1145 =  " & Decimal.Parse(JB1145.Text).ToString()
        sql_строка += ",JB1146 =  " & Decimal.Parse(JB1146.Text).ToString()
        sql_строка += ",JB1147 =  " & Decimal.Parse(JB1147.Text).ToString()
        sql_строка += ",JB1149 =  " & Decimal.Parse(JB1149.Text).ToString()
        sql_строка += ",JB1151 =  " & Decimal.Parse(JB1151.Text).ToString()
        sql_строка += ",JB1152 =  " & Decimal.Parse(JB1152.Text).ToString()
        sql_строка += ",JB1153 =  " & Decimal.Parse(JB1153.Text).ToString()
        sql_строка += ",JB1155 =  " & Decimal.Parse(JB1155.Text).ToString()
        sql_строка += ",JB1156 =  " & Decimal.Parse(JB1156.Text).ToString()
        sql_строка += ",JB1157 =  " & Decimal.Parse(JB1157.Text).ToString()
        sql_строка += ",JB1159 =  " & Decimal.Parse(JB1159.Text).ToString()
        sql_строка += ",JB1161 =  " & Decimal.Parse(JB1161.Text).ToString()
        sql_строка += ",JB1162 =  " & Decimal.Parse(JB1162.Text).ToString()
        sql_строка += ",JB1163 =  " & Decimal.Parse(JB1163.Text).ToString()
        sql_строка += ",JB1165 =  " & Decimal.Parse(JB1165.Text).ToString()
        sql_строка += ",JB1166 =  " & Decimal.Parse(JB1166.Text).ToString()
        sql_строка += ",JB1167 =  " & Decimal.Parse(JB1167.Text).ToString()
        sql_строка += ",JB1169 =  " & Decimal.Parse(JB1169.Text).ToString()
        sql_строка += ",JB1171 =  " & Decimal.Parse(JB1171.Text).ToString()
        sql_строка += ",JB1172 =  " & Decimal.Parse(JB1172.Text).ToString()
        sql_строка += ",JB1173 =  " & Decimal.Parse(JB1173.Text).ToString()
        sql_строка += ",JB1175 =  " & Decimal.Parse(JB1175.Text).ToString()
        sql_строка += ",JB1176 =  " & Decimal.Parse(JB1176.Text).ToString()
        sql_строка += ",JB1177 =  " & Decimal.Parse(JB1177.Text).ToString()
        sql_строка += ",JB1179 =  " & Decimal.Parse(JB1179.Text).ToString()
        sql_строка += ",JB1281 =  " & Decimal.Parse(JB1281.Text).ToString()
        sql_строка += ",JB1282 =  " & Decimal.Parse(JB1282.Text).ToString()
        sql_строка += ",JB1283 =  " & Decimal.Parse(JB1283.Text).ToString()
        sql_строка += ",JB1285 =  " & Decimal.Parse(JB1285.Text).ToString()
        sql_строка += ",JB1286 =  " & Decimal.Parse(JB1286.Text).ToString()
        sql_строка += ",JB1287 =  " & Decimal.Parse(JB1287.Text).ToString()
        sql_строка += ",JB1289 =  " & Decimal.Parse(JB1289.Text).ToString()
        sql_строка += ",UPDCHK = '" & gupdchk(0) & "'"
        sql_строка += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and   DIV = 5"
        ' A non-numeric entry throws here just as it does in the first builder.
        sql_строка += " AND UPDCHK = '" & gupdchk(2) & "';"
        Return sql_строка
    End Function

#End Region

#Region " 登録ボタンクリック処理 "
    ''' <summary>
    ''' Nothing is saved unless Gamen_Check succeeds, and the confirmation runs only when
    ''' Data_Update returns True.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        'チェック処理
        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' チェック処理ＯＫの場合
        If Data_Update() = False Then Exit Sub ' データ更新処理
        戻るボタン.OnClientClick = ""             ' 戻るボタンの requiredチェック無効
        ' The alert is registered here and shows when the page reloads in the browser.
        JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()
    End Sub
#End Region


#Region " 仕様ボタンクリック処理 "
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The four-digit year of gﾈﾝﾄﾞ picks the PDF file, so each year needs its own file under
        ' PDF/.
        Call Window_Open("PDF/JB500025_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")    ' 別ウィンドウで開く
    End Sub

#End Region

#Region " 戻るボタンクリック処理 "
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1, the page leaves at once. Response.Redirect with one argument ends
        ' the response, so the log and JSK画 steps below are skipped.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")          ' 大元メニューに戻る
            Else
                Response.Redirect(gmenu)
            End If
        End If

        Dim gHokensya As String = ""

        ' Only 0, 999 and 888 get a label, and any other number is logged with an empty string.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            gHokensya = "都道府県計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            gHokensya = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            gHokensya = "組合計"
        End If

        ' An empty OnClientClick means registration succeeded on this page. JSK画 is then called
        ' with the year and TCD, and the normal entry is logged; otherwise the cancel entry is
        ' logged.
        If 戻るボタン.OnClientClick = "" Then
            Dim ou As New ClsJan
            ou.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, gHokensya, "実績報告", "入力処理　別紙５（２）70歳現役８割", "")
        Else
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, gHokensya, "実績報告", "入力処理　別紙５（２）70歳現役８割（キャンセル）", "")
        End If

        ' With no gmenu set, control returns to JMENU3.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")          ' 大元メニューに戻る
        Else
            Response.Redirect(gmenu)
        End If

    End Sub
#End Region

#Region " 画面表示 "
    ''' <summary>
    ''' Registers a startup script that opens pName in a new window whose name is pTitle. Both
    ''' values are placed inside JavaScript string literals as they are, so they must not contain a
    ''' single quote.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        'ウィンドウオープン
        Dim r As New Random
        ' Next(99999) gives a number from 0 to 99998, and it is padded to five digits, so 42
        ' becomes Key00042. A different key lets a second window in the same request register,
        ' since a repeated key is ignored unless two random draws happen to match.
        Dim cid As Integer = r.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(),
            "Key" & cid.ToString("00000"),
            "<script type='text/javascript'>window.open('" & pName & "','" & pTitle &
            "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of an alert. The VB text "\n" reaches the script as a
    ''' backslash and n, which JavaScript reads as a newline.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Carriage returns, line feeds and both kinds of quote are removed so the message cannot
        ' end the JavaScript literal early. pMsg1 is not cleaned, so callers must pass plain text.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' The key Mess1 is fixed, so only the first alert registered in a request appears.
        ' RegisterClientScriptBlock places the script ahead of the form's controls.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
#End Region

End Class
