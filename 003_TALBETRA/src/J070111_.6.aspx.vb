' Code-behind for a data-entry page that saves one JISY08K7 row with KBN '7111', keyed by the year
' gﾈﾝﾄﾞ and the codes gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, from numeric text boxes and ten checkbox
' flags. The register button runs Gamen_Check, then Data_Update, ClsKousin.J070111更 and Data_Set
' inside one transaction. The gupdchk token array guards the row against concurrent edits and is
' put back into Session if the save fails. The back button either leaves normally or cancels, and
' a cancel can delete the row. Which path it takes depends on whether a successful save has
' cleared its OnClientClick. Each checkbox unlocks or locks a pair of boxes, and alerts and pop-up
' windows are sent to the browser as registered scripts.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J070111画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the UPDATE text that writes every numeric box and all ten flags into the page's
    ''' JISY08K7 row, together with the new UPDCHK token. The result is a single string, and this
    ''' method does not run it.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim cmd As String = "UPDATE JISY08K7 SET "
        ' Each box is parsed and printed back, so the SQL carries a normalised number. For
        ' example, "1,234" becomes 1234, because the default number style accepts group
        ' separators. An empty or non-numeric box makes Decimal.Parse throw, and then no statement
        ' is returned.
        cmd += " J0001 =  " + Decimal.Parse(J0001.Text).ToString
        cmd += ",J0011 =  " + Decimal.Parse(J0011.Text).ToString
        cmd += ",J0012 =  " + Decimal.Parse(J0012.Text).ToString
        cmd += ",J0013 =  " + Decimal.Parse(J0013.Text).ToString
        cmd += ",J0014 =  " + Decimal.Parse(J0014.Text).ToString
        cmd += ",J0015 =  " + Decimal.Parse(J0015.Text).ToString
        cmd += ",J0016 =  " + Decimal.Parse(J0016.Text).ToString
        cmd += ",J0017 =  " + Decimal.Parse(J0017.Text).ToString
        cmd += ",J0018 =  " + Decimal.Parse(J0018.Text).ToString
        cmd += ",J0019 =  " + Decimal.Parse(J0019.Text).ToString
        cmd += ",J0021 =  " + Decimal.Parse(J0021.Text).ToString
        cmd += ",J0022 =  " + Decimal.Parse(J0022.Text).ToString
        cmd += ",J0023 =  " + Decimal.Parse(J0023.Text).ToString
        cmd += ",J0024 =  " + Decimal.Parse(J0024.Text).ToString
        cmd += ",J0025 =  " + Decimal.Parse(J0025.Text).ToString
        cmd += ",J0026 =  " + Decimal.Parse(J0026.Text).ToString
        cmd += ",J0027 =  " + Decimal.Parse(J0027.Text).ToString
        cmd += ",J0028 =  " + Decimal.Parse(J0028.Text).ToString
        cmd += ",J0029 =  " + Decimal.Parse(J0029.Text).ToString
        cmd += ",J0031 =  " + Decimal.Parse(J0031.Text).ToString
        cmd += ",J0032 =  " + Decimal.Parse(J0032.Text).ToString
        cmd += ",J0033 =  " + Decimal.Parse(J0033.Text).ToString
        cmd += ",J0034 =  " + Decimal.Parse(J0034.Text).ToString
        cmd += ",J0035 =  " + Decimal.Parse(J0035.Text).ToString
        cmd += ",J0036 =  " + Decimal.Parse(J0036.Text).ToString
        cmd += ",J0037 =  " + Decimal.Parse(J0037.Text).ToString
        cmd += ",J0038 =  " + Decimal.Parse(J0038.Text).ToString
        cmd += ",J0039 =  " + Decimal.Parse(J0039.Text).ToString
        cmd += ",J0041 =  " + Decimal.Parse(J0041.Text).ToString
        cmd += ",J0042 =  " + Decimal.Parse(J0042.Text).ToString
        cmd += ",J0043 =  " + Decimal.Parse(J0043.Text).ToString
        cmd += ",J0044 =  " + Decimal.Parse(J0044.Text).ToString
        cmd += ",J0045 =  " + Decimal.Parse(J0045.Text).ToString
        cmd += ",J0046 =  " + Decimal.Parse(J0046.Text).ToString
        cmd += ",J0047 =  " + Decimal.Parse(J0047.Text).ToString
        cmd += ",J0048 =  " + Decimal.Parse(J0048.Text).ToString
        cmd += ",J0049 =  " + Decimal.Parse(J0049.Text).ToString
        cmd += ",J0051 =  " + Decimal.Parse(J0051.Text).ToString
        cmd += ",J0052 =  " + Decimal.Parse(J0052.Text).ToString
        cmd += ",J0053 =  " + Decimal.Parse(J0053.Text).ToString
        cmd += ",J0054 =  " + Decimal.Parse(J0054.Text).ToString
        cmd += ",J0055 =  " + Decimal.Parse(J0055.Text).ToString
        cmd += ",J0056 =  " + Decimal.Parse(J0056.Text).ToString
        cmd += ",J0057 =  " + Decimal.Parse(J0057.Text).ToString
        cmd += ",J0058 =  " + Decimal.Parse(J0058.Text).ToString
        cmd += ",J0059 =  " + Decimal.Parse(J0059.Text).ToString
        cmd += ",J0061 =  " + Decimal.Parse(J0061.Text).ToString
        cmd += ",J0062 =  " + Decimal.Parse(J0062.Text).ToString
        cmd += ",J0063 =  " + Decimal.Parse(J0063.Text).ToString
        cmd += ",J0071 =  " + Decimal.Parse(J0071.Text).ToString
        cmd += ",J0072 =  " + Decimal.Parse(J0072.Text).ToString
        cmd += ",J0073 =  " + Decimal.Parse(J0073.Text).ToString
        cmd += ",J0075 =  " + Decimal.Parse(J0075.Text).ToString
        cmd += ",J0076 =  " + Decimal.Parse(J0076.Text).ToString
        cmd += ",J0078 =  " + Decimal.Parse(J0078.Text).ToString
        cmd += ",J0079 =  " + Decimal.Parse(J0079.Text).ToString
        cmd += ",J0081 =  " + Decimal.Parse(J0081.Text).ToString
        cmd += ",J0082 =  " + Decimal.Parse(J0082.Text).ToString
        cmd += ",J0083 =  " + Decimal.Parse(J0083.Text).ToString
        cmd += ",J0085 =  " + Decimal.Parse(J0085.Text).ToString
        cmd += ",J0086 =  " + Decimal.Parse(J0086.Text).ToString
        cmd += ",J0088 =  " + Decimal.Parse(J0088.Text).ToString
        cmd += ",J0089 =  " + Decimal.Parse(J0089.Text).ToString
        cmd += ",J0091 =  " + Decimal.Parse(J0091.Text).ToString
        cmd += ",J0092 =  " + Decimal.Parse(J0092.Text).ToString
        cmd += ",J0093 =  " + Decimal.Parse(J0093.Text).ToString
        cmd += ",J0095 =  " + Decimal.Parse(J0095.Text).ToString
        cmd += ",J0096 =  " + Decimal.Parse(J0096.Text).ToString
        cmd += ",J0098 =  " + Decimal.Parse(J0098.Text).ToString
        cmd += ",J0099 =  " + Decimal.Parse(J0099.Text).ToString
        cmd += ",J0101 =  " + Decimal.Parse(J0101.Text).ToString
        cmd += ",J0102 =  " + Decimal.Parse(J0102.Text).ToString
        cmd += ",J0103 =  " + Decimal.Parse(J0103.Text).ToString
        cmd += ",J0105 =  " + Decimal.Parse(J0105.Text).ToString
        cmd += ",J0106 =  " + Decimal.Parse(J0106.Text).ToString
        cmd += ",J0108 =  " + Decimal.Parse(J0108.Text).ToString
        cmd += ",J0109 =  " + Decimal.Parse(J0109.Text).ToString
        cmd += ",J0111 =  " + Decimal.Parse(J0111.Text).ToString
        cmd += ",J0112 =  " + Decimal.Parse(J0112.Text).ToString
        cmd += ",J0113 =  " + Decimal.Parse(J0113.Text).ToString
        cmd += ",J0115 =  " + Decimal.Parse(J0115.Text).ToString
        cmd += ",J0116 =  " + Decimal.Parse(J0116.Text).ToString
        cmd += ",J0118 =  " + Decimal.Parse(J0118.Text).ToString
        cmd += ",J0119 =  " + Decimal.Parse(J0119.Text).ToString
        cmd += ",J0121 =  " + Decimal.Parse(J0121.Text).ToString
        cmd += ",J0122 =  " + Decimal.Parse(J0122.Text).ToString
        cmd += ",J0123 =  " + Decimal.Parse(J0123.Text).ToString
        cmd += ",J0131 =  " + Decimal.Parse(J0131.Text).ToString
        cmd += ",J0132 =  " + Decimal.Parse(J0132.Text).ToString
        cmd += ",J0133 =  " + Decimal.Parse(J0133.Text).ToString
        cmd += ",J0134 =  " + Decimal.Parse(J0134.Text).ToString
        cmd += ",J0135 =  " + Decimal.Parse(J0135.Text).ToString
        cmd += ",J0136 =  " + Decimal.Parse(J0136.Text).ToString
        cmd += ",J0137 =  " + Decimal.Parse(J0137.Text).ToString
        cmd += ",J0138 =  " + Decimal.Parse(J0138.Text).ToString
        cmd += ",J0139 =  " + Decimal.Parse(J0139.Text).ToString
        cmd += ",J0141 =  " + Decimal.Parse(J0141.Text).ToString
        cmd += ",J0142 =  " + Decimal.Parse(J0142.Text).ToString
        cmd += ",J0143 =  " + Decimal.Parse(J0143.Text).ToString
        cmd += ",J0144 =  " + Decimal.Parse(J0144.Text).ToString
        cmd += ",J0145 =  " + Decimal.Parse(J0145.Text).ToString
        cmd += ",J0146 =  " + Decimal.Parse(J0146.Text).ToString
        cmd += ",J0147 =  " + Decimal.Parse(J0147.Text).ToString
        cmd += ",J0148 =  " + Decimal.Parse(J0148.Text).ToString
        cmd += ",J0149 =  " + Decimal.Parse(J0149.Text).ToString
        cmd += ",J0151 =  " + Decimal.Parse(J0151.Text).ToString
        cmd += ",J0152 =  " + Decimal.Parse(J0152.Text).ToString
        cmd += ",J0161 =  " + Decimal.Parse(J0161.Text).ToString
        cmd += ",J0162 =  " + Decimal.Parse(J0162.Text).ToString
        cmd += ",J0163 =  " + Decimal.Parse(J0163.Text).ToString
        cmd += ",J0165 =  " + Decimal.Parse(J0165.Text).ToString
        cmd += ",J0166 =  " + Decimal.Parse(J0166.Text).ToString
        cmd += ",J0167 =  " + Decimal.Parse(J0167.Text).ToString
        cmd += ",J0168 =  " + Decimal.Parse(J0168.Text).ToString
        cmd += ",J0169 =  " + Decimal.Parse(J0169.Text).ToString
        cmd += ",J0171 =  " + Decimal.Parse(J0171.Text).ToString
        cmd += ",J0172 =  " + Decimal.Parse(J0172.Text).ToString
        cmd += ",J0173 =  " + Decimal.Parse(J0173.Text).ToString
        cmd += ",J0175 =  " + Decimal.Parse(J0175.Text).ToString
        cmd += ",J0176 =  " + Decimal.Parse(J0176.Text).ToString
        cmd += ",J0177 =  " + Decimal.Parse(J0177.Text).ToString
        cmd += ",J0178 =  " + Decimal.Parse(J0178.Text).ToString
        cmd += ",J0179 =  " + Decimal.Parse(J0179.Text).ToString
        cmd += ",J0181 =  " + Decimal.Parse(J0181.Text).ToString
        cmd += ",J0182 =  " + Decimal.Parse(J0182.Text).ToString
        cmd += ",J0191 =  " + Decimal.Parse(J0191.Text).ToString
        cmd += ",J0192 =  " + Decimal.Parse(J0192.Text).ToString
        cmd += ",J0193 =  " + Decimal.Parse(J0193.Text).ToString
        ' A ticked checkbox is written as 1 and an unticked one as 0. The same ten checkboxes
        ' decide, in 入力_CheckedChanged, which box pairs can be edited.
        cmd += ",入力フラグ01 = " & If(入力01.Checked, 1, 0)
        cmd += ",入力フラグ02 = " & If(入力02.Checked, 1, 0)
        cmd += ",入力フラグ03 = " & If(入力03.Checked, 1, 0)
        cmd += ",入力フラグ04 = " & If(入力04.Checked, 1, 0)
        cmd += ",入力フラグ05 = " & If(入力05.Checked, 1, 0)
        cmd += ",入力フラグ06 = " & If(入力06.Checked, 1, 0)
        cmd += ",入力フラグ07 = " & If(入力07.Checked, 1, 0)
        cmd += ",入力フラグ08 = " & If(入力08.Checked, 1, 0)
        cmd += ",入力フラグ09 = " & If(入力09.Checked, 1, 0)
        cmd += ",入力フラグ10 = " & If(入力10.Checked, 1, 0)
        ' Writes the new token gupdchk(0) into UPDCHK, so the next save through this page must
        ' present that value.
        cmd += ",UPDCHK = '" + gupdchk(0) + "'"
        ' Limits the update to this year, TCD and HCD, to HCD values from 300 to 887, and to KBN
        ' '7111'. An HCD outside that range matches no row.
        cmd += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
         " and  TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
         " and  HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
         " and  HCD between 300 and 887 " & _
         " and  KBN = '7111'"
        ' The row is changed only if its stored UPDCHK still equals gupdchk(1). If anything else
        ' has rewritten the token since, the WHERE clause matches nothing and no row is updated.
        cmd += " AND UPDCHK = '" + gupdchk(1) + "';"
        Return cmd
    End Function

    ''' <summary>
    ''' Only runs Data_Check. Nothing is written to the database from this button.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Call Data_Check()

    End Sub
    ''' <summary>
    ''' Saves the page in one transaction. The steps run in order: validate, update,
    ''' ClsKousin.J070111更 with 0 and "7111", Data_Set, then commit. On any exception the
    ''' transaction is rolled back, the error is logged, and the user gets an alert.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim Upd As OdbcDbIf = New OdbcDbIf
        ' Holds the three tokens as they were before this attempt, because the calls inside the
        ' Try may change gupdchk.
        Dim BakupdChk As String() = New String(2) {String.Empty, String.Empty, String.Empty}
        Dim ProcName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' If Gamen_Check returns False, the method leaves before any copy of the tokens is taken
        ' or any connection is opened.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        BakupdChk(0) = gupdchk(0)
        BakupdChk(1) = gupdchk(1)
        BakupdChk(2) = gupdchk(2)

        Try
            ' The connection is opened inside the Try, so a failure here still reaches the Catch
            ' and the Finally.
            Call Upd.Connect("kokuho", "kokuho", "kokuho", -1)
            Upd.BeginTransaction()

            Call Data_Update(Upd)

            Dim csK As ClsKousin = New ClsKousin(Upd) With {
                .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ,
                .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            }
            ' Runs with the same connection and transaction as Data_Update, after the three key
            ' values have been copied onto the ClsKousin instance.
            csK.J070111更(0, "7111")

            Call Data_Set(Upd)

            ' After the commit, OnClientClick is cleared. That sends a later click of 戻るボタン down
            ' its normal exit path instead of the cancel path that can delete this row.
            Upd.CommitTransaction()

            戻るボタン.OnClientClick = ""

            Call JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()

        Catch ex As Exception
            ' Token 0 is cleared while tokens 1 and 2 go back to their pre-attempt values. The
            ' array is then stored in Session("UpdChk"), so a retry starts from the tokens held
            ' before the failed save.
            gupdchk(0) = String.Empty
            gupdchk(1) = BakupdChk(1)
            gupdchk(2) = BakupdChk(2)
            Session("UpdChk") = gupdchk

            Upd.RollbackTransaction()

            ' Gathers the client address, browser name and version, user, page, method, and the
            ' exception's source and message into one formatted error log entry.
            Dim DummyUserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim DummyBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, DummyUserHostAddress, DummyBrowser, guserid, "J070111画", ProcName, ex.Source, ex.Message))

            ' Shows the method name and the exception message. JMsgBox strips line breaks and
            ' quotes from the message first.
            Call JMsgBox(ProcName, ex.Message)

        Finally
            ' Runs on success and on failure alike, so the connection is released on every path
            ' through the Try.
            Upd.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Opens a PDF whose name carries the four-digit year of gﾈﾝﾄﾞ from ToString("yyyy"). The
    ''' window name is "計算式表示".
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        Call Window_Open("PDF/J0701011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the page through one of three paths. If pm.gLock is 1, it redirects at once.
    ''' Otherwise it takes a normal exit or a cancel exit, chosen by whether OnClientClick was
    ''' cleared by a successful save in 登録ボタン_Click.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect(url) ends the response, so when this branch runs, none of the code
        ' below it runs.
        If (pm.gLock = 1) Then
            If (gmenu = "") Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty OnClientClick means the save succeeded in this page session, since the property
        ' persists across postbacks. The code then calls ClsJan.JS画 with the keys and the 300–887
        ' range, and logs an ordinary entry.
        If (戻るボタン.OnClientClick = "") Then
            Dim csj As New ClsJan
            Call csj.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（１－１）", "")
        Else
            Dim cmd1 As String
            Dim upd1 As New OdbcDbIf
            ' The cancel path removes the JISY08K7 row for this year, KBN '7111', TCD and HCD. The
            ' statement is only built here and runs only under the check below.
            cmd1 = "Delete From JISY08K7 Where " &
                                "NENDO ='" & gﾈﾝﾄﾞ & "' And " &
                                "KBN ='7111' And " &
                                "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And " &
                                "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' Reads FLG220 from 実績有無表 for the same year, TCD and HCD. Its value decides whether
            ' the delete is allowed.
            Dim no As Decimal = cm.Refer2("実績有無表", "FLG220",
                       "NENDO ='" & gﾈﾝﾄﾞ & "' And " &
                       "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And " &
                       "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            ' The row is deleted only when the value read is 0. For any other value the data is
            ' left untouched, although the cancel is still logged.
            If no = 0 Then
                upd1.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' Disconnect and Dispose sit in the Finally, so the connection is closed even
                    ' if the delete throws.
                    upd1.ExecuteSql5(cmd1, -1)
                Finally
                    upd1.Disconnect()
                    upd1.Dispose()
                End Try
            End If
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（１－１）（キャンセル）", "")
        End If
        ' Both the normal and the cancel path end here. They go to gmenu when it is set, or to
        ' JMENU1.aspx when it is empty.
        If (gmenu = "") Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for all ten flag checkboxes. Each checkbox controls one pair of boxes:
    ''' 入力01→J0018/J0019, 02→J0038/J0039, 03→J0058/J0059, 04→J0078/J0079, 05→J0098/J0099,
    ''' 06→J0118/J0119, 07→J0138/J0139, 08→J0148/J0149, 09→J0168/J0169, and 10→J0178/J0179.
    ''' </summary>
    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles _
        入力01.CheckedChanged, _
        入力02.CheckedChanged, _
        入力03.CheckedChanged, _
        入力04.CheckedChanged, _
        入力05.CheckedChanged, _
        入力06.CheckedChanged, _
        入力07.CheckedChanged, _
        入力08.CheckedChanged, _
        入力09.CheckedChanged, _
        入力10.CheckedChanged

        ' sender.id is read late-bound. An id that matches no Case changes nothing.
        Select Case sender.id
            Case "入力01"
                ' Ticking a checkbox makes its pair editable with a white background. Unticking
                ' makes the pair read-only with #FFFFC0. For example, unticking 入力03 locks J0058
                ' and J0059 and gives both the #FFFFC0 colour.
                If 入力01.Checked Then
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
                ' Focus moves to the first box of the pair whether the pair was just unlocked or
                ' locked.
                J0018.Focus()
            Case "入力02"
                If 入力02.Checked Then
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
                If 入力03.Checked Then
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
                If 入力04.Checked Then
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
                If 入力05.Checked Then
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
                If 入力06.Checked Then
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
                If 入力07.Checked Then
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
                If 入力08.Checked Then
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
                If 入力09.Checked Then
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
                If 入力10.Checked Then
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
    ''' Sends a script that opens pName in a 900×750 window that can scroll and resize. pTitle is
    ''' used as the window's name.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' The key is a random number from 0 to 99998 written with five digits, so 42 becomes
        ' "Key00042". Different keys let several windows be requested in one response, because a
        ' repeated type and key pair is registered only once.
        Dim Script_Key As Integer = New Random().Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + Script_Key.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" + "</script>")
    End Sub

    ''' <summary>
    ''' Sends an alert with pMsg1 and pMsg2 on two lines.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Removes CR, LF, single quotes and double quotes so the text fits inside the
        ' single-quoted script literal. For example, "can't" followed by CRLF and "save" becomes
        ' "cantsave". pMsg1 is not changed.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The fixed key "Mess1" means only the first JMsgBox call in a response registers its
        ' script. Any later call in the same request shows no alert.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
