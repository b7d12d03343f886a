' Builds UPDATE statements for the tables JB05001 and JB050012 from this form's text boxes, keyed
' by the year in gﾈﾝﾄﾞ, the area number in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and DIV = 1. Each statement writes the
' new token gupdchk(0) into UPDCHK and matches only while the row still holds the token read
' earlier: gupdchk(1) for the first table and gupdchk(2) for the second. The register handler runs
' Gamen_Check and Data_Update and, only after both succeed, clears the back button's
' OnClientClick. The back handler reads that cleared script to pick between a recalculation with a
' normal log entry and a cancel log entry. Window_Open and JMsgBox both work by registering client
' script that the browser runs after the page renders.
Partial Public Class JB521画
    Inherits System.Web.UI.Page

#Region " SQL文作成 "

#Region " Sql_Update_Set_01:UPDATE SET句設定(01:JB05001) "

    ''' <summary>
    ''' Returns one SQL string for JB05001 and executes nothing itself. Every numeric column comes
    ''' from Decimal.Parse on its text box, so an empty or non-numeric box throws FormatException
    ''' before any SQL exists. Under a culture with comma grouping, "1,200" is written as 1200.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Dim pSql As String
        pSql = "UPDATE JB05001 "
        ' SET
        pSql += "SET "
        ' NENDO is the only quoted text column: an empty box writes SQL null, and quotes are
        ' doubled, so ab'c becomes 'ab''c'. The WHERE clause uses gﾈﾝﾄﾞ instead, so this box can
        ' change the row's key year.
        pSql += " NENDO = " & IIf(CStr(NENDO.Text) = "", "null", "'" & CStr(NENDO.Text).Replace("'", "''") & "'")
        ' The parsed value is inserted unquoted as a numeric literal. Parsing first means only a
        ' decimal's own digits and sign reach the SQL, never the raw box text.
        pSql += ",JB1011 = " & " " & Decimal.Parse(JB1011.Text).ToString
        pSql += ",JB1012 = " & " " & Decimal.Parse(JB1012.Text).ToString
        pSql += ",JB1013 = " & " " & Decimal.Parse(JB1013.Text).ToString
        pSql += ",JB1015 = " & " " & Decimal.Parse(JB1015.Text).ToString
        pSql += ",JB1016 = " & " " & Decimal.Parse(JB1016.Text).ToString
        pSql += ",JB1017 = " & " " & Decimal.Parse(JB1017.Text).ToString
        pSql += ",JB1018 = " & " " & Decimal.Parse(JB1018.Text).ToString
        pSql += ",JB1019 = " & " " & Decimal.Parse(JB1019.Text).ToString
        pSql += ",JB1021 = " & " " & Decimal.Parse(JB1021.Text).ToString
        pSql += ",JB1022 = " & " " & Decimal.Parse(JB1022.Text).ToString
        pSql += ",JB1023 = " & " " & Decimal.Parse(JB1023.Text).ToString
        pSql += ",JB1025 = " & " " & Decimal.Parse(JB1025.Text).ToString
        pSql += ",JB1026 = " & " " & Decimal.Parse(JB1026.Text).ToString
        pSql += ",JB1027 = " & " " & Decimal.Parse(JB1027.Text).ToString
        pSql += ",JB1028 = " & " " & Decimal.Parse(JB1028.Text).ToString
        pSql += ",JB1029 = " & " " & Decimal.Parse(JB1029.Text).ToString
        pSql += ",JB1031 = " & " " & Decimal.Parse(JB1031.Text).ToString
        pSql += ",JB1032 = " & " " & Decimal.Parse(JB1032.Text).ToString
        pSql += ",JB1033 = " & " " & Decimal.Parse(JB1033.Text).ToString
        pSql += ",JB1035 = " & " " & Decimal.Parse(JB1035.Text).ToString
        pSql += ",JB1036 = " & " " & Decimal.Parse(JB1036.Text).ToString
        pSql += ",JB1037 = " & " " & Decimal.Parse(JB1037.Text).ToString
        pSql += ",JB1038 = " & " " & Decimal.Parse(JB1038.Text).ToString
        pSql += ",JB1039 = " & " " & Decimal.Parse(JB1039.Text).ToString
        pSql += ",JB1041 = " & " " & Decimal.Parse(JB1041.Text).ToString
        pSql += ",JB1042 = " & " " & Decimal.Parse(JB1042.Text).ToString
        pSql += ",JB1043 = " & " " & Decimal.Parse(JB1043.Text).ToString
        pSql += ",JB1045 = " & " " & Decimal.Parse(JB1045.Text).ToString
        pSql += ",JB1046 = " & " " & Decimal.Parse(JB1046.Text).ToString
        pSql += ",JB1047 = " & " " & Decimal.Parse(JB1047.Text).ToString
        pSql += ",JB1048 = " & " " & Decimal.Parse(JB1048.Text).ToString
        pSql += ",JB1049 = " & " " & Decimal.Parse(JB1049.Text).ToString
        pSql += ",JB1051 = " & " " & Decimal.Parse(JB1051.Text).ToString
        pSql += ",JB1052 = " & " " & Decimal.Parse(JB1052.Text).ToString
        pSql += ",JB1053 = " & " " & Decimal.Parse(JB1053.Text).ToString
        pSql += ",JB1055 = " & " " & Decimal.Parse(JB1055.Text).ToString
        pSql += ",JB1056 = " & " " & Decimal.Parse(JB1056.Text).ToString
        pSql += ",JB1057 = " & " " & Decimal.Parse(JB1057.Text).ToString
        pSql += ",JB1058 = " & " " & Decimal.Parse(JB1058.Text).ToString
        pSql += ",JB1059 = " & " " & Decimal.Parse(JB1059.Text).ToString
        pSql += ",JB1061 = " & " " & Decimal.Parse(JB1061.Text).ToString
        pSql += ",JB1062 = " & " " & Decimal.Parse(JB1062.Text).ToString
        pSql += ",JB1063 = " & " " & Decimal.Parse(JB1063.Text).ToString
        pSql += ",JB1065 = " & " " & Decimal.Parse(JB1065.Text).ToString
        pSql += ",JB1066 = " & " " & Decimal.Parse(JB1066.Text).ToString
        pSql += ",JB1067 = " & " " & Decimal.Parse(JB1067.Text).ToString
        pSql += ",JB1068 = " & " " & Decimal.Parse(JB1068.Text).ToString
        pSql += ",JB1069 = " & " " & Decimal.Parse(JB1069.Text).ToString
        pSql += ",JB1071 = " & " " & Decimal.Parse(JB1071.Text).ToString
        pSql += ",JB1072 = " & " " & Decimal.Parse(JB1072.Text).ToString
        pSql += ",JB1073 = " & " " & Decimal.Parse(JB1073.Text).ToString
        pSql += ",JB1075 = " & " " & Decimal.Parse(JB1075.Text).ToString
        pSql += ",JB1076 = " & " " & Decimal.Parse(JB1076.Text).ToString
        pSql += ",JB1077 = " & " " & Decimal.Parse(JB1077.Text).ToString
        pSql += ",JB1078 = " & " " & Decimal.Parse(JB1078.Text).ToString
        pSql += ",JB1079 = " & " " & Decimal.Parse(JB1079.Text).ToString
        pSql += ",JB1081 = " & " " & Decimal.Parse(JB1081.Text).ToString
        pSql += ",JB1082 = " & " " & Decimal.Parse(JB1082.Text).ToString
        pSql += ",JB1083 = " & " " & Decimal.Parse(JB1083.Text).ToString
        pSql += ",JB1085 = " & " " & Decimal.Parse(JB1085.Text).ToString
        pSql += ",JB1086 = " & " " & Decimal.Parse(JB1086.Text).ToString
        pSql += ",JB1087 = " & " " & Decimal.Parse(JB1087.Text).ToString
        pSql += ",JB1088 = " & " " & Decimal.Parse(JB1088.Text).ToString
        pSql += ",JB1089 = " & " " & Decimal.Parse(JB1089.Text).ToString
        pSql += ",JB1091 = " & " " & Decimal.Parse(JB1091.Text).ToString
        pSql += ",JB1092 = " & " " & Decimal.Parse(JB1092.Text).ToString
        pSql += ",JB1093 = " & " " & Decimal.Parse(JB1093.Text).ToString
        pSql += ",JB1095 = " & " " & Decimal.Parse(JB1095.Text).ToString
        pSql += ",JB1096 = " & " " & Decimal.Parse(JB1096.Text).ToString
        pSql += ",JB1097 = " & " " & Decimal.Parse(JB1097.Text).ToString
        pSql += ",JB1098 = " & " " & Decimal.Parse(JB1098.Text).ToString
        pSql += ",JB1099 = " & " " & Decimal.Parse(JB1099.Text).ToString
        pSql += ",JB1101 = " & " " & Decimal.Parse(JB1101.Text).ToString
        pSql += ",JB1102 = " & " " & Decimal.Parse(JB1102.Text).ToString
        pSql += ",JB1103 = " & " " & Decimal.Parse(JB1103.Text).ToString
        pSql += ",JB1105 = " & " " & Decimal.Parse(JB1105.Text).ToString
        pSql += ",JB1106 = " & " " & Decimal.Parse(JB1106.Text).ToString
        pSql += ",JB1107 = " & " " & Decimal.Parse(JB1107.Text).ToString
        pSql += ",JB1108 = " & " " & Decimal.Parse(JB1108.Text).ToString
        pSql += ",JB1109 = " & " " & Decimal.Parse(JB1109.Text).ToString

        ' TCD is also set from a text box, while the row is found through gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so a
        ' differing value moves the row to another key.
        pSql += ",TCD = " & " " & Decimal.Parse(TCD.Text).ToString           ''2012/4/9

        ' The stored token is replaced in the same statement that checks it. A second save
        ' therefore needs the new token in gupdchk(1), not the old one.
        pSql += ",UPDCHK = '" & gupdchk(0) & "'"

        ' The key is year, area number and DIV = 1. The year is quoted as text and the area number
        ' is inserted unquoted.
        pSql += "  where NENDO =  '" & (gﾈﾝﾄﾞ) & "'" & _
               "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
               "  and   DIV = 1"
        ' The row matches only if its UPDCHK still equals gupdchk(1). If another save changed the
        ' token in between, the UPDATE affects zero rows instead of overwriting that save. The
        ' statement ends with a semicolon.
        pSql += " AND UPDCHK = '" & gupdchk(1) & "';"
        Return pSql

    End Function

