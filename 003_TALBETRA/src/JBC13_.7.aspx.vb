' Code-behind for one page that edits a single JBNC13 record, picked by the year,
' prefecture-number and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ globals. Sql_Update_Set_01 turns the page's text boxes into
' one UPDATE statement, guarded by the UPDCHK token pair. The register handler validates through
' Gamen_Check, saves through Data_Update, then clears the back button's OnClientClick. The back
' button reads that cleared OnClientClick as the sign that a save happened: it then runs
' ClsJan.JSK画 and logs a completion entry instead of a cancellation. Window_Open and JMsgBox push
' client-side JavaScript into the rendered page.
Imports System.Data.SqlClient
Imports System.Web.Configuration

Partial Public Class JBC13画
    Inherits System.Web.UI.Page
    '**  所要額等内訳書用データ更新文
    Private Function Sql_Update_Set_01() As String
        ' Builds the UPDATE text from the current control values rather than parameters, so every
        ' numeric box must already hold parseable text when this runs. The JB columns follow a
        ' fixed grid: seven groups (1, 6, 2, 7, 3, 5, 4, in that order) × rows 01–08 × columns
        ' 1–3, giving 168 values, plus NENDO and TCD.
        Dim rtn As String = "UPDATE JBNC13 SET "
        ' An empty year box becomes SQL null; otherwise each single quote is doubled so the value
        ' stays inside its quoted literal, e.g. O'X becomes 'O''X'.
        rtn += " NENDO = " & IIf(NENDO.Text = "", "null", "'" + NENDO.Text.Replace("'", "''") + "'") '年度
        ' Decimal.Parse throws FormatException on empty or non-numeric text, and nothing here
        ' catches it. With a culture that groups by comma, "1,200" parses to 1200 and is written
        ' unquoted as 1200.
        rtn += ",JB1011 =  " + Decimal.Parse(JB1011.Text).ToString()
        rtn += ",JB1012 =  " + Decimal.Parse(JB1012.Text).ToString()
        rtn += ",JB1013 =  " + Decimal.Parse(JB1013.Text).ToString()
        rtn += ",JB1021 =  " + Decimal.Parse(JB1021.Text).ToString()
        rtn += ",JB1022 =  " + Decimal.Parse(JB1022.Text).ToString()
        rtn += ",JB1023 =  " + Decimal.Parse(JB1023.Text).ToString()
        rtn += ",JB1031 =  " + Decimal.Parse(JB1031.Text).ToString()
        rtn += ",JB1032 =  " + Decimal.Parse(JB1032.Text).ToString()
        rtn += ",JB1033 =  " + Decimal.Parse(JB1033.Text).ToString()
        rtn += ",JB1041 =  " + Decimal.Parse(JB1041.Text).ToString()
        rtn += ",JB1042 =  " + Decimal.Parse(JB1042.Text).ToString()
        rtn += ",JB1043 =  " + Decimal.Parse(JB1043.Text).ToString()
        rtn += ",JB1051 =  " + Decimal.Parse(JB1051.Text).ToString()
        rtn += ",JB1052 =  " + Decimal.Parse(JB1052.Text).ToString()
        rtn += ",JB1053 =  " + Decimal.Parse(JB1053.Text).ToString()
        rtn += ",JB1061 =  " + Decimal.Parse(JB1061.Text).ToString()
        rtn += ",JB1062 =  " + Decimal.Parse(JB1062.Text).ToString()
        rtn += ",JB1063 =  " + Decimal.Parse(JB1063.Text).ToString()
        rtn += ",JB1071 =  " + Decimal.Parse(JB1071.Text).ToString()
        rtn += ",JB1072 =  " + Decimal.Parse(JB1072.Text).ToString()
        rtn += ",JB1073 =  " + Decimal.Parse(JB1073.Text).ToString()
        rtn += ",JB1081 =  " + Decimal.Parse(JB1081.Text).ToString()
        rtn += ",JB1082 =  " + Decimal.Parse(JB1082.Text).ToString()
        rtn += ",JB1083 =  " + Decimal.Parse(JB1083.Text).ToString()
        rtn += ",JB6011 =  " + Decimal.Parse(JB6011.Text).ToString()
        rtn += ",JB6012 =  " + Decimal.Parse(JB6012.Text).ToString()
        rtn += ",JB6013 =  " + Decimal.Parse(JB6013.Text).ToString()
        rtn += ",JB6021 =  " + Decimal.Parse(JB6021.Text).ToString()
        rtn += ",JB6022 =  " + Decimal.Parse(JB6022.Text).ToString()
        rtn += ",JB6023 =  " + Decimal.Parse(JB6023.Text).ToString()
        rtn += ",JB6031 =  " + Decimal.Parse(JB6031.Text).ToString()
        rtn += ",JB6032 =  " + Decimal.Parse(JB6032.Text).ToString()
        rtn += ",JB6033 =  " + Decimal.Parse(JB6033.Text).ToString()
        rtn += ",JB6041 =  " + Decimal.Parse(JB6041.Text).ToString()
        rtn += ",JB6042 =  " + Decimal.Parse(JB6042.Text).ToString()
        rtn += ",JB6043 =  " + Decimal.Parse(JB6043.Text).ToString()
        rtn += ",JB6051 =  " + Decimal.Parse(JB6051.Text).ToString()
        rtn += ",JB6052 =  " + Decimal.Parse(JB6052.Text).ToString()
        rtn += ",JB6053 =  " + Decimal.Parse(JB6053.Text).ToString()
        rtn += ",JB6061 =  " + Decimal.Parse(JB6061.Text).ToString()
        rtn += ",JB6062 =  " + Decimal.Parse(JB6062.Text).ToString()
        rtn += ",JB6063 =  " + Decimal.Parse(JB6063.Text).ToString()
        rtn += ",JB6071 =  " + Decimal.Parse(JB6071.Text).ToString()
        rtn += ",JB6072 =  " + Decimal.Parse(JB6072.Text).ToString()
        rtn += ",JB6073 =  " + Decimal.Parse(JB6073.Text).ToString()
        rtn += ",JB6081 =  " + Decimal.Parse(JB6081.Text).ToString()
        rtn += ",JB6082 =  " + Decimal.Parse(JB6082.Text).ToString()
        rtn += ",JB6083 =  " + Decimal.Parse(JB6083.Text).ToString()
        rtn += ",JB2011 =  " + Decimal.Parse(JB2011.Text).ToString()
        rtn += ",JB2012 =  " + Decimal.Parse(JB2012.Text).ToString()
        rtn += ",JB2013 =  " + Decimal.Parse(JB2013.Text).ToString()
        rtn += ",JB2021 =  " + Decimal.Parse(JB2021.Text).ToString()
        rtn += ",JB2022 =  " + Decimal.Parse(JB2022.Text).ToString()
        rtn += ",JB2023 =  " + Decimal.Parse(JB2023.Text).ToString()
        rtn += ",JB2031 =  " + Decimal.Parse(JB2031.Text).ToString()
        rtn += ",JB2032 =  " + Decimal.Parse(JB2032.Text).ToString()
        rtn += ",JB2033 =  " + Decimal.Parse(JB2033.Text).ToString()
        rtn += ",JB2041 =  " + Decimal.Parse(JB2041.Text).ToString()
        rtn += ",JB2042 =  " + Decimal.Parse(JB2042.Text).ToString()
        rtn += ",JB2043 =  " + Decimal.Parse(JB2043.Text).ToString()
        rtn += ",JB2051 =  " + Decimal.Parse(JB2051.Text).ToString()
        rtn += ",JB2052 =  " + Decimal.Parse(JB2052.Text).ToString()
        rtn += ",JB2053 =  " + Decimal.Parse(JB2053.Text).ToString()
        rtn += ",JB2061 =  " + Decimal.Parse(JB2061.Text).ToString()
        rtn += ",JB2062 =  " + Decimal.Parse(JB2062.Text).ToString()
        rtn += ",JB2063 =  " + Decimal.Parse(JB2063.Text).ToString()
        rtn += ",JB2071 =  " + Decimal.Parse(JB2071.Text).ToString()
        rtn += ",JB2072 =  " + Decimal.Parse(JB2072.Text).ToString()
        rtn += ",JB2073 =  " + Decimal.Parse(JB2073.Text).ToString()
        rtn += ",JB2081 =  " + Decimal.Parse(JB2081.Text).ToString()
        rtn += ",JB2082 =  " + Decimal.Parse(JB2082.Text).ToString()
        rtn += ",JB2083 =  " + Decimal.Parse(JB2083.Text).ToString()
        rtn += ",JB7011 =  " + Decimal.Parse(JB7011.Text).ToString()
        rtn += ",JB7012 =  " + Decimal.Parse(JB7012.Text).ToString()
        rtn += ",JB7013 =  " + Decimal.Parse(JB7013.Text).ToString()
        rtn += ",JB7021 =  " + Decimal.Parse(JB7021.Text).ToString()
        rtn += ",JB7022 =  " + Decimal.Parse(JB7022.Text).ToString()
        rtn += ",JB7023 =  " + Decimal.Parse(JB7023.Text).ToString()
        rtn += ",JB7031 =  " + Decimal.Parse(JB7031.Text).ToString()
        rtn += ",JB7032 =  " + Decimal.Parse(JB7032.Text).ToString()
        rtn += ",JB7033 =  " + Decimal.Parse(JB7033.Text).ToString()
        rtn += ",JB7041 =  " + Decimal.Parse(JB7041.Text).ToString()
        rtn += ",JB7042 =  " + Decimal.Parse(JB7042.Text).ToString()
        rtn += ",JB7043 =  " + Decimal.Parse(JB7043.Text).ToString()
        rtn += ",JB7051 =  " + Decimal.Parse(JB7051.Text).ToString()
        rtn += ",JB7052 =  " + Decimal.Parse(JB7052.Text).ToString()
        rtn += ",JB7053 =  " + Decimal.Parse(JB7053.Text).ToString()
        rtn += ",JB7061 =  " + Decimal.Parse(JB7061.Text).ToString()
        rtn += ",JB7062 =  " + Decimal.Parse(JB7062.Text).ToString()
        rtn += ",JB7063 =  " + Decimal.Parse(JB7063.Text).ToString()
        rtn += ",JB7071 =  " + Decimal.Parse(JB7071.Text).ToString()
        rtn += ",JB7072 =  " + Decimal.Parse(JB7072.Text).ToString()
        rtn += ",JB7073 =  " + Decimal.Parse(JB7073.Text).ToString()
        rtn += ",JB7081 =  " + Decimal.Parse(JB7081.Text).ToString()
        rtn += ",JB7082 =  " + Decimal.Parse(JB7082.Text).ToString()
        rtn += ",JB7083 =  " + Decimal.Parse(JB7083.Text).ToString()
        rtn += ",JB3011 =  " + Decimal.Parse(JB3011.Text).ToString()
        rtn += ",JB3012 =  " + Decimal.Parse(JB3012.Text).ToString()
        rtn += ",JB3013 =  " + Decimal.Parse(JB3013.Text).ToString()
        rtn += ",JB3021 =  " + Decimal.Parse(JB3021.Text).ToString()
        rtn += ",JB3022 =  " + Decimal.Parse(JB3022.Text).ToString()
        rtn += ",JB3023 =  " + Decimal.Parse(JB3023.Text).ToString()
        rtn += ",JB3031 =  " + Decimal.Parse(JB3031.Text).ToString()
        rtn += ",JB3032 =  " + Decimal.Parse(JB3032.Text).ToString()
        rtn += ",JB3033 =  " + Decimal.Parse(JB3033.Text).ToString()
        rtn += ",JB3041 =  " + Decimal.Parse(JB3041.Text).ToString()
        rtn += ",JB3042 =  " + Decimal.Parse(JB3042.Text).ToString()
        rtn += ",JB3043 =  " + Decimal.Parse(JB3043.Text).ToString()
        rtn += ",JB3051 =  " + Decimal.Parse(JB3051.Text).ToString()
        rtn += ",JB3052 =  " + Decimal.Parse(JB3052.Text).ToString()
        rtn += ",JB3053 =  " + Decimal.Parse(JB3053.Text).ToString()
        rtn += ",JB3061 =  " + Decimal.Parse(JB3061.Text).ToString()
        rtn += ",JB3062 =  " + Decimal.Parse(JB3062.Text).ToString()
        rtn += ",JB3063 =  " + Decimal.Parse(JB3063.Text).ToString()
        rtn += ",JB3071 =  " + Decimal.Parse(JB3071.Text).ToString()
        rtn += ",JB3072 =  " + Decimal.Parse(JB3072.Text).ToString()
        rtn += ",JB3073 =  " + Decimal.Parse(JB3073.Text).ToString()
        rtn += ",JB3081 =  " + Decimal.Parse(JB3081.Text).ToString()
        rtn += ",JB3082 =  " + Decimal.Parse(JB3082.Text).ToString()
        rtn += ",JB3083 =  " + Decimal.Parse(JB3083.Text).ToString()
        rtn += ",JB5011 =  " + Decimal.Parse(JB5011.Text).ToString()
        rtn += ",JB5012 =  " + Decimal.Parse(JB5012.Text).ToString()
        rtn += ",JB5013 =  " + Decimal.Parse(JB5013.Text).ToString()
        rtn += ",JB5021 =  " + Decimal.Parse(JB5021.Text).ToString()
        rtn += ",JB5022 =  " + Decimal.Parse(JB5022.Text).ToString()
        rtn += ",JB5023 =  " + Decimal.Parse(JB5023.Text).ToString()
        rtn += ",JB5031 =  " + Decimal.Parse(JB5031.Text).ToString()
        rtn += ",JB5032 =  " + Decimal.Parse(JB5032.Text).ToString()
        rtn += ",JB5033 =  " + Decimal.Parse(JB5033.Text).ToString()
        rtn += ",JB5041 =  " + Decimal.Parse(JB5041.Text).ToString()
        rtn += ",JB5042 =  " + Decimal.Parse(JB5042.Text).ToString()
        rtn += ",JB5043 =  " + Decimal.Parse(JB5043.Text).ToString()
        rtn += ",JB5051 =  " + Decimal.Parse(JB5051.Text).ToString()
        rtn += ",JB5052 =  " + Decimal.Parse(JB5052.Text).ToString()
        rtn += ",JB5053 =  " + Decimal.Parse(JB5053.Text).ToString()
        rtn += ",JB5061 =  " + Decimal.Parse(JB5061.Text).ToString()
        rtn += ",JB5062 =  " + Decimal.Parse(JB5062.Text).ToString()
        rtn += ",JB5063 =  " + Decimal.Parse(JB5063.Text).ToString()
        rtn += ",JB5071 =  " + Decimal.Parse(JB5071.Text).ToString()
        rtn += ",JB5072 =  " + Decimal.Parse(JB5072.Text).ToString()
        rtn += ",JB5073 =  " + Decimal.Parse(JB5073.Text).ToString()
        rtn += ",JB5081 =  " + Decimal.Parse(JB5081.Text).ToString()
        rtn += ",JB5082 =  " + Decimal.Parse(JB5082.Text).ToString()
        rtn += ",JB5083 =  " + Decimal.Parse(JB5083.Text).ToString()
        rtn += ",JB4011 =  " + Decimal.Parse(JB4011.Text).ToString()
        rtn += ",JB4012 =  " + Decimal.Parse(JB4012.Text).ToString()
        rtn += ",JB4013 =  " + Decimal.Parse(JB4013.Text).ToString()
        rtn += ",JB4021 =  " + Decimal.Parse(JB4021.Text).ToString()
        rtn += ",JB4022 =  " + Decimal.Parse(JB4022.Text).ToString()
        rtn += ",JB4023 =  " + Decimal.Parse(JB4023.Text).ToString()
        rtn += ",JB4031 =  " + Decimal.Parse(JB4031.Text).ToString()
        rtn += ",JB4032 =  " + Decimal.Parse(JB4032.Text).ToString()
        rtn += ",JB4033 =  " + Decimal.Parse(JB4033.Text).ToString()
        rtn += ",JB4041 =  " + Decimal.Parse(JB4041.Text).ToString()
        rtn += ",JB4042 =  " + Decimal.Parse(JB4042.Text).ToString()
        rtn += ",JB4043 =  " + Decimal.Parse(JB4043.Text).ToString()
        rtn += ",JB4051 =  " + Decimal.Parse(JB4051.Text).ToString()
        rtn += ",JB4052 =  " + Decimal.Parse(JB4052.Text).ToString()
        rtn += ",JB4053 =  " + Decimal.Parse(JB4053.Text).ToString()
        rtn += ",JB4061 =  " + Decimal.Parse(JB4061.Text).ToString()
        rtn += ",JB4062 =  " + Decimal.Parse(JB4062.Text).ToString()
        rtn += ",JB4063 =  " + Decimal.Parse(JB4063.Text).ToString()
        rtn += ",JB4071 =  " + Decimal.Parse(JB4071.Text).ToString()
        rtn += ",JB4072 =  " + Decimal.Parse(JB4072.Text).ToString()
        rtn += ",JB4073 =  " + Decimal.Parse(JB4073.Text).ToString()
        rtn += ",JB4081 =  " + Decimal.Parse(JB4081.Text).ToString()
        rtn += ",JB4082 =  " + Decimal.Parse(JB4082.Text).ToString()
        rtn += ",JB4083 =  " + Decimal.Parse(JB4083.Text).ToString()
        ' TCD is overwritten from its text box even though the WHERE clause below matches TCD on
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so the row's key column can change here.
        rtn += ",TCD =  " + Decimal.Parse(TCD.Text).ToString()
        ' UPDCHK receives the new token gupdchk(0), while the WHERE clause demands the old token
        ' gupdchk(1). If another save has changed the stored token, no row matches and the update
        ' affects zero rows.
        rtn += ",UPDCHK = '" + gupdchk(0) + "'"
        ' The row is picked by NENDO against gﾈﾝﾄﾞ's default string conversion, and by TCD and HCD
        ' against the two global numbers. This is not the NENDO text box value set above.
        rtn += "  where NENDO =  '" + gﾈﾝﾄﾞ + "'  and  TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + "  and  HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' The statement ends with a semicolon, so the returned text is a complete statement.
        rtn += " AND UPDCHK = '" + gupdchk(1) + "';"
        Return rtn
    End Function
    '
    '   登録ボタン
    '   
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Nothing is written unless Gamen_Check passes; a failed check leaves the page as it was.
        If Gamen_Check() Then
            ' A False result from Data_Update ends the handler before the back button's
            ' OnClientClick is cleared. The back button then still treats the session as a
            ' cancellation. Clearing it is what later tells 戻るボタン_Click that a save succeeded, and
            ' that value carries into the next postback through the button's view state.
            If Data_Update() = False Then Exit Sub
            戻るボタン.OnClientClick = "" 'キャンセルを解除
            ' JMsgBox registers its alert under a fixed key, so only the first message registered
            ' in this request is shown.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If
    End Sub
    '
    '   仕様ボタン
    '       仕様書(PDF)の呼び出し
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name carries gﾈﾝﾄﾞ formatted as a four-digit year, so each year has its own
        ' JBC0003_ file under PDF/. The window name "計算式表示" makes repeated clicks reuse the same
        ' browser window.
        Call Window_Open("PDF/JBC0003_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub
    '
    '       戻るボタン処理
    '
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1 the user leaves at once, with no log entry and no ClsJan call.
        ' Response.Redirect(String) ends the response, so the lines below never run on that path.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' sinfo labels the log entry only for the three special gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values 0, 999 and
        ' 888. Any other number leaves it empty.
        Dim sinfo As String
        sinfo = ""
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            sinfo = "都道府県計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            sinfo = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            sinfo = "組合計"
        End If
        ' An empty OnClientClick means 登録ボタン_Click completed a save earlier in this page's life. A
        ' non-empty one means the user is leaving without a save, and only the cancellation entry
        ' is logged.
        If 戻るボタン.OnClientClick = "" Then     'OKで戻る場合
            ' After a save, ClsJan.JSK画 runs with the year and prefecture number before the log
            ' entry is written, and before the redirect ends the response.
            Dim ns As New ClsJan
            ns.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, sinfo, "実績報告", "入力処理　年報Ｃ（３）", "")
        Else
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, sinfo, "実績報告", "入力処理　年報Ｃ（３）（キャンセル）", "")
        End If
        ' An empty gmenu falls back to JMENU3.aspx; otherwise the user returns to whatever page
        ' gmenu names.
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
    ''' <summary>
    ''' Emits a startup script that opens pName in a named popup with fixed size and position. pName
    ''' and pTitle are placed inside single-quoted JavaScript literals exactly as given.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim Rnd As Random = New Random()
        ' Random.Next(99999) returns 0 to 99998, formatted to five digits such as "Key00042".
        ' Separate calls in one request usually get distinct keys. A repeated type-and-key pair is
        ' registered only once, so a collision drops the later window.
        Dim i As Integer = Rnd.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + i.ToString("00000"), "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    'アラート関数
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Only pMsg2 is stripped of CR, LF, single and double quotes, so it cannot end the
        ' single-quoted alert literal or break the script line. pMsg1 is inserted unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The VB text "\n" is a literal backslash and n, which JavaScript reads as a line break
        ' inside the alert string. The fixed key "Mess1" means a second call in the same request
        ' registers nothing.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub
End Class
