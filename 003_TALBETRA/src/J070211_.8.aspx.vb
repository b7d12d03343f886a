' Saves and leaves a data-entry page for the JISY08K7 table. Sql_Update_Set_01 turns the page's
' numeric text boxes into one UPDATE for the row keyed by the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gskbn1, guarded by the gupdchk tokens. The register handler runs Data_Update,
' ClsKousin.J070211更 and Data_Set inside one ODBC transaction, restoring the tokens on failure. On
' success it blanks 戻るボタン.OnClientClick. The return handler reads that flag to choose between
' logging a completed entry and deleting a row whose flag column is zero, then redirects to the
' menu.
Imports System.Data.Odbc

Partial Public Class J070211画
    Inherits System.Web.UI.Page

#Region "Sql文:更新"
    ''' <summary>
    ''' Sql文:更新
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_01() As String
        ' Each column value comes from Decimal.Parse on the matching text box, so an empty or
        ' non-numeric box throws a FormatException out of this function before any SQL is
        ' produced. The default number style accepts group separators, so "1,200" becomes "J0001 =
        ' 1200", and "0012.50" keeps its scale as "12.50".
        Sql_Update_Set_01 = "UPDATE JISY08K7 SET "
        Sql_Update_Set_01 &= " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        Sql_Update_Set_01 &= ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        Sql_Update_Set_01 &= ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        Sql_Update_Set_01 &= ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        Sql_Update_Set_01 &= ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        Sql_Update_Set_01 &= ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        Sql_Update_Set_01 &= ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        Sql_Update_Set_01 &= ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        Sql_Update_Set_01 &= ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        Sql_Update_Set_01 &= ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        Sql_Update_Set_01 &= ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        Sql_Update_Set_01 &= ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        Sql_Update_Set_01 &= ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        Sql_Update_Set_01 &= ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        Sql_Update_Set_01 &= ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        Sql_Update_Set_01 &= ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        Sql_Update_Set_01 &= ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        Sql_Update_Set_01 &= ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        Sql_Update_Set_01 &= ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        Sql_Update_Set_01 &= ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        Sql_Update_Set_01 &= ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        Sql_Update_Set_01 &= ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        Sql_Update_Set_01 &= ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        Sql_Update_Set_01 &= ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        Sql_Update_Set_01 &= ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        Sql_Update_Set_01 &= ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        Sql_Update_Set_01 &= ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        Sql_Update_Set_01 &= ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        Sql_Update_Set_01 &= ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        Sql_Update_Set_01 &= ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        Sql_Update_Set_01 &= ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        Sql_Update_Set_01 &= ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        Sql_Update_Set_01 &= ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        Sql_Update_Set_01 &= ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        Sql_Update_Set_01 &= ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        Sql_Update_Set_01 &= ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        Sql_Update_Set_01 &= ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        Sql_Update_Set_01 &= ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        Sql_Update_Set_01 &= ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        Sql_Update_Set_01 &= ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        Sql_Update_Set_01 &= ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        Sql_Update_Set_01 &= ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        Sql_Update_Set_01 &= ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        Sql_Update_Set_01 &= ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        Sql_Update_Set_01 &= ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        Sql_Update_Set_01 &= ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        Sql_Update_Set_01 &= ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        Sql_Update_Set_01 &= ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        Sql_Update_Set_01 &= ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        Sql_Update_Set_01 &= ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        Sql_Update_Set_01 &= ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        Sql_Update_Set_01 &= ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        Sql_Update_Set_01 &= ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        Sql_Update_Set_01 &= ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        Sql_Update_Set_01 &= ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        Sql_Update_Set_01 &= ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        Sql_Update_Set_01 &= ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        Sql_Update_Set_01 &= ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        Sql_Update_Set_01 &= ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        Sql_Update_Set_01 &= ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        Sql_Update_Set_01 &= ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        Sql_Update_Set_01 &= ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        Sql_Update_Set_01 &= ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        Sql_Update_Set_01 &= ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        Sql_Update_Set_01 &= ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        Sql_Update_Set_01 &= ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        Sql_Update_Set_01 &= ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        Sql_Update_Set_01 &= ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        Sql_Update_Set_01 &= ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        Sql_Update_Set_01 &= ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        Sql_Update_Set_01 &= ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        Sql_Update_Set_01 &= ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        Sql_Update_Set_01 &= ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        Sql_Update_Set_01 &= ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        Sql_Update_Set_01 &= ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        Sql_Update_Set_01 &= ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        Sql_Update_Set_01 &= ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        Sql_Update_Set_01 &= ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        Sql_Update_Set_01 &= ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        Sql_Update_Set_01 &= ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        Sql_Update_Set_01 &= ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        Sql_Update_Set_01 &= ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        Sql_Update_Set_01 &= ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        Sql_Update_Set_01 &= ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        Sql_Update_Set_01 &= ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        Sql_Update_Set_01 &= ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        Sql_Update_Set_01 &= ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        Sql_Update_Set_01 &= ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        Sql_Update_Set_01 &= ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        Sql_Update_Set_01 &= ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        Sql_Update_Set_01 &= ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        Sql_Update_Set_01 &= ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        Sql_Update_Set_01 &= ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        Sql_Update_Set_01 &= ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        Sql_Update_Set_01 &= ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        Sql_Update_Set_01 &= ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        Sql_Update_Set_01 &= ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        Sql_Update_Set_01 &= ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        Sql_Update_Set_01 &= ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        Sql_Update_Set_01 &= ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        Sql_Update_Set_01 &= ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        Sql_Update_Set_01 &= ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        Sql_Update_Set_01 &= ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        Sql_Update_Set_01 &= ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        Sql_Update_Set_01 &= ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        Sql_Update_Set_01 &= ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        Sql_Update_Set_01 &= ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        Sql_Update_Set_01 &= ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        Sql_Update_Set_01 &= ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        Sql_Update_Set_01 &= ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        Sql_Update_Set_01 &= ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        Sql_Update_Set_01 &= ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        Sql_Update_Set_01 &= ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        Sql_Update_Set_01 &= ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        Sql_Update_Set_01 &= ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        Sql_Update_Set_01 &= ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        Sql_Update_Set_01 &= ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        Sql_Update_Set_01 &= ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        Sql_Update_Set_01 &= ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        Sql_Update_Set_01 &= ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        Sql_Update_Set_01 &= ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        ' The new token in gupdchk(0) is written into UPDCHK together with the values, so a later
        ' save must present this value as its expected token.
        Sql_Update_Set_01 &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' The key is matched exactly, and HCD must also fall between 300 and 887. If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' lies outside that range, the WHERE matches no row even though the other keys agree.
        Sql_Update_Set_01 &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and " & " HCD between 300 and 887 " & " and  KBN = '" & gskbn1 & "'"
        ' The row is changed only while its stored UPDCHK still equals gupdchk(1), the token held
        ' when the data was loaded. If another save has replaced it since, the statement matches
        ' zero rows instead of overwriting that save.
        Sql_Update_Set_01 &= " AND UPDCHK = '" & gupdchk(1) & "';"
    End Function
