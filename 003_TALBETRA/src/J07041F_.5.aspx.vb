' Web page code-behind for an entry form, keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which
' every query here reuses. The register button runs Gamen_Check and then, in one transaction, runs
' Data_Update, the two ClsKousin steps and Data_Set, committing only if all of them succeed. The
' transfer button runs J07041F事, which overwrites each current-year JISY08F41 row's header columns
' with the matching row from one year earlier, using Refer and Refer2. The back button either
' redirects at once, logs after a ClsJan call, or deletes the keyed rows from JISY08F41 and
' JISY08F42, depending on the lock flag and on whether a save cleared its client-click script.
Imports System.Data.Odbc
Partial Public Class J07041F画
    Inherits System.Web.UI.Page
    ''↓↓↓2016.06.08
    Dim gmenu As String
    ''↑↑↑2016.06.08

    Private Function Sql_Update_Set_02() As String

        ' Builds an UPDATE for JISY08F42 from the form's text boxes. Decimal.Parse throws on empty
        ' or non-numeric text, so the fields must be validated first. Parsing also normalises the
        ' text: "1,234" parses to 1234 and is written as 1234.
        Dim wSQL As String = ""

        wSQL &= "UPDATE JISY08F42 SET "
        wSQL &= " J0151 =  " & Decimal.Parse(J0151.Text).ToString                 '差(0,1,5,1)
        wSQL &= ",J1501 =  " & Decimal.Parse(J1501.Text).ToString                 '自己負担額
        wSQL &= ",J1502 =  " & Decimal.Parse(J1502.Text).ToString                 '公費請求額
        wSQL &= ",J1503 =  " & Decimal.Parse(J1503.Text).ToString                 '国庫
        wSQL &= ",J1504 =  " & Decimal.Parse(J1504.Text).ToString                 '都道府県
        wSQL &= ",J1505 =  " & Decimal.Parse(J1505.Text).ToString                 '市町村
        wSQL &= ",J1506 =  " & Decimal.Parse(J1506.Text).ToString                 '事業主
        wSQL &= ",J1508 =  " & Decimal.Parse(J1508.Text).ToString                 '同上見方定率
        wSQL &= ",J1509 =  " & Decimal.Parse(J1509.Text).ToString                 '実績額
        wSQL &= ",J2501 =  " & Decimal.Parse(J2501.Text).ToString                 '医療費の額
        wSQL &= ",J2502 =  " & Decimal.Parse(J2502.Text).ToString                 '一部負担額（患者負担額）
        wSQL &= ",J2503 =  " & Decimal.Parse(J2503.Text).ToString                 '管理番号公費請求額
        wSQL &= ",J2504 =  " & Decimal.Parse(J2504.Text).ToString                 '国庫
        wSQL &= ",J2505 =  " & Decimal.Parse(J2505.Text).ToString                 '都道府県
        wSQL &= ",J2506 =  " & Decimal.Parse(J2506.Text).ToString                 '市町村
        wSQL &= ",J2508 =  " & Decimal.Parse(J2508.Text).ToString                 '同上診療報酬適応分
        wSQL &= ",J2509 =  " & Decimal.Parse(J2509.Text).ToString                 '実績額
        wSQL &= ",J3501 =  " & Decimal.Parse(J3501.Text).ToString                 '国庫研究事業件数
        wSQL &= ",J3502 =  " & Decimal.Parse(J3502.Text).ToString                 '対象者数
        wSQL &= ",J3503 =  " & Decimal.Parse(J3503.Text).ToString                 'レセプト件数
        wSQL &= ",J3504 =  " & Decimal.Parse(J3504.Text).ToString                 '都道府県研究事業件数
        wSQL &= ",J3505 =  " & Decimal.Parse(J3505.Text).ToString                 '対象者数
        wSQL &= ",J3508 =  " & Decimal.Parse(J3508.Text).ToString                 '対象者数
        wSQL &= ",J3509 =  " & Decimal.Parse(J3509.Text).ToString                 'レセプト件数
        wSQL &= ",J4501 =  " & Decimal.Parse(J4501.Text).ToString                 '国０．４以外
        wSQL &= ",J4502 =  " & Decimal.Parse(J4502.Text).ToString                 '都道府県総額
        wSQL &= ",J4503 =  " & Decimal.Parse(J4503.Text).ToString                 '市町村総額
        wSQL &= ",J4504 =  " & Decimal.Parse(J4504.Text).ToString                 '事業主
        wSQL &= ",J4505 =  " & Decimal.Parse(J4505.Text).ToString                 '単価／８千
        wSQL &= ",J4508 =  " & Decimal.Parse(J4508.Text).ToString                 '配分対象額
        wSQL &= ",J4509 =  " & Decimal.Parse(J4509.Text).ToString                 '負担割合％
        ''学会大集会関連↓
        wSQL &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' HCD must equal the insurer number and also fall between 1 and 887. An insurer number
        ' outside that range matches no row.
        wSQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  " &
                  " and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " &
                  " and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                  " and   HCD between 001 and 887"
        wSQL &= " AND UPDCHK = '" & gupdchk(2) & "'"
        ''学会大集会関連↑
        wSQL &= " AND DIV = 0;"

        Return wSQL

    End Function
    ''' <summary>
    ''' Runs Data_Check only. Nothing is saved here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub
    ''' <summary>
    ''' The Boolean result is discarded and there is no Catch, so an exception from the transfer
    ''' reaches the page unhandled.
    ''' </summary>
    Protected Sub 事業名転記_Click(sender As Object, e As EventArgs) Handles 事業名転記.Click
        J07041F事()
    End Sub

    Public Function J07041F事() As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim MyDB As New OdbcDbIf
        ' Set only after Connect returns, so the Catch rolls back and disconnects only when a
        ' connection was opened.
        Dim tran As Boolean = False
        Dim blnFndFlg As Boolean = False
        Dim wstring As String

        wstring = "select "
        wstring &= " tb1.PKSEQ as tb1_PKSEQ"
        wstring &= ",tb1.NENDO as tb1_NENDO"
        wstring &= ",tb1.TUKI as tb1_TUKI"
        wstring &= ",tb1.TCD as tb1_TCD"
        wstring &= ",tb1.HCD as tb1_HCD"
        wstring &= ",tb1.DIV as tb1_DIV"
        wstring &= ",tb1.CHKKEY as tb1_CHKKEY"
        wstring &= ",tb1.J0001 as tb1_J0001"
        wstring &= ",tb1.J0002 as tb1_J0002"
        wstring &= ",tb1.J0003 as tb1_J0003"
        wstring &= ",tb1.J0004 as tb1_J0004"
        wstring &= ",tb1.J0010 as tb1_J0010"
        wstring &= ",tb1.J0017 as tb1_J0017"
        wstring &= " from JISY08F41 as tb1"
        ' Selects every row for the current year, prefecture and insurer, across all DIV values.
        ' Each row is then updated by its PKSEQ.
        wstring &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                   " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
                   " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()


        Try
            MyDB.Connect("kokuho", "kokuho", "<db-password>")
            tran = True
            MyDB.BeginTransaction()

            myReader = MyDB.ExecuteSql2(wstring)

            ' When no row matches, nothing is updated, but the method still commits and returns
            ' True.
            If myReader.HasRows Then
                While myReader.Read()
                    Dim sSQL As String
                    sSQL = "UPDATE JISY08F41 SET "

                    ' Reads the same column from the row one year earlier that has the same TCD,
                    ' HCD and DIV. For example, a NENDO of 2016-04-01 becomes 2015-04-01 through
                    ' DateAdd, and VB's date-to-string rules turn that into the quoted key. Single
                    ' quotes are doubled so the value stays one SQL literal. A missing or NULL
                    ' prior value makes Refer return "", which blanks the column.
                    sSQL &= " J0001 =  '" & Replace(Refer("JISY08F41", "J0001", "NENDO = '" & DateAdd("yyyy", -1, myReader("tb1_NENDO")) & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "DIV" & " = " & myReader("tb1_DIV"), MyDB), "'", "''") & "'"
                    sSQL &= ",J0002 =  '" & Replace(Refer("JISY08F41", "J0002", "NENDO = '" & DateAdd("yyyy", -1, myReader("tb1_NENDO")) & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "DIV" & " = " & myReader("tb1_DIV"), MyDB), "'", "''") & "'"
                    sSQL &= ",J0003 =  '" & Replace(Refer("JISY08F41", "J0003", "NENDO = '" & DateAdd("yyyy", -1, myReader("tb1_NENDO")) & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "DIV" & " = " & myReader("tb1_DIV"), MyDB), "'", "''") & "'"
                    sSQL &= ",J0004 =  '" & Replace(Refer("JISY08F41", "J0004", "NENDO = '" & DateAdd("yyyy", -1, myReader("tb1_NENDO")) & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "DIV" & " = " & myReader("tb1_DIV"), MyDB), "'", "''") & "'"
                    sSQL &= ",J0010 =  '" & Replace(Refer("JISY08F41", "J0010", "NENDO = '" & DateAdd("yyyy", -1, myReader("tb1_NENDO")) & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "DIV" & " = " & myReader("tb1_DIV"), MyDB), "'", "''") & "'"
                    ' The numeric column is written unquoted. A missing or NULL prior value gives
                    ' 0 from Refer2.
                    sSQL &= ",J0017 =  " & Refer2("JISY08F41", "J0017", "NENDO = '" & DateAdd("yyyy", -1, myReader("tb1_NENDO")) & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD") & " And " & "DIV" & " = " & myReader("tb1_DIV"), MyDB)

                    ' PKSEQ targets exactly the row just read, so rows with other DIV values keep
                    ' their own prior-year lookups.
                    sSQL += " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"

                    MyDB.ExecuteSql(sSQL)
                End While
            End If
            myReader.Dispose()
            ' Commits only after every row has been updated. Any failure rolls back all of them.
            MyDB.CommitTransaction()
            MyDB.Disconnect()
            blnFndFlg = True

        Catch ex As Exception
            If myReader IsNot Nothing Then myReader.Dispose()
            If tran = True Then
                MyDB.RollbackTransaction()
                MyDB.Disconnect()
            End If
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("J07041F事 " & ex.Message, ex)

        End Try

        ' Returns True on success. Failure throws instead of returning False.
        Return blnFndFlg

    End Function

    ''' <summary>
    ''' Runs SELECT pItem FROM pTable with an optional WHERE and returns only the first column of
    ''' the first row. It returns "" when no row matches or the value is NULL. An empty pCond drops
    ''' the WHERE, so the table's first row is used.
    ''' </summary>
    Public Function Refer(ByVal pTable As String, ByVal pItem As String, ByVal pCond As String, ByVal Db As OdbcDbIf) As String
        Refer = ""
        Dim wReader As OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim DT As New System.Data.DataTable

        sSQL = "SELECT " & pItem & " FROM " & pTable

        If pCond <> "" Then
            sSQL &= " Where " & pCond
        End If
        sSQL &= ";"

        Try
            wReader = Db.ExecuteSql2(sSQL)
            If wReader.HasRows Then
                wReader.Read()
                ' The column value is converted implicitly to String.
                If Not wReader.IsDBNull(0) Then Refer = wReader(0)
            End If
            wReader.Dispose()
        Catch ex As Exception
            If wReader IsNot Nothing Then wReader.Dispose()
            Throw New Exception("Refer " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Same lookup as Refer, but returns a Decimal that defaults to 0 for no row or NULL. A value
    ''' that cannot convert to Decimal throws, and the error is wrapped with the prefix "Refer2".
    ''' </summary>
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, ByVal pCond As String, ByVal Db As OdbcDbIf) As Decimal
        Refer2 = 0
        Dim wReader As OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim DT As New System.Data.DataTable

        sSQL = "SELECT " & pItem & " FROM " & pTable

        If pCond <> "" Then
            sSQL &= " Where " & pCond
        End If
        sSQL &= ";"

        Try
            wReader = Db.ExecuteSql2(sSQL)
            If wReader.HasRows Then
                wReader.Read()
                If Not wReader.IsDBNull(0) Then Refer2 = wReader(0)
            End If
            wReader.Dispose()
        Catch ex As Exception
            If wReader IsNot Nothing Then wReader.Dispose()
            Throw New Exception("Refer2 " & ex.Message, ex)
        End Try
    End Function
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim MyDB As New OdbcDbIf
        ' Copies of the three gupdchk entries are taken before the save so the Catch can restore
        ' them.
        Dim svupdchk() As String = {String.Empty, String.Empty, String.Empty}

        Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Stops before any database work when the screen check fails.
        If Gamen_Check() = False Then
            Exit Sub
        End If
        svupdchk(0) = gupdchk(0)
        svupdchk(1) = gupdchk(1)
        svupdchk(2) = gupdchk(2)

        Try
            MyDB.Connect("kokuho", "kokuho", "<db-password>")
            MyDB.BeginTransaction()

            '*****************
            Call Data_Update(MyDB)

            ' Is given the same MyDB, and its two calls run between BeginTransaction and
            ' CommitTransaction, so they commit or roll back together with Data_Update.
            Dim Kou As New ClsKousin(MyDB)
            Kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            Kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            Kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            Kou.J07041F更1(0)
            Kou.J07041F更2(0)
            '*****************
            Call Data_Set(MyDB)

            MyDB.CommitTransaction()
            戻るボタン.OnClientClick = ""
            ' Clearing OnClientClick first tells 戻るボタン_Click that a save completed, so leaving the
            ' page will not delete the rows.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            Me.戻るボタン.Focus()  '2016.08.04

        Catch ex As Exception
            ' On failure, token 0 is cleared, tokens 1 and 2 are restored, and the array is
            ' written back to Session("UpdChk") before rollback.
            gupdchk(0) = String.Empty
            gupdchk(1) = svupdchk(1)
            gupdchk(2) = svupdchk(2)
            Session("UpdChk") = gupdchk
            MyDB.RollbackTransaction()
            Dim ipAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserInfo As String = Request.Browser.Browser + Request.Browser.Version
            ' Logs client IP, browser, user, page name, method name, exception source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAddress, browserInfo, guserid, "J07041F画", mName, ex.Source, ex.Message))
            JMsgBox(mName, ex.Message)
        Finally
            ' Disconnect runs whether the save committed or rolled back.
            MyDB.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name comes from the year. For example, a gﾈﾝﾄﾞ in 2016 opens
        ' PDF/J070401F_2016.pdf in a new window.
        Call Window_Open("PDF/J070401F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When gLock is 1, Response.Redirect ends the response, so no logging or deleting below
        ' takes place.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' Empty, as 登録ボタン_Click leaves it after a successful save. This branch keeps the data and
        ' records the exit.
        If 戻るボタン.OnClientClick = "" Then

            Dim JAN As New ClsJan
            JAN.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（１）附表", "")

        Else
            ' Otherwise, leaving counts as a cancel: both tables' rows for the keys are deleted in
            ' one batch of two statements.
            Dim MyDB As New OdbcDbIf
            Dim SQLw As String
            SQLw = "Delete From JISY08F41 Where NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                   " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                   " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            SQLw &= "Delete From JISY08F42 Where NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                   " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                   " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The delete runs only when the FLG13 value that cm.Refer2 returns for the same keys
            ' is 0. The cancel log entry is written either way.
            If cm.Refer2("実績有無表", "FLG13", "NENDO ='" & gﾈﾝﾄﾞ & "'" & _
                         " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                         " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then        '実績報告No追加 2019/1/6
                MyDB.Connect("kokuho", "kokuho", "<db-password>")
                Try
                    MyDB.ExecuteSql5(SQLw)
                Finally
                    MyDB.Disconnect()
                    MyDB.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（１）附表（キャンセル）", "")
        End If


        ' Returns to gmenu, or to JMENU1.aspx when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary> 別ウィンドウでの印字画面を表示</summary>
    ''' <param name="pName">印字するファイル名</param>
    ''' <param name="pTitle">別ウィンドウのタイトル名</param>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        ' Next(99999) yields 0 to 99998, formatted as five digits. Distinct keys let several
        ' windows open in one request, because a repeated type and key would be ignored.
        Dim rnd As New Random()     '同一ネーム回避のためのランダムな数値
        Dim num As Integer = rnd.[Next](99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & num.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Removes line breaks and both quote characters so pMsg2 cannot end the single-quoted
        ' alert string. pMsg1 is inserted unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, so only the first JMsgBox call in a request registers an
        ' alert; later calls with the same key are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
