' Code-behind for an entry page: it turns the page's text boxes into two UPDATE statements and
' handles its save, spec and back buttons. Each statement writes one table, finds its row by
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and DIV = 2, and only matches if UPDCHK still holds the token read
' earlier. A successful save clears the back button's OnClientClick, and the back handler reads
' that empty value as "saved", so it calls ClsJan.JSK画 and writes the normal log entry instead of
' the cancel entry. Popups and alerts reach the browser as script blocks registered on the
' response. The g-prefixed values are only read here, never set.
Imports System.Data.SqlClient
Imports TALBETRA.clsjozai1
Imports TALBETRA.Constantkljis

Partial Public Class JB522画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the UPDATE text for JB05001 by string concatenation, so every value must already be
    ''' valid, because nothing here catches a parse error.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' The SET list that follows has one entry per box; SQL applies SET assignments
        ' independently, so the odd order (e.g. JB1020 before JB1019) does not change the result.
        Dim Sql_Update_Set As String = "UPDATE JB05001 SET "
        ' An empty NENDO box becomes SQL null; any other text is wrapped in single quotes with
        ' each embedded quote doubled, e.g. O'X becomes 'O''X'.
        Sql_Update_Set += " NENDO = " & IIf(NENDO.Text = "", "null", "'" & NENDO.Text.Replace("'", "''") & "'")

        ' Decimal.Parse uses the current culture and NumberStyles.Number, so "1,234" parses to
        ' 1234 and is written back as 1234, while "12.50" keeps its scale as 12.50. An empty or
        ' non-numeric box throws FormatException, and a value beyond the Decimal range throws
        ' OverflowException.
        Sql_Update_Set += ",JB1011 =  " + Decimal.Parse(JB1011.Text).ToString()
        Sql_Update_Set += ",JB1012 =  " + Decimal.Parse(JB1012.Text).ToString()
        Sql_Update_Set += ",JB1013 =  " + Decimal.Parse(JB1013.Text).ToString()
        Sql_Update_Set += ",JB1015 =  " + Decimal.Parse(JB1015.Text).ToString()
        Sql_Update_Set += ",JB1016 =  " + Decimal.Parse(JB1016.Text).ToString()
        Sql_Update_Set += ",JB1017 =  " + Decimal.Parse(JB1017.Text).ToString()
        Sql_Update_Set += ",JB1018 =  " + Decimal.Parse(JB1018.Text).ToString()
        Sql_Update_Set += ",JB1020 =  " + Decimal.Parse(JB1020.Text).ToString()
        Sql_Update_Set += ",JB1019 =  " + Decimal.Parse(JB1019.Text).ToString()
        Sql_Update_Set += ",JB1021 =  " + Decimal.Parse(JB1021.Text).ToString()
        Sql_Update_Set += ",JB1022 =  " + Decimal.Parse(JB1022.Text).ToString()
        Sql_Update_Set += ",JB1023 =  " + Decimal.Parse(JB1023.Text).ToString()
        Sql_Update_Set += ",JB1025 =  " + Decimal.Parse(JB1025.Text).ToString()
        Sql_Update_Set += ",JB1026 =  " + Decimal.Parse(JB1026.Text).ToString()
        Sql_Update_Set += ",JB1027 =  " + Decimal.Parse(JB1027.Text).ToString()
        Sql_Update_Set += ",JB1028 =  " + Decimal.Parse(JB1028.Text).ToString()
        Sql_Update_Set += ",JB1030 =  " + Decimal.Parse(JB1030.Text).ToString()
        Sql_Update_Set += ",JB1029 =  " + Decimal.Parse(JB1029.Text).ToString()
        Sql_Update_Set += ",JB1031 =  " + Decimal.Parse(JB1031.Text).ToString()
        Sql_Update_Set += ",JB1032 =  " + Decimal.Parse(JB1032.Text).ToString()
        Sql_Update_Set += ",JB1033 =  " + Decimal.Parse(JB1033.Text).ToString()
        Sql_Update_Set += ",JB1035 =  " + Decimal.Parse(JB1035.Text).ToString()
        Sql_Update_Set += ",JB1036 =  " + Decimal.Parse(JB1036.Text).ToString()
        Sql_Update_Set += ",JB1037 =  " + Decimal.Parse(JB1037.Text).ToString()
        Sql_Update_Set += ",JB1038 =  " + Decimal.Parse(JB1038.Text).ToString()
        Sql_Update_Set += ",JB1040 =  " + Decimal.Parse(JB1040.Text).ToString()
        Sql_Update_Set += ",JB1039 =  " + Decimal.Parse(JB1039.Text).ToString()
        Sql_Update_Set += ",JB1041 =  " + Decimal.Parse(JB1041.Text).ToString()
        Sql_Update_Set += ",JB1042 =  " + Decimal.Parse(JB1042.Text).ToString()
        Sql_Update_Set += ",JB1043 =  " + Decimal.Parse(JB1043.Text).ToString()
        Sql_Update_Set += ",JB1045 =  " + Decimal.Parse(JB1045.Text).ToString()
        Sql_Update_Set += ",JB1046 =  " + Decimal.Parse(JB1046.Text).ToString()
        Sql_Update_Set += ",JB1047 =  " + Decimal.Parse(JB1047.Text).ToString()
        Sql_Update_Set += ",JB1048 =  " + Decimal.Parse(JB1048.Text).ToString()
        Sql_Update_Set += ",JB1050 =  " + Decimal.Parse(JB1050.Text).ToString()
        Sql_Update_Set += ",JB1049 =  " + Decimal.Parse(JB1049.Text).ToString()
        Sql_Update_Set += ",JB1051 =  " + Decimal.Parse(JB1051.Text).ToString()
        Sql_Update_Set += ",JB1052 =  " + Decimal.Parse(JB1052.Text).ToString()
        Sql_Update_Set += ",JB1053 =  " + Decimal.Parse(JB1053.Text).ToString()
        Sql_Update_Set += ",JB1055 =  " + Decimal.Parse(JB1055.Text).ToString()
        Sql_Update_Set += ",JB1056 =  " + Decimal.Parse(JB1056.Text).ToString()
        Sql_Update_Set += ",JB1057 =  " + Decimal.Parse(JB1057.Text).ToString()
        Sql_Update_Set += ",JB1058 =  " + Decimal.Parse(JB1058.Text).ToString()
        Sql_Update_Set += ",JB1060 =  " + Decimal.Parse(JB1060.Text).ToString()
        Sql_Update_Set += ",JB1059 =  " + Decimal.Parse(JB1059.Text).ToString()
        Sql_Update_Set += ",JB1061 =  " + Decimal.Parse(JB1061.Text).ToString()
        Sql_Update_Set += ",JB1062 =  " + Decimal.Parse(JB1062.Text).ToString()
        Sql_Update_Set += ",JB1063 =  " + Decimal.Parse(JB1063.Text).ToString()
        Sql_Update_Set += ",JB1065 =  " + Decimal.Parse(JB1065.Text).ToString()
        Sql_Update_Set += ",JB1066 =  " + Decimal.Parse(JB1066.Text).ToString()
        Sql_Update_Set += ",JB1067 =  " + Decimal.Parse(JB1067.Text).ToString()
        Sql_Update_Set += ",JB1068 =  " + Decimal.Parse(JB1068.Text).ToString()
        Sql_Update_Set += ",JB1070 =  " + Decimal.Parse(JB1070.Text).ToString()
        Sql_Update_Set += ",JB1069 =  " + Decimal.Parse(JB1069.Text).ToString()
        Sql_Update_Set += ",JB1071 =  " + Decimal.Parse(JB1071.Text).ToString()
        Sql_Update_Set += ",JB1072 =  " + Decimal.Parse(JB1072.Text).ToString()
        Sql_Update_Set += ",JB1073 =  " + Decimal.Parse(JB1073.Text).ToString()
        Sql_Update_Set += ",JB1075 =  " + Decimal.Parse(JB1075.Text).ToString()
        Sql_Update_Set += ",JB1076 =  " + Decimal.Parse(JB1076.Text).ToString()
        Sql_Update_Set += ",JB1077 =  " + Decimal.Parse(JB1077.Text).ToString()
        Sql_Update_Set += ",JB1078 =  " + Decimal.Parse(JB1078.Text).ToString()
        Sql_Update_Set += ",JB1080 =  " + Decimal.Parse(JB1080.Text).ToString()
        Sql_Update_Set += ",JB1079 =  " + Decimal.Parse(JB1079.Text).ToString()
        Sql_Update_Set += ",JB1081 =  " + Decimal.Parse(JB1081.Text).ToString()
        Sql_Update_Set += ",JB1082 =  " + Decimal.Parse(JB1082.Text).ToString()
        Sql_Update_Set += ",JB1083 =  " + Decimal.Parse(JB1083.Text).ToString()
        Sql_Update_Set += ",JB1085 =  " + Decimal.Parse(JB1085.Text).ToString()
        Sql_Update_Set += ",JB1086 =  " + Decimal.Parse(JB1086.Text).ToString()
        Sql_Update_Set += ",JB1087 =  " + Decimal.Parse(JB1087.Text).ToString()
        Sql_Update_Set += ",JB1088 =  " + Decimal.Parse(JB1088.Text).ToString()
        Sql_Update_Set += ",JB1090 =  " + Decimal.Parse(JB1090.Text).ToString()
        Sql_Update_Set += ",JB1089 =  " + Decimal.Parse(JB1089.Text).ToString()
        Sql_Update_Set += ",JB1091 =  " + Decimal.Parse(JB1091.Text).ToString()
        Sql_Update_Set += ",JB1092 =  " + Decimal.Parse(JB1092.Text).ToString()
        Sql_Update_Set += ",JB1093 =  " + Decimal.Parse(JB1093.Text).ToString()
        Sql_Update_Set += ",JB1095 =  " + Decimal.Parse(JB1095.Text).ToString()
        Sql_Update_Set += ",JB1096 =  " + Decimal.Parse(JB1096.Text).ToString()
        Sql_Update_Set += ",JB1097 =  " + Decimal.Parse(JB1097.Text).ToString()
        Sql_Update_Set += ",JB1098 =  " + Decimal.Parse(JB1098.Text).ToString()
        Sql_Update_Set += ",JB1100 =  " + Decimal.Parse(JB1100.Text).ToString()
        Sql_Update_Set += ",JB1099 =  " + Decimal.Parse(JB1099.Text).ToString()
        Sql_Update_Set += ",JB1101 =  " + Decimal.Parse(JB1101.Text).ToString()
        Sql_Update_Set += ",JB1102 =  " + Decimal.Parse(JB1102.Text).ToString()
        Sql_Update_Set += ",JB1103 =  " + Decimal.Parse(JB1103.Text).ToString()
        Sql_Update_Set += ",JB1105 =  " + Decimal.Parse(JB1105.Text).ToString()
        Sql_Update_Set += ",JB1106 =  " + Decimal.Parse(JB1106.Text).ToString()
        Sql_Update_Set += ",JB1107 =  " + Decimal.Parse(JB1107.Text).ToString()
        Sql_Update_Set += ",JB1108 =  " + Decimal.Parse(JB1108.Text).ToString()
        Sql_Update_Set += ",JB1110 =  " + Decimal.Parse(JB1110.Text).ToString()
        Sql_Update_Set += ",JB1109 =  " + Decimal.Parse(JB1109.Text).ToString()
        ' TCD is set from the text box, while the WHERE clause below still finds the row by
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so a different number in the box moves the row to another TCD.
        Sql_Update_Set += ",TCD =  " + Decimal.Parse(TCD.Text).ToString()
        ' gupdchk(0) is the new token; both statements stamp the same value, so after a save the
        ' two tables carry matching UPDCHK values.
        Sql_Update_Set += ",UPDCHK = '" + gupdchk(0) & "'"
        ' gﾈﾝﾄﾞ is inserted through implicit string conversion inside quotes, and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' as a bare number, so the row keys come from those values and not from the NENDO and TCD
        ' boxes.
        Sql_Update_Set += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " +
                    "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() +
                    "  and   DIV = 2"
        ' The row only matches if its UPDCHK still equals gupdchk(1), the token for this table; if
        ' another session has changed it, the statement updates zero rows instead of overwriting.
        ' The trailing semicolon ends the statement, so it can sit in a batch with another one.
        Sql_Update_Set += " AND UPDCHK = '" + gupdchk(1) & "';"

        ' Only the text is returned; nothing is executed here.
        Return Sql_Update_Set

    End Function
    ''' <summary>
    ''' Same pattern as Sql_Update_Set_01, applied to JB050012. It has no NENDO or TCD assignments,
    ''' so this table's key columns are never changed from the page.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim Sql_Update_Set As String = "UPDATE JB050012 SET "
        ' The first assignment has no leading comma; the columns run from JB1111 to JB1179 and
        ' then jump to JB1281 to JB1289, and each box must hold a parseable decimal, as above.
        Sql_Update_Set += " JB1111 =  " + Decimal.Parse(JB1111.Text).ToString()
        Sql_Update_Set += ",JB1112 =  " + Decimal.Parse(JB1112.Text).ToString()
        Sql_Update_Set += ",JB1113 =  " + Decimal.Parse(JB1113.Text).ToString()
        Sql_Update_Set += ",JB1115 =  " + Decimal.Parse(JB1115.Text).ToString()
        Sql_Update_Set += ",JB1116 =  " + Decimal.Parse(JB1116.Text).ToString()
        Sql_Update_Set += ",JB1117 =  " + Decimal.Parse(JB1117.Text).ToString()
        Sql_Update_Set += ",JB1118 =  " + Decimal.Parse(JB1118.Text).ToString()
        Sql_Update_Set += ",JB1120 =  " + Decimal.Parse(JB1120.Text).ToString()
        Sql_Update_Set += ",JB1119 =  " + Decimal.Parse(JB1119.Text).ToString()
        Sql_Update_Set += ",JB1121 =  " + Decimal.Parse(JB1121.Text).ToString()
        Sql_Update_Set += ",JB1122 =  " + Decimal.Parse(JB1122.Text).ToString()
        Sql_Update_Set += ",JB1123 =  " + Decimal.Parse(JB1123.Text).ToString()
        Sql_Update_Set += ",JB1125 =  " + Decimal.Parse(JB1125.Text).ToString()
        Sql_Update_Set += ",JB1126 =  " + Decimal.Parse(JB1126.Text).ToString()
        Sql_Update_Set += ",JB1127 =  " + Decimal.Parse(JB1127.Text).ToString()
        Sql_Update_Set += ",JB1128 =  " + Decimal.Parse(JB1128.Text).ToString()
        Sql_Update_Set += ",JB1130 =  " + Decimal.Parse(JB1130.Text).ToString()
        Sql_Update_Set += ",JB1129 =  " + Decimal.Parse(JB1129.Text).ToString()
        Sql_Update_Set += ",JB1131 =  " + Decimal.Parse(JB1131.Text).ToString()
        Sql_Update_Set += ",JB1132 =  " + Decimal.Parse(JB1132.Text).ToString()
        Sql_Update_Set += ",JB1133 =  " + Decimal.Parse(JB1133.Text).ToString()
        Sql_Update_Set += ",JB1135 =  " + Decimal.Parse(JB1135.Text).ToString()
        Sql_Update_Set += ",JB1136 =  " + Decimal.Parse(JB1136.Text).ToString()
        Sql_Update_Set += ",JB1137 =  " + Decimal.Parse(JB1137.Text).ToString()
        Sql_Update_Set += ",JB1138 =  " + Decimal.Parse(JB1138.Text).ToString()
        Sql_Update_Set += ",JB1140 =  " + Decimal.Parse(JB1140.Text).ToString()
        Sql_Update_Set += ",JB1139 =  " + Decimal.Parse(JB1139.Text).ToString()
        Sql_Update_Set += ",JB1141 =  " + Decimal.Parse(JB1141.Text).ToString()
        Sql_Update_Set += ",JB1142 =  " + Decimal.Parse(JB1142.Text).ToString()
        Sql_Update_Set += ",JB1143 =  " + Decimal.Parse(JB1143.Text).ToString()
        Sql_Update_Set += ",JB1145 =  " + Decimal.Parse(JB1145.Text).ToString()
        Sql_Update_Set += ",JB1146 =  " + Decimal.Parse(JB1146.Text).ToString()
        Sql_Update_Set += ",JB1147 =  " + Decimal.Parse(JB1147.Text).ToString()
        Sql_Update_Set += ",JB1148 =  " + Decimal.Parse(JB1148.Text).ToString()
        Sql_Update_Set += ",JB1150 =  " + Decimal.Parse(JB1150.Text).ToString()
        Sql_Update_Set += ",JB1149 =  " + Decimal.Parse(JB1149.Text).ToString()
        Sql_Update_Set += ",JB1151 =  " + Decimal.Parse(JB1151.Text).ToString()
        Sql_Update_Set += ",JB1152 =  " + Decimal.Parse(JB1152.Text).ToString()
        Sql_Update_Set += ",JB1153 =  " + Decimal.Parse(JB1153.Text).ToString()
        Sql_Update_Set += ",JB1155 =  " + Decimal.Parse(JB1155.Text).ToString()
        Sql_Update_Set += ",JB1156 =  " + Decimal.Parse(JB1156.Text).ToString()
        Sql_Update_Set += ",JB1157 =  " + Decimal.Parse(JB1157.Text).ToString()
        Sql_Update_Set += ",JB1158 =  " + Decimal.Parse(JB1158.Text).ToString()
        Sql_Update_Set += ",JB1160 =  " + Decimal.Parse(JB1160.Text).ToString()
        Sql_Update_Set += ",JB1159 =  " + Decimal.Parse(JB1159.Text).ToString()
        Sql_Update_Set += ",JB1161 =  " + Decimal.Parse(JB1161.Text).ToString()
        Sql_Update_Set += ",JB1162 =  " + Decimal.Parse(JB1162.Text).ToString()
        Sql_Update_Set += ",JB1163 =  " + Decimal.Parse(JB1163.Text).ToString()
        Sql_Update_Set += ",JB1165 =  " + Decimal.Parse(JB1165.Text).ToString()
        Sql_Update_Set += ",JB1166 =  " + Decimal.Parse(JB1166.Text).ToString()
        Sql_Update_Set += ",JB1167 =  " + Decimal.Parse(JB1167.Text).ToString()
        Sql_Update_Set += ",JB1168 =  " + Decimal.Parse(JB1168.Text).ToString()
        Sql_Update_Set += ",JB1170 =  " + Decimal.Parse(JB1170.Text).ToString()
        Sql_Update_Set += ",JB1169 =  " + Decimal.Parse(JB1169.Text).ToString()
        Sql_Update_Set += ",JB1171 =  " + Decimal.Parse(JB1171.Text).ToString()
        Sql_Update_Set += ",JB1172 =  " + Decimal.Parse(JB1172.Text).ToString()
        Sql_Update_Set += ",JB1173 =  " + Decimal.Parse(JB1173.Text).ToString()
        Sql_Update_Set += ",JB1175 =  " + Decimal.Parse(JB1175.Text).ToString()
        Sql_Update_Set += ",JB1176 =  " + Decimal.Parse(JB1176.Text).ToString()
        Sql_Update_Set += ",JB1177 =  " + Decimal.Parse(JB1177.Text).ToString()
        Sql_Update_Set += ",JB1178 =  " + Decimal.Parse(JB1178.Text).ToString()
        Sql_Update_Set += ",JB1180 =  " + Decimal.Parse(JB1180.Text).ToString()
        Sql_Update_Set += ",JB1179 =  " + Decimal.Parse(JB1179.Text).ToString()
        Sql_Update_Set += ",JB1281 =  " + Decimal.Parse(JB1281.Text).ToString()
        Sql_Update_Set += ",JB1282 =  " + Decimal.Parse(JB1282.Text).ToString()
        Sql_Update_Set += ",JB1283 =  " + Decimal.Parse(JB1283.Text).ToString()
        Sql_Update_Set += ",JB1285 =  " + Decimal.Parse(JB1285.Text).ToString()
        Sql_Update_Set += ",JB1286 =  " + Decimal.Parse(JB1286.Text).ToString()
        Sql_Update_Set += ",JB1287 =  " + Decimal.Parse(JB1287.Text).ToString()
        Sql_Update_Set += ",JB1288 =  " + Decimal.Parse(JB1288.Text).ToString()
        Sql_Update_Set += ",JB1290 =  " + Decimal.Parse(JB1290.Text).ToString()
        Sql_Update_Set += ",JB1289 =  " + Decimal.Parse(JB1289.Text).ToString()
        ' The same new token as the first statement, so both tables end up stamped alike.
        Sql_Update_Set += ",UPDCHK = '" + gupdchk(0) & "'"
        Sql_Update_Set += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " +
                    "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() +
                    "  and   DIV = 2"
        ' This table is checked against its own earlier token, gupdchk(2), not gupdchk(1); one
        ' table can therefore fail the check while the other passes.
        Sql_Update_Set += " AND UPDCHK = '" + gupdchk(2) & "';"

        Return Sql_Update_Set

    End Function
    ''' <summary>
    ''' Save: validation, then the update, then the UI changes that mark the page as saved; either
    ''' failure returns early and leaves the back button untouched.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        ' When Gamen_Check returns False the handler returns without showing any message of its
        ' own.
        If Not Gamen_Check() Then
            Exit Sub
        End If
        ''データ更新

        If Data_Update() = False Then Exit Sub
        戻るボタン.OnClientClick = ""
        ' Reaching this point means both steps succeeded and OnClientClick has just been cleared.
        ' Button.OnClientClick is kept in ViewState, so the empty value is still there on the next
        ' postback, where the back handler reads it.
        JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()


    End Sub

    ''' <summary>
    ''' Opens the calculation-spec PDF in a popup; the file name carries the four-digit year of
    ''' gﾈﾝﾄﾞ, e.g. PDF/JB500022_ followed by that year and .pdf.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The title is passed as the window name, so a second click reuses the same popup window.
        Window_Open("PDF/JB500022_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Back: returns to gmenu, or to JMENU3.aspx when gmenu is empty, writing a log entry first
    ''' unless pm.gLock is 1.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect(url) ends the response by default, so when pm.gLock is 1 nothing below
        ' runs: no JSK画 call and no log entry.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' Label for the log entry: gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values 0, 999 and 888 map to the three labels
        ' below; any other value leaves s empty.
        Dim s As String = ""
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            s = "都道府県計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            s = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            s = "組合計"
        End If
        ' An empty OnClientClick means the save handler ran successfully during this page's life;
        ' otherwise the visit is logged as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            Dim jos As ClsJan
            jos = New ClsJan
            ' JSK画 runs only after a successful save, with the same gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ that
            ' keyed the UPDATE statements.
            jos.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            ' gﾈﾝﾄﾞ is passed twice, and the two log calls differ only in the 「（キャンセル）」 suffix on
            ' the process text.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, s, "実績報告", "入力処理　別紙５（２）70歳一般８割", "")
        Else
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, s, "実績報告", "入力処理　別紙５（２）70歳一般８割（キャンセル）", "")
        End If
        ' Same destination rule as the locked path above, reached after logging.
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If


    End Sub


    ''' <summary>
    ''' Registers a startup script that opens pName in a new window, with fixed size and position,
    ''' when the page loads.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        'ポップアップ画面を出す
        '画面のページ名　pName

        'ポップアップを一意とする

        Dim vWin As Integer
        ' Next(99999) returns 0 to 99998, formatted to five digits, e.g. 42 gives the key
        ' Key00042.
        vWin = New Random().Next(99999)

        ' RegisterStartupScript ignores a second script with the same type and key, so two calls
        ' in one request that draw the same number open only one window. pName and pTitle sit
        ' inside single-quoted JavaScript strings and must not contain a single quote.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & vWin.ToString("00000"),
            "<script type='text/javascript'>window.open('" & pName & "','" & pTitle &
            "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    ''' <summary>
    ''' Shows a browser alert with pMsg1 as the first line and pMsg2 as the second.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF, single quotes and double quotes are stripped from pMsg2 only, so it fits inside
        ' the single-quoted alert literal; pMsg1 is inserted unchanged and must not contain them.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' The VB literal "\n" reaches JavaScript as an escape, so it becomes the line break. The
        ' fixed key Mess1 means only the first JMsgBox call in a request is registered.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