#End Region

#Region " Sql_Update_Set_02:UPDATE SET句設定(02:JB050012) "

    ''' <summary>
    ''' Builds the matching UPDATE for JB050012 under the same parse rules as Sql_Update_Set_01. It
    ''' has no NENDO assignment, and it is guarded by its own earlier token, gupdchk(2).
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Dim pSql As String
        pSql = "UPDATE JB050012 "
        ' SET
        pSql += "SET "
        pSql += " JB1111 = " & " " & Decimal.Parse(JB1111.Text).ToString
        pSql += ",JB1112 = " & " " & Decimal.Parse(JB1112.Text).ToString
        pSql += ",JB1113 = " & " " & Decimal.Parse(JB1113.Text).ToString
        pSql += ",JB1115 = " & " " & Decimal.Parse(JB1115.Text).ToString
        pSql += ",JB1116 = " & " " & Decimal.Parse(JB1116.Text).ToString
        pSql += ",JB1117 = " & " " & Decimal.Parse(JB1117.Text).ToString
        pSql += ",JB1118 = " & " " & Decimal.Parse(JB1118.Text).ToString
        pSql += ",JB1119 = " & " " & Decimal.Parse(JB1119.Text).ToString
        pSql += ",JB1122 = " & " " & Decimal.Parse(JB1122.Text).ToString
        pSql += ",JB1123 = " & " " & Decimal.Parse(JB1123.Text).ToString
        pSql += ",JB1125 = " & " " & Decimal.Parse(JB1125.Text).ToString
        pSql += ",JB1126 = " & " " & Decimal.Parse(JB1126.Text).ToString
        pSql += ",JB1127 = " & " " & Decimal.Parse(JB1127.Text).ToString
        pSql += ",JB1128 = " & " " & Decimal.Parse(JB1128.Text).ToString
        pSql += ",JB1129 = " & " " & Decimal.Parse(JB1129.Text).ToString
        ' JB1121 follows JB1129 here, but the order of SET assignments does not affect the result.
        pSql += ",JB1121 = " & " " & Decimal.Parse(JB1121.Text).ToString
        pSql += ",JB1131 = " & " " & Decimal.Parse(JB1131.Text).ToString
        pSql += ",JB1132 = " & " " & Decimal.Parse(JB1132.Text).ToString
        pSql += ",JB1133 = " & " " & Decimal.Parse(JB1133.Text).ToString
        pSql += ",JB1135 = " & " " & Decimal.Parse(JB1135.Text).ToString
        pSql += ",JB1136 = " & " " & Decimal.Parse(JB1136.Text).ToString
        pSql += ",JB1137 = " & " " & Decimal.Parse(JB1137.Text).ToString
        pSql += ",JB1138 = " & " " & Decimal.Parse(JB1138.Text).ToString
        pSql += ",JB1139 = " & " " & Decimal.Parse(JB1139.Text).ToString
        pSql += ",JB1141 = " & " " & Decimal.Parse(JB1141.Text).ToString
        pSql += ",JB1142 = " & " " & Decimal.Parse(JB1142.Text).ToString
        pSql += ",JB1143 = " & " " & Decimal.Parse(JB1143.Text).ToString
        pSql += ",JB1145 = " & " " & Decimal.Parse(JB1145.Text).ToString
        pSql += ",JB1146 = " & " " & Decimal.Parse(JB1146.Text).ToString
        pSql += ",JB1147 = " & " " & Decimal.Parse(JB1147.Text).ToString
        pSql += ",JB1148 = " & " " & Decimal.Parse(JB1148.Text).ToString
        pSql += ",JB1149 = " & " " & Decimal.Parse(JB1149.Text).ToString
        pSql += ",JB1151 = " & " " & Decimal.Parse(JB1151.Text).ToString
        pSql += ",JB1152 = " & " " & Decimal.Parse(JB1152.Text).ToString
        pSql += ",JB1153 = " & " " & Decimal.Parse(JB1153.Text).ToString
        pSql += ",JB1155 = " & " " & Decimal.Parse(JB1155.Text).ToString
        pSql += ",JB1156 = " & " " & Decimal.Parse(JB1156.Text).ToString
        pSql += ",JB1157 = " & " " & Decimal.Parse(JB1157.Text).ToString
        pSql += ",JB1158 = " & " " & Decimal.Parse(JB1158.Text).ToString
        pSql += ",JB1159 = " & " " & Decimal.Parse(JB1159.Text).ToString
        pSql += ",JB1161 = " & " " & Decimal.Parse(JB1161.Text).ToString
        pSql += ",JB1162 = " & " " & Decimal.Parse(JB1162.Text).ToString
        pSql += ",JB1163 = " & " " & Decimal.Parse(JB1163.Text).ToString
        pSql += ",JB1165 = " & " " & Decimal.Parse(JB1165.Text).ToString
        pSql += ",JB1166 = " & " " & Decimal.Parse(JB1166.Text).ToString
        pSql += ",JB1167 = " & " " & Decimal.Parse(JB1167.Text).ToString
        pSql += ",JB1168 = " & " " & Decimal.Parse(JB1168.Text).ToString
        pSql += ",JB1169 = " & " " & Decimal.Parse(JB1169.Text).ToString
        pSql += ",JB1171 = " & " " & Decimal.Parse(JB1171.Text).ToString
        pSql += ",JB1172 = " & " " & Decimal.Parse(JB1172.Text).ToString
        pSql += ",JB1173 = " & " " & Decimal.Parse(JB1173.Text).ToString
        pSql += ",JB1175 = " & " " & Decimal.Parse(JB1175.Text).ToString
        pSql += ",JB1176 = " & " " & Decimal.Parse(JB1176.Text).ToString
        pSql += ",JB1177 = " & " " & Decimal.Parse(JB1177.Text).ToString
        pSql += ",JB1178 = " & " " & Decimal.Parse(JB1178.Text).ToString
        pSql += ",JB1179 = " & " " & Decimal.Parse(JB1179.Text).ToString

        ' These columns jump from the 117x range to 128x. They are parsed and written the same way
        ' as the rest.
        pSql += ",JB1281 = " & " " & Decimal.Parse(JB1281.Text).ToString
        pSql += ",JB1282 = " & " " & Decimal.Parse(JB1282.Text).ToString
        pSql += ",JB1283 = " & " " & Decimal.Parse(JB1283.Text).ToString
        pSql += ",JB1285 = " & " " & Decimal.Parse(JB1285.Text).ToString
        pSql += ",JB1286 = " & " " & Decimal.Parse(JB1286.Text).ToString
        pSql += ",JB1287 = " & " " & Decimal.Parse(JB1287.Text).ToString
        pSql += ",JB1288 = " & " " & Decimal.Parse(JB1288.Text).ToString
        pSql += ",JB1289 = " & " " & Decimal.Parse(JB1289.Text).ToString

        ' Both tables receive the same new token gupdchk(0), which keeps them aligned after a
        ' successful save.
        pSql += ",UPDCHK = '" & gupdchk(0) & "'"

        pSql += "  where NENDO =  '" & (gﾈﾝﾄﾞ) & "'" & _
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
            "  and   DIV = 1"
        ' The check uses the token for this table, so each table can fail its check independently
        ' of the other.
        pSql += " AND UPDCHK = '" & gupdchk(2) & "';"

        Return pSql

    End Function

#End Region

#End Region

    ''' <summary>
    ''' Saving must succeed before OnClientClick is cleared. If Gamen_Check or Data_Update
    ''' fails, the back button keeps its script and leaving is logged as a cancel.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        If Gamen_Check() = True Then
            ' On failure the handler leaves at once, so no alert is shown and the back button
            ' keeps its script.
            If Data_Update() = False Then Exit Sub
            戻るボタン.OnClientClick = ""
            ' The alert is registered under the fixed key Mess1. A second JMsgBox call in the same
            ' request would therefore not add another alert.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' gﾈﾝﾄﾞ is formatted as a four-digit year. A date in 2015 opens PDF/JB500021_2015.pdf in a
        ' new window titled 計算式表示.
        Window_Open("PDF/JB500021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When gLock is 1, the handler redirects before any recalculation or logging.
        ' Response.Redirect with only a URL ends the response, so nothing below runs on that path.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If ''2016/9/12

        Dim wKensakuHouhou As String = ""

        ' Only the codes 0, 999 and 888 get a search label. Any other number leaves the label
        ' empty in the log entry.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then wKensakuHouhou = "都道府県計"
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then wKensakuHouhou = "市町村計"
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then wKensakuHouhou = "組合計"

        ' An empty OnClientClick means a save succeeded earlier on this page. The cleared value
        ' persists across postbacks through control state, so it survives until the back click.
        ' Only then are the accumulated values recomputed for the year and area and a normal entry
        ' logged; otherwise the exit is logged as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            Dim clsja As New ClsJan
            clsja.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)      '' 積算値　一般被保険者関係の実額（千円）
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, wKensakuHouhou, "実績報告", "入力処理　別紙５（２）一般", "")
        Else
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, wKensakuHouhou, "実績報告", "入力処理　別紙５（２）一般（キャンセル）", "")
        End If

        ' The target is gmenu when set, with JMENU3.aspx as the fallback, matching the locked path
        ' above.
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub


    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' The random key lets several windows be opened in one response. RegisterStartupScript
        ' keeps only the first script under a given key. Next(99999) yields 0 to 99998, padded so
        ' that 42 becomes Key00042.
        Dim rnd1 As New System.Random()
        Dim buf As Integer = rnd1.Next(99999)
        ' pName and pTitle are placed directly inside single-quoted JavaScript strings, so neither
        ' may contain a single quote. The window opens at the top left, 900 by 750, with
        ' scrollbars and resizing enabled.
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & buf.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Only pMsg2 is stripped of line breaks and both quote kinds so it cannot end the alert's
        ' string literal; a"b'c with a line break becomes abc. pMsg1 is used unchanged, and the
        ' JavaScript \n puts the two parts on separate lines.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' RegisterClientScriptBlock emits the script near the start of the form, so the alert can
        ' appear before the rest of the page has loaded.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
