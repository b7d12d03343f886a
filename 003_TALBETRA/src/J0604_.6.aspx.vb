' Validates and reformats the numeric text boxes on this page, writes them to table JISY07041
' through ODBC, and handles leaving the page. Registration runs Gamen_Check first. Inside one
' transaction it then calls Data_Update, the ClsKousin call J0604更(0) and Data_Set, and restores
' the gupdchk values if anything throws. Sql_Update_Set_01 reads the same boxes with
' Decimal.Parse, so their text must already be numeric. A successful registration clears the back
' button's OnClientClick, and the back handler uses that empty value to pick a normal exit over a
' cancel that deletes the row.
Imports System
Imports System.Data.Odbc
Imports System.Math
Imports System.Web.UI.WebControls

Partial Public Class J0604画
    Inherits System.Web.UI.Page

#Region "入力チェック処理"
    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean

        Dim rtn As Boolean
        ' warnflg only goes from False to True, so after the first failing field the later checks
        ' still reset their own text to 0 but leave focusobj alone.
        Dim warnflg As Boolean = False
        Dim focusobj As TextBox = Nothing
        '
        J5251.Text = StrConv(J5251.Text, vbNarrow, 0)
        ' StrConv with vbNarrow turns full-width digits and signs into half-width before Decimal.TryParse
        ' sees them. A failing field is reset to 0, and focusobj records only the first failing
        ' field in the order checked here.
        If Not Decimal.TryParse(J5251.Text, Nothing) Then
            J5251.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5251
            End If
        Else
            ' Parsed text is rewritten with thousands separators and no decimals. For example,
            ' full-width "１２３４.７" becomes "1234.7" after StrConv, then "1,235" here, because the
            ' format rounds the fraction away.
            J5251.Text = String.Format("{0:###,###,###,##0}", CDec(J5251.Text))
        End If
        '
        J5252.Text = StrConv(J5252.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5252.Text, Nothing) Then
            J5252.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5252
            End If
        Else
            J5252.Text = String.Format("{0:###,###,###,##0}", CDec(J5252.Text))
        End If
        '
        J5291.Text = StrConv(J5291.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5291.Text, Nothing) Then
            J5291.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5291
            End If
        Else
            J5291.Text = String.Format("{0:###,###,###,##0}", CDec(J5291.Text))
        End If
        '
        J5292.Text = StrConv(J5292.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5292.Text, Nothing) Then
            J5292.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5292
            End If
        Else
            J5292.Text = String.Format("{0:###,###,###,##0}", CDec(J5292.Text))
        End If
        '
        J5331.Text = StrConv(J5331.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5331.Text, Nothing) Then
            J5331.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5331
            End If
        Else
            J5331.Text = String.Format("{0:###,###,###,##0}", CDec(J5331.Text))
        End If
        '
        J5332.Text = StrConv(J5332.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5332.Text, Nothing) Then
            J5332.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5332
            End If
        Else
            J5332.Text = String.Format("{0:###,###,###,##0}", CDec(J5332.Text))
        End If
        '
        J5441.Text = StrConv(J5441.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5441.Text, Nothing) Then
            J5441.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5441
            End If
        Else
            J5441.Text = String.Format("{0:###,###,###,##0}", CDec(J5441.Text))
        End If
        '
        J5442.Text = StrConv(J5442.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5442.Text, Nothing) Then
            J5442.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5442
            End If
        Else
            J5442.Text = String.Format("{0:###,###,###,##0}", CDec(J5442.Text))
        End If
        '
        J5242.Text = StrConv(J5242.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5242.Text, Nothing) Then
            J5242.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5242
            End If
        Else
            J5242.Text = String.Format("{0:###,###,###,##0}", CDec(J5242.Text))
        End If
        '
        J5321.Text = StrConv(J5321.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5321.Text, Nothing) Then
            J5321.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5321
            End If
        Else
            J5321.Text = String.Format("{0:###,###,###,##0}", CDec(J5321.Text))
        End If
        '
        J5322.Text = StrConv(J5322.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5322.Text, Nothing) Then
            J5322.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5322
            End If
        Else
            J5322.Text = String.Format("{0:###,###,###,##0}", CDec(J5322.Text))
        End If
        '
        J5281.Text = StrConv(J5281.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5281.Text, Nothing) Then
            J5281.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5281
            End If
        Else
            J5281.Text = String.Format("{0:###,###,###,##0}", CDec(J5281.Text))
        End If
        '
        J5282.Text = StrConv(J5282.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5282.Text, Nothing) Then
            J5282.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5282
            End If
        Else
            J5282.Text = String.Format("{0:###,###,###,##0}", CDec(J5282.Text))
        End If
        '
        J5391.Text = StrConv(J5391.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5391.Text, Nothing) Then
            J5391.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5391
            End If
        Else
            J5391.Text = String.Format("{0:###,###,###,##0}", CDec(J5391.Text))
        End If
        '
        J5392.Text = StrConv(J5392.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5392.Text, Nothing) Then
            J5392.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5392
            End If
        Else
            J5392.Text = String.Format("{0:###,###,###,##0}", CDec(J5392.Text))
        End If
        '
        J5421.Text = StrConv(J5421.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5421.Text, Nothing) Then
            J5421.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5421
            End If
        Else
            J5421.Text = String.Format("{0:###,###,###,##0}", CDec(J5421.Text))
        End If
        '
        J5422.Text = StrConv(J5422.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5422.Text, Nothing) Then
            J5422.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5422
            End If
        Else
            J5422.Text = String.Format("{0:###,###,###,##0}", CDec(J5422.Text))
        End If
        '
        J5521.Text = StrConv(J5521.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5521.Text, Nothing) Then
            J5521.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5521
            End If
        Else
            J5521.Text = String.Format("{0:###,###,###,##0}", CDec(J5521.Text))
        End If
        '
        J5431.Text = StrConv(J5431.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5431.Text, Nothing) Then
            J5431.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5431
            End If
        Else
            J5431.Text = String.Format("{0:###,###,###,##0}", CDec(J5431.Text))
        End If
        '
        J5432.Text = StrConv(J5432.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5432.Text, Nothing) Then
            J5432.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5432
            End If
        Else
            J5432.Text = String.Format("{0:###,###,###,##0}", CDec(J5432.Text))
        End If
        '
        J5531.Text = StrConv(J5531.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5531.Text, Nothing) Then
            J5531.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5531
            End If
        Else
            J5531.Text = String.Format("{0:###,###,###,##0}", CDec(J5531.Text))
        End If
        '
        J5532.Text = StrConv(J5532.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5532.Text, Nothing) Then
            J5532.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5532
            End If
        Else
            J5532.Text = String.Format("{0:###,###,###,##0}", CDec(J5532.Text))
        End If
        '
        J5533.Text = StrConv(J5533.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5533.Text, Nothing) Then
            J5533.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5533
            End If
        Else
            ' This is the only field kept with five decimals. For example, "0.5" becomes "0.50000"
            ' and "1234.123456" becomes "1,234.12346".
            J5533.Text = String.Format("{0:#,###,##0.00000}", CDec(J5533.Text))
        End If
        '
        J5561.Text = StrConv(J5561.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J5561.Text, Nothing) Then
            J5561.Text = CStr(0)
            If warnflg = False Then
                warnflg = True
                focusobj = J5561
            End If
        Else
            J5561.Text = String.Format("{0:###,###,###,##0}", CDec(J5561.Text))
        End If
        '
        If warnflg = True Then
            ' The alert is one fixed message, and the cursor goes to the first bad field. Every
            ' failing field is already showing 0 by this point.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            focusobj.Focus()
            rtn = False
            ' Exit Function returns the function's own implicit value, which was never assigned
            ' and so is False. Setting rtn above does not change the result.
            Exit Function
        End If
        rtn = True

        Return rtn

    End Function

    ''' <summary>
    ''' Builds one UPDATE statement by joining each box's parsed value, as "COLUMN = value", into a
    ''' single string. The WHERE clause ties it to the current year, prefecture code and insurer
    ''' code. The result is only returned; running it is left to the caller.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim instr As String

        instr = "UPDATE JISY07041 SET "
        ' Decimal.Parse accepts the thousands separators that Gamen_Check put in. Under a culture
        ' that uses comma grouping, "12,345" becomes 12345, and ToString writes it back without
        ' separators.
        instr = instr & " J5251 =  " & Decimal.Parse(J5251.Text).ToString
        instr = instr & ",J5252 =  " & Decimal.Parse(J5252.Text).ToString
        ' J5253 and the other boxes that Gamen_Check does not touch are parsed as they stand. Text
        ' that Decimal.Parse cannot read, such as an empty box, throws FormatException and no
        ' statement is returned.
        instr = instr & ",J5253 =  " & Decimal.Parse(J5253.Text).ToString
        instr = instr & ",J5291 =  " & Decimal.Parse(J5291.Text).ToString
        instr = instr & ",J5292 =  " & Decimal.Parse(J5292.Text).ToString
        instr = instr & ",J5293 =  " & Decimal.Parse(J5293.Text).ToString
        instr = instr & ",J5331 =  " & Decimal.Parse(J5331.Text).ToString
        instr = instr & ",J5332 =  " & Decimal.Parse(J5332.Text).ToString
        instr = instr & ",J5333 =  " & Decimal.Parse(J5333.Text).ToString
        instr = instr & ",J5441 =  " & Decimal.Parse(J5441.Text).ToString
        instr = instr & ",J5442 =  " & Decimal.Parse(J5442.Text).ToString
        instr = instr & ",J5443 =  " & Decimal.Parse(J5443.Text).ToString
        instr = instr & ",J5222 =  " & Decimal.Parse(J5222.Text).ToString
        instr = instr & ",J5232 =  " & Decimal.Parse(J5232.Text).ToString
        instr = instr & ",J5242 =  " & Decimal.Parse(J5242.Text).ToString
        instr = instr & ",J5301 =  " & Decimal.Parse(J5301.Text).ToString
        instr = instr & ",J5302 =  " & Decimal.Parse(J5302.Text).ToString
        instr = instr & ",J5303 =  " & Decimal.Parse(J5303.Text).ToString
        instr = instr & ",J5451 =  " & Decimal.Parse(J5451.Text).ToString
        instr = instr & ",J5452 =  " & Decimal.Parse(J5452.Text).ToString
        instr = instr & ",J5453 =  " & Decimal.Parse(J5453.Text).ToString
        instr = instr & ",J5321 =  " & Decimal.Parse(J5321.Text).ToString
        instr = instr & ",J5322 =  " & Decimal.Parse(J5322.Text).ToString
        instr = instr & ",J5323 =  " & Decimal.Parse(J5323.Text).ToString
        instr = instr & ",J5261 =  " & Decimal.Parse(J5261.Text).ToString
        instr = instr & ",J5262 =  " & Decimal.Parse(J5262.Text).ToString
        instr = instr & ",J5263 =  " & Decimal.Parse(J5263.Text).ToString
        instr = instr & ",J5471 =  " & Decimal.Parse(J5471.Text).ToString
        instr = instr & ",J5472 =  " & Decimal.Parse(J5472.Text).ToString
        instr = instr & ",J5473 =  " & Decimal.Parse(J5473.Text).ToString
        instr = instr & ",J5281 =  " & Decimal.Parse(J5281.Text).ToString
        instr = instr & ",J5282 =  " & Decimal.Parse(J5282.Text).ToString
        instr = instr & ",J5283 =  " & Decimal.Parse(J5283.Text).ToString
        instr = instr & ",J5371 =  " & Decimal.Parse(J5371.Text).ToString
        instr = instr & ",J5372 =  " & Decimal.Parse(J5372.Text).ToString
        instr = instr & ",J5373 =  " & Decimal.Parse(J5373.Text).ToString
        instr = instr & ",J5381 =  " & Decimal.Parse(J5381.Text).ToString
        instr = instr & ",J5382 =  " & Decimal.Parse(J5382.Text).ToString
        instr = instr & ",J5383 =  " & Decimal.Parse(J5383.Text).ToString
        instr = instr & ",J5391 =  " & Decimal.Parse(J5391.Text).ToString
        instr = instr & ",J5392 =  " & Decimal.Parse(J5392.Text).ToString
        instr = instr & ",J5393 =  " & Decimal.Parse(J5393.Text).ToString
        instr = instr & ",J5401 =  " & Decimal.Parse(J5401.Text).ToString
        instr = instr & ",J5402 =  " & Decimal.Parse(J5402.Text).ToString
        instr = instr & ",J5403 =  " & Decimal.Parse(J5403.Text).ToString
        instr = instr & ",J5411 =  " & Decimal.Parse(J5411.Text).ToString
        instr = instr & ",J5412 =  " & Decimal.Parse(J5412.Text).ToString
        instr = instr & ",J5413 =  " & Decimal.Parse(J5413.Text).ToString
        instr = instr & ",J5421 =  " & Decimal.Parse(J5421.Text).ToString
        instr = instr & ",J5422 =  " & Decimal.Parse(J5422.Text).ToString
        instr = instr & ",J5423 =  " & Decimal.Parse(J5423.Text).ToString
        instr = instr & ",J5501 =  " & Decimal.Parse(J5501.Text).ToString
        instr = instr & ",J5511 =  " & Decimal.Parse(J5511.Text).ToString
        instr = instr & ",J5521 =  " & Decimal.Parse(J5521.Text).ToString
        instr = instr & ",J5431 =  " & Decimal.Parse(J5431.Text).ToString
        instr = instr & ",J5432 =  " & Decimal.Parse(J5432.Text).ToString
        instr = instr & ",J5433 =  " & Decimal.Parse(J5433.Text).ToString
        instr = instr & ",J5434 =  " & Decimal.Parse(J5434.Text).ToString
        instr = instr & ",J5531 =  " & Decimal.Parse(J5531.Text).ToString
        instr = instr & ",J5532 =  " & Decimal.Parse(J5532.Text).ToString
        instr = instr & ",J5533 =  " & Decimal.Parse(J5533.Text).ToString
        instr = instr & ",J5534 =  " & Decimal.Parse(J5534.Text).ToString
        instr = instr & ",J5541 =  " & Decimal.Parse(J5541.Text).ToString
        instr = instr & ",J5551 =  " & Decimal.Parse(J5551.Text).ToString
        instr = instr & ",J5561 =  " & Decimal.Parse(J5561.Text).ToString
        ' The row gets the value in gupdchk(0) as its new UPDCHK, while the WHERE clause below
        ' matches on gupdchk(1).
        instr = instr & ",UPDCHK = '" & gupdchk(0) & "'"
        '
        instr = instr & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' TCD and HCD are joined without quotes, so they are compared as numbers, while NENDO is
        ' quoted as text.
        instr = instr & "  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        instr = instr & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The update can only reach rows whose HCD lies from 300 to 887. For any other insurer
        ' code the statement matches no row.
        instr = instr & " and  HCD between 300 and 887"
        ' A row whose stored UPDCHK differs from gupdchk(1) is not matched, so the statement then
        ' updates zero rows instead of failing.
        instr = instr & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return instr

    End Function

