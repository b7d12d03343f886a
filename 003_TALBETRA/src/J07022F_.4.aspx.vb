' Keeps the yearly rows of JISY08F21C and JISY08F22C for one gﾈﾝﾄﾞ / gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ / gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' key in step with the page's inputs. The register handler validates the page, then runs
' Data_Update, the two ClsKousin calls and Data_Set inside one transaction, and commits only when
' all of them succeed. 事業名転記 copies six columns into each current-year JISY08F21C row from the
' matching row one year earlier, reading each value through Refer or Refer2. The return handler
' either finishes the entry or, when nothing was registered, deletes this year's rows from both
' tables. Every database step opens its own OdbcDbIf connection.
Imports System.Data.Odbc

Partial Public Class J07022F画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Declared but never set in the shown code, so it stays Nothing; in VB, Nothing = "" is True,
    ''' so the return handler falls back to JMENU1.aspx.
    ''' </summary>
    Dim gmenu As String

#Region " 更新SQL文(事業テーブル) "
    ''' <summary>
    ''' Builds the JISY08F22C update from the text boxes, using the UPDCHK column as an optimistic
    ''' concurrency check.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim retsql As String = ""

        'UPDATE文の作成
        retsql &= "UPDATE JISY08F22C SET "
        ' Decimal.Parse throws on blank or non-numeric text, so every listed box must hold a
        ' number; text such as "1,234" parses to 1234 and is written as " J0151 =  1234".
        retsql &= " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        retsql &= ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        retsql &= ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        retsql &= ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        retsql &= ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        retsql &= ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        retsql &= ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        retsql &= ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        retsql &= ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        retsql &= ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        retsql &= ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        retsql &= ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        retsql &= ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        retsql &= ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        retsql &= ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        retsql &= ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        retsql &= ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        retsql &= ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        retsql &= ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        retsql &= ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        retsql &= ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        retsql &= ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        retsql &= ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        retsql &= ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        retsql &= ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        retsql &= ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        retsql &= ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        retsql &= ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        retsql &= ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        retsql &= ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        retsql &= ",J4509 =  " & Decimal.Parse(J4509.Text).ToString
        ' The row's UPDCHK is set to gupdchk(0), while the WHERE clause below requires the stored
        ' value to equal gupdchk(2); a row that has since been changed elsewhere matches no row
        ' and is left alone.
        retsql &= ",UPDCHK = '" & gupdchk(0) & "'"        '更新チェック機能
        ' 001 is the numeric literal 1, so together with the HCD equality this updates only when
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ lies between 1 and 887 inclusive.
        retsql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & "  and   HCD between 001 and 887"
        retsql &= " AND UPDCHK = '" & gupdchk(2) & "'"      '更新チェック機能

        ' Only the DIV 0 row is touched; the trailing semicolon ends the statement.
        retsql &= " AND DIV = 0;"
        Return retsql

    End Function
#End Region

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Data_Check()

    End Sub
    ''' <summary>
    ''' 事業名転記 
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub 事業名転記_Click(sender As Object, e As EventArgs) Handles 事業名転記.Click
        ' The Boolean result is ignored here; failures are already shown by JMsgBox inside the
        ' called function.
        J07022F事()
    End Sub
    ''' <summary>
    ''' 事業名転記処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Function J07022F事() As Boolean

        Dim odRd As OdbcDataReader = Nothing
        Dim db As New OdbcDbIf
        ' TransactionStart tells the catch block whether a rollback and disconnect are needed;
        ' TransactionEnd becomes the return value and is set only after a successful commit.
        Dim TransactionStart As Boolean = False
        Dim TransactionEnd As Boolean = False

        Dim sql As String = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J0001 as tb1_J0001"
        sql &= ",tb1.J0002 as tb1_J0002"
        sql &= ",tb1.J0003 as tb1_J0003"
        sql &= ",tb1.J0004 as tb1_J0004"
        sql &= ",tb1.J0010 as tb1_J0010"
        sql &= ",tb1.J0017 as tb1_J0017"
        sql &= " from JISY08F21C as tb1"
        ' Selects every current-year row for this key across all DIV values, so each DIV row is
        ' updated separately.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
             & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
             & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        Try
            db.Connect("kokuho", "kokuho", "<db-password>", -1)

            ' The flag is set before BeginTransaction, so a failure in BeginTransaction still
            ' leads to the rollback path; a failure in Connect does not.
            TransactionStart = True
            db.BeginTransaction()

            odRd = db.ExecuteSql2(sql, -1)
            If (odRd.HasRows = True) Then
                While (odRd.Read = True)
                    Dim sqlUP As String = "UPDATE JISY08F21C SET "
                    ' The condition selects the row whose NENDO is one year before this row's
                    ' value and whose TCD, HCD and DIV match it; the text columns are quoted by
                    ' QuoteText, so a missing prior row writes ''.
                    sqlUP &= " J0001 =  " & QuoteText(Refer("JISY08F21C", "J0001", "NENDO = '" & DateAdd("yyyy", -1, odRd("tb1_NENDO")) & "' And TCD = " & odRd("tb1_TCD") & " And " & "HCD" & " = " & odRd("tb1_HCD") & " And " & "DIV" & " = " & odRd("tb1_DIV"), db))
                    sqlUP &= ",J0002 =  " & QuoteText(Refer("JISY08F21C", "J0002", "NENDO = '" & DateAdd("yyyy", -1, odRd("tb1_NENDO")) & "' And TCD = " & odRd("tb1_TCD") & " And " & "HCD" & " = " & odRd("tb1_HCD") & " And " & "DIV" & " = " & odRd("tb1_DIV"), db))
                    sqlUP &= ",J0003 =  " & QuoteText(Refer("JISY08F21C", "J0003", "NENDO = '" & DateAdd("yyyy", -1, odRd("tb1_NENDO")) & "' And TCD = " & odRd("tb1_TCD") & " And " & "HCD" & " = " & odRd("tb1_HCD") & " And " & "DIV" & " = " & odRd("tb1_DIV"), db))
                    sqlUP &= ",J0004 =  " & QuoteText(Refer("JISY08F21C", "J0004", "NENDO = '" & DateAdd("yyyy", -1, odRd("tb1_NENDO")) & "' And TCD = " & odRd("tb1_TCD") & " And " & "HCD" & " = " & odRd("tb1_HCD") & " And " & "DIV" & " = " & odRd("tb1_DIV"), db))
                    sqlUP &= ",J0010 =  " & QuoteText(Refer("JISY08F21C", "J0010", "NENDO = '" & DateAdd("yyyy", -1, odRd("tb1_NENDO")) & "' And TCD = " & odRd("tb1_TCD") & " And " & "HCD" & " = " & odRd("tb1_HCD") & " And " & "DIV" & " = " & odRd("tb1_DIV"), db))
                    ' J0017 is numeric and written unquoted; when no prior row or a NULL is found,
                    ' Refer2 yields 0.
                    sqlUP &= ",J0017 =  " & Refer2("JISY08F21C", "J0017", "NENDO = '" & DateAdd("yyyy", -1, odRd("tb1_NENDO")) & "' And TCD = " & odRd("tb1_TCD") & " And " & "HCD" & " = " & odRd("tb1_HCD") & " And " & "DIV" & " = " & odRd("tb1_DIV"), db)
                    ' Each update targets the single row by its PKSEQ, so every selected row takes
                    ' the values from its own prior-year counterpart.
                    sqlUP += " where PKSEQ = " & odRd("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sqlUP, -1)

                End While
            End If
            odRd.Dispose()

            ' The commit comes only after every row is updated; any exception, including one
            ' rethrown by Refer or Refer2, rolls back all copies.
            db.CommitTransaction()
            db.Disconnect()
            TransactionEnd = True
        Catch ex As Exception
            If odRd IsNot Nothing Then odRd.Dispose()
            If TransactionStart = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            JMsgBox("J07022F事 ", ex.Message)
        End Try

        Return TransactionEnd

    End Function

    ''' <summary>
    ''' Turns Nothing into an empty string and doubles single quotes, so A'B becomes 'A''B'.
    ''' </summary>
    Private Shared Function QuoteText(ByVal pValue As String) As String
        If pValue Is Nothing Then
            pValue = ""
        End If
        Return "'" & pValue.Replace("'", "''") & "'"
    End Function
    ''' <summary>
    '''参照
    ''' </summary>
    ''' <remarks></remarks>
    Public Function Refer(ByVal pTable As String, _
                     ByVal pItem As String, _
                     ByVal pCond As String, _
                     ByVal Db As OdbcDbIf) As String

        ' Result stays "" when the query returns no rows or the first column is NULL.
        Refer = ""

        Dim odRd As OdbcDataReader = Nothing
        Dim strSql As String = ""
        Dim dt As New DataTable

        strSql = "SELECT " & pItem
        strSql = strSql & " FROM " & pTable

        ' An empty pCond leaves out the WHERE clause, so the value comes from the first row of the
        ' whole table.
        If pCond <> "" Then
            strSql = strSql & " Where " & pCond
        End If

        strSql = strSql & ";"

        Try
            odRd = Db.ExecuteSql2(strSql, -1)

            If (odRd.HasRows = True) Then
                odRd.Read()
                ' Only the first column of the first row is returned. A NULL value leaves "".
                If Not odRd.IsDBNull(0) Then Refer = CStr(odRd(0))
            End If

            odRd.Dispose()

        Catch ex As Exception
            If odRd IsNot Nothing Then odRd.Dispose()
            ' Wraps the error with the function name and rethrows, so the caller's catch rolls
            ' back its transaction.
            Throw New Exception("Refer " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    '''参照2
    ''' </summary>
    ''' <remarks></remarks>
    Public Function Refer2(ByVal pTable As String, _
                     ByVal pItem As String, _
                     ByVal pCond As String, _
                     ByVal Db As OdbcDbIf) As Decimal

        ' Result stays 0 when there is no row or the value is NULL.
        Refer2 = 0

        Dim odRd As OdbcDataReader = Nothing
        Dim strSql As String = ""
        Dim dt As New DataTable

        strSql = "SELECT " & pItem
        strSql = strSql & " FROM " & pTable

        If pCond <> "" Then
            strSql = strSql & " Where " & pCond
        End If

        strSql = strSql & ";"

        Try
            odRd = Db.ExecuteSql2(strSql, -1)

            If (odRd.HasRows = True) Then
                odRd.Read()
                ' CDec throws on a value that cannot become a Decimal; the catch below rethrows it
                ' with the prefix "Refer2".
                If Not odRd.IsDBNull(0) Then Refer2 = CDec(odRd(0))
            End If

            odRd.Dispose()

        Catch ex As Exception
            If odRd IsNot Nothing Then odRd.Dispose()
            Throw New Exception("Refer2 " & ex.Message, ex)
        End Try
    End Function

#Region "ボタン処理 登録"
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim db As New OdbcDbIf
        Dim mUpdChk() As String = {String.Empty, String.Empty, String.Empty}
        ' Holds this handler's own method so its name goes into the error log and the message box
        ' title.
        Dim Methodbase As Reflection.MethodBase = Reflection.MethodInfo.GetCurrentMethod()

        'データチェック
        If Gamen_Check() = False Then
            Exit Sub
        End If

        '更新チェック値退避
        mUpdChk(0) = gupdchk(0)
        ' Copies of the check values are taken before the transaction so the catch can restore
        ' them.
        mUpdChk(1) = gupdchk(1)
        mUpdChk(2) = gupdchk(2)
        Try
            db.Connect("kokuho", "kokuho", "<db-password>", -1)

            db.BeginTransaction()


            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' データ更新
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            Data_Update(db)

            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' 入力済テーブル更新
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim clskousin As New ClsKousin(db)
            clskousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            clskousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            clskousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            ' Both calls use the key values copied just above and the db connection handed to the
            ' constructor.
            clskousin.J07022F更1(0)
            clskousin.J07022F更2(0)

            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' データ再表示
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            Data_Set(db)

            ' The commit follows Data_Set, so the redisplayed data is read inside the same
            ' transaction.
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' On failure, index 0 is cleared, indexes 1 and 2 go back to their saved values, and
            ' the array is stored again in Session("UpdChk").
            gupdchk(0) = String.Empty
            gupdchk(1) = mUpdChk(1)
            gupdchk(2) = mUpdChk(2)
            Session("UpdChk") = gupdchk
            db.RollbackTransaction()
            Dim UserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserHostBrowser As String = Request.Browser.Browser & Request.Browser.Version
            ' The error log line records the client address, browser name and version, user id,
            ' page, method, exception source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, UserHostBrowser, guserid, _
                                      "J07022F画", Methodbase.Name, ex.Source, ex.Message))
            JMsgBox(Methodbase.Name, ex.Message)
        Finally
            ' Runs after either commit or rollback, so the connection is closed on both paths.
            db.Disconnect()
        End Try
    End Sub
#End Region

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The file name ends with the four-digit year of gﾈﾝﾄﾞ, giving one PDF per year.
        Window_Open("PDF/J070202F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' Response.Redirect(url) ends the current response, so under lock neither branch below
        ' runs.
        If pm.gLock = 1 Then
            'ロックする
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' This script is cleared in the register handler once the save commits. While it is
        ' still set, leaving counts as a cancel and this year's rows are deleted.
        If 戻るボタン.OnClientClick = "" Then
            Dim clsjan As New ClsJan

            clsjan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            'ログ処理
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, _
               "実績報告", _
                "入力処理　様式７－２（２）附表", _
                "")
        Else
            Dim db As New OdbcDbIf
            Dim sql As String = "Delete From JISY08F21C Where NENDO ='" & gﾈﾝﾄﾞ & "' " _
                                & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                                & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql &= "Delete From JISY08F22C Where NENDO ='" & gﾈﾝﾄﾞ & "'" _
                                & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                                & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            '全て0のデータが登録されている場合は、消さない
            If cm.Refer2("実績有無表", "FLG57", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                db.Connect("kokuho", "kokuho", "<db-password>", -1)
                Try
                    db.ExecuteSql5(sql, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            'ログ処理
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, _
               "実績報告", _
                "入力処理　様式７－２（２）附表（キャンセル）", _
                "")
        End If

        ' After either branch, control always leaves the page, to gmenu or to the default menu.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' A random number from 0 to 99998 gives the script key, for example 42 becomes "Key00042";
        ' a key already registered for this type is ignored, so random keys let several windows
        ' open in one response.
        Dim mrdm As New System.Random
        Dim wait As Integer

        wait = mrdm.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & wait.ToString("00000"),
            "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Carriage returns, line feeds and both quote characters are removed from pMsg2 so it
        ' cannot break the JavaScript string literal; pMsg1 is inserted as given.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' The fixed key "Mess1" means only the first alert registered in a request is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub


End Class
