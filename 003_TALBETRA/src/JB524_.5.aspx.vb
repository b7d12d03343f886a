' Code-behind for an ASP.NET Web Forms page whose save button runs Gamen_Check and then
' Data_Update, and whose two SQL builders turn the page's numeric text boxes into UPDATE
' statements for JB05001 and JB050012. Both statements carry a UPDCHK guard, so a row changes only
' while its stamp still equals the matching gupdchk entry, and they write gupdchk(0) as the new
' stamp. A successful save clears 戻るボタン.OnClientClick, and the back handler reads that empty value
' as its flag to run cJ.JSK画 and write the normal log entry instead of the cancel entry. The
' remaining helpers emit JavaScript for a pop-up window and an alert box.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text.pdf

Partial Public Class JB524画
    Inherits System.Web.UI.Page

#Region "デザイナーで記述していたもの"
    ''' <summary>
    ''' Builds one UPDATE for JB05001 from the page's controls. Every JBxxxx and TCD text box must
    ''' already hold a valid number, because Decimal.Parse throws a FormatException on empty or
    ''' non-numeric text and no SQL is returned. With the default number style, grouping separators
    ''' are accepted, so under comma grouping "1,234.50" becomes the literal 1234.50.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Dim strSQL As String = "UPDATE JB05001 SET "
        ' NENDO is the only quoted column. Empty text writes SQL null, and any single quote is
        ' doubled so that a'b becomes 'a''b'.
        strSQL += " NENDO = " & IIf(NENDO.Text = "", "null", "'" & NENDO.Text.Replace("'", "''") & "'")
        strSQL += ",JB1011 =  " & Decimal.Parse(JB1011.Text).ToString()
        strSQL += ",JB1012 =  " & Decimal.Parse(JB1012.Text).ToString()
        strSQL += ",JB1013 =  " & Decimal.Parse(JB1013.Text).ToString()
        strSQL += ",JB1015 =  " & Decimal.Parse(JB1015.Text).ToString()
        strSQL += ",JB1016 =  " & Decimal.Parse(JB1016.Text).ToString()
        strSQL += ",JB1017 =  " & Decimal.Parse(JB1017.Text).ToString()
        strSQL += ",JB1018 =  " & Decimal.Parse(JB1018.Text).ToString()
        strSQL += ",JB1019 =  " & Decimal.Parse(JB1019.Text).ToString()
        strSQL += ",JB1021 =  " & Decimal.Parse(JB1021.Text).ToString()

        strSQL += ",JB1022 =  " & Decimal.Parse(JB1022.Text).ToString()
        strSQL += ",JB1023 =  " & Decimal.Parse(JB1023.Text).ToString()
        strSQL += ",JB1025 =  " & Decimal.Parse(JB1025.Text).ToString()
        strSQL += ",JB1026 =  " & Decimal.Parse(JB1026.Text).ToString()
        strSQL += ",JB1027 =  " & Decimal.Parse(JB1027.Text).ToString()
        strSQL += ",JB1028 =  " & Decimal.Parse(JB1028.Text).ToString()
        strSQL += ",JB1029 =  " & Decimal.Parse(JB1029.Text).ToString()
        strSQL += ",JB1031 =  " & Decimal.Parse(JB1031.Text).ToString()
        strSQL += ",JB1032 =  " & Decimal.Parse(JB1032.Text).ToString()
        strSQL += ",JB1033 =  " & Decimal.Parse(JB1033.Text).ToString()

        strSQL += ",JB1035 =  " & Decimal.Parse(JB1035.Text).ToString()
        strSQL += ",JB1036 =  " & Decimal.Parse(JB1036.Text).ToString()
        strSQL += ",JB1037 =  " & Decimal.Parse(JB1037.Text).ToString()
        strSQL += ",JB1038 =  " & Decimal.Parse(JB1038.Text).ToString()
        strSQL += ",JB1039 =  " & Decimal.Parse(JB1039.Text).ToString()
        strSQL += ",JB1041 =  " & Decimal.Parse(JB1041.Text).ToString()
        strSQL += ",JB1042 =  " & Decimal.Parse(JB1042.Text).ToString()
        strSQL += ",JB1043 =  " & Decimal.Parse(JB1043.Text).ToString()
        strSQL += ",JB1045 =  " & Decimal.Parse(JB1045.Text).ToString()
        strSQL += ",JB1046 =  " & Decimal.Parse(JB1046.Text).ToString()

        strSQL += ",JB1047 =  " & Decimal.Parse(JB1047.Text).ToString()
        strSQL += ",JB1048 =  " & Decimal.Parse(JB1048.Text).ToString()
        strSQL += ",JB1049 =  " & Decimal.Parse(JB1049.Text).ToString()
        strSQL += ",JB1051 =  " & Decimal.Parse(JB1051.Text).ToString()
        strSQL += ",JB1052 =  " & Decimal.Parse(JB1052.Text).ToString()
        strSQL += ",JB1053 =  " & Decimal.Parse(JB1053.Text).ToString()
        strSQL += ",JB1055 =  " & Decimal.Parse(JB1055.Text).ToString()
        strSQL += ",JB1056 =  " & Decimal.Parse(JB1056.Text).ToString()
        strSQL += ",JB1057 =  " & Decimal.Parse(JB1057.Text).ToString()
        strSQL += ",JB1058 =  " & Decimal.Parse(JB1058.Text).ToString()

        strSQL += ",JB1059 =  " & Decimal.Parse(JB1059.Text).ToString()
        strSQL += ",JB1061 =  " & Decimal.Parse(JB1061.Text).ToString()
        strSQL += ",JB1062 =  " & Decimal.Parse(JB1062.Text).ToString()
        strSQL += ",JB1063 =  " & Decimal.Parse(JB1063.Text).ToString()
        strSQL += ",JB1065 =  " & Decimal.Parse(JB1065.Text).ToString()
        strSQL += ",JB1066 =  " & Decimal.Parse(JB1066.Text).ToString()
        strSQL += ",JB1067 =  " & Decimal.Parse(JB1067.Text).ToString()
        strSQL += ",JB1068 =  " & Decimal.Parse(JB1068.Text).ToString()
        strSQL += ",JB1069 =  " & Decimal.Parse(JB1069.Text).ToString()
        strSQL += ",JB1071 =  " & Decimal.Parse(JB1071.Text).ToString()

        strSQL += ",JB1072 =  " & Decimal.Parse(JB1072.Text).ToString()
        strSQL += ",JB1073 =  " & Decimal.Parse(JB1073.Text).ToString()
        strSQL += ",JB1075 =  " & Decimal.Parse(JB1075.Text).ToString()
        strSQL += ",JB1076 =  " & Decimal.Parse(JB1076.Text).ToString()
        strSQL += ",JB1077 =  " & Decimal.Parse(JB1077.Text).ToString()
        strSQL += ",JB1078 =  " & Decimal.Parse(JB1078.Text).ToString()
        strSQL += ",JB1079 =  " & Decimal.Parse(JB1079.Text).ToString()
        strSQL += ",JB1081 =  " & Decimal.Parse(JB1081.Text).ToString()
        strSQL += ",JB1082 =  " & Decimal.Parse(JB1082.Text).ToString()
        strSQL += ",JB1083 =  " & Decimal.Parse(JB1083.Text).ToString()

        strSQL += ",JB1085 =  " & Decimal.Parse(JB1085.Text).ToString()
        strSQL += ",JB1086 =  " & Decimal.Parse(JB1086.Text).ToString()
        strSQL += ",JB1087 =  " & Decimal.Parse(JB1087.Text).ToString()
        strSQL += ",JB1088 =  " & Decimal.Parse(JB1088.Text).ToString()
        strSQL += ",JB1089 =  " & Decimal.Parse(JB1089.Text).ToString()
        strSQL += ",JB1091 =  " & Decimal.Parse(JB1091.Text).ToString()
        strSQL += ",JB1092 =  " & Decimal.Parse(JB1092.Text).ToString()
        strSQL += ",JB1093 =  " & Decimal.Parse(JB1093.Text).ToString()
        strSQL += ",JB1095 =  " & Decimal.Parse(JB1095.Text).ToString()
        strSQL += ",JB1096 =  " & Decimal.Parse(JB1096.Text).ToString()

        strSQL += ",JB1097 =  " & Decimal.Parse(JB1097.Text).ToString()
        strSQL += ",JB1098 =  " & Decimal.Parse(JB1098.Text).ToString()
        strSQL += ",JB1099 =  " & Decimal.Parse(JB1099.Text).ToString()
        strSQL += ",JB1101 =  " & Decimal.Parse(JB1101.Text).ToString()
        strSQL += ",JB1102 =  " & Decimal.Parse(JB1102.Text).ToString()
        strSQL += ",JB1103 =  " & Decimal.Parse(JB1103.Text).ToString()
        strSQL += ",JB1105 =  " & Decimal.Parse(JB1105.Text).ToString()
        strSQL += ",JB1106 =  " & Decimal.Parse(JB1106.Text).ToString()
        strSQL += ",JB1107 =  " & Decimal.Parse(JB1107.Text).ToString()
        strSQL += ",JB1108 =  " & Decimal.Parse(JB1108.Text).ToString()

        strSQL += ",JB1109 =  " & Decimal.Parse(JB1109.Text).ToString()
        ' TCD is also overwritten from its text box, while the WHERE clause below still locates
        ' the row by the stored gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
        strSQL += ",TCD =  " & Decimal.Parse(TCD.Text).ToString()
        ' The new stamp is gupdchk(0), the same value Sql_Update_Set_02 writes.
        strSQL += ",UPDCHK = '" & gupdchk(0) & "'"
        ' gﾈﾝﾄﾞ is turned into text by VB's implicit string conversion. The row is matched on that
        ' text, the numeric TCD and the fixed DIV of 4.
        strSQL += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and   DIV = 4"
        ' If the stored UPDCHK no longer equals gupdchk(1), no row matches and the statement
        ' changes nothing rather than failing. The trailing semicolon lets this string be joined
        ' with the second statement into one batch.
        strSQL += " AND UPDCHK = '" & gupdchk(1) & "';"

        Return strSQL

    End Function

    ''' <summary>
    ''' Builds the UPDATE for the companion table JB050012, keyed the same way as Sql_Update_Set_01.
    ''' NENDO and TCD are not assigned here. The same Decimal.Parse precondition applies to every
    ''' text box read.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Dim strSQL As String = "UPDATE JB050012 SET "
        strSQL += " JB1111 =  " & Decimal.Parse(JB1111.Text).ToString()
        strSQL += ",JB1112 =  " & Decimal.Parse(JB1112.Text).ToString()
        strSQL += ",JB1113 =  " & Decimal.Parse(JB1113.Text).ToString()
        strSQL += ",JB1115 =  " & Decimal.Parse(JB1115.Text).ToString()
        strSQL += ",JB1116 =  " & Decimal.Parse(JB1116.Text).ToString()
        strSQL += ",JB1117 =  " & Decimal.Parse(JB1117.Text).ToString()
        strSQL += ",JB1118 =  " & Decimal.Parse(JB1118.Text).ToString()
        strSQL += ",JB1119 =  " & Decimal.Parse(JB1119.Text).ToString()
        strSQL += ",JB1122 =  " & Decimal.Parse(JB1122.Text).ToString()
        strSQL += ",JB1123 =  " & Decimal.Parse(JB1123.Text).ToString()

        strSQL += ",JB1125 =  " & Decimal.Parse(JB1125.Text).ToString()
        strSQL += ",JB1126 =  " & Decimal.Parse(JB1126.Text).ToString()
        strSQL += ",JB1127 =  " & Decimal.Parse(JB1127.Text).ToString()
        strSQL += ",JB1128 =  " & Decimal.Parse(JB1128.Text).ToString()
        strSQL += ",JB1129 =  " & Decimal.Parse(JB1129.Text).ToString()

        ' JB1121 is listed after JB1129. The order of SET assignments has no effect on the result.
        strSQL += ",JB1121 =  " & Decimal.Parse(JB1121.Text).ToString()

        strSQL += ",JB1131 =  " & Decimal.Parse(JB1131.Text).ToString()
        strSQL += ",JB1132 =  " & Decimal.Parse(JB1132.Text).ToString()
        strSQL += ",JB1133 =  " & Decimal.Parse(JB1133.Text).ToString()
        strSQL += ",JB1135 =  " & Decimal.Parse(JB1135.Text).ToString()
        strSQL += ",JB1136 =  " & Decimal.Parse(JB1136.Text).ToString()
        strSQL += ",JB1137 =  " & Decimal.Parse(JB1137.Text).ToString()
        strSQL += ",JB1138 =  " & Decimal.Parse(JB1138.Text).ToString()
        strSQL += ",JB1139 =  " & Decimal.Parse(JB1139.Text).ToString()
        strSQL += ",JB1141 =  " & Decimal.Parse(JB1141.Text).ToString()
        strSQL += ",JB1142 =  " & Decimal.Parse(JB1142.Text).ToString()

        strSQL += ",JB1143 =  " & Decimal.Parse(JB1143.Text).ToString()
        strSQL += ",JB1145 =  " & Decimal.Parse(JB1145.Text).ToString()
        strSQL += ",JB1146 =  " & Decimal.Parse(JB1146.Text).ToString()
        strSQL += ",JB1147 =  " & Decimal.Parse(JB1147.Text).ToString()
        strSQL += ",JB1148 =  " & Decimal.Parse(JB1148.Text).ToString()
        strSQL += ",JB1149 =  " & Decimal.Parse(JB1149.Text).ToString()
        strSQL += ",JB1151 =  " & Decimal.Parse(JB1151.Text).ToString()
        strSQL += ",JB1152 =  " & Decimal.Parse(JB1152.Text).ToString()
        strSQL += ",JB1153 =  " & Decimal.Parse(JB1153.Text).ToString()
        strSQL += ",JB1155 =  " & Decimal.Parse(JB1155.Text).ToString()

        strSQL += ",JB1156 =  " & Decimal.Parse(JB1156.Text).ToString()
        strSQL += ",JB1157 =  " & Decimal.Parse(JB1157.Text).ToString()
        strSQL += ",JB1158 =  " & Decimal.Parse(JB1158.Text).ToString()
        strSQL += ",JB1159 =  " & Decimal.Parse(JB1159.Text).ToString()
        strSQL += ",JB1161 =  " & Decimal.Parse(JB1161.Text).ToString()
        strSQL += ",JB1162 =  " & Decimal.Parse(JB1162.Text).ToString()
        strSQL += ",JB1163 =  " & Decimal.Parse(JB1163.Text).ToString()
        strSQL += ",JB1165 =  " & Decimal.Parse(JB1165.Text).ToString()
        strSQL += ",JB1166 =  " & Decimal.Parse(JB1166.Text).ToString()
        strSQL += ",JB1167 =  " & Decimal.Parse(JB1167.Text).ToString()

        strSQL += ",JB1168 =  " & Decimal.Parse(JB1168.Text).ToString()
        strSQL += ",JB1169 =  " & Decimal.Parse(JB1169.Text).ToString()
        strSQL += ",JB1171 =  " & Decimal.Parse(JB1171.Text).ToString()
        strSQL += ",JB1172 =  " & Decimal.Parse(JB1172.Text).ToString()
        strSQL += ",JB1173 =  " & Decimal.Parse(JB1173.Text).ToString()
        strSQL += ",JB1175 =  " & Decimal.Parse(JB1175.Text).ToString()
        strSQL += ",JB1176 =  " & Decimal.Parse(JB1176.Text).ToString()
        strSQL += ",JB1177 =  " & Decimal.Parse(JB1177.Text).ToString()
        strSQL += ",JB1178 =  " & Decimal.Parse(JB1178.Text).ToString()
        strSQL += ",JB1179 =  " & Decimal.Parse(JB1179.Text).ToString()

        ' The field numbers jump from the JB117x group to JB128x. These columns come from their
        ' own text boxes like the rest.
        strSQL += ",JB1281 =  " & Decimal.Parse(JB1281.Text).ToString()
        strSQL += ",JB1282 =  " & Decimal.Parse(JB1282.Text).ToString()
        strSQL += ",JB1283 =  " & Decimal.Parse(JB1283.Text).ToString()
        strSQL += ",JB1285 =  " & Decimal.Parse(JB1285.Text).ToString()
        strSQL += ",JB1286 =  " & Decimal.Parse(JB1286.Text).ToString()
        strSQL += ",JB1287 =  " & Decimal.Parse(JB1287.Text).ToString()
        strSQL += ",JB1288 =  " & Decimal.Parse(JB1288.Text).ToString()
        strSQL += ",JB1289 =  " & Decimal.Parse(JB1289.Text).ToString()
        strSQL += ",UPDCHK = '" & gupdchk(0) & "'"

        strSQL += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and   DIV = 4"
        ' This table is guarded by its own stamp, gupdchk(2), while receiving the shared new stamp
        ' gupdchk(0).
        strSQL += " AND UPDCHK = '" & gupdchk(2) & "';"

        Return strSQL

    End Function

#End Region

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        ' Nothing is saved when Gamen_Check returns anything other than True. When Data_Update
        ' returns False, the handler stops without showing the success alert.
        If Gamen_Check() = True Then

            If Data_Update() = False Then Exit Sub

            戻るボタン.OnClientClick = ""
            Me.JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        End If


    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The file name embeds gﾈﾝﾄﾞ formatted as a four-digit year, so each year opens its own
        ' PDF under the PDF folder.
        Window_Open("PDF/JB500024_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect with its default arguments ends the response, so these users leave
        ' before the label lookup, the cJ.JSK画 call and the logging.
        If pm.gLock = 1 Then             '閲覧専用ユーザ

            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If

        End If

        ' The three checks are independent but test distinct values, so at most one sets s. Any
        ' other gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is logged with an empty name.
        Dim s As String = ""        '団体名
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            s = "都道府県計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            s = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            s = "組合計"
        End If

        ' An empty OnClientClick means a save succeeded on this page. Only then is cJ.JSK画 run
        ' with the year and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
        If 戻るボタン.OnClientClick = "" Then
            Dim cJ As New ClsJan

            cJ.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, s, "実績報告", "入力処理　別紙５（２）70歳現役７割", "")

        Else
            ' This entry differs from the saved case only in the suffix appended to the final
            ' label.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, s, "実績報告", "入力処理　別紙５（２）70歳現役７割（キャンセル）", "")
        End If

        ' An empty gmenu falls back to JMENU3.aspx, the same rule used for locked users above.
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' pName and pTitle are placed inside single-quoted JavaScript literals, so they must not
    ''' contain a single quote. pTitle is passed as the window name, and the size and scroll options
    ''' are fixed.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' A repeated type and key pair is registered only once per request. The random key,
        ' between 00000 and 99998, lets several window scripts from one request normally each be
        ' emitted.
        Dim rndI As Integer = New Random().Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + rndI.ToString("00000"), "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub


    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Only pMsg2 is stripped of CR, LF and both quote characters so that it fits on one line
        ' inside the single-quoted alert literal. pMsg1 is not stripped, so it must already be
        ' free of them.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The VB string "\n" is a literal backslash-n, which JavaScript reads as a line break
        ' between the two messages. The fixed key "Mess1" means only the first alert registered in
        ' a request is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub


End Class
