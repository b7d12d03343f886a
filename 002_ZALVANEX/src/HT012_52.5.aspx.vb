' Code-behind for a page that writes the numbers typed into its text boxes to five tables, HENKT12
' and HENKT122 to HENKT125. All five rows are keyed by the same three values: gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The register button runs Gamen_Check and then Data_Update; on
' success it clears 戻るボタン.OnClientClick and shows an alert. That cleared property is the shared
' state the back button reads later: empty means leave without deleting, and non-empty means
' delete the five rows for the key. Window_Open and JMsgBox only emit client script into the
' response.
Partial Public Class HT012画52
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 入力チェックボタンの処理
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' データチェック() 
        Data_Check()

        ' Runs on every click right after Data_Check, and nothing returned by Data_Check decides
        ' whether it runs.
        BkColorReset()   '背景色リセット

    End Sub

    Private Function Sql_Update_Set_01() As String


        ' Each Decimal.Parse uses the current culture and allows group separators, so "1,234"
        ' becomes 1234 and "12.50" keeps its scale as "12.50". A blank or non-numeric box throws
        ' instead, so no partial statement is ever returned.
        Dim wSql As String = "UPDATE HENKT12 SET "

        wSql += " H0091 =  " & Decimal.Parse(H091.Text).ToString()
        wSql += ",H0092 =  " & Decimal.Parse(H092.Text).ToString()
        wSql += ",H0094 =  " & Decimal.Parse(H094.Text).ToString()
        wSql += ",H0095 =  " & Decimal.Parse(H095.Text).ToString()
        wSql += ",H0096 =  " & Decimal.Parse(H096.Text).ToString()
        wSql += ",H0098 =  " & Decimal.Parse(H098.Text).ToString()
        wSql += ",H0111 =  " & Decimal.Parse(H111.Text).ToString()
        wSql += ",H0112 =  " & Decimal.Parse(H112.Text).ToString()
        wSql += ",H0114 =  " & Decimal.Parse(H114.Text).ToString()
        wSql += ",H0115 =  " & Decimal.Parse(H115.Text).ToString()
        wSql += ",H0116 =  " & Decimal.Parse(H116.Text).ToString()
        wSql += ",H0118 =  " & Decimal.Parse(H118.Text).ToString()
        ' The new UPDCHK value is gupdchk(0), which all five builders share. The WHERE clause then
        ' requires the stored UPDCHK to still equal gupdchk(1), so if the row has been changed
        ' since that value was taken, the statement matches no rows.
        wSql += ",UPDCHK = '" & gupdchk(0) & "'"
        wSql += "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'" _
             & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' Ends with a semicolon, like the delete statements in 戻るボタン_Click, so the text can be
        ' joined with other statements into one batch.
        wSql += " AND UPDCHK = '" & gupdchk(1) & "';"
        Return wSql

    End Function

    Private Function Sql_Update_Set_02() As String


        Dim wSql As String = "UPDATE HENKT122 SET "

        ' H11xx columns sit between H06xx columns here. SQL ignores that order, but it is the
        ' order the boxes are parsed in, so the first bad box in this sequence is the one that
        ' throws.
        wSql += " H0674 =  " & Decimal.Parse(H674.Text).ToString()
        wSql += ",H0675 =  " & Decimal.Parse(H675.Text).ToString()
        wSql += ",H0676 =  " & Decimal.Parse(H676.Text).ToString()
        wSql += ",H0677 =  " & Decimal.Parse(H677.Text).ToString()
        wSql += ",H1101 =  " & Decimal.Parse(H1101.Text).ToString()
        wSql += ",H0678 =  " & Decimal.Parse(H678.Text).ToString()
        wSql += ",H1102 =  " & Decimal.Parse(H1102.Text).ToString()
        wSql += ",H0679 =  " & Decimal.Parse(H679.Text).ToString()
        wSql += ",H0694 =  " & Decimal.Parse(H694.Text).ToString()
        wSql += ",H0695 =  " & Decimal.Parse(H695.Text).ToString()
        wSql += ",H0696 =  " & Decimal.Parse(H696.Text).ToString()
        wSql += ",H0697 =  " & Decimal.Parse(H697.Text).ToString()
        wSql += ",H1111 =  " & Decimal.Parse(H1111.Text).ToString()
        wSql += ",H0698 =  " & Decimal.Parse(H698.Text).ToString()
        wSql += ",H1112 =  " & Decimal.Parse(H1112.Text).ToString()
        wSql += ",H0699 =  " & Decimal.Parse(H699.Text).ToString()
        wSql += ",UPDCHK = '" & gupdchk(0) & "'"
        wSql += "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'" _
             & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' Same pattern as Sql_Update_Set_01, but the expected old UPDCHK is gupdchk(2). Each table
        ' has its own index, 1 to 5, while index 0 is always the new value.
        wSql += " AND UPDCHK = '" & gupdchk(2) & "';"
        Return wSql

    End Function

    Private Function Sql_Update_Set_03() As String


        Dim wSql As String = "UPDATE HENKT123 SET "

        wSql += " H0704 =  " & Decimal.Parse(H704.Text).ToString()
        wSql += ",H0705 =  " & Decimal.Parse(H705.Text).ToString()
        wSql += ",H0706 =  " & Decimal.Parse(H706.Text).ToString()
        wSql += ",H0707 =  " & Decimal.Parse(H707.Text).ToString()
        wSql += ",H1121 =  " & Decimal.Parse(H1121.Text).ToString()
        wSql += ",H0708 =  " & Decimal.Parse(H708.Text).ToString()
        wSql += ",H1122 =  " & Decimal.Parse(H1122.Text).ToString()
        wSql += ",H0709 =  " & Decimal.Parse(H709.Text).ToString()
        wSql += ",H0724 =  " & Decimal.Parse(H724.Text).ToString()
        wSql += ",H0725 =  " & Decimal.Parse(H725.Text).ToString()
        wSql += ",H0726 =  " & Decimal.Parse(H726.Text).ToString()
        wSql += ",H0727 =  " & Decimal.Parse(H727.Text).ToString()
        wSql += ",H1131 =  " & Decimal.Parse(H1131.Text).ToString()
        wSql += ",H0728 =  " & Decimal.Parse(H728.Text).ToString()
        wSql += ",H1132 =  " & Decimal.Parse(H1132.Text).ToString()
        wSql += ",H0729 =  " & Decimal.Parse(H729.Text).ToString()
        wSql += ",UPDCHK = '" & gupdchk(0) & "'"
        wSql += "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'" _
             & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' Expected old UPDCHK for HENKT123 is gupdchk(3).
        wSql += " AND UPDCHK = '" & gupdchk(3) & "';"
        Return wSql

    End Function

    Private Function Sql_Update_Set_04() As String


        Dim wSql As String = "UPDATE HENKT124 SET "

        wSql += " H0734 =  " & Decimal.Parse(H734.Text).ToString()
        wSql += ",H0735 =  " & Decimal.Parse(H735.Text).ToString()
        wSql += ",H0736 =  " & Decimal.Parse(H736.Text).ToString()
        wSql += ",H0737 =  " & Decimal.Parse(H737.Text).ToString()
        wSql += ",H1141 =  " & Decimal.Parse(H1141.Text).ToString()
        wSql += ",H0738 =  " & Decimal.Parse(H738.Text).ToString()
        wSql += ",H1142 =  " & Decimal.Parse(H1142.Text).ToString()
        wSql += ",H0739 =  " & Decimal.Parse(H739.Text).ToString()
        wSql += ",H0754 =  " & Decimal.Parse(H754.Text).ToString()
        wSql += ",H0755 =  " & Decimal.Parse(H755.Text).ToString()
        wSql += ",H0756 =  " & Decimal.Parse(H756.Text).ToString()
        wSql += ",H0757 =  " & Decimal.Parse(H757.Text).ToString()
        wSql += ",H1151 =  " & Decimal.Parse(H1151.Text).ToString()
        wSql += ",H0758 =  " & Decimal.Parse(H758.Text).ToString()
        wSql += ",H1152 =  " & Decimal.Parse(H1152.Text).ToString()
        wSql += ",H0759 =  " & Decimal.Parse(H759.Text).ToString()
        wSql += ",UPDCHK = '" & gupdchk(0) & "'"
        wSql += "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'" _
             & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' Expected old UPDCHK for HENKT124 is gupdchk(4).
        wSql += " AND UPDCHK = '" & gupdchk(4) & "';"
        Return wSql

    End Function

    Private Function Sql_Update_Set_05() As String


        Dim wSql As String = "UPDATE HENKT125 SET "

        wSql += " H1061 =  " & Decimal.Parse(H1061.Text).ToString()
        wSql += ",H1062 =  " & Decimal.Parse(H1062.Text).ToString()
        wSql += ",H1063 =  " & Decimal.Parse(H1063.Text).ToString()
        wSql += ",H1071 =  " & Decimal.Parse(H1071.Text).ToString()
        wSql += ",H1072 =  " & Decimal.Parse(H1072.Text).ToString()
        wSql += ",H1073 =  " & Decimal.Parse(H1073.Text).ToString()
        wSql += ",H1081 =  " & Decimal.Parse(H1081.Text).ToString()
        wSql += ",H1082 =  " & Decimal.Parse(H1082.Text).ToString()
        wSql += ",H1083 =  " & Decimal.Parse(H1083.Text).ToString()
        wSql += ",H1084 =  " & Decimal.Parse(H1084.Text).ToString()
        wSql += ",H1085 =  " & Decimal.Parse(H1085.Text).ToString()
        wSql += ",H1086 =  " & Decimal.Parse(H1086.Text).ToString()
        wSql += ",H1087 =  " & Decimal.Parse(H1087.Text).ToString()
        wSql += ",H1088 =  " & Decimal.Parse(H1088.Text).ToString()
        wSql += ",H1091 =  " & Decimal.Parse(H1091.Text).ToString()
        wSql += ",H1092 =  " & Decimal.Parse(H1092.Text).ToString()
        wSql += ",H1093 =  " & Decimal.Parse(H1093.Text).ToString()
        wSql += ",H1094 =  " & Decimal.Parse(H1094.Text).ToString()
        wSql += ",H1095 =  " & Decimal.Parse(H1095.Text).ToString()
        wSql += ",H1096 =  " & Decimal.Parse(H1096.Text).ToString()
        wSql += ",H1097 =  " & Decimal.Parse(H1097.Text).ToString()
        wSql += ",H1098 =  " & Decimal.Parse(H1098.Text).ToString()
        wSql += ",H1161 =  " & Decimal.Parse(H1161.Text).ToString()
        wSql += ",H1171 =  " & Decimal.Parse(H1171.Text).ToString()
        wSql += ",UPDCHK = '" & gupdchk(0) & "'"
        wSql += "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'" _
             & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' HENKT125 has 24 value columns rather than 16, and its expected old UPDCHK is gupdchk(5).
        wSql += " AND UPDCHK = '" & gupdchk(5) & "';"
        Return wSql

    End Function

    ''' <summary>
    ''' 登録ボタンの処理
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        ' A zero from Gamen_Check stops before Data_Update, so nothing is written and
        ' OnClientClick stays as it was.
        If Gamen_Check() = 0 Then
            Exit Sub
        End If
        '登録処理 
        If Data_Update() = False Then Exit Sub

        戻るボタン.OnClientClick = ""
        ' OnClientClick was emptied just before this. The control keeps that value in view state,
        ' so a later 戻るボタン_Click sees it empty and takes the leave-without-delete branch.
        JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()

    End Sub

    ''' <summary>
    ''' 仕様ボタンの処理
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The PDF path is relative to this page. The title is passed as the window name, so
        ' clicking again reuses the window already opened under that name.
        Window_Open("PDF/HT012画52.pdf", "計算式表示")


    End Sub

    ''' <summary>
    ''' 戻るボタンの処理
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect(url) ends the response, so when pm.gLock is 1 none of the code below
        ' runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("B1MENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If


        ' OnClientClick is still set only if no registration has succeeded on this page. In that
        ' case this click is treated as a cancel.
        If Me.戻るボタン.OnClientClick = "" Then
            'DB更新せず、画面終了
            Dim gan As New GanClass
            gan.HT画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "入力処理　別添１－２（２）", "")
        Else
            '終了キャンセル
            Dim odb As New OdbcDbIf
            Dim sSql As String
            ' The cancel batch deletes the row for the same three key values from all five tables,
            ' each statement ending with a semicolon.
            sSql = "Delete From HENKT12 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql += "Delete From HENKT122 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql += "Delete From HENKT123 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql += "Delete From HENKT124 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql += "Delete From HENKT125 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The deletes run only when pm.gB22 is 0. Otherwise the batch is built but never
            ' executed, yet the cancel log entry below is still written.
            If pm.gB22 = 0 Then  '更新しない 
                odb.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
                ' Finally disconnects and disposes the connection even if ExecuteSql5 throws. That
                ' exception still propagates, which skips both the log entry and the redirect.
                Try
                    odb.ExecuteSql5(sSql, -1)
                Finally
                    odb.Disconnect()
                    odb.Dispose()
                End Try
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "入力処理　別添１－２（２）（キャンセル）", "")
        End If
        ' An empty gmenu falls back to B1MENU11.aspx. Exit Sub keeps the second redirect from
        ' being reached.
        If gmenu = "" Then
            Response.Redirect("B1MENU11.aspx")
            Exit Sub
        End If
        Response.Redirect(gmenu)

    End Sub


    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        ' Random.Next(99999) returns 0 to 99998, and the value is padded to five digits, so 42
        ' becomes "Key00042". Distinct keys let several windows be opened in one response, because
        ' a repeat key would make RegisterStartupScript drop the later script.
        Dim wRnd As New Random
        Dim wKey As Integer = wRnd.Next(99999)

        Dim msg As String
        msg = "<script type='text/javascript'>"
        ' pName and pTitle go into single-quoted JavaScript without any stripping, unlike
        ' JMsgBox's second argument.
        msg += "window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        msg += "</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + wKey.ToString("00000"), msg)
    End Sub

    ''' <summary>
    ''' pMsg2 loses carriage returns, line feeds and both kinds of quote so it can sit inside the
    ''' single-quoted alert string; for example "It's" + vbCrLf + "ok" becomes "Itsok". pMsg1 is
    ''' inserted as given.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        '                                      改行記号を無しに
        pMsg2 = pMsg2.Replace(vbCr, "")
        ' The "\n" below is a literal backslash and n in Visual Basic, which JavaScript reads as a
        ' line break between the two messages.
        pMsg2 = pMsg2.Replace(vbLf, "")

        '                                      シングルクォートを無しに
        pMsg2 = pMsg2.Replace("'", "")

        '                                      ダブルクォートを無しに
        pMsg2 = pMsg2.Replace("""", "")

        '②ﾒｯｾｰｼﾞﾎﾞｯｸｽを表示する
        ClientScript.RegisterClientScriptBlock(
            Me.GetType(), "Mess1",
            "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub

End Class
