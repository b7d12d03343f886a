' Code-behind for a data-entry page that writes a grid of numeric text boxes and ten check-box
' flags into one JISY08K7 row, keyed by the year, TCD, HCD and KBN values held in gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gskbn1. 登録ボタン_Click runs Gamen_Check, then Data_Update,
' ClsKousin.J070112更 and Data_Set inside a single ODBC transaction. On success it empties
' 戻るボタン.OnClientClick, and 戻るボタン_Click later reads that empty value to choose between the saved
' path and the cancel path. The gupdchk array carries the UPDCHK tokens the update statement
' writes and matches, and it is put back into Session when a save fails. Each of the ten check
' boxes unlocks or locks its own pair of text boxes.
Imports TALBETRA.clsDataConnect

Partial Public Class J070112画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Builds the whole UPDATE text from current control values. Each numeric box goes through
    ''' Decimal.Parse, so empty or non-numeric text throws a FormatException out of this function
    ''' and no SQL is returned. Parsing uses the current culture and accepts group separators, so
    ''' "1,500" is written as 1500, while "12.50" keeps its scale and is written as 12.50.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim sSQL As String = "UPDATE JISY08K7 SET "
        sSQL = sSQL + " J0001 =  " & Decimal.Parse(J0001.Text).ToString
        sSQL = sSQL + ",J0011 =  " & Decimal.Parse(J0011.Text).ToString
        sSQL = sSQL + ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        sSQL = sSQL + ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        sSQL = sSQL + ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        sSQL = sSQL + ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        sSQL = sSQL + ",J0017 =  " & Decimal.Parse(J0017.Text).ToString
        sSQL = sSQL + ",J0018 =  " & Decimal.Parse(J0018.Text).ToString
        sSQL = sSQL + ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        sSQL = sSQL + ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        sSQL = sSQL + ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        sSQL = sSQL + ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        sSQL = sSQL + ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        sSQL = sSQL + ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        sSQL = sSQL + ",J0027 =  " & Decimal.Parse(J0027.Text).ToString
        sSQL = sSQL + ",J0028 =  " & Decimal.Parse(J0028.Text).ToString
        sSQL = sSQL + ",J0029 =  " & Decimal.Parse(J0029.Text).ToString
        sSQL = sSQL + ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        sSQL = sSQL + ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        sSQL = sSQL + ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        sSQL = sSQL + ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        sSQL = sSQL + ",J0036 =  " & Decimal.Parse(J0036.Text).ToString
        sSQL = sSQL + ",J0037 =  " & Decimal.Parse(J0037.Text).ToString
        sSQL = sSQL + ",J0038 =  " & Decimal.Parse(J0038.Text).ToString
        sSQL = sSQL + ",J0039 =  " & Decimal.Parse(J0039.Text).ToString
        sSQL = sSQL + ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        sSQL = sSQL + ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        sSQL = sSQL + ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        sSQL = sSQL + ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        sSQL = sSQL + ",J0046 =  " & Decimal.Parse(J0046.Text).ToString
        sSQL = sSQL + ",J0047 =  " & Decimal.Parse(J0047.Text).ToString
        sSQL = sSQL + ",J0048 =  " & Decimal.Parse(J0048.Text).ToString
        sSQL = sSQL + ",J0049 =  " & Decimal.Parse(J0049.Text).ToString
        sSQL = sSQL + ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        sSQL = sSQL + ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        sSQL = sSQL + ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        sSQL = sSQL + ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        sSQL = sSQL + ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        sSQL = sSQL + ",J0057 =  " & Decimal.Parse(J0057.Text).ToString
        sSQL = sSQL + ",J0058 =  " & Decimal.Parse(J0058.Text).ToString
        sSQL = sSQL + ",J0059 =  " & Decimal.Parse(J0059.Text).ToString
        sSQL = sSQL + ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        sSQL = sSQL + ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        sSQL = sSQL + ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        sSQL = sSQL + ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        sSQL = sSQL + ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        sSQL = sSQL + ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        sSQL = sSQL + ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        sSQL = sSQL + ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        sSQL = sSQL + ",J0078 =  " & Decimal.Parse(J0078.Text).ToString
        sSQL = sSQL + ",J0079 =  " & Decimal.Parse(J0079.Text).ToString
        sSQL = sSQL + ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        sSQL = sSQL + ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        sSQL = sSQL + ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        sSQL = sSQL + ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        sSQL = sSQL + ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        sSQL = sSQL + ",J0088 =  " & Decimal.Parse(J0088.Text).ToString
        sSQL = sSQL + ",J0089 =  " & Decimal.Parse(J0089.Text).ToString
        sSQL = sSQL + ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        sSQL = sSQL + ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        sSQL = sSQL + ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        sSQL = sSQL + ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        sSQL = sSQL + ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        sSQL = sSQL + ",J0098 =  " & Decimal.Parse(J0098.Text).ToString
        sSQL = sSQL + ",J0099 =  " & Decimal.Parse(J0099.Text).ToString
        sSQL = sSQL + ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        sSQL = sSQL + ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        sSQL = sSQL + ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        sSQL = sSQL + ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        sSQL = sSQL + ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        sSQL = sSQL + ",J0108 =  " & Decimal.Parse(J0108.Text).ToString
        sSQL = sSQL + ",J0109 =  " & Decimal.Parse(J0109.Text).ToString
        sSQL = sSQL + ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        sSQL = sSQL + ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        sSQL = sSQL + ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        sSQL = sSQL + ",J0115 =  " & Decimal.Parse(J0115.Text).ToString
        sSQL = sSQL + ",J0116 =  " & Decimal.Parse(J0116.Text).ToString
        sSQL = sSQL + ",J0118 =  " & Decimal.Parse(J0118.Text).ToString
        sSQL = sSQL + ",J0119 =  " & Decimal.Parse(J0119.Text).ToString
        sSQL = sSQL + ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        sSQL = sSQL + ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        sSQL = sSQL + ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        sSQL = sSQL + ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        sSQL = sSQL + ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        sSQL = sSQL + ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        sSQL = sSQL + ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        sSQL = sSQL + ",J0136 =  " & Decimal.Parse(J0136.Text).ToString
        sSQL = sSQL + ",J0137 =  " & Decimal.Parse(J0137.Text).ToString
        sSQL = sSQL + ",J0138 =  " & Decimal.Parse(J0138.Text).ToString
        sSQL = sSQL + ",J0139 =  " & Decimal.Parse(J0139.Text).ToString
        sSQL = sSQL + ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        sSQL = sSQL + ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        sSQL = sSQL + ",J0143 =  " & Decimal.Parse(J0143.Text).ToString
        sSQL = sSQL + ",J0145 =  " & Decimal.Parse(J0145.Text).ToString
        sSQL = sSQL + ",J0146 =  " & Decimal.Parse(J0146.Text).ToString
        sSQL = sSQL + ",J0147 =  " & Decimal.Parse(J0147.Text).ToString
        sSQL = sSQL + ",J0148 =  " & Decimal.Parse(J0148.Text).ToString
        sSQL = sSQL + ",J0149 =  " & Decimal.Parse(J0149.Text).ToString
        sSQL = sSQL + ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        sSQL = sSQL + ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        sSQL = sSQL + ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        sSQL = sSQL + ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        sSQL = sSQL + ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        sSQL = sSQL + ",J0165 =  " & Decimal.Parse(J0165.Text).ToString
        sSQL = sSQL + ",J0166 =  " & Decimal.Parse(J0166.Text).ToString
        sSQL = sSQL + ",J0167 =  " & Decimal.Parse(J0167.Text).ToString
        sSQL = sSQL + ",J0168 =  " & Decimal.Parse(J0168.Text).ToString
        sSQL = sSQL + ",J0169 =  " & Decimal.Parse(J0169.Text).ToString
        sSQL = sSQL + ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        sSQL = sSQL + ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        sSQL = sSQL + ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        sSQL = sSQL + ",J0175 =  " & Decimal.Parse(J0175.Text).ToString
        sSQL = sSQL + ",J0176 =  " & Decimal.Parse(J0176.Text).ToString
        sSQL = sSQL + ",J0177 =  " & Decimal.Parse(J0177.Text).ToString
        sSQL = sSQL + ",J0178 =  " & Decimal.Parse(J0178.Text).ToString
        sSQL = sSQL + ",J0179 =  " & Decimal.Parse(J0179.Text).ToString
        sSQL = sSQL + ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        sSQL = sSQL + ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        sSQL = sSQL + ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        sSQL = sSQL + ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        sSQL = sSQL + ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        ' Each check box becomes a literal 1 or 0 in its flag column, in the same order as 入力01 to
        ' 入力10.
        sSQL = sSQL + ",入力フラグ01 = " & If(入力01.Checked, 1, 0)
        sSQL = sSQL + ",入力フラグ02 = " & If(入力02.Checked, 1, 0)
        sSQL = sSQL + ",入力フラグ03 = " & If(入力03.Checked, 1, 0)
        sSQL = sSQL + ",入力フラグ04 = " & If(入力04.Checked, 1, 0)
        sSQL = sSQL + ",入力フラグ05 = " & If(入力05.Checked, 1, 0)
        sSQL = sSQL + ",入力フラグ06 = " & If(入力06.Checked, 1, 0)
        sSQL = sSQL + ",入力フラグ07 = " & If(入力07.Checked, 1, 0)
        sSQL = sSQL + ",入力フラグ08 = " & If(入力08.Checked, 1, 0)
        sSQL = sSQL + ",入力フラグ09 = " & If(入力09.Checked, 1, 0)
        sSQL = sSQL + ",入力フラグ10 = " & If(入力10.Checked, 1, 0)
        ' UPDCHK is written with gupdchk(0) while the WHERE clause below requires the stored value
        ' to equal gupdchk(1), so a row whose token no longer matches gupdchk(1) is not changed by
        ' this statement.
        sSQL = sSQL + ",UPDCHK = '" & gupdchk(0) & "'"
        ' Besides the exact HCD match, HCD must also lie between 300 and 887 inclusive; with
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 250 the statement matches no row even when such a row exists. NENDO is
        ' compared as a quoted string built from gﾈﾝﾄﾞ's default string conversion, whereas TCD
        ' and HCD are compared as unquoted numbers.
        sSQL = sSQL + "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & " " & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 300 and 887  and  KBN = '" & gskbn1 & "'"
        sSQL = sSQL + " AND UPDCHK = '" & gupdchk(1) & "';"
        Return sSQL
    End Function

    ''' <summary>
    ''' Runs Data_Check only; nothing is written to the database from this button.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    ''' <summary>
    ''' Saves the entered values. The order is screen check, connect, open transaction, the three
    ''' write steps, commit, then notify the user. A failure anywhere after connecting lands in the
    ''' Catch, which rolls back and restores the tokens.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim dbio As New OdbcDbIf
        ' Snapshot of the three gupdchk tokens taken before any database work, so the Catch can
        ' restore entries 1 and 2 to their values before this attempt.
        Dim UpChk() As String = {String.Empty, String.Empty, String.Empty}
        Dim stMethodName As String
        Dim strErr As String
        stMethodName = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' A failed screen check returns before a connection is opened, so nothing needs to be
        ' rolled back or disconnected.
        If Gamen_Check() = False Then Exit Sub

        UpChk(0) = gupdchk(0)
        UpChk(1) = gupdchk(1)
        UpChk(2) = gupdchk(2)

        Try
            dbio.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Everything up to CommitTransaction shares this transaction. An exception in
            ' Data_Update, J070112更 or Data_Set undoes all of their writes together.
            dbio.BeginTransaction()

            Data_Update(dbio)

            ' ClsKousin receives the same dbio, so its work runs inside the open transaction; the
            ' initializer copies the three key values it needs.
            Dim NC As New ClsKousin(dbio) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
            NC.J070112更(0, gskbn1)
            Data_Set(dbio)

            ' Reached only when all three write steps returned normally; the OnClientClick reset
            ' that follows marks the page as saved for 戻るボタン_Click.
            dbio.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()

        Catch ex As Exception
            ' After a failed save, gupdchk(0) is emptied rather than restored, and entries 1 and 2
            ' go back to the snapshot. The array is then stored in Session("UpdChk") so the next
            ' request sees the same tokens as the rolled-back row.
            gupdchk(0) = String.Empty
            gupdchk(1) = UpChk(1)
            gupdchk(2) = UpChk(2)
            Session("UpdChk") = gupdchk

            dbio.RollbackTransaction()

            ' The log line combines the client address, the browser name plus version, the user
            ' id, the page name, the method name, and the exception source and message, in the
            ' order ErrorLogMessageFormat expects.
            strErr = HttpContext.Current.Request.UserHostAddress
            Dim browserType As String = Request.Browser.Browser + Request.Browser.Version
            LogWrite(String.Format(ErrorLogMessageFormat, strErr, browserType, guserid, "J070112画", stMethodName, ex.Source, ex.Message))
            ' The exception text is shown through JMsgBox, which strips quotes and line breaks
            ' before putting it into an alert.
            JMsgBox(stMethodName, ex.Message)

        Finally
            ' Runs on success and after a rollback alike, so the connection is released on both
            ' paths.
            dbio.Disconnect()
        End Try

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name carries the four-digit year of gﾈﾝﾄﾞ, giving PDF/J0701012_yyyy.pdf, opened
        ' in a window whose target name is "計算式表示".
        Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the page. A locked state redirects at once; otherwise the saved path logs and calls
    ''' ClsJan.JS画, while the cancel path may first delete the row. Both paths end in a redirect to
    ''' gmenu or to JMENU1.aspx.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ''<20210209 add start ----->
        If pm.gLock = 1 Then
            ' Response.Redirect with only a URL ends the current response, so when pm.gLock is 1
            ' none of the code below runs.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ''<20210209 add end <-----

        Dim LogMsg As String = "入力処理"
        Dim Trbl, StrSql As String
        Trbl    = "" ''台帳名
        ' Maps gskbn1 to a log suffix and to the column name later passed to Refer2; for example
        ' "7115" gives Trbl = "FLG280". An unlisted code leaves LogMsg unchanged and Trbl empty.
        Select Case gskbn1
            Case "7112" : LogMsg = LogMsg + "　様式第７－１（その１－２）" : Trbl = "FLG222"
            Case "7113" : LogMsg = LogMsg + "　様式第７－１（その１－３）" : Trbl = "FLG251"
            Case "7114" : LogMsg = LogMsg + "　様式第７－１（その１－４）" : Trbl = "FLG267"
            Case "7115" : LogMsg = LogMsg + "　様式第７－１（その１－５）" : Trbl = "FLG280"
            Case "7116" : LogMsg = LogMsg + "　様式第７－１（その１－６）" : Trbl = "FLG302"
            Case "7117" : LogMsg = LogMsg + "　様式第７－１（その１－７）" : Trbl = "FLG316"
            Case "7118" : LogMsg = LogMsg + "　様式第７－１（その１－８）" : Trbl = "FLG318"
            Case "7119" : LogMsg = LogMsg + "　様式第７－１（その１－９）" : Trbl = "FLG320"
            Case "711A" : LogMsg = LogMsg + "　様式第７－１（その１－１０）" : Trbl = "FLG361"
            Case Else : LogMsg = LogMsg : Trbl = ""
        End Select
        ' 登録ボタン_Click clears OnClientClick once the save has committed, and the property persists
        ' across postbacks. An empty value here is therefore read as "a save was made", and any
        ' other value leads to the cancel path.
        If 戻るボタン.OnClientClick = "" Then

            Dim NJ As New ClsJan
            ' Saved path: passes the same three keys and the same 300 and 887 bounds that the
            ' update statement uses for HCD.
            NJ.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", LogMsg, "")
        Else
            Dim dbio As New OdbcDbIf

            ' Cancel path: removes this row by year, KBN, TCD and HCD. Unlike the update
            ' statement, it has no HCD range condition.
            StrSql = "Delete From JISY08K7 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & gskbn1 & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The row is deleted only when Refer2 returns 0 for the Trbl column of 実績有無表 for this
            ' year, TCD and HCD; any other result keeps it.
            If Refer2("実績有無表", Trbl, "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The connection is opened only when a delete is due. The delete runs as a single
                ' statement with no explicit transaction.
                dbio.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    dbio.ExecuteSql5(StrSql, -1)
                Finally
                    ' Try has no Catch, so the connection is closed and disposed even when the
                    ' delete throws. The exception then leaves the handler, and the cancel log and
                    ' redirect below do not run.
                    dbio.Disconnect()
                    dbio.Dispose()
                End Try
            End If

            ' The cancellation is logged whether or not the delete ran.
            Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", LogMsg & "（キャンセル）", "")
        End If

        ' Same destination rule as the locked case at the top: gmenu when it is set, otherwise
        ' JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' One handler for all ten check boxes. Each box owns a fixed pair of text boxes: 入力01 owns
    ''' J0018/J0019, 入力02 owns J0038/J0039, and so on up to 入力10 with J0178/J0179.
    ''' </summary>
    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles 入力01.CheckedChanged, 入力02.CheckedChanged, 入力03.CheckedChanged, 入力04.CheckedChanged, 入力05.CheckedChanged, 入力06.CheckedChanged, 入力07.CheckedChanged, 入力08.CheckedChanged, 入力09.CheckedChanged, 入力10.CheckedChanged
        ' sender is read late-bound through its id; an id matching no case changes nothing.
        Select Case sender.id
            Case "入力01"
                ' Checked makes the pair editable with a white background; unchecked makes it
                ' read-only with #FFFFC0. Unchecking does not clear the text, so Sql_Update_Set_01
                ' still writes whatever value the box holds. For a read-only box, edits made in
                ' the browser are not taken on postback.
                If 入力01.Checked = True Then
                    J0018.ReadOnly = False
                    J0018.Style.Add("background-color", "#FFFFFF")
                    J0019.ReadOnly = False
                    J0019.Style.Add("background-color", "#FFFFFF")
                Else
                    J0018.ReadOnly = True
                    J0018.Style.Add("background-color", "#FFFFC0")
                    J0019.ReadOnly = True
                    J0019.Style.Add("background-color", "#FFFFC0")
                End If
                ' Focus always goes to the first box of the pair, whether the pair was just
                ' unlocked or locked.
                J0018.Focus()
            Case "入力02"
                If 入力02.Checked = True Then
                    J0038.ReadOnly = False
                    J0038.Style.Add("background-color", "#FFFFFF")
                    J0039.ReadOnly = False
                    J0039.Style.Add("background-color", "#FFFFFF")
                Else
                    J0038.ReadOnly = True
                    J0038.Style.Add("background-color", "#FFFFC0")
                    J0039.ReadOnly = True
                    J0039.Style.Add("background-color", "#FFFFC0")
                End If
                J0038.Focus()
            Case "入力03"
                If 入力03.Checked = True Then
                    J0058.ReadOnly = False
                    J0058.Style.Add("background-color", "#FFFFFF")
                    J0059.ReadOnly = False
                    J0059.Style.Add("background-color", "#FFFFFF")
                Else
                    J0058.ReadOnly = True
                    J0058.Style.Add("background-color", "#FFFFC0")
                    J0059.ReadOnly = True
                    J0059.Style.Add("background-color", "#FFFFC0")
                End If
                J0058.Focus()
            Case "入力04"
                If 入力04.Checked = True Then
                    J0078.ReadOnly = False
                    J0078.Style.Add("background-color", "#FFFFFF")
                    J0079.ReadOnly = False
                    J0079.Style.Add("background-color", "#FFFFFF")
                Else
                    J0078.ReadOnly = True
                    J0078.Style.Add("background-color", "#FFFFC0")
                    J0079.ReadOnly = True
                    J0079.Style.Add("background-color", "#FFFFC0")
                End If
                J0078.Focus()
            Case "入力05"
                If 入力05.Checked = True Then
                    J0098.ReadOnly = False
                    J0098.Style.Add("background-color", "#FFFFFF")
                    J0099.ReadOnly = False
                    J0099.Style.Add("background-color", "#FFFFFF")
                Else
                    J0098.ReadOnly = True
                    J0098.Style.Add("background-color", "#FFFFC0")
                    J0099.ReadOnly = True
                    J0099.Style.Add("background-color", "#FFFFC0")
                End If
                J0098.Focus()
            Case "入力06"
                If 入力06.Checked = True Then
                    J0118.ReadOnly = False
                    J0118.Style.Add("background-color", "#FFFFFF")
                    J0119.ReadOnly = False
                    J0119.Style.Add("background-color", "#FFFFFF")
                Else
                    J0118.ReadOnly = True
                    J0118.Style.Add("background-color", "#FFFFC0")
                    J0119.ReadOnly = True
                    J0119.Style.Add("background-color", "#FFFFC0")
                End If
                J0118.Focus()
            Case "入力07"
                If 入力07.Checked = True Then
                    J0138.ReadOnly = False
                    J0138.Style.Add("background-color", "#FFFFFF")
                    J0139.ReadOnly = False
                    J0139.Style.Add("background-color", "#FFFFFF")
                Else
                    J0138.ReadOnly = True
                    J0138.Style.Add("background-color", "#FFFFC0")
                    J0139.ReadOnly = True
                    J0139.Style.Add("background-color", "#FFFFC0")
                End If
                J0138.Focus()
            Case "入力08"
                If 入力08.Checked = True Then
                    J0148.ReadOnly = False
                    J0148.Style.Add("background-color", "#FFFFFF")
                    J0149.ReadOnly = False
                    J0149.Style.Add("background-color", "#FFFFFF")
                Else
                    J0148.ReadOnly = True
                    J0148.Style.Add("background-color", "#FFFFC0")
                    J0149.ReadOnly = True
                    J0149.Style.Add("background-color", "#FFFFC0")
                End If
                J0148.Focus()
            Case "入力09"
                If 入力09.Checked = True Then
                    J0168.ReadOnly = False
                    J0168.Style.Add("background-color", "#FFFFFF")
                    J0169.ReadOnly = False
                    J0169.Style.Add("background-color", "#FFFFFF")
                Else
                    J0168.ReadOnly = True
                    J0168.Style.Add("background-color", "#FFFFC0")
                    J0169.ReadOnly = True
                    J0169.Style.Add("background-color", "#FFFFC0")
                End If
                J0168.Focus()
            Case "入力10"
                If 入力10.Checked = True Then
                    J0178.ReadOnly = False
                    J0178.Style.Add("background-color", "#FFFFFF")
                    J0179.ReadOnly = False
                    J0179.Style.Add("background-color", "#FFFFFF")
                Else
                    J0178.ReadOnly = True
                    J0178.Style.Add("background-color", "#FFFFC0")
                    J0179.ReadOnly = True
                    J0179.Style.Add("background-color", "#FFFFC0")
                End If
                J0178.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Emits a window.open call as a startup script that runs once the page loads. pTitle is the
    ''' window's target name, so a second call with the same name reuses that browser window.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' Next(99999) returns 0 to 99998, and "00000" pads the key, so 42 gives "Key00042". A
        ' script registered with a key already used in the same response is not emitted a second
        ' time.
        Dim intKey As Integer = New System.Random().Next(99999)  ' キーがあればブラウザーを複数開ける
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & intKey.ToString("00000"),
                                            "<script type='text/javascript'>" &
                                            "window.open(" &
                                            "'" & pName & "'," &    ' 開くページ 
                                            "'" & pTitle & "'," &   ' ターゲット名（ウィンドウタイトル）
                                            "'scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750'" &
                                            ")</script>")
    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert. The "\n" inside the VB string reaches
    ''' JavaScript as an escape and becomes the line break.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Removes CR, LF and both quote characters from pMsg2 so it stays inside the single-quoted
        ' script literal; "can't\r\nsave" becomes "cantsave".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The fixed key "Mess1" means only the first message registered during one request
        ' appears; later calls in the same request are not emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>" & "alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