#End Region

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' The check button only hands off to Data_Check and writes nothing itself.
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim db1 As New OdbcDbIf
        Dim WK_updchk(8) As String
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' Gamen_Check has already reformatted every checked box, even when it returns False.
        ' Leaving here means nothing has been written yet.
        If Not Gamen_Check() Then
            Exit Sub
        End If

        ' The nine gupdchk entries, indices 0 to 8 to match WK_updchk(8), are saved so the catch
        ' block can put them back after a failure.
        Array.Copy(gupdchk, WK_updchk, 9)
        '
        Try

            db1.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            'トランザクション開始
            db1.BeginTransaction()
            ' Data_Update, the ClsKousin call and Data_Set all receive db1, so they share its
            ' transaction. The commit comes only after Data_Set, and any exception before it rolls
            ' all three back together.
            Call Data_Update(db1)
            ' The ClsKousin instance gets the same year, prefecture and insurer values as the page
            ' before J0604更 runs.
            Dim jk04 As ClsKousin = New ClsKousin(db1)
            jk04.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            jk04.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            jk04.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            Call jk04.J0604更(0)
            'INSERTの後Read
            Call Data_Set(db1)
            db1.CommitTransaction()
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            'コピー退避
            Array.Copy(WK_updchk, gupdchk, 9)
            ' After the restore, element 0 is blanked and the array is written to
            ' Session("UpdChk"), so the next request starts from the restored values.
            gupdchk(0) = String.Empty
            Session("UpdChk") = gupdchk
            db1.RollbackTransaction()
            ' The error log line joins the client address, browser name and version, user id, page
            ' name, method name, exception source and message through cm.ErrorLogMessageFormat.
            Dim reqinfo As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim brwsinfo As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, reqinfo, brwsinfo, guserid, "J0604画", method, ex.Source, ex.Message))
            ' The method name from reflection, here "登録ボタン_Click", serves as the alert title. The
            ' exception text is the body.
            JMsgBox(method, ex.Message)
        Finally
            '切断
            db1.Disconnect()
        End Try

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF file name carries the four-digit year of gﾈﾝﾄﾞ, giving PDF/J060400_ followed by
        ' that year and ".pdf".
        Call Window_Open("PDF/J060400_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        Dim sqlstr As String

        ' With gLock equal to 1 the page redirects at once. Response.Redirect with only a URL ends
        ' the response, so nothing below runs and nothing is deleted or logged.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty value means the page registered successfully or was never given a client click
        ' script. A non-empty value is treated as leaving without registering.
        If 戻るボタン.OnClientClick = "" Then
            Dim jn04 As New ClsJan
            ' The last two arguments, 300 and 887, match the HCD range that the UPDATE statement
            ' is limited to.
            Call jn04.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            Call cm.Log_Put(
                               guserid,
                               gﾈﾝﾄﾞ,
                               gﾈﾝﾄﾞ,
                               HNM.Text,
                               "実績報告",
                               "入力処理　様式６－４",
                               ""
                            )
        Else
            Dim db1 As New OdbcDbIf
            ' The delete is keyed on year, prefecture and insurer only, with no HCD range, and it
            ' runs on its own connection outside any transaction.
            sqlstr = "Delete From JISY07041 Where NENDO ='" & gﾈﾝﾄﾞ & "' " &
                     " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ &
                     " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The row is deleted only when cm.Refer2 returns 0 when it looks up FLG62 in 実績有無表 for
            ' the same three keys. With any other result the row stays and only the cancel log is
            ' written.
            If cm.Refer2("実績有無表", "FLG62", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                Try
                    db1.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                    ' There is no Catch, so a database error leaves this handler after Finally
                    ' runs, and the cancel log and the redirect are skipped.
                    db1.ExecuteSql5(sqlstr, -1)
                Finally
                    db1.Disconnect()
                    db1.Dispose()
                End Try
            End If

            ' The cancel log differs from the normal one only in the "（キャンセル）" suffix on the
            ' process name.
            Call cm.Log_Put(
                             guserid,
                              gﾈﾝﾄﾞ,
                              gﾈﾝﾄﾞ,
                              HNM.Text,
                             "実績報告",
                             "入力処理　様式６－４（キャンセル）",
                             ""
                             )
        End If

        ' An empty gmenu falls back to JMENU1.aspx. Otherwise the stored menu page is used.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub
    ''' <summary>
    ''' Opens pName in a new 900 by 750 browser window through a startup script. pTitle becomes the
    ''' window name, so a second call with the same title reuses that window.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim autokey As Integer
        Dim rnd As System.Random = New System.Random()

        ' Next(99999) gives 0 to 99998, so 42 produces the key "Key00042". Different keys let more
        ' than one window script be registered in the same request, since a repeated key is
        ' ignored.
        autokey = rnd.Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType, "Key" & autokey.ToString("00000"),
       "<script type='text/javascript'>" &
       "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" &
       "</script>")
    End Sub

    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Line breaks and both kinds of quote are removed from pMsg2 so the text cannot end the
        ' single-quoted JavaScript string early. pMsg1 is inserted unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is always "Mess1", and a second registration with the same type and key is
        ' ignored. Only the first JMsgBox in a request reaches the browser.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1",
       "<script type='text/javascript'>" &
       "alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
