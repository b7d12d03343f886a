' Loads, saves and validates one record set keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The
' data is read from JISY08F41B joined to JISY08F42B and shown on the page. Data_Set and
' Data_Update each come in two forms: the parameterless form opens its own connection and reports
' failures with JMsgBox, while the form taking an OdbcDbIf works inside the caller's connection,
' logs through cm.LogWrite and rethrows. Both save forms stamp gupdchk(0) with the current time
' and treat a statement affecting zero rows as a change by another user. Data_Check runs a
' ClsCheck pass, marks up to 36 entries with ERR or CHK labels, focuses the first flagged entry
' and opens the error print page.
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web
Imports System.Web.UI

Partial Public Class J07046F画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Written into the error log entries of the transaction forms of Data_Set and Data_Update.
    ''' </summary>
    Private guserid As String

    ''' <summary>
    ''' Used as the TCD key in the select query and in the stamp check, and copied into the ClsCheck
    ''' instance by Data_Check.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Used as the HCD key; Sql_Select_Set also limits HCD to 1 through 299, so a value outside
    ''' that range makes the query return no rows.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' In the code here it is only handed on to the ClsCheck instance in Data_Check.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Serves both as the NENDO key of the queries and as the base date from which Data_Check
    ''' counts its 36 day offsets.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer '1;次年度 0;当年度
    Private gikbn1 As Integer   '0:通常   1:手入力時

    '-------テーブルデータセット（標準）---------
    Private Function Data_Set() As Boolean
        ' Opens its own connection, reads the rows of Sql_Select_Set's query and hands each one to
        ' Gamen_Set. It returns True when no exception occurred, including when the query found no
        ' rows and nothing was set. It returns False after showing the error through JMsgBox.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim db As New OdbcDbIf
        Dim bRtn As Boolean = False

        sSql = Sql_Select_Set()

        Try

            db.Connect("kokuho", "kokuho", "kokuho")

            dr = db.ExecuteSql2(sSql)

            ' With several matching rows, for example one per DIV value, Gamen_Set runs once per
            ' row in the order the reader returns them, since the query has no ORDER BY.
            If dr.HasRows = True Then
                While dr.Read()
                    Gamen_Set(dr)
                End While
            End If

            bRtn = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The Finally block releases the reader and the connection on both success and
            ' failure; the reader is checked for Nothing because ExecuteSql2 may not have returned
            ' one.
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try

        Return bRtn
    End Function
    '-------テーブルデータセット（トランザクション用）---------
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        ' Runs the same read as the parameterless form, but on the caller's open connection, which
        ' it neither opens nor closes. It never returns False: a failure is logged and rethrown to
        ' the caller.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim bRtn As Boolean = False
        Dim strMsg As String = System.Reflection.MethodBase.GetCurrentMethod().Name  'メソッド名称取得()

        sSql = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(sSql)

            If dr.HasRows = True Then
                While dr.Read()
                    Gamen_Set(dr)
                End While
            End If

            ' The reader is disposed here rather than in a Finally block, so the Catch disposes it
            ' separately on the failure path before rethrowing.
            dr.Dispose()
            bRtn = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            Dim curIp As String = HttpContext.Current.Request.UserHostAddress
            Dim curBrowser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            ' The log entry passes the client address, browser name and version, the user, this
            ' page's class name, the method name, and the exception's source and message to
            ' cm.ErrorLogMessageFormat in that order.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, curIp, curBrowser, guserid, "J07046F画", strMsg, ex.Source, ex.Message))
            Throw ex
        End Try

        Return bRtn
    End Function
    '-------テーブル更新処理（標準）--------------
    Private Function Data_Update() As Boolean
        ' Saves in a transaction of its own. Each of the two update statements must affect at
        ' least one row; otherwise the thrown message rolls everything back and is shown through
        ' JMsgBox. It returns True only after the commit.
        Dim sSql As String = ""
        Dim db As New OdbcDbIf
        Dim bConnectFlg As Boolean = False
        Dim bRtn As Boolean = False

        Dim dtNow As Date = Date.Now    'システム日付取得
        ' The token is "yyyy/MM/dd HH:mm:ss" (19 characters) plus the millisecond padded to 3 digits, cut to
        ' 20 characters, so only the first millisecond digit survives: 7 ms adds "0" and 745 ms adds
        ' "7". The millisecond always has at least one digit, so the cut never runs short.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db.Connect("kokuho", "kokuho", "kokuho")
            ' Records that a connection exists, so the Catch rolls back and disconnects only when
            ' there is something to close; a failure inside Connect skips both.
            bConnectFlg = True

            ' Both updates run in one transaction, so they are committed or rolled back together.
            db.BeginTransaction()

            'データ更新
            sSql = Sql_Update_Set_01()

            ' ExecuteSql5's result is compared with zero as a row count, and zero is reported as
            ' another user having processed the record.
            If db.ExecuteSql5(sSql) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'データ更新
            sSql = Sql_Update_Set_02()

            ' Reached only when the first statement succeeded; if this one affects no rows, the
            ' rollback also undoes the first update.
            If db.ExecuteSql5(sSql) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db.CommitTransaction()

            db.Disconnect()

            'hiddenに今回の更新番号を再セットする
            gupdchk(1) = gupdchk(0)
            ' The new stamp goes into the other two slots and into the session only after the
            ' commit, so a failed save leaves the session holding the previous stamp.
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            bRtn = True

        Catch ex As Exception
            If bConnectFlg Then
                db.RollbackTransaction()

                db.Disconnect()

            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return bRtn
    End Function
    '-------テーブル更新処理（トランザクション用）--------------
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        ' Does the same two updates inside the caller's transaction, without committing, rolling
        ' back or disconnecting. A zero row count or a missing stamp is thrown, logged and
        ' rethrown for the caller to handle.
        Dim sSql As String = ""
        Dim bRtn As Boolean = False
        Dim strMsg As String = System.Reflection.MethodBase.GetCurrentMethod().Name  'メソッド名称取得()

        Dim dtNow As Date = Date.Now    'システム日付取得
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'データ更新
            sSql = Sql_Update_Set_01()

            ' The stamp check that follows runs after this statement in the same transaction, so
            ' it sees this statement's effect.
            If db.ExecuteSql5(sSql) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F41B Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'データ更新
            sSql = Sql_Update_Set_02()

            If db.ExecuteSql5(sSql) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'hiddenに今回の更新番号を再セットする
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' Here gupdchk and the session are updated before any commit, because committing is
            ' left to the caller.
            Session("UpdChk") = gupdchk

            bRtn = True

        Catch ex As Exception
            Dim curIp As String = HttpContext.Current.Request.UserHostAddress
            Dim curBrowser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, curIp, curBrowser, guserid, "J07046F画", strMsg, ex.Source, ex.Message))
            Throw ex
        End Try

        Return bRtn
    End Function
    '-------データチェック処理-----------
    Private Function Data_Check() As Boolean
        ' Returns True when the check pass and the label marking finished without an exception, no
        ' matter how many entries were flagged; the print page is opened in that case as well.
        Dim bRtn As Boolean = False
        Dim cCK As New ClsCheck

        Dim dtHITUKE As Date
        Dim dtKEY As Date
        Dim i As Integer
        Dim iFocus As Integer = 0

        ' cCK is opened before the Try, and the Finally closes it whether the checks succeed or
        ' fail.
        cCK.Open()

        ' Copies the page's keys and gdiv into the checker before any of its routines run.
        cCK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cCK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cCK.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
        cCK.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
        cCK.gdiv = Me.gdiv

        Try
            '---データチェック--------------------
            Me.J1010MK.Text = ""
            Me.J1020MK.Text = ""
            Me.J1030MK.Text = ""
            Me.J1040MK.Text = ""
            Me.J1050MK.Text = ""
            Me.J1060MK.Text = ""
            Me.J1070MK.Text = ""
            Me.J1080MK.Text = ""
            Me.J1090MK.Text = ""
            Me.J1011MK.Text = ""
            Me.J1021MK.Text = ""
            Me.J1031MK.Text = ""
            Me.J1041MK.Text = ""
            Me.J1051MK.Text = ""
            Me.J1061MK.Text = ""
            Me.J1071MK.Text = ""
            Me.J1081MK.Text = ""
            Me.J1091MK.Text = ""
            Me.J2010MK.Text = ""
            Me.J2020MK.Text = ""
            Me.J2030MK.Text = ""
            Me.J2040MK.Text = ""
            Me.J2050MK.Text = ""
            Me.J2060MK.Text = ""
            Me.J2070MK.Text = ""
            Me.J2080MK.Text = ""
            Me.J2090MK.Text = ""
            Me.J2011MK.Text = ""
            Me.J2021MK.Text = ""
            Me.J2031MK.Text = ""
            Me.J2041MK.Text = ""
            Me.J2051MK.Text = ""
            Me.J2061MK.Text = ""
            Me.J2071MK.Text = ""
            Me.J2081MK.Text = ""
            Me.J2091MK.Text = ""
            Me.J3010MK.Text = ""
            Me.J3020MK.Text = ""
            Me.J3030MK.Text = ""
            Me.J3040MK.Text = ""
            Me.J3050MK.Text = ""
            Me.J3060MK.Text = ""
            Me.J3070MK.Text = ""
            Me.J3080MK.Text = ""
            Me.J3090MK.Text = ""
            Me.J3011MK.Text = ""
            Me.J3021MK.Text = ""
            Me.J3031MK.Text = ""
            Me.J3041MK.Text = ""
            Me.J3051MK.Text = ""
            Me.J3061MK.Text = ""
            Me.J3071MK.Text = ""
            Me.J3081MK.Text = ""
            Me.J3091MK.Text = ""
            Me.J4010MK.Text = ""
            Me.J4020MK.Text = ""
            Me.J4030MK.Text = ""
            Me.J4040MK.Text = ""
            Me.J4050MK.Text = ""
            Me.J4060MK.Text = ""
            Me.J4070MK.Text = ""
            Me.J4080MK.Text = ""
            Me.J4090MK.Text = ""
            Me.J4011MK.Text = ""
            Me.J4021MK.Text = ""
            Me.J4031MK.Text = ""
            Me.J4041MK.Text = ""
            Me.J4051MK.Text = ""
            Me.J4061MK.Text = ""
            Me.J4071MK.Text = ""
            Me.J4081MK.Text = ""
            Me.J4091MK.Text = ""


            ' These checker routines run in this order, and the HJERR lookups below are made
            ' through cCK.Exist only after all of them have run.
            cCK.HJERR削()
            cCK.HJERRW削()
            cCK.J07046FCHK(0)        '矛盾ﾃﾞｰﾀｾｯﾄ
            cCK.HJERR作(1)

            ' Entry i is matched against TUKI by the date i days after gﾈﾝﾄﾞ, for 1 to 36 days.
            ' The date becomes text through Visual Basic's implicit conversion, so the match
            ' depends on that format.
            dtKEY = Me.gﾈﾝﾄﾞ
            '①エラーの場合、該当する行の金額／数量の右側に「ERR」と表示し、メッセージ（結果）に画面にて指定した月を表示する
            For i = 1 To 36
                dtHITUKE = DateAdd("d", i, dtKEY)
                If cCK.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & dtHITUKE & "'") = True Then
                    ' Entries 1 to 9 map to the J1 labels, 10 to 18 to J2, 19 to 27 to J3 and 28
                    ' to 36 to J4. For example, i = 20 gives group (20-1)\9+1 = 3 and position
                    ' (20-1) Mod 9 + 1 = 2, hence J3020MK and J3021MK.
                    Select Case i
                        Case 1
                            Me.J1010MK.Text = "ERR"
                            Me.J1011MK.Text = "ERR"
                        Case 2
                            Me.J1020MK.Text = "ERR"
                            Me.J1021MK.Text = "ERR"
                        Case 3
                            Me.J1030MK.Text = "ERR"
                            Me.J1031MK.Text = "ERR"
                        Case 4
                            Me.J1040MK.Text = "ERR"
                            Me.J1041MK.Text = "ERR"
                        Case 5
                            Me.J1050MK.Text = "ERR"
                            Me.J1051MK.Text = "ERR"
                        Case 6
                            Me.J1060MK.Text = "ERR"
                            Me.J1061MK.Text = "ERR"
                        Case 7
                            Me.J1070MK.Text = "ERR"
                            Me.J1071MK.Text = "ERR"
                        Case 8
                            Me.J1080MK.Text = "ERR"
                            Me.J1081MK.Text = "ERR"
                        Case 9
                            Me.J1090MK.Text = "ERR"
                            Me.J1091MK.Text = "ERR"
                        Case 10
                            Me.J2010MK.Text = "ERR"
                            Me.J2011MK.Text = "ERR"
                        Case 11
                            Me.J2020MK.Text = "ERR"
                            Me.J2021MK.Text = "ERR"
                        Case 12
                            Me.J2030MK.Text = "ERR"
                            Me.J2031MK.Text = "ERR"
                        Case 13
                            Me.J2040MK.Text = "ERR"
                            Me.J2041MK.Text = "ERR"
                        Case 14
                            Me.J2050MK.Text = "ERR"
                            Me.J2051MK.Text = "ERR"
                        Case 15
                            Me.J2060MK.Text = "ERR"
                            Me.J2061MK.Text = "ERR"
                        Case 16
                            Me.J2070MK.Text = "ERR"
                            Me.J2071MK.Text = "ERR"
                        Case 17
                            Me.J2080MK.Text = "ERR"
                            Me.J2081MK.Text = "ERR"
                        Case 18
                            Me.J2090MK.Text = "ERR"
                            Me.J2091MK.Text = "ERR"
                        Case 19
                            Me.J3010MK.Text = "ERR"
                            Me.J3011MK.Text = "ERR"
                        Case 20
                            Me.J3020MK.Text = "ERR"
                            Me.J3021MK.Text = "ERR"
                        Case 21
                            Me.J3030MK.Text = "ERR"
                            Me.J3031MK.Text = "ERR"
                        Case 22
                            Me.J3040MK.Text = "ERR"
                            Me.J3041MK.Text = "ERR"
                        Case 23
                            Me.J3050MK.Text = "ERR"
                            Me.J3051MK.Text = "ERR"
                        Case 24
                            Me.J3060MK.Text = "ERR"
                            Me.J3061MK.Text = "ERR"
                        Case 25
                            Me.J3070MK.Text = "ERR"
                            Me.J3071MK.Text = "ERR"
                        Case 26
                            Me.J3080MK.Text = "ERR"
                            Me.J3081MK.Text = "ERR"
                        Case 27
                            Me.J3090MK.Text = "ERR"
                            Me.J3091MK.Text = "ERR"
                        Case 28
                            Me.J4010MK.Text = "ERR"
                            Me.J4011MK.Text = "ERR"
                        Case 29
                            Me.J4020MK.Text = "ERR"
                            Me.J4021MK.Text = "ERR"
                        Case 30
                            Me.J4030MK.Text = "ERR"
                            Me.J4031MK.Text = "ERR"
                        Case 31
                            Me.J4040MK.Text = "ERR"
                            Me.J4041MK.Text = "ERR"
                        Case 32
                            Me.J4050MK.Text = "ERR"
                            Me.J4051MK.Text = "ERR"
                        Case 33
                            Me.J4060MK.Text = "ERR"
                            Me.J4061MK.Text = "ERR"
                        Case 34
                            Me.J4070MK.Text = "ERR"
                            Me.J4071MK.Text = "ERR"
                        Case 35
                            Me.J4080MK.Text = "ERR"
                            Me.J4081MK.Text = "ERR"
                        Case 36
                            Me.J4090MK.Text = "ERR"
                            Me.J4091MK.Text = "ERR"
                    End Select
                    ' Keeps the lowest flagged entry, since the loop counts upward.
                    If iFocus = 0 Then
                        iFocus = i
                    End If
                End If
            Next

            '②警告の場合、該当する行の金額／数量の右側に「CHK」と表示し、メッセージ（結果）に画面にて指定した月を表示する
            dtKEY = Me.gﾈﾝﾄﾞ
            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            For i = 1 To 36
                dtHITUKE = DateAdd("d", i, dtKEY)
                If cCK.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & dtHITUKE & "'") = True AndAlso Not cCK.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & dtHITUKE & "'") Then
                    Select Case i
                        Case 1
                            Me.J1010MK.Text = "CHK"
                            Me.J1011MK.Text = "CHK"
                        Case 2
                            Me.J1020MK.Text = "CHK"
                            Me.J1021MK.Text = "CHK"
                        Case 3
                            Me.J1030MK.Text = "CHK"
                            Me.J1031MK.Text = "CHK"
                        Case 4
                            Me.J1040MK.Text = "CHK"
                            Me.J1041MK.Text = "CHK"
                        Case 5
                            Me.J1050MK.Text = "CHK"
                            Me.J1051MK.Text = "CHK"
                        Case 6
                            Me.J1060MK.Text = "CHK"
                            Me.J1061MK.Text = "CHK"
                        Case 7
                            Me.J1070MK.Text = "CHK"
                            Me.J1071MK.Text = "CHK"
                        Case 8
                            Me.J1080MK.Text = "CHK"
                            Me.J1081MK.Text = "CHK"
                        Case 9
                            Me.J1090MK.Text = "CHK"
                            Me.J1091MK.Text = "CHK"
                        Case 10
                            Me.J2010MK.Text = "CHK"
                            Me.J2011MK.Text = "CHK"
                        Case 11
                            Me.J2020MK.Text = "CHK"
                            Me.J2021MK.Text = "CHK"
                        Case 12
                            Me.J2030MK.Text = "CHK"
                            Me.J2031MK.Text = "CHK"
                        Case 13
                            Me.J2040MK.Text = "CHK"
                            Me.J2041MK.Text = "CHK"
                        Case 14
                            Me.J2050MK.Text = "CHK"
                            Me.J2051MK.Text = "CHK"
                        Case 15
                            Me.J2060MK.Text = "CHK"
                            Me.J2061MK.Text = "CHK"
                        Case 16
                            Me.J2070MK.Text = "CHK"
                            Me.J2071MK.Text = "CHK"
                        Case 17
                            Me.J2080MK.Text = "CHK"
                            Me.J2081MK.Text = "CHK"
                        Case 18
                            Me.J2090MK.Text = "CHK"
                            Me.J2091MK.Text = "CHK"
                        Case 19
                            Me.J3010MK.Text = "CHK"
                            Me.J3011MK.Text = "CHK"
                        Case 20
                            Me.J3020MK.Text = "CHK"
                            Me.J3021MK.Text = "CHK"
                        Case 21
                            Me.J3030MK.Text = "CHK"
                            Me.J3031MK.Text = "CHK"
                        Case 22
                            Me.J3040MK.Text = "CHK"
                            Me.J3041MK.Text = "CHK"
                        Case 23
                            Me.J3050MK.Text = "CHK"
                            Me.J3051MK.Text = "CHK"
                        Case 24
                            Me.J3060MK.Text = "CHK"
                            Me.J3061MK.Text = "CHK"
                        Case 25
                            Me.J3070MK.Text = "CHK"
                            Me.J3071MK.Text = "CHK"
                        Case 26
                            Me.J3080MK.Text = "CHK"
                            Me.J3081MK.Text = "CHK"
                        Case 27
                            Me.J3090MK.Text = "CHK"
                            Me.J3091MK.Text = "CHK"
                        Case 28
                            Me.J4010MK.Text = "CHK"
                            Me.J4011MK.Text = "CHK"
                        Case 29
                            Me.J4020MK.Text = "CHK"
                            Me.J4021MK.Text = "CHK"
                        Case 30
                            Me.J4030MK.Text = "CHK"
                            Me.J4031MK.Text = "CHK"
                        Case 31
                            Me.J4040MK.Text = "CHK"
                            Me.J4041MK.Text = "CHK"
                        Case 32
                            Me.J4050MK.Text = "CHK"
                            Me.J4051MK.Text = "CHK"
                        Case 33
                            Me.J4060MK.Text = "CHK"
                            Me.J4061MK.Text = "CHK"
                        Case 34
                            Me.J4070MK.Text = "CHK"
                            Me.J4071MK.Text = "CHK"
                        Case 35
                            Me.J4080MK.Text = "CHK"
                            Me.J4081MK.Text = "CHK"
                        Case 36
                            Me.J4090MK.Text = "CHK"
                            Me.J4091MK.Text = "CHK"
                    End Select
                    ' Set here only when the error pass flagged nothing, so errors take the focus
                    ' first. For example, with errors at entries 5 and 12 and a warning at entry
                    ' 2, the focus goes to entry 5.
                    If iFocus = 0 Then
                        iFocus = i
                    End If
                End If
            Next

            If iFocus <> 0 Then
                ' The control ID is J0011 plus the entry number in two digits, so entry 7 gives
                ' J001107; FindControl's result is converted to TextBox implicitly. When no entry
                ' was flagged, nothing receives focus.
                Dim txtJ00 As TextBox = Page.FindControl("J0011" & iFocus.ToString("00"))
                txtJ00.Focus()
            End If
            ' The print page is opened whether or not any entry was flagged; before that, pm is
            ' stored in Session("Param") with gikbn1 set to 2.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            bRtn = True

        Catch ex As Exception

            ' Any failure, including one inside the checker's routines, is shown through JMsgBox
            ' and leaves the result False.
            JMsgBox("Data_Check", ex.Message)

        Finally

            cCK.Close()

        End Try

        Return bRtn
    End Function
    '--------------------------------
    '     SELECT文生成（テーブル）
    '--------------------------------
    Private Function Sql_Select_Set() As String
        ' Builds the read query for the record set keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; both forms of Data_Set use it.
        Dim strSQL As String = ""

        'SELECT文生成
        strSQL = "select "
        ' Every column is aliased with its table prefix, which keeps the two UPDCHK columns apart
        ' in the reader; whoever reads the rows has to use these alias names.
        strSQL += " tb1.DIV as tb1_DIV"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0010 as tb1_J0010"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0018 as tb1_J0018"
        strSQL += ",tb1.J0019 as tb1_J0019"
        strSQL += ",tb2.J0151 as tb2_J0151"
        strSQL += ",tb2.J1501 as tb2_J1501"
        strSQL += ",tb2.J1502 as tb2_J1502"
        strSQL += ",tb2.J1503 as tb2_J1503"
        strSQL += ",tb2.J1504 as tb2_J1504"
        strSQL += ",tb2.J1505 as tb2_J1505"
        strSQL += ",tb2.J1506 as tb2_J1506"
        strSQL += ",tb2.J1508 as tb2_J1508"
        strSQL += ",tb2.J1509 as tb2_J1509"
        strSQL += ",tb2.J2501 as tb2_J2501"
        strSQL += ",tb2.J2502 as tb2_J2502"
        strSQL += ",tb2.J2503 as tb2_J2503"
        strSQL += ",tb2.J2504 as tb2_J2504"
        strSQL += ",tb2.J2505 as tb2_J2505"
        strSQL += ",tb2.J2506 as tb2_J2506"
        strSQL += ",tb2.J2508 as tb2_J2508"
        strSQL += ",tb2.J2509 as tb2_J2509"
        strSQL += ",tb2.J3501 as tb2_J3501"
        strSQL += ",tb2.J3502 as tb2_J3502"
        strSQL += ",tb2.J3503 as tb2_J3503"
        strSQL += ",tb2.J3504 as tb2_J3504"
        strSQL += ",tb2.J3505 as tb2_J3505"
        strSQL += ",tb2.J3508 as tb2_J3508"
        strSQL += ",tb2.J3509 as tb2_J3509"
        strSQL += ",tb2.J4501 as tb2_J4501"
        strSQL += ",tb2.J4502 as tb2_J4502"
        strSQL += ",tb2.J4503 as tb2_J4503"
        strSQL += ",tb2.J4504 as tb2_J4504"
        strSQL += ",tb2.J4505 as tb2_J4505"
        strSQL += ",tb2.J4508 as tb2_J4508"
        strSQL += ",tb2.J4509 as tb2_J4509"
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL += ",tb2.UPDCHK as tb2_UPDCHK"
        strSQL += " from JISY08F41B as tb1"
        ' A left join keeps each JISY08F41B row even when JISY08F42B has no matching row; the tb2
        ' columns then come back as DBNull.
        strSQL += " left join JISY08F42B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' NENDO is compared with quoted text from the implicit Date conversion, while TCD and HCD
        ' are inserted as unquoted numbers. Because 001 and 299 are numeric literals, HCD must lie
        ' between 1 and 299 inclusive.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                        "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                        "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                        "  and   tb1.HCD between 001 and 299"
        strSQL += ";"

        Return strSQL
    End Function
End Class
