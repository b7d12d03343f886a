' Code-behind for an entry form whose numeric text boxes and ten check boxes are saved to one
' JISY082 row. The row is identified by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gupdchk
' carries the token pair used to guard updates. Registering runs the update, a follow-up ClsKousin
' call and a reload inside one ODBC transaction. A successful registration clears the back
' button's OnClientClick, and the back handler later reads that as the sign that data was saved.
' Each check box unlocks a pair of fields, and its state is also written as an input flag. Two
' small helpers emit client script for pop-up windows and alerts.
Imports System.Data.Odbc

Partial Public Class J07015画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the full UPDATE text from the current control values. Each number goes in through
    ''' Decimal.Parse(...).ToString, so empty or non-numeric text throws FormatException before any
    ''' SQL exists. Group separators are also dropped: under a culture using comma grouping,
    ''' "1,234.50" becomes 1234.50, which keeps stray commas out of the SET list.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' Only the columns listed below are set. Numbers skipped in the sequence, such as J0014 or
        ' J0020, are left unchanged by this statement.
        Dim sqlTxt As String = "UPDATE JISY082 SET "
        '①項目
        sqlTxt += " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        ' Read-only boxes are included too. For a ReadOnly TextBox, ASP.NET ignores the posted
        ' text, so those columns receive whatever value the server last assigned.
        sqlTxt += ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        sqlTxt += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        sqlTxt += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString

        sqlTxt += ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        sqlTxt += ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        sqlTxt += ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        sqlTxt += ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        sqlTxt += ",J0019 =  " & Decimal.Parse(J0019.Text).ToString

        sqlTxt += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        sqlTxt += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        sqlTxt += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString

        sqlTxt += ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        sqlTxt += ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        sqlTxt += ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        sqlTxt += ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        sqlTxt += ",J0029 =  " & Decimal.Parse(J0029.Text).ToString

        sqlTxt += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        sqlTxt += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        sqlTxt += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString

        sqlTxt += ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        sqlTxt += ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        sqlTxt += ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        sqlTxt += ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        sqlTxt += ",J0039 =  " & Decimal.Parse(J0039.Text).ToString

        sqlTxt += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        sqlTxt += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        sqlTxt += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString

        sqlTxt += ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        sqlTxt += ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        sqlTxt += ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        sqlTxt += ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        sqlTxt += ",J0049 =  " & Decimal.Parse(J0049.Text).ToString

        sqlTxt += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        sqlTxt += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        sqlTxt += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString

        sqlTxt += ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        sqlTxt += ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        sqlTxt += ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        sqlTxt += ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        sqlTxt += ",J0059 =  " & Decimal.Parse(J0059.Text).ToString

        sqlTxt += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        sqlTxt += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString

        '②項目
        sqlTxt += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        sqlTxt += ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        sqlTxt += ",J0073 =  " & Decimal.Parse(J0073.Text).ToString

        sqlTxt += ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        sqlTxt += ",J0076 =  " & Decimal.Parse(J0076.Text).ToString

        sqlTxt += ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        sqlTxt += ",J0079 =  " & Decimal.Parse(J0079.Text).ToString

        sqlTxt += ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        sqlTxt += ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        sqlTxt += ",J0083 =  " & Decimal.Parse(J0083.Text).ToString

        sqlTxt += ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        sqlTxt += ",J0086 =  " & Decimal.Parse(J0086.Text).ToString

        sqlTxt += ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        sqlTxt += ",J0089 =  " & Decimal.Parse(J0089.Text).ToString

        sqlTxt += ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        sqlTxt += ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        sqlTxt += ",J0093 =  " & Decimal.Parse(J0093.Text).ToString

        sqlTxt += ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        sqlTxt += ",J0096 =  " & Decimal.Parse(J0096.Text).ToString

        sqlTxt += ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        sqlTxt += ",J0099 =  " & Decimal.Parse(J0099.Text).ToString

        sqlTxt += ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        sqlTxt += ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        sqlTxt += ",J0103 =  " & Decimal.Parse(J0103.Text).ToString

        sqlTxt += ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        sqlTxt += ",J0106 =  " & Decimal.Parse(J0106.Text).ToString

        sqlTxt += ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        sqlTxt += ",J0109 =  " & Decimal.Parse(J0109.Text).ToString

        sqlTxt += ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        sqlTxt += ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        sqlTxt += ",J0113 =  " & Decimal.Parse(J0113.Text).ToString

        sqlTxt += ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        sqlTxt += ",J0116 =  " & Decimal.Parse(J0116.Text).ToString

        sqlTxt += ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        sqlTxt += ",J0119 =  " & Decimal.Parse(J0119.Text).ToString

        sqlTxt += ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        sqlTxt += ",J0122 =  " & Decimal.Parse(J0122.Text).ToString

        '③項目
        sqlTxt += ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        sqlTxt += ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        sqlTxt += ",J0133 =  " & Decimal.Parse(J0133.Text).ToString

        sqlTxt += ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        sqlTxt += ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        sqlTxt += ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        sqlTxt += ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        sqlTxt += ",J0139 =  " & Decimal.Parse(J0139.Text).ToString

        sqlTxt += ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        sqlTxt += ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        sqlTxt += ",J0143 =  " & Decimal.Parse(J0143.Text).ToString

        sqlTxt += ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        sqlTxt += ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        sqlTxt += ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        sqlTxt += ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        sqlTxt += ",J0149 =  " & Decimal.Parse(J0149.Text).ToString

        sqlTxt += ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        sqlTxt += ",J0152 =  " & Decimal.Parse(J0152.Text).ToString

        sqlTxt += ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        sqlTxt += ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        sqlTxt += ",J0163 =  " & Decimal.Parse(J0163.Text).ToString

        sqlTxt += ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        sqlTxt += ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        sqlTxt += ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        sqlTxt += ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        sqlTxt += ",J0169 =  " & Decimal.Parse(J0169.Text).ToString

        sqlTxt += ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        sqlTxt += ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        sqlTxt += ",J0173 =  " & Decimal.Parse(J0173.Text).ToString

        sqlTxt += ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        sqlTxt += ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        sqlTxt += ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        sqlTxt += ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        sqlTxt += ",J0179 =  " & Decimal.Parse(J0179.Text).ToString

        sqlTxt += ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        sqlTxt += ",J0182 =  " & Decimal.Parse(J0182.Text).ToString

        sqlTxt += ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        sqlTxt += ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        sqlTxt += ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        '-------------------------------------------------------------------------- 入力状況フラグ設定
        sqlTxt += ",入力フラグ01 = " & If(入力01.Checked = True, 1, 0)
        ' Each check box is written as 1 when checked and 0 otherwise. The same check boxes decide
        ' in 入力_CheckedChanged which field pairs can be edited.
        sqlTxt += ",入力フラグ02 = " & If(入力02.Checked = True, 1, 0)
        sqlTxt += ",入力フラグ03 = " & If(入力03.Checked = True, 1, 0)
        sqlTxt += ",入力フラグ04 = " & If(入力04.Checked = True, 1, 0)
        sqlTxt += ",入力フラグ05 = " & If(入力05.Checked = True, 1, 0)
        sqlTxt += ",入力フラグ06 = " & If(入力06.Checked = True, 1, 0)
        sqlTxt += ",入力フラグ07 = " & If(入力07.Checked = True, 1, 0)
        sqlTxt += ",入力フラグ08 = " & If(入力08.Checked = True, 1, 0)
        sqlTxt += ",入力フラグ09 = " & If(入力09.Checked = True, 1, 0)
        sqlTxt += ",入力フラグ10 = " & If(入力10.Checked = True, 1, 0)
        '-------------------------------------------------------------------------- 
        sqlTxt += ",UPDCHK = '" & gupdchk(0) & "'"
        '--------------------------------------------------------------------------
        sqlTxt += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & " HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 001 and 299"
        ' The WHERE clause matches only the row for this year, TCD and HCD whose HCD lies from 1
        ' to 299 (001 is read as 1), so an HCD of 350 matches nothing. The row's UPDCHK must still
        ' equal gupdchk(1), and the SET above replaces it with gupdchk(0). A row whose token was
        ' changed in the meantime is therefore not updated.
        sqlTxt += " AND UPDCHK = '" & gupdchk(1) & "';"
        Return sqlTxt
    End Function
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Runs only the data check; nothing is written to the database here.
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim odbc As New OdbcDbIf
        Dim Updchk As String() = {String.Empty, String.Empty, String.Empty}
        Dim crntMth As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' Stops before any connection is opened when the screen check fails.
        If Gamen_Check() = False Then Exit Sub
        ' Keeps a copy of the three gupdchk entries so the Catch block can put back entries 1 and
        ' 2 as they stood before this attempt.
        Updchk(0) = gupdchk(0)
        Updchk(1) = gupdchk(1)
        Updchk(2) = gupdchk(2)
        Try
            ' The steps between BeginTransaction and CommitTransaction run on the same odbc
            ' object, so they succeed or roll back together. Data_Set runs after the update and
            ' the ClsKousin call, so it reads the state inside the transaction.
            odbc.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            odbc.BeginTransaction()
            Data_Update(odbc)
            Dim kousin As New ClsKousin(odbc)
            ' ClsKousin gets its own copies of the three key values before J07015更 is called, so
            ' it works on the same row as Data_Update.
            kousin.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
            kousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kousin.J07015更(0)
            Data_Set(odbc)
            odbc.CommitTransaction()
            戻るボタン.OnClientClick = ""
            ' OnClientClick was cleared on the line above, and the control keeps that across
            ' postbacks. 戻るボタン_Click treats an empty value as "registered" and skips the
            ' cancel-time delete.
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' On any failure, entry 0 of the token is cleared and entries 1 and 2 are restored.
            ' The array is written back to Session "UpdChk" before rolling back, so the next
            ' attempt starts from the pre-attempt token.
            gupdchk(0) = String.Empty
            gupdchk(1) = Updchk(1)
            gupdchk(2) = Updchk(2)
            Session.Item("UpdChk") = gupdchk
            odbc.RollbackTransaction()
            ' The error log line records the client address, browser name plus version, user id,
            ' page and method name, and the exception's source and message. The same message is
            ' then shown to the user through JMsgBox.
            Dim userHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHostAddress, browser, guserid,
                                                "J07015画", crntMth, ex.Source, ex.Message))
            Call JMsgBox(crntMth, ex.Message)
        Finally
            ' Disconnect runs on success and failure alike.
            odbc.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The specification PDF is chosen by the year of gﾈﾝﾄﾞ. A year of 2023 opens
        ' "PDF/J070105_2023.pdf" in a window named 計算式表示.
        Call Window_Open("PDF/" & "J070105_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1, the page redirects straight to the menu. Response.Redirect(url) ends
        ' the response, so neither the finalize nor the cancel branch below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a registration succeeded during this page's life. In that
        ' case ClsJan.JS画 is called for the current key and a normal log entry is written.
        If 戻るボタン.OnClientClick = "" Then
            Dim ck As New ClsJan
            ck.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（５）", "")
        Else
            Dim odbc As New OdbcDbIf
            ' On cancel, this DELETE removes the JISY082 row for the year, TCD and HCD. Unlike the
            ' update, it has no HCD range and no UPDCHK condition.
            Dim msg As String = "Delete From JISY082 Where NENDO ='" & gﾈﾝﾄﾞ & "' And " &
                "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And " &
                "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            'DELETE
            '実績有無表よりキャンセル時消去を判断
            If cm.Refer2("実績有無表", "FLG15", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The delete runs only when the FLG15 value that cm.Refer2 reads from 実績有無表 for
                ' the same key is 0. Otherwise the row is kept, and only the cancel log entry is
                ' written.
                odbc.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
                Try
                    odbc.ExecuteSql5(msg, -1)
                Finally
                    ' The connection is closed and disposed even if the DELETE throws. The
                    ' exception itself still propagates out of the handler.
                    odbc.Disconnect()
                    odbc.Dispose()
                End Try
            End If
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（５）（キャンセル）", "")
        End If

        ' Both branches end by returning to the stored menu page, or to JMENU1.aspx when gmenu is
        ' empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all ten check boxes and picks the branch from the sender's id. Each box
    ''' unlocks a fixed pair of fields: 入力01 unlocks J0018/J0019, 入力02 unlocks J0038/J0039, and so
    ''' on up to 入力10 with J0178/J0179. Checked makes the pair editable with a white background.
    ''' Unchecked makes it read-only with the #FFFFC0 background, and focus moves to the first field
    ''' of the pair either way.
    ''' </summary>
    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles 入力01.CheckedChanged, 入力02.CheckedChanged, 入力03.CheckedChanged, 入力04.CheckedChanged, 入力05.CheckedChanged, 入力06.CheckedChanged, 入力07.CheckedChanged, 入力08.CheckedChanged, 入力09.CheckedChanged, 入力10.CheckedChanged
        Select Case sender.id
            Case = "入力01"
                If 入力01.Checked = True Then
                    J0018.ReadOnly = False : J0018.Style.Add("background-color", "#FFFFFF")
                    J0019.ReadOnly = False : J0019.Style.Add("background-color", "#FFFFFF")
                Else
                    J0018.ReadOnly = True : J0018.Style.Add("background-color", "#FFFFC0")
                    J0019.ReadOnly = True : J0019.Style.Add("background-color", "#FFFFC0")
                End If
                J0018.Focus()
            Case = "入力02"
                If 入力02.Checked = True Then
                    J0038.ReadOnly = False : J0038.Style.Add("background-color", "#FFFFFF")
                    J0039.ReadOnly = False : J0039.Style.Add("background-color", "#FFFFFF")
                Else
                    J0038.ReadOnly = True : J0038.Style.Add("background-color", "#FFFFC0")
                    J0039.ReadOnly = True : J0039.Style.Add("background-color", "#FFFFC0")
                End If
                J0038.Focus()
            Case = "入力03"
                If 入力03.Checked = True Then
                    J0058.ReadOnly = False : J0058.Style.Add("background-color", "#FFFFFF")
                    J0059.ReadOnly = False : J0059.Style.Add("background-color", "#FFFFFF")
                Else
                    J0058.ReadOnly = True : J0058.Style.Add("background-color", "#FFFFC0")
                    J0059.ReadOnly = True : J0059.Style.Add("background-color", "#FFFFC0")
                End If
                J0058.Focus()
            Case = "入力04"
                If 入力04.Checked = True Then
                    J0078.ReadOnly = False : J0078.Style.Add("background-color", "#FFFFFF")
                    J0079.ReadOnly = False : J0079.Style.Add("background-color", "#FFFFFF")
                Else
                    J0078.ReadOnly = True : J0078.Style.Add("background-color", "#FFFFC0")
                    J0079.ReadOnly = True : J0079.Style.Add("background-color", "#FFFFC0")
                End If
                J0078.Focus()
            Case = "入力05"
                If 入力05.Checked = True Then
                    J0098.ReadOnly = False : J0098.Style.Add("background-color", "#FFFFFF")
                    J0099.ReadOnly = False : J0099.Style.Add("background-color", "#FFFFFF")
                Else
                    J0098.ReadOnly = True : J0098.Style.Add("background-color", "#FFFFC0")
                    J0099.ReadOnly = True : J0099.Style.Add("background-color", "#FFFFC0")
                End If
                J0098.Focus()
            Case = "入力06"
                If 入力06.Checked = True Then
                    J0118.ReadOnly = False : J0118.Style.Add("background-color", "#FFFFFF")
                    J0119.ReadOnly = False : J0119.Style.Add("background-color", "#FFFFFF")
                Else
                    J0118.ReadOnly = True : J0118.Style.Add("background-color", "#FFFFC0")
                    J0119.ReadOnly = True : J0119.Style.Add("background-color", "#FFFFC0")
                End If
                J0118.Focus()
            Case = "入力07"
                If 入力07.Checked = True Then
                    J0138.ReadOnly = False : J0138.Style.Add("background-color", "#FFFFFF")
                    J0139.ReadOnly = False : J0139.Style.Add("background-color", "#FFFFFF")
                Else
                    J0138.ReadOnly = True : J0138.Style.Add("background-color", "#FFFFC0")
                    J0139.ReadOnly = True : J0139.Style.Add("background-color", "#FFFFC0")
                End If
                J0138.Focus()
            Case = "入力08"
                If 入力08.Checked = True Then
                    J0148.ReadOnly = False : J0148.Style.Add("background-color", "#FFFFFF")
                    J0149.ReadOnly = False : J0149.Style.Add("background-color", "#FFFFFF")
                Else
                    J0148.ReadOnly = True : J0148.Style.Add("background-color", "#FFFFC0")
                    J0149.ReadOnly = True : J0149.Style.Add("background-color", "#FFFFC0")
                End If
                J0148.Focus()
            Case = "入力09"
                If 入力09.Checked = True Then
                    J0168.ReadOnly = False : J0168.Style.Add("background-color", "#FFFFFF")
                    J0169.ReadOnly = False : J0169.Style.Add("background-color", "#FFFFFF")
                Else
                    J0168.ReadOnly = True : J0168.Style.Add("background-color", "#FFFFC0")
                    J0169.ReadOnly = True : J0169.Style.Add("background-color", "#FFFFC0")
                End If
                J0168.Focus()
            Case = "入力10"
                If 入力10.Checked = True Then
                    J0178.ReadOnly = False : J0178.Style.Add("background-color", "#FFFFFF")
                    J0179.ReadOnly = False : J0179.Style.Add("background-color", "#FFFFFF")
                Else
                    J0178.ReadOnly = True : J0178.Style.Add("background-color", "#FFFFC0")
                    J0179.ReadOnly = True : J0179.Style.Add("background-color", "#FFFFC0")
                End If
                J0178.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a new 900×750 window, with pTitle used as the
    ''' window name. The script key comes from Random.Next(99999), a value from 0 to 99998 padded to
    ''' five digits (42 gives "Key00042"). This lets more than one window script be registered in
    ''' the same response.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim num As New Random
        Dim swidth As Integer
        swidth = num.Next(99999)
        ClientScript.RegisterStartupScript(Me.[GetType](), "Key" & swidth.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert. The script key is always "Mess1", so
    ''' only the first registration in a response takes effect.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Carriage returns, line feeds, single quotes and double quotes are removed from pMsg2 so
        ' it fits inside the single-quoted JavaScript literal. For example, "can't" becomes
        ' "cant".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")

        ' The \n inside the VB string is a literal backslash-n, which JavaScript reads as a line
        ' break between the two messages.
        ClientScript.RegisterClientScriptBlock(Me.[GetType](), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
