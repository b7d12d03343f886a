' Backs a screen that loads rows joined from JISY08KF731 and JISY08KF732, saves them with an
' update-stamp check, and marks per-day errors and warnings. Sql_Select_Set builds the join query
' that both Data_Set overloads run, and each returned row is handed to Gamen_Set. The Data_Update
' overloads write a fresh stamp into gupdchk(0) and run the statements from Sql_Update_Set_01 and
' Sql_Update_Set_02. A zero row count from either is treated as a clash with another user, and on
' success the stamp is copied to gupdchk(1) and gupdchk(2) and kept in Session("UpdChk"). The
' parameterless overloads open their own connection and report failures with JMsgBox, while the
' overloads taking an OdbcDbIf use the caller's connection, log the failure and rethrow.
' Data_Check sets ERR or CHK marks on 36 entries from the HJERR results and opens the error print
' window.
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J070321F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copied into the ClsCheck search key in Data_Check, together with gdiv.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                      '年月
    ''' <summary>
    ''' Passed to ClsCheck as its gdiv key in Data_Check.
    ''' </summary>
    Dim gdiv As Integer
    Dim gikbn1 As Integer


    ''' <summary>
    ''' Loads the screen on a connection of its own. It runs the Sql_Select_Set query and passes
    ''' every returned row, in order, to Gamen_Set. Returns True when the query ran, including when
    ''' no rows came back and the screen is left untouched. Any failure is shown through JMsgBox and
    ''' gives False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim Reader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim NoErrSw As Boolean = False

        SQLSTR = Sql_Select_Set()
        Try

            'DB接続
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            Reader = db.ExecuteSql2(SQLSTR, -1)
            ' No rows is not an error: NoErrSw still becomes True. For example, an HCD outside 300
            ' to 887 is filtered out by the WHERE clause, so nothing is loaded.
            If Reader.HasRows = True Then
                'データ有り
                While Reader.Read
                    ''グリッドに一覧を設定する
                    Call Gamen_Set(Reader)

                End While

            End If

            ' Set only after the read loop finishes, so an exception thrown inside Gamen_Set also
            ' makes the result False.
            NoErrSw = True

        Catch ex As Exception
            ' The exception stops here, and the caller only sees the False return.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            'リーダーを閉じる
            If Not Reader Is Nothing Then Reader.Dispose()
            '切断
            db.Disconnect()
        End Try

        Return NoErrSw
    End Function
    ''' <summary>
    ''' Does the same load as Data_Set(), but on a connection the caller has opened and will close;
    ''' it never connects or disconnects. On failure it writes an error log line and rethrows, so
    ''' the caller gets the exception rather than False. True is the only value it returns.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        Dim Reader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim NoErrSw As Boolean = False
        ' Captured before the Try so the log line can name this method. Reflection gives
        ' "Data_Set" for both overloads.
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        SQLSTR = Sql_Select_Set()
        Try
            Reader = db.ExecuteSql2(SQLSTR, -1)
            If Reader.HasRows = True Then
                'データ有り
                While Reader.Read
                    ''グリッドに一覧を設定する
                    Call Gamen_Set(Reader)

                End While

            End If

            'リーダーを閉じる
            Reader.Dispose()

            NoErrSw = True

        Catch ex As Exception
            ' There is no Finally, so the reader is released here on the failure path, as it is on
            ' the success path above.
            If Reader IsNot Nothing Then Reader.Dispose()
            ' Gathers the client address, and the browser name joined with its version, for the
            ' log entry. The layout of the message follows the format string in cm.
            Dim IpAddress = HttpContext.Current.Request.UserHostAddress
            Dim vBrowser = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                                      IpAddress, _
                                      vBrowser, _
                                      guserid, _
                                      "J070321F画", _
                                      MethodName, _
                                      ex.Source, _
                                      ex.Message))
            ' Rethrown so the caller, which owns the connection, decides how to handle the
            ' failure.
            Throw ex
        End Try

        Return NoErrSw
    End Function
    ''' <summary>
    ''' Saves the screen in one transaction on its own connection. Each of the two statements must
    ''' change at least one row; a zero count from either is treated as another user having saved
    ''' first, and both are rolled back. On success the new stamp goes to gupdchk(1) and gupdchk(2)
    ''' and the array is stored in Session("UpdChk"). On failure gupdchk(0) still holds the new
    ''' stamp, while the other two slots keep their earlier values.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim upROW As Integer
        Dim UpdSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim ConnectSw As Boolean = False
        Dim NoerrSw As Boolean = False

        Dim dtTime As DateTime = DateTime.Now
        ' The stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text plus the millisecond digits,
        ' which are zero-padded to 3. Cutting it to 20 characters keeps only the first of those
        ' digits, so 5 ms ends in "0" and 512 ms in "5". The millisecond part always has at least one
        ' digit, so the string is never shorter than 20 and Substring cannot throw.
        gupdchk(0) = dtTime.ToString("yyyy/MM/dd HH:mm:ss") & dtTime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            'DB接続
            UpdSQL = ""
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Set right after Connect, so the Catch only rolls back and disconnects when a
            ' connection exists. A failure in Connect goes straight to the message.
            ConnectSw = True

            'transaction
            db.BeginTransaction()


            'UPDATE文の作成
            UpdSQL = Sql_Update_Set_01()
            ' ExecuteSql5's return is used as the affected row count. 0 means no row matched the
            ' statement, which is reported as a conflicting save.
            upROW = db.ExecuteSql5(UpdSQL, -1)

            '更新有りチェック
            If upROW = 0 Then
                'エラー
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'UPDATE文の作成
            UpdSQL = Sql_Update_Set_02()
            ' Runs only if the first statement changed rows and is checked the same way. A throw
            ' here also undoes the first statement, because both run inside the transaction.
            upROW = db.ExecuteSql5(UpdSQL, -1)

            '更新有りチェック
            If upROW = 0 Then
                'エラー
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'transaction
            db.CommitTransaction()

            ' The connection is closed after the commit and before the stamp is published, so the
            ' session is only updated once the commit has succeeded.
            db.Disconnect()

            ' All three slots now hold the same stamp. Putting the array in Session("UpdChk")
            ' carries it over to later requests from this user.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            NoerrSw = True

        Catch ex As Exception
            If ConnectSw Then
                ' The rollback covers both statements, so a failure on the second leaves the first
                ' unwritten as well.
                db.RollbackTransaction()
                db.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return NoerrSw
    End Function
    ''' <summary>
    ''' Runs the same two-statement save on a connection and transaction that the caller owns.
    ''' Nothing here begins, commits, rolls back or disconnects, so the caller has to roll back when
    ''' this throws. After the first statement it also rereads the DIV 1 row of JISY08KF731 to
    ''' confirm the row carries this save's stamp. Any failure is logged and rethrown, and the
    ''' session is updated only when every check passes.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim upROW As Integer
        Dim UpdSQL As String = ""
        Dim NoerrSw As Boolean = False
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim dtTime As DateTime = DateTime.Now
        ' Stamped before the Try, so a failed save still leaves the new value in gupdchk(0).
        gupdchk(0) = dtTime.ToString("yyyy/MM/dd HH:mm:ss") & dtTime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try

            'UPDATE文の作成
            UpdSQL = Sql_Update_Set_01()
            upROW = db.ExecuteSql5(UpdSQL, -1)

            '更新有りチェック
            If upROW = 0 Then
                'エラー
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08KF731 Where NENDO = ? And TCD = ? And HCD = ? And KBN = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gskbn1, gupdchk(0)).Rows.Count = 0 Then
                ' Uses the same message as a zero row count, so the user sees one text whichever
                ' check failed.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'UPDATE文の作成
            UpdSQL = Sql_Update_Set_02()
            ' The second statement runs only after both checks on the first have passed.
            upROW = db.ExecuteSql5(UpdSQL, -1)

            '更新有りチェック
            If upROW = 0 Then
                'エラー
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' Reached only when nothing above threw. The written stamp becomes permanent only when
            ' the caller commits its transaction.
            Session("UpdChk") = gupdchk

            NoerrSw = True

        Catch ex As Exception
            Dim IpAddress = HttpContext.Current.Request.UserHostAddress
            Dim vBrowser = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                                      IpAddress, _
                                      vBrowser, _
                                      guserid, _
                                      "J070321F画", _
                                      MethodName, _
                                      ex.Source, _
                                      ex.Message))
            Throw ex
        End Try
        Return NoerrSw
    End Function
    ''' <summary>
    ''' Runs the entry checks through ClsCheck and marks the screen. Each of the 36 entries gets
    ''' "ERR" when HJERR has a '×' row for its day, "CHK" when it has only '△' rows, and stays blank
    ''' otherwise. Returns True whenever the checks ran, even when marks were set, and a failure is
    ''' shown with JMsgBox and gives False. The error print window opens on every run that finishes.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim checkSw As Boolean = False
        Dim clskey As ClsCheck = New ClsCheck
        'リストオープン''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'データソース接続
        'リスト接続
        '検索キー設定
        clskey.Open()
        ' Copies the five key fields into clskey, so ClsCheck works on the same record as the
        ' screen.
        clskey.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clskey.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clskey.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clskey.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        clskey.gdiv = gdiv
        Try
            'チェックマークを消しておく
            J1010MK.Text = ""
            ' All 72 marks (two per entry) are blanked first. Otherwise a mark from an earlier
            ' check would remain when the same entry now passes.
            J1020MK.Text = ""
            J1030MK.Text = ""
            J1040MK.Text = ""
            J1050MK.Text = ""
            J1060MK.Text = ""
            J1070MK.Text = ""
            J1080MK.Text = ""
            J1090MK.Text = ""
            J1011MK.Text = ""
            J1021MK.Text = ""
            J1031MK.Text = ""
            J1041MK.Text = ""
            J1051MK.Text = ""
            J1061MK.Text = ""
            J1071MK.Text = ""
            J1081MK.Text = ""
            J1091MK.Text = ""
            J2010MK.Text = ""
            J2020MK.Text = ""
            J2030MK.Text = ""
            J2040MK.Text = ""
            J2050MK.Text = ""
            J2060MK.Text = ""
            J2070MK.Text = ""
            J2080MK.Text = ""
            J2090MK.Text = ""
            J2011MK.Text = ""
            J2021MK.Text = ""
            J2031MK.Text = ""
            J2041MK.Text = ""
            J2051MK.Text = ""
            J2061MK.Text = ""
            J2071MK.Text = ""
            J2081MK.Text = ""
            J2091MK.Text = ""
            J3010MK.Text = ""
            J3020MK.Text = ""
            J3030MK.Text = ""
            J3040MK.Text = ""
            J3050MK.Text = ""
            J3060MK.Text = ""
            J3070MK.Text = ""
            J3080MK.Text = ""
            J3090MK.Text = ""
            J3011MK.Text = ""
            J3021MK.Text = ""
            J3031MK.Text = ""
            J3041MK.Text = ""
            J3051MK.Text = ""
            J3061MK.Text = ""
            J3071MK.Text = ""
            J3081MK.Text = ""
            J3091MK.Text = ""
            J4010MK.Text = ""
            J4020MK.Text = ""
            J4030MK.Text = ""
            J4040MK.Text = ""
            J4050MK.Text = ""
            J4060MK.Text = ""
            J4070MK.Text = ""
            J4080MK.Text = ""
            J4090MK.Text = ""
            J4011MK.Text = ""
            J4021MK.Text = ""
            J4031MK.Text = ""
            J4041MK.Text = ""
            J4051MK.Text = ""
            J4061MK.Text = ""
            J4071MK.Text = ""
            J4081MK.Text = ""
            J4091MK.Text = ""

            Dim w_dt As Date
            Dim w_tukidt As Date
            Dim w_focus As Integer = 0

            'ｴﾗｰ文チェック
            clskey.HJERR削()

            'ワーク作成
            clskey.HJERRW削()
            ' Exist below reads HJERR, so these ClsCheck steps must run, in this order, before the
            ' two marking loops.
            clskey.J070321FCHK(0, gskbn1)
            clskey.HJERR作(1)

            '○日付のデータに該当するエラーがあった時の処理

            w_dt = gﾈﾝﾄﾞ
            ' Entry i stands for the day that is i days after gﾈﾝﾄﾞ. Entries fall in blocks of
            ' nine: 1–9 go to J1, 10–18 to J2, 19–27 to J3 and 28–36 to J4. For example, i = 14 is
            ' the fifth entry of block 2, so J2050MK and J2051MK are marked.
            For i As Integer = 1 To 36
                ' DateAdd adds i days, so the first entry is the day after gﾈﾝﾄﾞ, not gﾈﾝﾄﾞ
                ' itself.
                w_tukidt = DateAdd("d", i, w_dt)
                ' The date is joined into the filter as text, so its format comes from the current
                ' culture's Date-to-String conversion and has to match how TUKI is stored.
                If clskey.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & w_tukidt & "'") Then
                    'エラーが付いている
                    Select Case i
                        Case 1
                            J1010MK.Text = "ERR"
                            J1011MK.Text = "ERR"
                        Case 2
                            J1020MK.Text = "ERR"
                            J1021MK.Text = "ERR"
                        Case 3
                            J1030MK.Text = "ERR"
                            J1031MK.Text = "ERR"
                        Case 4
                            J1040MK.Text = "ERR"
                            J1041MK.Text = "ERR"
                        Case 5
                            J1050MK.Text = "ERR"
                            J1051MK.Text = "ERR"
                        Case 6
                            J1060MK.Text = "ERR"
                            J1061MK.Text = "ERR"
                        Case 7
                            J1070MK.Text = "ERR"
                            J1071MK.Text = "ERR"
                        Case 8
                            J1080MK.Text = "ERR"
                            J1081MK.Text = "ERR"
                        Case 9
                            J1090MK.Text = "ERR"
                            J1091MK.Text = "ERR"

                        Case 10
                            J2010MK.Text = "ERR"
                            J2011MK.Text = "ERR"
                        Case 11
                            J2020MK.Text = "ERR"
                            J2021MK.Text = "ERR"
                        Case 12
                            J2030MK.Text = "ERR"
                            J2031MK.Text = "ERR"
                        Case 13
                            J2040MK.Text = "ERR"
                            J2041MK.Text = "ERR"
                        Case 14
                            J2050MK.Text = "ERR"
                            J2051MK.Text = "ERR"
                        Case 15
                            J2060MK.Text = "ERR"
                            J2061MK.Text = "ERR"
                        Case 16
                            J2070MK.Text = "ERR"
                            J2071MK.Text = "ERR"
                        Case 17
                            J2080MK.Text = "ERR"
                            J2081MK.Text = "ERR"
                        Case 18
                            J2090MK.Text = "ERR"
                            J2091MK.Text = "ERR"

                        Case 19
                            J3010MK.Text = "ERR"
                            J3011MK.Text = "ERR"
                        Case 20
                            J3020MK.Text = "ERR"
                            J3021MK.Text = "ERR"
                        Case 21
                            J3030MK.Text = "ERR"
                            J3031MK.Text = "ERR"
                        Case 22
                            J3040MK.Text = "ERR"
                            J3041MK.Text = "ERR"
                        Case 23
                            J3050MK.Text = "ERR"
                            J3051MK.Text = "ERR"
                        Case 24
                            J3060MK.Text = "ERR"
                            J3061MK.Text = "ERR"
                        Case 25
                            J3070MK.Text = "ERR"
                            J3071MK.Text = "ERR"
                        Case 26
                            J3080MK.Text = "ERR"
                            J3081MK.Text = "ERR"
                        Case 27
                            J3090MK.Text = "ERR"
                            J3091MK.Text = "ERR"

                        Case 28
                            J4010MK.Text = "ERR"
                            J4011MK.Text = "ERR"
                        Case 29
                            J4020MK.Text = "ERR"
                            J4021MK.Text = "ERR"
                        Case 30
                            J4030MK.Text = "ERR"
                            J4031MK.Text = "ERR"
                        Case 31
                            J4040MK.Text = "ERR"
                            J4041MK.Text = "ERR"
                        Case 32
                            J4050MK.Text = "ERR"
                            J4051MK.Text = "ERR"
                        Case 33
                            J4060MK.Text = "ERR"
                            J4061MK.Text = "ERR"
                        Case 34
                            J4070MK.Text = "ERR"
                            J4071MK.Text = "ERR"
                        Case 35
                            J4080MK.Text = "ERR"
                            J4081MK.Text = "ERR"
                        Case 36
                            J4090MK.Text = "ERR"
                            J4091MK.Text = "ERR"
                    End Select
                    ' Keeps the lowest-numbered entry that has an error.
                    If w_focus = 0 Then
                        w_focus = i
                    End If
                End If
            Next

            '○日付のデータに該当する警告があった時の処理
            w_dt = gﾈﾝﾄﾞ
            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            For i As Integer = 1 To 36
                w_tukidt = DateAdd("d", i, w_dt)
                If clskey.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & w_tukidt & "'") AndAlso Not clskey.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & w_tukidt & "'") Then
                    'エラーが付いている
                    Select Case i
                        Case 1
                            J1010MK.Text = "CHK"
                            J1011MK.Text = "CHK"
                        Case 2
                            J1020MK.Text = "CHK"
                            J1021MK.Text = "CHK"
                        Case 3
                            J1030MK.Text = "CHK"
                            J1031MK.Text = "CHK"
                        Case 4
                            J1040MK.Text = "CHK"
                            J1041MK.Text = "CHK"
                        Case 5
                            J1050MK.Text = "CHK"
                            J1051MK.Text = "CHK"
                        Case 6
                            J1060MK.Text = "CHK"
                            J1061MK.Text = "CHK"
                        Case 7
                            J1070MK.Text = "CHK"
                            J1071MK.Text = "CHK"
                        Case 8
                            J1080MK.Text = "CHK"
                            J1081MK.Text = "CHK"
                        Case 9
                            J1090MK.Text = "CHK"
                            J1091MK.Text = "CHK"

                        Case 10
                            J2010MK.Text = "CHK"
                            J2011MK.Text = "CHK"
                        Case 11
                            J2020MK.Text = "CHK"
                            J2021MK.Text = "CHK"
                        Case 12
                            J2030MK.Text = "CHK"
                            J2031MK.Text = "CHK"
                        Case 13
                            J2040MK.Text = "CHK"
                            J2041MK.Text = "CHK"
                        Case 14
                            J2050MK.Text = "CHK"
                            J2051MK.Text = "CHK"
                        Case 15
                            J2060MK.Text = "CHK"
                            J2061MK.Text = "CHK"
                        Case 16
                            J2070MK.Text = "CHK"
                            J2071MK.Text = "CHK"
                        Case 17
                            J2080MK.Text = "CHK"
                            J2081MK.Text = "CHK"
                        Case 18
                            J2090MK.Text = "CHK"
                            J2091MK.Text = "CHK"

                        Case 19
                            J3010MK.Text = "CHK"
                            J3011MK.Text = "CHK"
                        Case 20
                            J3020MK.Text = "CHK"
                            J3021MK.Text = "CHK"
                        Case 21
                            J3030MK.Text = "CHK"
                            J3031MK.Text = "CHK"
                        Case 22
                            J3040MK.Text = "CHK"
                            J3041MK.Text = "CHK"
                        Case 23
                            J3050MK.Text = "CHK"
                            J3051MK.Text = "CHK"
                        Case 24
                            J3060MK.Text = "CHK"
                            J3061MK.Text = "CHK"
                        Case 25
                            J3070MK.Text = "CHK"
                            J3071MK.Text = "CHK"
                        Case 26
                            J3080MK.Text = "CHK"
                            J3081MK.Text = "CHK"
                        Case 27
                            J3090MK.Text = "CHK"
                            J3091MK.Text = "CHK"

                        Case 28
                            J4010MK.Text = "CHK"
                            J4011MK.Text = "CHK"
                        Case 29
                            J4020MK.Text = "CHK"
                            J4021MK.Text = "CHK"
                        Case 30
                            J4030MK.Text = "CHK"
                            J4031MK.Text = "CHK"
                        Case 31
                            J4040MK.Text = "CHK"
                            J4041MK.Text = "CHK"
                        Case 32
                            J4050MK.Text = "CHK"
                            J4051MK.Text = "CHK"
                        Case 33
                            J4060MK.Text = "CHK"
                            J4061MK.Text = "CHK"
                        Case 34
                            J4070MK.Text = "CHK"
                            J4071MK.Text = "CHK"
                        Case 35
                            J4080MK.Text = "CHK"
                            J4081MK.Text = "CHK"
                        Case 36
                            J4090MK.Text = "CHK"
                            J4091MK.Text = "CHK"
                    End Select
                    ' A warning entry is taken only when the error pass found nothing. Focus
                    ' therefore goes to the first error even if a warning comes earlier: an error
                    ' on 20 and a warning on 3 gives focus 20.
                    If w_focus = 0 Then
                        w_focus = i
                    End If
                End If
            Next

            'フォーカスセット
            If w_focus <> 0 Then
                ' The text box to focus is named from the entry number padded to two digits: entry
                ' 7 gives "J001107", and entry 14 gives "J001114".
                CType(Page.FindControl("J0011" & w_focus.ToString("00")), TextBox).Focus()
            End If

            'エラーリスト表示
            pm.gikbn1 = 2
            ' pm, with gikbn1 set to 2, is put in Session("Param") before the window opens, so it
            ' is in place when JPRINT.aspx runs.
            Session("Param") = pm
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            checkSw = True

        Catch ex As Exception
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            ' Sits in Finally, so clskey is closed whether the checks succeed or fail.
            clskey.Close()
        End Try

        Return checkSw
    End Function
    ''' <summary>
    ''' Builds the load query as one string. It selects the key and J00xx columns from JISY08KF731
    ''' (tb1) and the J0151 and J15xx to J45xx columns from JISY08KF732 (tb2). Each column is
    ''' aliased with its table prefix, which keeps the two UPDCHK columns apart.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim SQLSTR As String = ""

        SQLSTR = "select "

        SQLSTR = SQLSTR & " tb1.DIV as tb1_DIV"
        SQLSTR = SQLSTR & ",tb1.NENDO as tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD as tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.HCD as tb1_HCD"
        SQLSTR = SQLSTR & ",tb1.J0011 as tb1_J0011"
        SQLSTR = SQLSTR & ",tb1.J0012 as tb1_J0012"
        SQLSTR = SQLSTR & ",tb1.J0014 as tb1_J0014"
        SQLSTR = SQLSTR & ",tb1.J0015 as tb1_J0015"
        SQLSTR = SQLSTR & ",tb1.J0016 as tb1_J0016"
        SQLSTR = SQLSTR & ",tb1.J0001 as tb1_J0001"
        SQLSTR = SQLSTR & ",tb1.J0010 as tb1_J0010"
        SQLSTR = SQLSTR & ",tb1.J0013 as tb1_J0013"
        SQLSTR = SQLSTR & ",tb1.J0017 as tb1_J0017"
        SQLSTR = SQLSTR & ",tb1.J0018 as tb1_J0018"
        SQLSTR = SQLSTR & ",tb1.J0019 as tb1_J0019"

        SQLSTR = SQLSTR & ",tb2.J0151 as tb2_J0151"
        SQLSTR = SQLSTR & ",tb2.J1501 as tb2_J1501"
        SQLSTR = SQLSTR & ",tb2.J1502 as tb2_J1502"
        SQLSTR = SQLSTR & ",tb2.J1503 as tb2_J1503"
        SQLSTR = SQLSTR & ",tb2.J1504 as tb2_J1504"
        SQLSTR = SQLSTR & ",tb2.J1505 as tb2_J1505"
        SQLSTR = SQLSTR & ",tb2.J1506 as tb2_J1506"
        SQLSTR = SQLSTR & ",tb2.J1508 as tb2_J1508"
        SQLSTR = SQLSTR & ",tb2.J1509 as tb2_J1509"

        SQLSTR = SQLSTR & ",tb2.J2501 as tb2_J2501"
        SQLSTR = SQLSTR & ",tb2.J2502 as tb2_J2502"
        SQLSTR = SQLSTR & ",tb2.J2503 as tb2_J2503"
        SQLSTR = SQLSTR & ",tb2.J2504 as tb2_J2504"
        SQLSTR = SQLSTR & ",tb2.J2505 as tb2_J2505"
        SQLSTR = SQLSTR & ",tb2.J2506 as tb2_J2506"
        SQLSTR = SQLSTR & ",tb2.J2508 as tb2_J2508"
        SQLSTR = SQLSTR & ",tb2.J2509 as tb2_J2509"

        SQLSTR = SQLSTR & ",tb2.J3501 as tb2_J3501"
        SQLSTR = SQLSTR & ",tb2.J3502 as tb2_J3502"
        SQLSTR = SQLSTR & ",tb2.J3503 as tb2_J3503"
        SQLSTR = SQLSTR & ",tb2.J3504 as tb2_J3504"
        SQLSTR = SQLSTR & ",tb2.J3505 as tb2_J3505"
        SQLSTR = SQLSTR & ",tb2.J3508 as tb2_J3508"
        SQLSTR = SQLSTR & ",tb2.J3509 as tb2_J3509"

        SQLSTR = SQLSTR & ",tb2.J4501 as tb2_J4501"
        SQLSTR = SQLSTR & ",tb2.J4502 as tb2_J4502"
        SQLSTR = SQLSTR & ",tb2.J4503 as tb2_J4503"
        SQLSTR = SQLSTR & ",tb2.J4504 as tb2_J4504"
        SQLSTR = SQLSTR & ",tb2.J4505 as tb2_J4505"
        SQLSTR = SQLSTR & ",tb2.J4508 as tb2_J4508"
        SQLSTR = SQLSTR & ",tb2.J4509 as tb2_J4509"

        ' Both tables' UPDCHK values are read, and tb2_UPDCHK comes back NULL when no tb2 row
        ' matches.
        SQLSTR = SQLSTR & ",tb1.UPDCHK as tb1_UPDCHK"
        SQLSTR = SQLSTR & ",tb2.UPDCHK as tb2_UPDCHK"

        'J070321Fテーブル FROM句
        SQLSTR = SQLSTR & " from JISY08KF731 as tb1"
        ' The left join keeps the tb1 row even when no tb2 row matches on all four key columns;
        ' the tb2 columns then come back NULL.
        SQLSTR = SQLSTR & " left join JISY08KF732 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.KBN =  tb2.KBN"

        ' NENDO and KBN are compared as quoted text, and TCD and HCD as bare numbers. Single
        ' quotes in KBN are doubled so its value stays one literal. Because of the fixed HCD range
        ' of 300 to 887, an HCD such as 900 returns no rows.
        SQLSTR = SQLSTR & "  where " & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                        "  and " & "  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                        "   and " & "  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                        "  and " & "  tb1.HCD between 300 and 887 " & _
                        "  and " & "  tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"

        SQLSTR = SQLSTR & ";"

        Return SQLSTR
    End Function

End Class
