' Code-behind for an entry page that copies last year's header values and saves this year's
' figures. The Copy button reads each JISY08F31 row for the current gﾈﾝﾄﾞ/TCD/HCD key and fills
' six columns from the matching row one year earlier, using Refer and Refer2. Register runs
' Data_Update, the ClsKousin recalculations and Data_Set on one connection and transaction. The
' gupdchk token is guarded so concurrent edits do not overwrite each other. An empty
' 戻るボタン.OnClientClick marks a finished registration, which the back handler reads before deleting
' anything.
Imports System.Data.Odbc

Partial Public Class J07031F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Every box must already hold text that Decimal.Parse accepts; an empty or non-numeric box
    ''' throws FormatException before any SQL exists.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim SelectSql = ""
        SelectSql = SelectSql & "UPDATE JISY08F32 SET "
        SelectSql = SelectSql & " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        SelectSql = SelectSql & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        SelectSql = SelectSql & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        SelectSql = SelectSql & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        SelectSql = SelectSql & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        SelectSql = SelectSql & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        SelectSql = SelectSql & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        SelectSql = SelectSql & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        SelectSql = SelectSql & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        SelectSql = SelectSql & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        SelectSql = SelectSql & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        SelectSql = SelectSql & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        SelectSql = SelectSql & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        SelectSql = SelectSql & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        SelectSql = SelectSql & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        SelectSql = SelectSql & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        SelectSql = SelectSql & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        SelectSql = SelectSql & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        SelectSql = SelectSql & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        SelectSql = SelectSql & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        SelectSql = SelectSql & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        SelectSql = SelectSql & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        SelectSql = SelectSql & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        SelectSql = SelectSql & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        SelectSql = SelectSql & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        SelectSql = SelectSql & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        SelectSql = SelectSql & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        SelectSql = SelectSql & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        SelectSql = SelectSql & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        SelectSql = SelectSql & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        SelectSql = SelectSql & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString
        '更新チェック
        SelectSql = SelectSql & ",UPDCHK = '" & gupdchk(0) & "'"

        '条件
        SelectSql = SelectSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & "  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " _
                              & "  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  HCD between 001 and 887"
        '更新チェック
        SelectSql = SelectSql & " AND UPDCHK = '" & gupdchk(2) & "'"

        ' The SET writes the new token gupdchk(0), but the WHERE matches only while UPDCHK still
        ' equals gupdchk(2), so a row changed by another session updates zero rows. The HCD range
        ' also excludes keys, so an HCD of 900 updates nothing.
        SelectSql = SelectSql & " AND DIV = 0;"


        Return SelectSql

    End Function
    ''' <summary>
    ''' Only validates the screen; nothing is written to the database.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        'データチェック
        Data_Check()

    End Sub
    Protected Sub 事業名転記_Click(sender As Object, e As EventArgs) Handles 事業名転記.Click
        J07031F事()
    End Sub
    ''' <summary>
    ''' Uses its own connection and transaction, separate from the register path. For each
    ''' current-year row, every Refer/Refer2 call targets the row with NENDO one year earlier
    ''' (DateAdd keeps month and day) and the same TCD, HCD and DIV. J0001 to J0010 are written as
    ''' quoted text. J0017 is written as a bare number. With no prior-year row, the columns are
    ''' overwritten with empty text and 0.
    ''' </summary>
    Public Function J07031F事() As Boolean
        Dim db_datareader As OdbcDataReader = Nothing
        Dim Db As New OdbcDbIf()
        Dim DbConOpen As Boolean = False
        Dim DbBeginTrans As Boolean = False

        '-----------------------------------------------------------------------
        '構築した文字列をコマンドに適用
        'SELECT
        Dim SelectSql As String = "select "
        SelectSql &= " tb1.PKSEQ as tb1_PKSEQ"
        SelectSql &= ",tb1.NENDO as tb1_NENDO"
        SelectSql &= ",tb1.TUKI as tb1_TUKI"
        SelectSql &= ",tb1.TCD as tb1_TCD"
        SelectSql &= ",tb1.HCD as tb1_HCD"
        SelectSql &= ",tb1.DIV as tb1_DIV"
        SelectSql &= ",tb1.CHKKEY as tb1_CHKKEY"
        SelectSql &= ",tb1.J0001 as tb1_J0001"
        SelectSql &= ",tb1.J0002 as tb1_J0002"
        SelectSql &= ",tb1.J0003 as tb1_J0003"
        SelectSql &= ",tb1.J0004 as tb1_J0004"
        SelectSql &= ",tb1.J0010 as tb1_J0010"
        SelectSql &= ",tb1.J0017 as tb1_J0017"
        SelectSql &= " from " & "JISY08F31" & " as tb1"
        'WHERE
        SelectSql = SelectSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                              & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                              & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        Try

            Db.Connect("kokuho", "kokuho", "kokuho", -1)
            DbConOpen = True

            'コネクション開始
            Db.BeginTransaction()
            DbBeginTrans = True

            ' Each lookup and update below runs through the same Db while this reader is still
            ' being read.
            db_datareader = Db.ExecuteSql2(SelectSql, -1)

            '-----------------------------------------------------------------------
            'SQL文発行
            If db_datareader.HasRows() = True Then

                While db_datareader.Read
                    'UPDATE
                    Dim UpdateSql As String = "UPDATE JISY08F31 SET "
                    'J0001 = CCYY/MM 都道府県名
                    UpdateSql &= " J0001 =  " & "'" & EscapeQuote(Refer("JISY08F31", "J0001", "NENDO = '" & DateAdd("yyyy", -1, db_datareader("tb1_NENDO")) & "' And TCD = " & db_datareader("tb1_TCD") & " And " & "HCD" & " = " & db_datareader("tb1_HCD") & " And " & "DIV" & " = " & db_datareader("tb1_DIV"), Db)) & "'"
                    'J0002 = CCYY/MM 事業実施主体
                    UpdateSql &= ",J0002 =  " & "'" & EscapeQuote(Refer("JISY08F31", "J0002", "NENDO = '" & DateAdd("yyyy", -1, db_datareader("tb1_NENDO")) & "' And TCD = " & db_datareader("tb1_TCD") & " And " & "HCD" & " = " & db_datareader("tb1_HCD") & " And " & "DIV" & " = " & db_datareader("tb1_DIV"), Db)) & "'"
                    'J0003 = CCYY/MM 認定委員会開催予定
                    UpdateSql &= ",J0003 =  " & "'" & EscapeQuote(Refer("JISY08F31", "J0003", "NENDO = '" & DateAdd("yyyy", -1, db_datareader("tb1_NENDO")) & "' And TCD = " & db_datareader("tb1_TCD") & " And " & "HCD" & " = " & db_datareader("tb1_HCD") & " And " & "DIV" & " = " & db_datareader("tb1_DIV"), Db)) & "'"
                    'J0004 = CCYY/MM 実績報告様式 1:様式7－3 2:様式7－2
                    UpdateSql &= ",J0004 =  " & "'" & EscapeQuote(Refer("JISY08F31", "J0004", "NENDO = '" & DateAdd("yyyy", -1, db_datareader("tb1_NENDO")) & "' And TCD = " & db_datareader("tb1_TCD") & " And " & "HCD" & " = " & db_datareader("tb1_HCD") & " And " & "DIV" & " = " & db_datareader("tb1_DIV"), Db)) & "'"
                    'J0010 = CCYY/MM 入力担当者名
                    UpdateSql &= ",J0010 =  " & "'" & EscapeQuote(Refer("JISY08F31", "J0010", "NENDO = '" & DateAdd("yyyy", -1, db_datareader("tb1_NENDO")) & "' And TCD = " & db_datareader("tb1_TCD") & " And " & "HCD" & " = " & db_datareader("tb1_HCD") & " And " & "DIV" & " = " & db_datareader("tb1_DIV"), Db)) & "'"
                    'J0017 = CCYY/MM 担当部課名
                    UpdateSql &= ",J0017 =  " & Refer2("JISY08F31", "J0017", "NENDO = '" & DateAdd("yyyy", -1, db_datareader("tb1_NENDO")) & "' And TCD = " & db_datareader("tb1_TCD") & " And " & "HCD" & " = " & db_datareader("tb1_HCD") & " And " & "DIV" & " = " & db_datareader("tb1_DIV"), Db)


                    ' PKSEQ pins each UPDATE to the single row just read, not the whole key.
                    UpdateSql += " where PKSEQ = " & db_datareader("tb1_PKSEQ") & ";"
                    Db.ExecuteSql(UpdateSql, -1)

                End While

            End If

            ' The reader is closed before commit so the transaction ends with no open result set.
            db_datareader.Close()

            'コミット
            Db.CommitTransaction()

            Db.Disconnect()

            ' Failure never returns False; it always leaves through the Throw below.
            J07031F事 = True 'メソッド成功
        Catch ex As Exception

            If db_datareader IsNot Nothing Then db_datareader.Close()
            ' Rollback and disconnect happen only once Connect has succeeded. The rethrown message
            ' is prefixed with the method name and keeps the original as InnerException.
            If (DbConOpen) Then
                Db.RollbackTransaction()
                Db.Disconnect()
            End If
            Throw New Exception("J07031F事 " & ex.Message, ex)
        End Try
    End Function
    '文字列リテラル用に単一引用符を二重化する
    Private Function EscapeQuote(ByVal pValue As String) As String
        ' A Nothing value becomes an empty SQL string literal rather than failing in Replace.
        If pValue Is Nothing Then
            Return ""
        End If
        Return pValue.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Returns column 0 of the first row only, even when several rows match. Returns "" when no row
    ''' matches or the value is NULL. An empty pCond drops the WHERE clause entirely.
    ''' </summary>
    Public Function Refer(ByVal pTable As String, ByVal pItem As String, ByVal pCond As String, ByVal Db As OdbcDbIf) As String

        Dim s As String = ""
        Dim rs As OdbcDataReader = Nothing
        Dim w_Select As String = ""
        Dim dtTable As New DataTable
        '-----------------------------------------------------------------------
        '構築した文字列をコマンドに適用
        'SELECT
        w_Select = "SELECT " & pItem & " FROM " & pTable
        'WHERE
        If pCond <> "" Then
            w_Select = w_Select & " Where " & pCond
        End If

        w_Select = w_Select & ";"
        Try

            'SQL文発行
            rs = Db.ExecuteSql2(w_Select, -1)

            '-----------------------------------------------------------------------
            If rs.HasRows Then
                rs.Read()
                ' rs.Item(0) is converted to String implicitly, so a numeric column comes back as
                ' its text form.
                If Not rs.IsDBNull(0) Then s = rs.Item(0)
            End If
            ' The reader is disposed on both the success and the error path.
            rs.Dispose()
        Catch ex As Exception
            If rs IsNot Nothing Then rs.Dispose()
            Throw New Exception("Refer " & ex.Message, ex)
        End Try

        Return s

    End Function
    ''' <summary>
    ''' Same lookup as Refer, but the default and the result are Decimal 0. A value that cannot
    ''' convert to Decimal throws inside the Try and is rewrapped with the "Refer2 " prefix.
    ''' </summary>
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, ByVal pCond As String, ByVal Db As OdbcDbIf) As Decimal
        Dim d As Decimal = 0
        Dim rs As OdbcDataReader = Nothing
        Dim w_Select As String = ""
        Dim dtTable As New DataTable

        w_Select = "SELECT " & pItem & " FROM " & pTable

        If pCond <> "" Then
            w_Select = w_Select & " Where " & pCond
        End If


        w_Select = w_Select & ";"
        Try


            rs = Db.ExecuteSql2(w_Select, -1)


            If rs.HasRows Then
                rs.Read()

                If Not rs.IsDBNull(0) Then d = rs.Item(0)
            End If
            rs.Dispose()

        Catch ex As Exception
            If rs IsNot Nothing Then rs.Dispose()
            Throw New Exception("Refer2 " & ex.Message, ex)
        End Try
        Refer2 = d


    End Function
    ''' <summary>
    ''' Checks the screen first and does nothing if that fails. The three tokens are copied so a
    ''' failed save can restore them.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim Db As New OdbcDbIf()
        Dim OldUpdChk(2) As String
        OldUpdChk(0) = String.Empty
        OldUpdChk(1) = String.Empty
        OldUpdChk(2) = String.Empty
        Dim mName As String = System.Reflection.MethodBase.GetCurrentMethod.Name


        If Not Gamen_Check() Then
            Return
        End If
        '更新チェック
        OldUpdChk(0) = gupdchk(0)
        OldUpdChk(1) = gupdchk(1)
        OldUpdChk(2) = gupdchk(2)
        Try

            '更新
            Db.Connect("kokuho", "kokuho", "kokuho", -1)
            'コネクション開始
            Db.BeginTransaction()

            ' Data_Update, the recalculations and Data_Set all run in one transaction, so a
            ' failure at any step rolls back all of them.
            Data_Update(Db)   '更新処理

            ' ck is given the same Db, so its J07031F更1/J07031F更2 updates join this transaction
            ' and see the uncommitted Data_Update rows.
            Dim ck As New ClsKousin(Db)
            ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            '計算対象データ更新
            ck.J07031F更1(0)
            ck.J07031F更2(0)


            ' Data_Set reloads the screen from the rows just written. After commit, OnClientClick
            ' is emptied, which the back handler treats as "registered, do not delete".
            Data_Set(Db) '画面に値を表示
            'コミット
            Db.CommitTransaction()
            '更新後のリロード対応
            戻るボタン.OnClientClick = ""

            ' Only one message box appears per response, because JMsgBox always uses the same
            ' script key.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            '更新チェック（排他処理をもどす）
            gupdchk(0) = String.Empty
            ' Only the new token is cleared; the two older ones are restored. The array is written
            ' back to Session "UpdChk" so the next attempt starts from the pre-save state.
            gupdchk(1) = OldUpdChk(1)
            gupdchk(2) = OldUpdChk(2)
            Session.Item("UpdChk") = gupdchk
            'ロールバック
            Db.RollbackTransaction()

            ' The client address and browser name plus version go into the error log with the
            ' user, page and method name.
            Dim wIpadress As String = System.Web.HttpContext.Current.Request.UserHostAddress        'IPアドレス
            Dim wBrowser As String = Me.Request.Browser.Browser + Request.Browser.Version          'ブラウザー情報
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, wIpadress, wBrowser, guserid, "J07031F画", mName, ex.Source, ex.Message))

            JMsgBox(mName, ex.Message)
        Finally
            ' Runs on success and failure alike, after commit or rollback.
            Db.Disconnect()

        End Try
    End Sub
    '計算式PDF出力
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' gﾈﾝﾄﾞ is formatted as a four-digit year, so year N opens PDF/J070301F_N.pdf in a new
        ' window.
        Call Window_Open("PDF/J070301F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
    '戻るボタン
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' Response.Redirect(url) ends the response, so when pM.gLock is 1 nothing below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' Empty OnClientClick means Register succeeded. The JAN processing is then called with the
        ' key and the range 1 to 887.
        If 戻るボタン.OnClientClick = "" Then
            ' 更新後から戻ったらJAN
            Dim jan As ClsJan = New ClsJan
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            ' ログイン更新
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（１）附表", "")
        Else

            Dim Db As New OdbcDbIf()
            ' Both DELETE statements go into one string sent in a single ExecuteSql5 call. No
            ' transaction is begun around them.
            Dim Sql As String = "Delete From JISY08F31 Where " & _
                    "NENDO =" & "'" & gﾈﾝﾄﾞ & "' " & " And " & _
                    "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And " & _
                    "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            Sql = Sql & "Delete From JISY08F32 Where " & _
                    "NENDO =" & "'" & gﾈﾝﾄﾞ & "'" & " And " & _
                    "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And " & _
                    "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"


            '実績無し保険者は実績有無表FLG=1を残す
            If cm.Refer2("実績有無表", "FLG12", "NENDO ='" & gﾈﾝﾄﾞ & "'" & " And " & _
                            "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And " & _
                            "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' Rows are deleted only when FLG12 in 実績有無表 is 0. Otherwise both tables keep their
                ' rows.
                Db.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    Db.ExecuteSql5(Sql, -1)
                Finally
                    Db.Disconnect()
                    Db.Dispose()
                End Try
            End If

            ' ログイン更新
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－３（１）附表（キャンセル）", "")
        End If

        ' Reached on both branches: back to gmenu, or JMENU1.aspx when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub
    ' Java Script に渡すﾊﾟﾗﾒｰﾀをｴﾝｺｰﾄﾞしてコールする。
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' rnd.Next(99999) returns 0 to 99998, padded to five digits, so 42 gives "Key00042". The
        ' varying key keeps a second registration in the same response from being dropped as a
        ' duplicate.
        Dim rKey As Integer
        Dim cKey As String
        Dim cText As String
        Dim rnd As System.Random = New System.Random()

        rKey = rnd.Next(99999)
        cKey = "Key" & rKey.ToString("00000")
        ' The page path and title are placed inside single-quoted JavaScript strings. The window
        ' opens at the top-left, 900 by 750, scrollable and resizable.
        cText = "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"
        ClientScript.RegisterStartupScript(Me.GetType, cKey, cText)
    End Sub

    ''' <summary>
    ''' pMsg2 loses CR, LF, single and double quotes so it cannot break the alert string; pMsg1 is
    ''' inserted unchanged. With the fixed key "Mess1", a second call in the same request is
    ''' ignored.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>" & "alert('" & pMsg1 & "\n" & pMsg2 & "'); " & "</script>")
    End Sub
End Class
