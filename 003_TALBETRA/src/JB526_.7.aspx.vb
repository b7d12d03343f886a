' Saves one record's entry form and handles the page's register, specification and back buttons.
' The record is keyed by the session year, the prefecture code and DIV = 6. Two builders turn the
' form's text boxes into UPDATE statements for JB05001 and JB050012, and each statement is guarded
' by a stored UPDCHK value from gupdchk. The register handler runs Gamen_Check and Data_Update
' and, on success, clears the back button's OnClientClick. The back handler reads that empty value
' as the sign that data was saved, so it runs the post-save step and logs a normal exit instead of
' a cancel. Window_Open and JMsgBox push client script into the response.
Partial Public Class JB526画
    Inherits System.Web.UI.Page

#Region "ＳＱＬ作成"
    'ＳＱＬ－ＵＰＤＡＴＥ分 ＳＥＴ部作成
    Private Function Sql_Update_Set_01() As String
        ' Builds the first UPDATE as plain text. Every numeric column comes from a text box of the
        ' same name and is read by decimal.Parse, so a blank or non-numeric box raises a
        ' FormatException and no statement is produced.
        Sql_Update_Set_01 = "UPDATE JB05001 SET "

        ' NENDO is the only column written as text. An empty box writes SQL null; otherwise each
        ' single quote is doubled, so O'X becomes 'O''X' inside the literal.
        Sql_Update_Set_01 += " NENDO = " & IIf(NENDO.Text = "", "null", "'" & NENDO.Text.Replace("'", "''") & "'")
        ' Parsing and re-emitting with ToString normalises the box text, e.g. " 12 " becomes 12.
        ' In each group of ten, the column list leaves out numbers ending in 4, 8 and 0.
        Sql_Update_Set_01 &= ",JB1011 =  " & decimal.Parse(JB1011.Text).ToString
        Sql_Update_Set_01 &= ",JB1012 =  " & decimal.Parse(JB1012.Text).ToString
        Sql_Update_Set_01 &= ",JB1013 =  " & decimal.Parse(JB1013.Text).ToString
        Sql_Update_Set_01 &= ",JB1015 =  " & decimal.Parse(JB1015.Text).ToString
        Sql_Update_Set_01 &= ",JB1016 =  " & decimal.Parse(JB1016.Text).ToString
        Sql_Update_Set_01 &= ",JB1017 =  " & decimal.Parse(JB1017.Text).ToString
        Sql_Update_Set_01 &= ",JB1019 =  " & decimal.Parse(JB1019.Text).ToString
        Sql_Update_Set_01 &= ",JB1021 =  " & decimal.Parse(JB1021.Text).ToString
        Sql_Update_Set_01 &= ",JB1022 =  " & decimal.Parse(JB1022.Text).ToString
        Sql_Update_Set_01 &= ",JB1023 =  " & decimal.Parse(JB1023.Text).ToString
        Sql_Update_Set_01 &= ",JB1025 =  " & decimal.Parse(JB1025.Text).ToString
        Sql_Update_Set_01 &= ",JB1026 =  " & decimal.Parse(JB1026.Text).ToString
        Sql_Update_Set_01 &= ",JB1027 =  " & decimal.Parse(JB1027.Text).ToString
        Sql_Update_Set_01 &= ",JB1029 =  " & decimal.Parse(JB1029.Text).ToString
        Sql_Update_Set_01 &= ",JB1031 =  " & decimal.Parse(JB1031.Text).ToString
        Sql_Update_Set_01 &= ",JB1032 =  " & decimal.Parse(JB1032.Text).ToString
        Sql_Update_Set_01 &= ",JB1033 =  " & decimal.Parse(JB1033.Text).ToString
        Sql_Update_Set_01 &= ",JB1035 =  " & decimal.Parse(JB1035.Text).ToString
        Sql_Update_Set_01 &= ",JB1036 =  " & decimal.Parse(JB1036.Text).ToString
        Sql_Update_Set_01 &= ",JB1037 =  " & decimal.Parse(JB1037.Text).ToString
        Sql_Update_Set_01 &= ",JB1039 =  " & decimal.Parse(JB1039.Text).ToString
        Sql_Update_Set_01 &= ",JB1041 =  " & decimal.Parse(JB1041.Text).ToString
        Sql_Update_Set_01 &= ",JB1042 =  " & decimal.Parse(JB1042.Text).ToString
        Sql_Update_Set_01 &= ",JB1043 =  " & decimal.Parse(JB1043.Text).ToString
        Sql_Update_Set_01 &= ",JB1045 =  " & decimal.Parse(JB1045.Text).ToString
        Sql_Update_Set_01 &= ",JB1046 =  " & decimal.Parse(JB1046.Text).ToString
        Sql_Update_Set_01 &= ",JB1047 =  " & decimal.Parse(JB1047.Text).ToString
        Sql_Update_Set_01 &= ",JB1049 =  " & decimal.Parse(JB1049.Text).ToString
        Sql_Update_Set_01 &= ",JB1051 =  " & decimal.Parse(JB1051.Text).ToString
        Sql_Update_Set_01 &= ",JB1052 =  " & decimal.Parse(JB1052.Text).ToString
        Sql_Update_Set_01 &= ",JB1053 =  " & decimal.Parse(JB1053.Text).ToString
        Sql_Update_Set_01 &= ",JB1055 =  " & decimal.Parse(JB1055.Text).ToString
        Sql_Update_Set_01 &= ",JB1056 =  " & decimal.Parse(JB1056.Text).ToString
        Sql_Update_Set_01 &= ",JB1057 =  " & decimal.Parse(JB1057.Text).ToString
        Sql_Update_Set_01 &= ",JB1059 =  " & decimal.Parse(JB1059.Text).ToString
        Sql_Update_Set_01 &= ",JB1061 =  " & decimal.Parse(JB1061.Text).ToString
        Sql_Update_Set_01 &= ",JB1062 =  " & decimal.Parse(JB1062.Text).ToString
        Sql_Update_Set_01 &= ",JB1063 =  " & decimal.Parse(JB1063.Text).ToString
        Sql_Update_Set_01 &= ",JB1065 =  " & decimal.Parse(JB1065.Text).ToString
        Sql_Update_Set_01 &= ",JB1066 =  " & decimal.Parse(JB1066.Text).ToString
        Sql_Update_Set_01 &= ",JB1067 =  " & decimal.Parse(JB1067.Text).ToString
        Sql_Update_Set_01 &= ",JB1069 =  " & decimal.Parse(JB1069.Text).ToString
        Sql_Update_Set_01 &= ",JB1071 =  " & decimal.Parse(JB1071.Text).ToString
        Sql_Update_Set_01 &= ",JB1072 =  " & decimal.Parse(JB1072.Text).ToString
        Sql_Update_Set_01 &= ",JB1073 =  " & decimal.Parse(JB1073.Text).ToString
        Sql_Update_Set_01 &= ",JB1075 =  " & decimal.Parse(JB1075.Text).ToString
        Sql_Update_Set_01 &= ",JB1076 =  " & decimal.Parse(JB1076.Text).ToString
        Sql_Update_Set_01 &= ",JB1077 =  " & decimal.Parse(JB1077.Text).ToString
        Sql_Update_Set_01 &= ",JB1079 =  " & decimal.Parse(JB1079.Text).ToString
        Sql_Update_Set_01 &= ",JB1081 =  " & decimal.Parse(JB1081.Text).ToString
        Sql_Update_Set_01 &= ",JB1082 =  " & decimal.Parse(JB1082.Text).ToString
        Sql_Update_Set_01 &= ",JB1083 =  " & decimal.Parse(JB1083.Text).ToString
        Sql_Update_Set_01 &= ",JB1085 =  " & decimal.Parse(JB1085.Text).ToString
        Sql_Update_Set_01 &= ",JB1086 =  " & decimal.Parse(JB1086.Text).ToString
        Sql_Update_Set_01 &= ",JB1087 =  " & decimal.Parse(JB1087.Text).ToString
        Sql_Update_Set_01 &= ",JB1089 =  " & decimal.Parse(JB1089.Text).ToString
        Sql_Update_Set_01 &= ",JB1091 =  " & decimal.Parse(JB1091.Text).ToString
        Sql_Update_Set_01 &= ",JB1092 =  " & decimal.Parse(JB1092.Text).ToString
        Sql_Update_Set_01 &= ",JB1093 =  " & decimal.Parse(JB1093.Text).ToString
        Sql_Update_Set_01 &= ",JB1095 =  " & decimal.Parse(JB1095.Text).ToString
        Sql_Update_Set_01 &= ",JB1096 =  " & decimal.Parse(JB1096.Text).ToString
        Sql_Update_Set_01 &= ",JB1097 =  " & decimal.Parse(JB1097.Text).ToString
        Sql_Update_Set_01 &= ",JB1099 =  " & decimal.Parse(JB1099.Text).ToString
        Sql_Update_Set_01 &= ",JB1101 =  " & decimal.Parse(JB1101.Text).ToString
        Sql_Update_Set_01 &= ",JB1102 =  " & decimal.Parse(JB1102.Text).ToString
        Sql_Update_Set_01 &= ",JB1103 =  " & decimal.Parse(JB1103.Text).ToString
        Sql_Update_Set_01 &= ",JB1105 =  " & decimal.Parse(JB1105.Text).ToString
        Sql_Update_Set_01 &= ",JB1106 =  " & decimal.Parse(JB1106.Text).ToString
        Sql_Update_Set_01 &= ",JB1107 =  " & decimal.Parse(JB1107.Text).ToString
        Sql_Update_Set_01 &= ",JB1109 =  " & decimal.Parse(JB1109.Text).ToString
        ' TCD is written from its own box, while the WHERE clause selects by the session
        ' prefecture code, so the SET can give the row a different TCD than the one it was found
        ' by.
        Sql_Update_Set_01 &= ",TCD =  " & decimal.Parse(TCD.Text).ToString
        ' UPDCHK is overwritten with gupdchk(0), while the WHERE clause below requires the row's
        ' current UPDCHK to equal gupdchk(1); if the stored value has changed in the meantime, the
        ' statement matches no row.
        Sql_Update_Set_01 &= ",UPDCHK = '" & gupdchk(0) & "'"

        ' The row is located by session values, not by the edited boxes. gﾈﾝﾄﾞ is a DateTime
        ' turned into a string by implicit conversion, and DIV is fixed at 6.
        Sql_Update_Set_01 &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                    "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                    "  and   DIV = 6"

        Sql_Update_Set_01 &= " AND UPDCHK = '" & gupdchk(1) & "';"

    End Function

    'ＳＱＬ－ＵＰＤＡＴＥ分 ＳＥＴ部作成
    Private Function Sql_Update_Set_02() As String
        ' Follows the same pattern as Sql_Update_Set_01 but for JB050012, and it leaves NENDO and
        ' TCD untouched. Its guard compares UPDCHK with gupdchk(2), so each table is checked
        ' against its own expected value while both receive gupdchk(0).
        Sql_Update_Set_02 = "UPDATE JB050012 SET "

        Sql_Update_Set_02 &= " JB1111 =  " & decimal.Parse(JB1111.Text).ToString
        Sql_Update_Set_02 &= ",JB1112 =  " & decimal.Parse(JB1112.Text).ToString
        Sql_Update_Set_02 &= ",JB1113 =  " & decimal.Parse(JB1113.Text).ToString
        Sql_Update_Set_02 &= ",JB1115 =  " & decimal.Parse(JB1115.Text).ToString
        Sql_Update_Set_02 &= ",JB1116 =  " & decimal.Parse(JB1116.Text).ToString
        Sql_Update_Set_02 &= ",JB1117 =  " & decimal.Parse(JB1117.Text).ToString
        Sql_Update_Set_02 &= ",JB1119 =  " & decimal.Parse(JB1119.Text).ToString
        Sql_Update_Set_02 &= ",JB1122 =  " & decimal.Parse(JB1122.Text).ToString
        Sql_Update_Set_02 &= ",JB1123 =  " & decimal.Parse(JB1123.Text).ToString
        Sql_Update_Set_02 &= ",JB1125 =  " & decimal.Parse(JB1125.Text).ToString
        Sql_Update_Set_02 &= ",JB1126 =  " & decimal.Parse(JB1126.Text).ToString
        Sql_Update_Set_02 &= ",JB1127 =  " & decimal.Parse(JB1127.Text).ToString
        Sql_Update_Set_02 &= ",JB1129 =  " & decimal.Parse(JB1129.Text).ToString
        ' JB1121 comes after JB1129 here; the order of assignments in a SET list does not change
        ' the result.
        Sql_Update_Set_02 &= ",JB1121 =  " & decimal.Parse(JB1121.Text).ToString
        Sql_Update_Set_02 &= ",JB1131 =  " & decimal.Parse(JB1131.Text).ToString
        Sql_Update_Set_02 &= ",JB1132 =  " & decimal.Parse(JB1132.Text).ToString
        Sql_Update_Set_02 &= ",JB1133 =  " & decimal.Parse(JB1133.Text).ToString
        Sql_Update_Set_02 &= ",JB1135 =  " & decimal.Parse(JB1135.Text).ToString
        Sql_Update_Set_02 &= ",JB1136 =  " & decimal.Parse(JB1136.Text).ToString
        Sql_Update_Set_02 &= ",JB1137 =  " & decimal.Parse(JB1137.Text).ToString
        Sql_Update_Set_02 &= ",JB1139 =  " & decimal.Parse(JB1139.Text).ToString
        Sql_Update_Set_02 &= ",JB1141 =  " & decimal.Parse(JB1141.Text).ToString
        Sql_Update_Set_02 &= ",JB1142 =  " & decimal.Parse(JB1142.Text).ToString
        Sql_Update_Set_02 &= ",JB1143 =  " & decimal.Parse(JB1143.Text).ToString
        Sql_Update_Set_02 &= ",JB1145 =  " & decimal.Parse(JB1145.Text).ToString
        Sql_Update_Set_02 &= ",JB1146 =  " & decimal.Parse(JB1146.Text).ToString
        Sql_Update_Set_02 &= ",JB1147 =  " & decimal.Parse(JB1147.Text).ToString
        Sql_Update_Set_02 &= ",JB1149 =  " & decimal.Parse(JB1149.Text).ToString
        Sql_Update_Set_02 &= ",JB1151 =  " & decimal.Parse(JB1151.Text).ToString
        Sql_Update_Set_02 &= ",JB1152 =  " & decimal.Parse(JB1152.Text).ToString
        Sql_Update_Set_02 &= ",JB1153 =  " & decimal.Parse(JB1153.Text).ToString
        Sql_Update_Set_02 &= ",JB1155 =  " & decimal.Parse(JB1155.Text).ToString
        Sql_Update_Set_02 &= ",JB1156 =  " & decimal.Parse(JB1156.Text).ToString
        Sql_Update_Set_02 &= ",JB1157 =  " & decimal.Parse(JB1157.Text).ToString
        Sql_Update_Set_02 &= ",JB1159 =  " & decimal.Parse(JB1159.Text).ToString
        Sql_Update_Set_02 &= ",JB1161 =  " & decimal.Parse(JB1161.Text).ToString
        Sql_Update_Set_02 &= ",JB1162 =  " & decimal.Parse(JB1162.Text).ToString
        Sql_Update_Set_02 &= ",JB1163 =  " & decimal.Parse(JB1163.Text).ToString
        Sql_Update_Set_02 &= ",JB1165 =  " & decimal.Parse(JB1165.Text).ToString
        Sql_Update_Set_02 &= ",JB1166 =  " & decimal.Parse(JB1166.Text).ToString
        Sql_Update_Set_02 &= ",JB1167 =  " & decimal.Parse(JB1167.Text).ToString
        Sql_Update_Set_02 &= ",JB1169 =  " & decimal.Parse(JB1169.Text).ToString
        Sql_Update_Set_02 &= ",JB1171 =  " & decimal.Parse(JB1171.Text).ToString
        Sql_Update_Set_02 &= ",JB1172 =  " & decimal.Parse(JB1172.Text).ToString
        Sql_Update_Set_02 &= ",JB1173 =  " & decimal.Parse(JB1173.Text).ToString
        Sql_Update_Set_02 &= ",JB1175 =  " & decimal.Parse(JB1175.Text).ToString
        Sql_Update_Set_02 &= ",JB1176 =  " & decimal.Parse(JB1176.Text).ToString
        Sql_Update_Set_02 &= ",JB1177 =  " & decimal.Parse(JB1177.Text).ToString
        Sql_Update_Set_02 &= ",JB1179 =  " & decimal.Parse(JB1179.Text).ToString
        ' The list jumps from JB1179 to JB1281. Only the columns listed here are written, and
        ' every other column of the row keeps its stored value.
        Sql_Update_Set_02 &= ",JB1281 =  " & decimal.Parse(JB1281.Text).ToString
        Sql_Update_Set_02 &= ",JB1282 =  " & decimal.Parse(JB1282.Text).ToString
        Sql_Update_Set_02 &= ",JB1283 =  " & decimal.Parse(JB1283.Text).ToString
        Sql_Update_Set_02 &= ",JB1285 =  " & decimal.Parse(JB1285.Text).ToString
        Sql_Update_Set_02 &= ",JB1286 =  " & decimal.Parse(JB1286.Text).ToString
        Sql_Update_Set_02 &= ",JB1287 =  " & decimal.Parse(JB1287.Text).ToString
        Sql_Update_Set_02 &= ",JB1289 =  " & decimal.Parse(JB1289.Text).ToString
        Sql_Update_Set_02 &= ",UPDCHK = '" & gupdchk(0) & "'"

        Sql_Update_Set_02 &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                    "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                    "  and   DIV = 6"

        Sql_Update_Set_02 &= " AND UPDCHK = '" & gupdchk(2) & "';"

    End Function