#End Region

#Region "イベント:ボタン[チェック]クリック"
    ''' <summary>
    ''' Runs the page's check without saving anything.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Data_Check is called unconditionally, and its outcome is left to that routine.
        Call Data_Check()
    End Sub
#End Region

#Region "イベント:ボタン[登録]クリック"
    ''' <summary>
    ''' Saves the page in one transaction, and only when Gamen_Check returns True. On failure it
    ''' rolls back, restores the update tokens and shows the error.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim odbc As New OdbcDbIf
        ' Snapshot of the three update tokens, taken before the transaction, so the catch block
        ' can put entries 1 and 2 back.
        Dim updchkrev() As String = {String.Empty, String.Empty, String.Empty}
        ' The method name serves both as the error-log field and as the title line of the error
        ' alert.
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        If Gamen_Check() Then
            updchkrev(0) = gupdchk(0)
            updchkrev(1) = gupdchk(1)
            updchkrev(2) = gupdchk(2)
            Try
                ' The connection is opened inside the Try, so the Finally block disconnects it on
                ' every path once the checks pass.
                odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                odbc.BeginTransaction()
                ' The order matters: Data_Update, then ClsKousin, then Data_Set all share the open
                ' transaction, so a throw in any step undoes the earlier ones on rollback.
                Call Data_Update(odbc)
                ' ClsKousin receives the same connection, and the three key fields are copied onto
                ' it before J070211更 is called so that it acts on this page's record.
                Dim ck As New ClsKousin(odbc)
                ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The second and third arguments are the form code and the form code with "Z"
                ' appended; for example "7211" gives "7211" and "7211Z".
                ck.J070211更(0, gskbn1, gskbn1 & "Z")
                Call Data_Set(odbc)
                ' Commit happens only after all three steps succeed; the lines after it run only
                ' on a committed save.
                odbc.CommitTransaction()
                戻るボタン.OnClientClick = ""
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()
            Catch ex As Exception
                ' Clearing gupdchk(0) and restoring entries 1 and 2 from the snapshot undoes any
                ' token change made during the failed attempt. Writing the array back to
                ' Session("UpdChk") keeps it for the next postback.
                gupdchk(0) = String.Empty
                gupdchk(1) = updchkrev(1)
                gupdchk(2) = updchkrev(2)
                Session("UpdChk") = gupdchk
                ' Rollback runs before logging, so the log write itself is not part of the
                ' discarded transaction.
                odbc.RollbackTransaction()
                Dim strHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
                ' The error line records client address, browser name plus version, user id, page
                ' name, method name, exception source and message, in the order
                ' cm.ErrorLogMessageFormat expects.
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strHostAddress, strBrowser, guserid, "J070211画", strMethodName, ex.Source, ex.Message))
                ' The exception message reaches the user through JMsgBox, which strips line breaks
                ' and quotes from it.
                JMsgBox(strMethodName, ex.Message)
            Finally
                odbc.Disconnect()
            End Try
        End If
    End Sub
#End Region

#Region "イベント:ボタン[仕様]クリック"
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The file name carries the four-digit year of gﾈﾝﾄﾞ; a date in 2023 opens
        ' "PDF/J0702011_2023.pdf" in a window titled "計算式表示".
        Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
#End Region

#Region "イベント:ボタン[戻る]クリック"
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1 the user goes straight back to the menu. Response.Redirect ends the
        ' response, so no logging or deletion below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        Dim 処理名称 As String = "入力処理"
        Dim FLG As String = ""
        ' Maps the form code to a label suffix for the log and to the flag column checked before
        ' deletion; "7211" gives "FLG225". Any unlisted code leaves the base label and an empty
        ' column name.
        Select Case gskbn1
            Case "7211"
                処理名称 = 処理名称 & "　様式第７－２（その１－１）"
                FLG = "FLG225"
            Case "7212"
                処理名称 = 処理名称 & "　様式第７－２（その１－２）"
                FLG = "FLG228"
            Case "7213"
                処理名称 = 処理名称 & "　様式第７－２（その１－３）"
                FLG = "FLG254"
            Case "7214"
                処理名称 = 処理名称 & "　様式第７－２（その１－４）"
                FLG = "FLG270"
            Case "7215"
                処理名称 = 処理名称 & "　様式第７－２（その１－５）"
                FLG = "FLG283"
            Case "7216"
                処理名称 = 処理名称 & "　様式第７－２（その１－６）"
                FLG = "FLG305"
            Case "7217"
                処理名称 = 処理名称 & "　様式第７－２（その１－７）"
                FLG = "FLG323"
            Case "7218"
                処理名称 = 処理名称 & "　様式第７－２（その１－８）"
                FLG = "FLG326"
            Case "7219"
                処理名称 = 処理名称 & "　様式第７－２（その１－９）"
                FLG = "FLG329"
            Case "721A"
                処理名称 = 処理名称 & "　様式第７－２（その１－１０）"
                FLG = "FLG364"
            Case Else
                処理名称 = "" & 処理名称
                FLG = ""
        End Select
        ' An empty OnClientClick, as the register handler leaves it after a commit, takes the
        ' completed path. Any other value takes the cancel path.
        If 戻るボタン.OnClientClick = "" Then
            Dim jn As New ClsJan
            ' ClsJan.JS画 gets the page key plus the same 300 to 887 range used in the update's
            ' WHERE clause.
            jn.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", 処理名称, "")
        Else
            Dim odbc As New OdbcDbIf
            Dim Sql_Del As String
            ' Uses the same key as the update, but without the UPDCHK guard or the HCD range, so
            ' it removes every row of this form for the key.
            Sql_Del = "Delete From JISY08K7 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & gskbn1 & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            'レコードが存在しない場合のみ、削除実施
            If cm.Refer2("実績有無表", FLG, "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' A connection is opened only when the flag lookup returns zero. The single delete
                ' runs without a transaction, and Finally disconnects and disposes it even if the
                ' delete throws.
                odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    odbc.ExecuteSql5(Sql_Del, -1)
                Finally
                    odbc.Disconnect()
                    odbc.Dispose()
                End Try
            End If
            ' The cancel entry is logged whether or not a row was deleted.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", 処理名称 & "（キャンセル）", "")
        End If
        ' An empty gmenu falls back to JMENU1.aspx; otherwise the stored menu page is used.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Opens pName in a new 900×750 browser window through a startup script. ClientScript ignores a
    ''' second registration with the same type and key, so a random five-digit key (42 gives
    ''' "Key00042") lets more than one call register in one response.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim intKey As Integer = (New Random).Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & intKey.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Carriage returns, line feeds and both quote characters are removed from pMsg2, so it
        ' cannot end the JavaScript string literal early; "It's" becomes "Its".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The fixed key "Mess1" means only the first JMsgBox call in a response is registered. The
        ' VB text "\n" reaches JavaScript as an escape that breaks the alert into two lines.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>" & "alert('" & pMsg1 & "\n" & pMsg2 & "'); " & "</script>")
    End Sub

End Class
