' Lets a user edit numeric figures for one year and one TCD and save them as two UPDATE
' statements, one against JB05001 and one against JB050012. Both statements target rows with DIV =
' 3 and use UPDCHK as a guard. The register handler calls Gamen_Check and Data_Update, and on
' success clears the back button's OnClientClick and shows an alert. The back handler reads that
' cleared value to decide between running ClsJan.JSK画 with a normal log entry or writing a cancel
' log entry, then redirects. Window_Open and JMsgBox send their output to the browser as
' registered script blocks.
Partial Public Class JB523画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' User id passed as the first argument of every cm.Log_Put call in the back handler.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' Integer TCD used in both WHERE clauses and passed to ClsJan.JSK画; it is written into the SQL
    ''' with ToString, so 13 becomes "TCD = 13".
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Only 0, 999 and 888 give a label for the log entry in the back handler; any other value logs
    ''' an empty string.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Year of the record: used in both WHERE clauses, in the PDF file name and as the log's second
    ''' and third arguments.
    ''' </summary>
    Private gﾈﾝﾄﾞ As DateTime
    ''' <summary>
    ''' Target page for the back button; an empty string falls back to JMENU3.aspx.
    ''' </summary>
    Private gmenu As String

    ''' <summary>
    ''' Each text box with a JB code name feeds the SQL column of the same name, so renaming a
    ''' control also changes which column it updates.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1019 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1022 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1023 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1025 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1026 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1029 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1031 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1032 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1033 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1035 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1036 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1039 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1041 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1042 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1043 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1045 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1046 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1049 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1051 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1052 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1053 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1055 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1056 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1059 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1061 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1062 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1063 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1065 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1066 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1069 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1071 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1072 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1281 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1282 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1283 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1285 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1286 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents JB1289 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Builds the UPDATE for JB05001 from NENDO, every JB10xx box and the TCD label. Every numeric
    ''' box goes through Decimal.Parse, so empty or non-numeric text throws FormatException before
    ''' any SQL is returned; Gamen_Check has to reject such input first.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Dim Sql As String

        Sql = "UPDATE JB05001 SET "

        ' An empty NENDO becomes SQL null; otherwise apostrophes are doubled so the value stays
        ' one quoted literal, e.g. O'X becomes 'O''X'.
        Sql += " NENDO = " & IIf(NENDO.Text = "", "null", "'" & NENDO.Text.Replace("'", "''") & "'")

        ' Parse then ToString turns the input into a plain invariant-looking number: with the
        ' default Number style, "1,200" parses to 1200 and is written as 1200, so group separators
        ' never reach the SQL.
        Sql = Sql & ",JB1011 =  " & Decimal.Parse(JB1011.Text).ToString()
        Sql = Sql & ",JB1012 =  " & Decimal.Parse(JB1012.Text).ToString()
        Sql = Sql & ",JB1013 =  " & Decimal.Parse(JB1013.Text).ToString()
        Sql = Sql & ",JB1015 =  " & Decimal.Parse(JB1015.Text).ToString()
        Sql = Sql & ",JB1016 =  " & Decimal.Parse(JB1016.Text).ToString()
        Sql = Sql & ",JB1019 =  " & Decimal.Parse(JB1019.Text).ToString()
        Sql = Sql & ",JB1021 =  " & Decimal.Parse(JB1021.Text).ToString()
        Sql = Sql & ",JB1022 =  " & Decimal.Parse(JB1022.Text).ToString()
        Sql = Sql & ",JB1023 =  " & Decimal.Parse(JB1023.Text).ToString()
        Sql = Sql & ",JB1025 =  " & Decimal.Parse(JB1025.Text).ToString()
        Sql = Sql & ",JB1026 =  " & Decimal.Parse(JB1026.Text).ToString()
        Sql = Sql & ",JB1029 =  " & Decimal.Parse(JB1029.Text).ToString()
        Sql = Sql & ",JB1031 =  " & Decimal.Parse(JB1031.Text).ToString()
        Sql = Sql & ",JB1032 =  " & Decimal.Parse(JB1032.Text).ToString()
        Sql = Sql & ",JB1033 =  " & Decimal.Parse(JB1033.Text).ToString()
        Sql = Sql & ",JB1035 =  " & Decimal.Parse(JB1035.Text).ToString()
        Sql = Sql & ",JB1036 =  " & Decimal.Parse(JB1036.Text).ToString()
        Sql = Sql & ",JB1039 =  " & Decimal.Parse(JB1039.Text).ToString()
        Sql = Sql & ",JB1041 =  " & Decimal.Parse(JB1041.Text).ToString()
        Sql = Sql & ",JB1042 =  " & Decimal.Parse(JB1042.Text).ToString()
        Sql = Sql & ",JB1043 =  " & Decimal.Parse(JB1043.Text).ToString()
        Sql = Sql & ",JB1045 =  " & Decimal.Parse(JB1045.Text).ToString()
        Sql = Sql & ",JB1046 =  " & Decimal.Parse(JB1046.Text).ToString()
        Sql = Sql & ",JB1049 =  " & Decimal.Parse(JB1049.Text).ToString()
        Sql = Sql & ",JB1051 =  " & Decimal.Parse(JB1051.Text).ToString()
        Sql = Sql & ",JB1052 =  " & Decimal.Parse(JB1052.Text).ToString()
        Sql = Sql & ",JB1053 =  " & Decimal.Parse(JB1053.Text).ToString()
        Sql = Sql & ",JB1055 =  " & Decimal.Parse(JB1055.Text).ToString()
        Sql = Sql & ",JB1056 =  " & Decimal.Parse(JB1056.Text).ToString()
        Sql = Sql & ",JB1059 =  " & Decimal.Parse(JB1059.Text).ToString()
        Sql = Sql & ",JB1061 =  " & Decimal.Parse(JB1061.Text).ToString()
        Sql = Sql & ",JB1062 =  " & Decimal.Parse(JB1062.Text).ToString()
        Sql = Sql & ",JB1063 =  " & Decimal.Parse(JB1063.Text).ToString()
        Sql = Sql & ",JB1065 =  " & Decimal.Parse(JB1065.Text).ToString()
        Sql = Sql & ",JB1066 =  " & Decimal.Parse(JB1066.Text).ToString()
        Sql = Sql & ",JB1069 =  " & Decimal.Parse(JB1069.Text).ToString()
        Sql = Sql & ",JB1071 =  " & Decimal.Parse(JB1071.Text).ToString()
        Sql = Sql & ",JB1072 =  " & Decimal.Parse(JB1072.Text).ToString()
        Sql = Sql & ",JB1073 =  " & Decimal.Parse(JB1073.Text).ToString()
        Sql = Sql & ",JB1075 =  " & Decimal.Parse(JB1075.Text).ToString()
        Sql = Sql & ",JB1076 =  " & Decimal.Parse(JB1076.Text).ToString()
        Sql = Sql & ",JB1079 =  " & Decimal.Parse(JB1079.Text).ToString()
        Sql = Sql & ",JB1081 =  " & Decimal.Parse(JB1081.Text).ToString()
        Sql = Sql & ",JB1082 =  " & Decimal.Parse(JB1082.Text).ToString()
        Sql = Sql & ",JB1083 =  " & Decimal.Parse(JB1083.Text).ToString()
        Sql = Sql & ",JB1085 =  " & Decimal.Parse(JB1085.Text).ToString()
        Sql = Sql & ",JB1086 =  " & Decimal.Parse(JB1086.Text).ToString()
        Sql = Sql & ",JB1089 =  " & Decimal.Parse(JB1089.Text).ToString()
        Sql = Sql & ",JB1091 =  " & Decimal.Parse(JB1091.Text).ToString()
        Sql = Sql & ",JB1092 =  " & Decimal.Parse(JB1092.Text).ToString()
        Sql = Sql & ",JB1093 =  " & Decimal.Parse(JB1093.Text).ToString()
        Sql = Sql & ",JB1095 =  " & Decimal.Parse(JB1095.Text).ToString()
        Sql = Sql & ",JB1096 =  " & Decimal.Parse(JB1096.Text).ToString()
        Sql = Sql & ",JB1099 =  " & Decimal.Parse(JB1099.Text).ToString()
        Sql = Sql & ",JB1101 =  " & Decimal.Parse(JB1101.Text).ToString()
        Sql = Sql & ",JB1102 =  " & Decimal.Parse(JB1102.Text).ToString()
        Sql = Sql & ",JB1103 =  " & Decimal.Parse(JB1103.Text).ToString()
        Sql = Sql & ",JB1105 =  " & Decimal.Parse(JB1105.Text).ToString()
        Sql = Sql & ",JB1106 =  " & Decimal.Parse(JB1106.Text).ToString()
        Sql = Sql & ",JB1109 =  " & Decimal.Parse(JB1109.Text).ToString()
        ' TCD is a Label, not a text box, yet it is parsed like the inputs, so its text must also
        ' be numeric.
        Sql = Sql & ",TCD =  " & Decimal.Parse(TCD.Text).ToString()
        ' UPDCHK is given the new token gupdchk(0); the WHERE clause below checks the old token,
        ' so a row changed by someone else since it was read no longer matches and is not updated.
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"

        ' The DateTime is turned into text by VB's implicit conversion under the current culture,
        ' so the stored NENDO must be in the same text form or no row matches.
        Sql = Sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql = Sql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' DIV is fixed at 3 here and in Sql_Update_Set_02, so both statements touch only DIV 3
        ' rows.
        Sql = Sql & "  and   DIV = 3"
        ' Expects gupdchk(1), the token read for this table; the second table checks gupdchk(2)
        ' instead, so each table is guarded by its own token.
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "';"
        Return Sql

    End Function

    ''' <summary>
    ''' Builds the UPDATE for JB050012 from the JB11xx and JB128x boxes, with the same parse rules,
    ''' key and new token as Sql_Update_Set_01.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Dim Sql As String

        Sql = "UPDATE JB050012 SET "
        Sql = Sql & " JB1111 =  " & Decimal.Parse(JB1111.Text).ToString()
        Sql = Sql & ",JB1112 =  " & Decimal.Parse(JB1112.Text).ToString()
        Sql = Sql & ",JB1113 =  " & Decimal.Parse(JB1113.Text).ToString()
        Sql = Sql & ",JB1115 =  " & Decimal.Parse(JB1115.Text).ToString()
        Sql = Sql & ",JB1116 =  " & Decimal.Parse(JB1116.Text).ToString()
        Sql = Sql & ",JB1119 =  " & Decimal.Parse(JB1119.Text).ToString()
        Sql = Sql & ",JB1122 =  " & Decimal.Parse(JB1122.Text).ToString()
        Sql = Sql & ",JB1123 =  " & Decimal.Parse(JB1123.Text).ToString()
        Sql = Sql & ",JB1125 =  " & Decimal.Parse(JB1125.Text).ToString()
        Sql = Sql & ",JB1126 =  " & Decimal.Parse(JB1126.Text).ToString()
        Sql = Sql & ",JB1129 =  " & Decimal.Parse(JB1129.Text).ToString()
        Sql = Sql & ",JB1121 =  " & Decimal.Parse(JB1121.Text).ToString()
        Sql = Sql & ",JB1131 =  " & Decimal.Parse(JB1131.Text).ToString()
        Sql = Sql & ",JB1132 =  " & Decimal.Parse(JB1132.Text).ToString()
        Sql = Sql & ",JB1133 =  " & Decimal.Parse(JB1133.Text).ToString()
        Sql = Sql & ",JB1135 =  " & Decimal.Parse(JB1135.Text).ToString()
        Sql = Sql & ",JB1136 =  " & Decimal.Parse(JB1136.Text).ToString()
        Sql = Sql & ",JB1139 =  " & Decimal.Parse(JB1139.Text).ToString()
        Sql = Sql & ",JB1141 =  " & Decimal.Parse(JB1141.Text).ToString()
        Sql = Sql & ",JB1142 =  " & Decimal.Parse(JB1142.Text).ToString()
        Sql = Sql & ",JB1143 =  " & Decimal.Parse(JB1143.Text).ToString()
        Sql = Sql & ",JB1145 =  " & Decimal.Parse(JB1145.Text).ToString()
        Sql = Sql & ",JB1146 =  " & Decimal.Parse(JB1146.Text).ToString()
        Sql = Sql & ",JB1149 =  " & Decimal.Parse(JB1149.Text).ToString()
        Sql = Sql & ",JB1151 =  " & Decimal.Parse(JB1151.Text).ToString()
        Sql = Sql & ",JB1152 =  " & Decimal.Parse(JB1152.Text).ToString()
        Sql = Sql & ",JB1153 =  " & Decimal.Parse(JB1153.Text).ToString()
        Sql = Sql & ",JB1155 =  " & Decimal.Parse(JB1155.Text).ToString()
        Sql = Sql & ",JB1156 =  " & Decimal.Parse(JB1156.Text).ToString()
        Sql = Sql & ",JB1159 =  " & Decimal.Parse(JB1159.Text).ToString()
        Sql = Sql & ",JB1161 =  " & Decimal.Parse(JB1161.Text).ToString()
        Sql = Sql & ",JB1162 =  " & Decimal.Parse(JB1162.Text).ToString()
        Sql = Sql & ",JB1163 =  " & Decimal.Parse(JB1163.Text).ToString()
        Sql = Sql & ",JB1165 =  " & Decimal.Parse(JB1165.Text).ToString()
        Sql = Sql & ",JB1166 =  " & Decimal.Parse(JB1166.Text).ToString()
        Sql = Sql & ",JB1169 =  " & Decimal.Parse(JB1169.Text).ToString()
        Sql = Sql & ",JB1171 =  " & Decimal.Parse(JB1171.Text).ToString()
        Sql = Sql & ",JB1172 =  " & Decimal.Parse(JB1172.Text).ToString()
        Sql = Sql & ",JB1173 =  " & Decimal.Parse(JB1173.Text).ToString()
        Sql = Sql & ",JB1175 =  " & Decimal.Parse(JB1175.Text).ToString()
        Sql = Sql & ",JB1176 =  " & Decimal.Parse(JB1176.Text).ToString()
        Sql = Sql & ",JB1179 =  " & Decimal.Parse(JB1179.Text).ToString()
        ' JB128x columns are written only to JB050012, never to JB05001.
        Sql = Sql & ",JB1281 =  " & Decimal.Parse(JB1281.Text).ToString()
        Sql = Sql & ",JB1282 =  " & Decimal.Parse(JB1282.Text).ToString()
        Sql = Sql & ",JB1283 =  " & Decimal.Parse(JB1283.Text).ToString()
        Sql = Sql & ",JB1285 =  " & Decimal.Parse(JB1285.Text).ToString()
        Sql = Sql & ",JB1286 =  " & Decimal.Parse(JB1286.Text).ToString()
        Sql = Sql & ",JB1289 =  " & Decimal.Parse(JB1289.Text).ToString()
        ' Both tables get the same new token gupdchk(0), so after a save their UPDCHK values match
        ' each other.
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"

        Sql = Sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql = Sql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        Sql = Sql & "  and   DIV = 3"
        ' Guard for the second table uses gupdchk(2), not gupdchk(1).
        Sql = Sql & " AND UPDCHK = '" & gupdchk(2) & "';"

        Return Sql

    End Function

    ''' <summary>
    ''' Saves only when Gamen_Check returns True. The steps after the save run only when Data_Update
    ''' does not return False.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        If Gamen_Check() Then
            ' Leaving here on failure keeps OnClientClick unchanged, so the back handler will log
            ' a cancel rather than a save.
            If Data_Update() = False Then Exit Sub
            戻るボタン.OnClientClick = ""
            ' The message has no quotes or line breaks, so JMsgBox's stripping leaves it as is.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        ' The file name ends in the record's four-digit year from the "yyyy" format, so each year
        ' needs its own PDF under the PDF folder.
        Window_Open("PDF/JB500023_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Records the outcome of the visit and returns to the menu or the page in gmenu.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        ' Response.Redirect ends the response by default, so when pm.gLock is 1 no log entry is
        ' written and ClsJan is not called.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' The label depends only on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and goes into the log entry's fourth argument;
        ' with no match it stays "".
        Dim strKei As String = ""
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            strKei = "都道府県計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            strKei = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            strKei = "組合計"
        End If

        ' An empty OnClientClick means the register handler completed a save, so JSK画 runs for
        ' this year and TCD before the normal log entry.
        If 戻るボタン.OnClientClick = "" Then
            Dim jan As New ClsJan()
            jan.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), strKei, "実績報告", "入力処理　別紙５（２）70歳一般９割", "")
        Else
            ' A non-empty OnClientClick means no save finished, so the same log entry is written
            ' with a cancel suffix and ClsJan is not called.
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), strKei, "実績報告", "入力処理　別紙５（２）70歳一般９割（キャンセル）", "")
        End If

        ' Return after the redirect keeps the second Redirect from being reached even if the first
        ' does not end the response.
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
            Return
        End If
        Response.Redirect(gmenu)
    End Sub

    ''' <summary>
    ''' Opens pName in a new browser window named by pTitle, using a startup script that runs once
    ''' the page loads.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' A random key from 0 to 99998, padded to five digits (42 becomes Key00042), lets several
        ' windows be registered in one response; a repeated key would be ignored by ClientScript.
        Dim intKey As Integer = New Random().Next(99999)
        ' pName and pTitle are placed inside single-quoted JavaScript strings, so they must not
        ' contain apostrophes or line breaks.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & intKey.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Only pMsg2 is cleaned: CR, LF and both kinds of quotes are removed so it cannot end the
        ' JavaScript string early; pMsg1 is inserted as given.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The fixed key "Mess1" means only the first alert registered in a response appears; the
        ' "\n" is sent as a JavaScript escape that the alert shows as a line break.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