#End Region


#Region "  登録時のチェック  "
    ''' <summary>
    ''' Proceeds only when Gamen_Check passes. A False from Data_Update exits before OnClientClick
    ''' is cleared, so a later back click still takes the cancel path.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        If Gamen_Check() Then
            If Data_Update() = False Then Exit Sub
            戻るボタン.OnClientClick = ""
            '登録表示
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If
    End Sub
#End Region

#Region " 仕様ボタン押下時の処理 "
    ''' <summary>
    ''' 仕様書表示
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        ' Builds the specification PDF name from the yyyy part of gﾈﾝﾄﾞ, giving PDF/JB500026_
        ' followed by four year digits and .pdf. Window_Open opens it in a window named 計算式表示.
        Window_Open("PDF/JB500026_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
#End Region


#Region "戻るボタン押下時の処理"

    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1 the page leaves at once. Response.Redirect ends the response, so a
        ' locked page gets neither the post-save step nor a log entry.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' Sets the label passed to the log: 0, 999 and 888 each get their own text, and any other
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ leaves it empty.
        Dim msg As String = ""

        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            msg = "都道府県計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            msg = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            msg = "組合計"
        End If
        ' 登録ボタン_Click clears OnClientClick after a successful save. An empty value takes the saved
        ' path; anything else takes the cancel path.
        If 戻るボタン.OnClientClick = "" Then
            ' ClsJan.JSK画 receives the session year and prefecture code. It runs only on the saved
            ' path and before the log entry.
            Dim jan As New ClsJan
            '※２０２０年度　都道府県実績報告用に追加
            jan.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

            'Log
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, msg, "実績報告", "入力処理　別紙５（２）未就学児", "")
        Else
            ' The cancel path logs the same arguments, but with the description marked キャンセル and
            ' without calling JSK画.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, msg, "実績報告", "入力処理　別紙５（２）未就学児（キャンセル）", "")
        End If


        ' Falls back to JMENU3.aspx when no previous menu path was stored in the session.
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

#End Region

#Region "　ウィンドウオープン　"
    ''' <summary>
    ''' Registers a window.open call to run when the page loads in the browser. pName is the URL,
    ''' pTitle is the window name, and the window is fixed at 900 by 750 with scrollbars and
    ''' resizing.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        '2018/09/21 行番号追記
        Const cst_行番号 As Integer = 99999
        ' RegisterStartupScript keeps only the first script for a given type and key, so a random
        ' key lets several calls in one request each register. Next(99999) yields 0 to 99998, and
        ' the 00000 format pads it, e.g. 42 becomes Key00042.
        Dim rnum As Integer = New System.Random().Next(cst_行番号)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rnum.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
#End Region

#Region "　メッセージの表示　"
    ''' <summary>
    ''' Shows a two-line browser alert, pMsg1 above pMsg2. Because the registration key is the fixed
    ''' Mess1, only the first call in a request adds an alert.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Removes carriage returns, line feeds and both quote marks from pMsg2 so it cannot end
        ' the single-quoted JavaScript string early; e.g. It's becomes Its.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        '2018/09/21 行番号追記
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
#End Region

End Class
