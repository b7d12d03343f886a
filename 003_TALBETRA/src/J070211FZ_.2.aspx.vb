' Loads, checks and saves a screen of sixty numbered rows from JISY08KF721. A left-joined
' JISY08KF722 row supplies totals and a second update-check value, and everything is keyed by
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gskbn1. Sql_Select_Set builds the query, and Data_Set
' runs it and hands each row to Gamen_Set, which fills the controls whose suffix equals the row's
' DIV. The DIV 1 row also loads gupdchk, which is kept in Session("UpdChk") and which Data_Update
' replaces with a fresh stamp around its two updates. Data_Check runs a ClsCheck pass and turns
' the HJERR rows it produces into "ERR" or "CHK" markers for each of the sixty items.
Imports TALBETRA.cm
Imports TALBETRA.cmCHK1
Imports TALBETRA.cmCHK2
Imports TALBETRA.cmERR
Imports TALBETRA.ClsCheck
Imports TALBETRA.ClsConst
Imports TALBETRA.PrintSoumu

Imports System.Reflection
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Reflection.MethodBase

Partial Public Class J070211FZ画
    Inherits System.Web.UI.Page

#Region " 共通処理（呼出元で個別に修正する）  "

#Region " データ取得関係 "

    ''' <summary>
    ''' データ読込処理
    ''' </summary>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean

        ' Opens its own connection and passes every returned row to Gamen_Set in order. On failure
        ' the message is shown and False is returned.
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Filled once from Sql_Select_Set before any connection is opened. The overload that runs
        ' on a caller's connection builds its statement the same way.
        Dim sql As String = ""
        ' A fresh OdbcDbIf owned by this call. It is connected and disconnected here, unlike the
        ' overload, which borrows the caller's instance and leaves it open.
        Dim db As New OdbcDbIf
        ' Stays False unless every step in the Try finishes, so any exception ends in the message
        ' box followed by a False return.
        Dim bln As Boolean = False
        ' Set only after Connect returns and cleared right after the normal Disconnect, so the
        ' catch disconnects only while a connection is still open.
        Dim bConnect As Boolean = False

        ' Built outside the Try. If building the text throws, no message box is shown and the
        ' exception goes straight to the caller instead of becoming a False return.
        sql = Sql_Select_Set()

        Try

            ' If Connect throws, bConnect is still False and dbReader is still Nothing, so the
            ' catch does no cleanup and only reports the message.
            db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            bConnect = True
            ' The reader is consumed directly and rows are not buffered, so each row reaches the
            ' screen as soon as it is read.
            dbReader = db.ExecuteSql2(sql, -1)
            ' No rows is not a failure: the screen keeps its current values and True is still
            ' returned.
            If dbReader.HasRows = True Then
                ' Each Read moves to the next joined row. If two rows carried the same DIV, the
                ' later one would overwrite the controls filled by the earlier one, because
                ' Gamen_Set chooses controls only by DIV.
                While dbReader.Read()
                    Call Gamen_Set(dbReader) '画面展開処理（T2）
                End While
            End If
            ' The reader has been read to its end by this point. Disconnect runs first and the
            ' reader is disposed after it.
            db.Disconnect()
            ' Cleared here so that a throw from the following Dispose does not make the catch call
            ' Disconnect a second time.
            bConnect = False
            dbReader.Dispose()
            ' Reached only when connect, query, every Gamen_Set call, disconnect and dispose have
            ' all returned normally.
            bln = True

        Catch ex As System.Exception
            ' Controls already filled by Gamen_Set before the failure keep their new text. Nothing
            ' here restores the earlier screen, so a partly loaded screen can remain after a
            ' failure.
            If dbReader IsNot Nothing Then dbReader.Dispose()
            If bConnect Then db.Disconnect()
            ' Reports the failure under this method's name. The method then returns False rather
            ' than rethrowing, so callers must test the result.
            JMsgBox("Data_Set", ex.Message)
        End Try

        ' True after a complete read, including the case where no row matched. False only when the
        ' catch ran.
        Return bln

    End Function

    ''' <summary>
    ''' データ読込処理
    ''' </summary>＜オーバーロード用＞
    ''' <param name="db">データベースクラス</param>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        ' Stays Nothing if ExecuteSql2 throws, which is why the catch tests it before disposing.
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        ' Only ever returned as True: the Try sets it on success and the catch always rethrows.
        Dim bln As Boolean = False
        ' Taken at entry through reflection so the log line names this method. Both Data_Set
        ' overloads therefore log under the same name.
        Dim thisMethod As String = MethodBase.GetCurrentMethod().Name

        ' Called outside the Try, so a failure while building the statement is not logged here and
        ' reaches the caller unchanged.
        sql = Sql_Select_Set()

        Try

            ' Runs on the caller's connection and leaves it open. It returns True or throws.
            ' Failures are logged with client address, browser, user and method name, then
            ' rethrown.
            dbReader = db.ExecuteSql2(sql, -1)
            ' As in the other overload, a query with no rows leaves every control untouched and
            ' still counts as success.
            If dbReader.HasRows = True Then
                While dbReader.Read()
                    Call Gamen_Set(dbReader) '画面展開処理（T2）
                End While
            End If
            ' Only the reader is released. The connection, and any transaction the caller opened
            ' on it, stay with the caller.
            dbReader.Dispose()
            bln = True

        Catch ex As System.Exception
            ' Released before logging, so the reader is closed before the exception travels back
            ' up.
            If dbReader IsNot Nothing Then dbReader.Dispose()

            ' Client details are read only on the failure path, from the current HTTP request.
            Dim userHostAddress = HttpContext.Current.Request.UserHostAddress
            ' Browser name and version are joined with no separator, so a browser named "X" with
            ' version "2.0" is logged as "X2.0".
            Dim userAgent = Me.Request.Browser.Browser + Me.Request.Browser.Version
            ' The log line records client address, browser name and version, user, screen and
            ' method name, then the exception's source and message.
            LogWrite(String.Format(ErrorLogMessageFormat, userHostAddress, userAgent, guserid, "J070211FZ画", thisMethod, ex.Source, ex.Message))
            ' Rethrowing hands the decision to the caller, which may be holding a transaction it
            ' needs to roll back. This overload therefore never shows a message box itself.
            Throw ex

        End Try

        ' Reached only on success, so the value returned here is always True.
        Return bln

    End Function

    ''' <summary>
    ''' データ更新
    ''' </summary>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Private Function Data_Update() As Boolean

        ' Stamps a new update check value, then runs both updates in one transaction on its own
        ' connection. Returns False after rollback when either update affects no rows or any step
        ' fails.
        Dim sql As String = ""
        ' A new connection is opened for the save. Nothing from the connection Data_Set used to
        ' load the screen is reused.
        Dim db As New OdbcDbIf
        ' Tells the catch that rollback and disconnect are needed. It is not lowered after the
        ' commit, so a throw from any later line in the Try also passes through the rollback path.
        Dim bﾄﾗﾝｻﾞｸｼｮﾝ As Boolean = False
        ' Becomes True only after the commit, the disconnect and the refresh of gupdchk and the
        ' session have all completed.
        Dim bln As Boolean = False

        '更新チェック用変数設定
        Dim nowDateTime As DateTime = DateTime.Now
        ' The format gives 19 characters and the millisecond is appended padded to three
        ' digits. The Substring therefore never runs short, and it keeps only the first
        ' digit of the millisecond, the tenths: 7 ms and 45 ms end in "0", and 700 ms ends in "7".
        gupdchk(0) = nowDateTime.ToString("yyyy/MM/dd HH:mm:ss") & nowDateTime.Millisecond.ToString("000")
        ' Because everything after the tenths digit is dropped, two saves made within the same
        ' tenth of a second produce equal stamps.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            ' Uses the same connection arguments as Data_Set.
            db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            ' The flag is raised before BeginTransaction, so a failure inside BeginTransaction
            ' still goes through rollback and disconnect. A failure in Connect skips both.
            bﾄﾗﾝｻﾞｸｼｮﾝ = True
            ' Everything from here to CommitTransaction can be undone by the rollback in the
            ' catch.
            db.BeginTransaction()

            ' Built only after gupdchk(0) holds the new stamp, so any use of gupdchk(0) while
            ' building the statement sees this save's value.
            sql = Sql_Update_Set_01()
            ' An update that touches zero rows is treated as another user having already processed
            ' the record. The exception sends control to the rollback below.
            If db.ExecuteSql5(sql, -1) = 0 Then
                ' This message tells the user that another user has processed the data and asks
                ' them to return to the menu. JMsgBox shows it after the rollback.
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' If this second update matches no rows, throwing here also undoes the first update,
            ' since both ran in the same transaction.
            sql = Sql_Update_Set_02()
            ' Same zero-row test as the first update: the count returned by ExecuteSql5 is
            ' compared with zero.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' gupdchk(1), gupdchk(2) and Session("UpdChk") are refreshed only after this commit.
            ' On any failure, gupdchk(0) already holds the new stamp while the other two and the
            ' session keep the previous ones.
            db.CommitTransaction()
            ' Disconnect follows the commit. gupdchk(1), gupdchk(2) and the session are touched
            ' only after both calls have returned.
            db.Disconnect()

            '更新チェック用変数設定
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' Stored under the same session key that Gamen_Set writes when the screen is loaded,
            ' so later requests read this save's stamp.
            Session("UpdChk") = gupdchk

            ' True here means both updates matched rows and were committed together.
            bln = True

        Catch ex As System.Exception
            If bﾄﾗﾝｻﾞｸｼｮﾝ Then
                ' Rollback runs before Disconnect. Both are skipped when the connection was never
                ' opened.
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' The user sees either the other-user message or the message of whatever step failed,
            ' and the method then returns False.
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        ' True only after a committed save. Every failure has already been shown to the user by
        ' this point.
        Return bln

    End Function

    ''' <summary>
    ''' データ更新
    ''' </summary>＜オーバーロード用＞
    ''' <param name="db">データベースクラス</param>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim sql As String = ""
        ' Only ever returned as True, because every failure path rethrows.
        Dim bln As Boolean = False
        ' Captured at entry so the log line names this method.
        Dim thisMethod As String = MethodBase.GetCurrentMethod().Name

        '更新チェック用変数設定
        Dim nowDateTime As DateTime = DateTime.Now
        ' The stamp is built as in the other overload: 19 characters of date and time followed by
        ' the tenths digit of the millisecond.
        gupdchk(0) = nowDateTime.ToString("yyyy/MM/dd HH:mm:ss") & nowDateTime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' This overload neither connects nor opens a transaction; the caller owns both. Failures
        ' are logged and rethrown so the caller can roll back, so the method returns True or
        ' throws and never returns False.
        Try

            ' The first update runs on the caller's connection. If the caller has a transaction
            ' open, the rethrow below lets the caller undo this update.
            sql = Sql_Update_Set_01()
            ' Zero affected rows is reported with the same other-user message as in the other
            ' overload, and it reaches the caller as an exception.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 60 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08KF721 Where NENDO = ? And TCD = ? And HCD = ? And KBN = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gskbn1, gupdchk(0)).Rows.Count = 0 Then
                ' The stamp query's five ? markers take gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                ' gskbn1 and gupdchk(0), in that order, left to right. No returned row means the
                ' DIV 1 row does not hold this save's stamp.
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The second update runs only after both the first update and the stamp check have
            ' passed.
            sql = Sql_Update_Set_02()
            ' A zero count here throws after the first update has already run, so undoing that
            ' update falls to the caller's transaction.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新チェック用変数設定
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' The session now matches the stamp written by this save, the same as in the other
            ' overload.
            Session("UpdChk") = gupdchk

            bln = True

        Catch ex As System.Exception

            ' Failure path: collect client details, log them, then rethrow so the caller can roll
            ' back.
            Dim userHostAddress = HttpContext.Current.Request.UserHostAddress
            Dim userAgent = Me.Request.Browser.Browser + Me.Request.Browser.Version
            LogWrite(String.Format(ErrorLogMessageFormat, userHostAddress, userAgent, guserid, "J070211FZ画", thisMethod, ex.Source, ex.Message))
            ' Rethrown without any cleanup, because this method opened nothing of its own.
            Throw ex

        End Try

        Return bln

    End Function


#End Region

#Region " 個別・その他処理  "

    ''' <summary>
    ''' Runs the form check, marks each of the sixty items "ERR" or "CHK" from what HJERR holds,
    ''' moves focus to the first flagged item and opens the error list. Returns False only when a
    ''' step throws.
    ''' </summary>
    Private Function Data_Check() As Boolean

        ' Set True only at the end of the Try. If any step throws, the catch shows the message and
        ' False is returned.
        Dim bln As Boolean = False
        ' A single checker instance serves the whole run: key values, HJERR cleanup, the check
        ' itself and every lookup.
        Dim ck As New ClsCheck
        ' Base date for both lookup passes, assigned from gﾈﾝﾄﾞ before each pass.
        Dim wFROM As Date
        ' Date for the current item, recomputed from wFROM on every iteration rather than stepped
        ' forward from the previous item.
        Dim wTOYM As Date

        ' Open is outside the Try, so if it throws, the Finally's Close is not reached and the
        ' exception goes to the caller. The key values below must be copied onto the checker
        ' before J070211FCHK runs.
        ck.Open()
        ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ' gdiv is copied along with the four key values, so the checker sees the same selection as
        ' this screen.
        ck.gdiv = gdiv

        ' All 120 markers are cleared first so that items passing this time do not keep an "ERR"
        ' or "CHK" from an earlier check.
        Try

            '初期化
            J1010MK.Text = ""
            ' The J1 markers belong to items 1 to 15. J1010MK to J1150MK are the first markers,
            ' and the middle two digits give the item's position in its group.
            J1020MK.Text = ""
            J1030MK.Text = ""
            J1040MK.Text = ""
            J1050MK.Text = ""
            J1060MK.Text = ""
            J1070MK.Text = ""
            J1080MK.Text = ""
            J1090MK.Text = ""
            J1100MK.Text = ""
            J1110MK.Text = ""
            J1120MK.Text = ""
            J1130MK.Text = ""
            J1140MK.Text = ""
            J1150MK.Text = ""
            ' Second markers end in 1 where the first markers end in 0: J1011MK pairs with J1010MK
            ' for item 1, and J1151MK pairs with J1150MK for item 15.
            J1011MK.Text = ""
            J1021MK.Text = ""
            J1031MK.Text = ""
            J1041MK.Text = ""
            J1051MK.Text = ""
            J1061MK.Text = ""
            J1071MK.Text = ""
            J1081MK.Text = ""
            J1091MK.Text = ""
            J1101MK.Text = ""
            J1111MK.Text = ""
            J1121MK.Text = ""
            J1131MK.Text = ""
            J1141MK.Text = ""
            J1151MK.Text = ""
            ' The J2 markers cover items 16 to 30, J3 covers items 31 to 45 and J4 covers items 46
            ' to 60, fifteen items per group.
            J2010MK.Text = ""
            J2020MK.Text = ""
            J2030MK.Text = ""
            J2040MK.Text = ""
            J2050MK.Text = ""
            J2060MK.Text = ""
            J2070MK.Text = ""
            J2080MK.Text = ""
            J2090MK.Text = ""
            J2100MK.Text = ""
            J2110MK.Text = ""
            J2120MK.Text = ""
            J2130MK.Text = ""
            J2140MK.Text = ""
            J2150MK.Text = ""
            ' Second markers of the J2 group, items 16 to 30.
            J2011MK.Text = ""
            J2021MK.Text = ""
            J2031MK.Text = ""
            J2041MK.Text = ""
            J2051MK.Text = ""
            J2061MK.Text = ""
            J2071MK.Text = ""
            J2081MK.Text = ""
            J2091MK.Text = ""
            J2101MK.Text = ""
            J2111MK.Text = ""
            J2121MK.Text = ""
            J2131MK.Text = ""
            J2141MK.Text = ""
            J2151MK.Text = ""
            ' The J3 group starts here with J3010MK for item 31 and runs to J3150MK for item 45.
            J3010MK.Text = ""
            J3020MK.Text = ""
            J3030MK.Text = ""
            J3040MK.Text = ""
            J3050MK.Text = ""
            J3060MK.Text = ""
            J3070MK.Text = ""
            J3080MK.Text = ""
            J3090MK.Text = ""
            J3100MK.Text = ""
            J3110MK.Text = ""
            J3120MK.Text = ""
            J3130MK.Text = ""
            J3140MK.Text = ""
            J3150MK.Text = ""
            ' Second markers of the J3 group, items 31 to 45.
            J3011MK.Text = ""
            J3021MK.Text = ""
            J3031MK.Text = ""
            J3041MK.Text = ""
            J3051MK.Text = ""
            J3061MK.Text = ""
            J3071MK.Text = ""
            J3081MK.Text = ""
            J3091MK.Text = ""
            J3101MK.Text = ""
            J3111MK.Text = ""
            J3121MK.Text = ""
            J3131MK.Text = ""
            J3141MK.Text = ""
            J3151MK.Text = ""
            ' The J4 group starts here with J4010MK for item 46 and ends at J4150MK for item 60.
            J4010MK.Text = ""
            J4020MK.Text = ""
            J4030MK.Text = ""
            J4040MK.Text = ""
            J4050MK.Text = ""
            J4060MK.Text = ""
            J4070MK.Text = ""
            J4080MK.Text = ""
            J4090MK.Text = ""
            J4100MK.Text = ""
            J4110MK.Text = ""
            J4120MK.Text = ""
            J4130MK.Text = ""
            J4140MK.Text = ""
            J4150MK.Text = ""
            ' Second markers of the J4 group. Once J4151MK is cleared, all 120 markers are empty
            ' before the checker runs.
            J4011MK.Text = ""
            J4021MK.Text = ""
            J4031MK.Text = ""
            J4041MK.Text = ""
            J4051MK.Text = ""
            J4061MK.Text = ""
            J4071MK.Text = ""
            J4081MK.Text = ""
            J4091MK.Text = ""
            J4101MK.Text = ""
            J4111MK.Text = ""
            J4121MK.Text = ""
            J4131MK.Text = ""
            J4141MK.Text = ""
            J4151MK.Text = ""

            ' Number of the item that will receive focus. 0 means none, and it cannot clash with a
            ' real item because items run from 1 to 60.
            Dim getfocus As Integer = 0
            ' Declared with upper bound 60, so it has 61 entries. Index 0 is never used, entries 1
            ' to 60 match the item numbers, and all start False.
            Dim errItem(60) As Boolean

            ' Earlier results in HJERR and HJERRW are deleted before the check runs, so the
            ' lookups below see only rows produced in this run.
            ck.HJERR削()
            ' HJERRW is cleared together with HJERR on the same checker, before J070211FCHK runs.
            ck.HJERRW削()

            ' gskbn1 is the same KBN value that Sql_Select_Set and the stamp check in the
            ' Data_Update overload filter on.
            ck.J070211FCHK(0, gskbn1)

            ' Called after J070211FCHK and before the lookups that read HJERR; keep this order.
            ck.HJERR作(1) '1=正誤"X"
            ' Each of the sixty items is keyed in HJERR by a date: item i is looked up under TUKI
            ' equal to gﾈﾝﾄﾞ plus i days. Item 1 is the day after gﾈﾝﾄﾞ and item 60 is sixty days
            ' after it. The filter compares TUKI with the date's default string form under the
            ' current culture.
            wFROM = gﾈﾝﾄﾞ
            ' Both passes always walk all sixty items and query once per item, so one check issues
            ' 120 Exist lookups.
            For i As Integer = 1 To 60
                ' Worked example: for i = 3 the lookup date is gﾈﾝﾄﾞ plus three days. DateAdd with
                ' "d" adds whole days and crosses month and year ends on its own.
                wTOYM = DateAdd("d", 1 * i, wFROM)
                ' The '×' condition selects error rows. Only a True result from Exist marks the
                ' item; otherwise its markers stay as cleared above.
                If ck.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & wTOYM & "'") Then '条件の書き方は処理に合わせる
                    ' Rule behind the cases: for item i, group g = (i - 1) \ 15 + 1 and position p
                    ' = (i - 1) Mod 15 + 1 select markers named J, g, p as two digits, then 0MK or
                    ' 1MK. Item 47 gives g = 4 and p = 2, so J4020MK and J4021MK.
                    Select Case i
                        Case 1
                            ' Both markers of an item always receive the same text.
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
                            ' Item 10 uses position 10 of the J1 group, so its markers are J1100MK
                            ' and J1101MK.
                            J1100MK.Text = "ERR"
                            J1101MK.Text = "ERR"
                        Case 11
                            J1110MK.Text = "ERR"
                            J1111MK.Text = "ERR"
                        Case 12
                            J1120MK.Text = "ERR"
                            J1121MK.Text = "ERR"
                        Case 13
                            J1130MK.Text = "ERR"
                            J1131MK.Text = "ERR"
                        Case 14
                            J1140MK.Text = "ERR"
                            J1141MK.Text = "ERR"
                        Case 15
                            J1150MK.Text = "ERR"
                            J1151MK.Text = "ERR"
                        Case 16
                            ' Item 16 opens the J2 group at position 01.
                            J2010MK.Text = "ERR"
                            J2011MK.Text = "ERR"
                        Case 17
                            J2020MK.Text = "ERR"
                            J2021MK.Text = "ERR"
                        Case 18
                            J2030MK.Text = "ERR"
                            J2031MK.Text = "ERR"
                        Case 19
                            J2040MK.Text = "ERR"
                            J2041MK.Text = "ERR"
                        Case 20
                            J2050MK.Text = "ERR"
                            J2051MK.Text = "ERR"
                        Case 21
                            J2060MK.Text = "ERR"
                            J2061MK.Text = "ERR"
                        Case 22
                            J2070MK.Text = "ERR"
                            J2071MK.Text = "ERR"
                        Case 23
                            J2080MK.Text = "ERR"
                            J2081MK.Text = "ERR"
                        Case 24
                            J2090MK.Text = "ERR"
                            J2091MK.Text = "ERR"
                        Case 25
                            ' Item 25 is position 10 of the J2 group.
                            J2100MK.Text = "ERR"
                            J2101MK.Text = "ERR"
                        Case 26
                            J2110MK.Text = "ERR"
                            J2111MK.Text = "ERR"
                        Case 27
                            J2120MK.Text = "ERR"
                            J2121MK.Text = "ERR"
                        Case 28
                            J2130MK.Text = "ERR"
                            J2131MK.Text = "ERR"
                        Case 29
                            J2140MK.Text = "ERR"
                            J2141MK.Text = "ERR"
                        Case 30
                            J2150MK.Text = "ERR"
                            J2151MK.Text = "ERR"
                        Case 31
                            ' Item 31 opens the J3 group.
                            J3010MK.Text = "ERR"
                            J3011MK.Text = "ERR"
                        Case 32
                            J3020MK.Text = "ERR"
                            J3021MK.Text = "ERR"
                        Case 33
                            J3030MK.Text = "ERR"
                            J3031MK.Text = "ERR"
                        Case 34
                            J3040MK.Text = "ERR"
                            J3041MK.Text = "ERR"
                        Case 35
                            J3050MK.Text = "ERR"
                            J3051MK.Text = "ERR"
                        Case 36
                            J3060MK.Text = "ERR"
                            J3061MK.Text = "ERR"
                        Case 37
                            J3070MK.Text = "ERR"
                            J3071MK.Text = "ERR"
                        Case 38
                            J3080MK.Text = "ERR"
                            J3081MK.Text = "ERR"
                        Case 39
                            J3090MK.Text = "ERR"
                            J3091MK.Text = "ERR"
                        Case 40
                            ' Item 40 is position 10 of the J3 group.
                            J3100MK.Text = "ERR"
                            J3101MK.Text = "ERR"
                        Case 41
                            J3110MK.Text = "ERR"
                            J3111MK.Text = "ERR"
                        Case 42
                            J3120MK.Text = "ERR"
                            J3121MK.Text = "ERR"
                        Case 43
                            J3130MK.Text = "ERR"
                            J3131MK.Text = "ERR"
                        Case 44
                            J3140MK.Text = "ERR"
                            J3141MK.Text = "ERR"
                        Case 45
                            J3150MK.Text = "ERR"
                            J3151MK.Text = "ERR"
                        Case 46
                            ' Item 46 opens the J4 group. Item 60, further down, closes it at
                            ' position 15.
                            J4010MK.Text = "ERR"
                            J4011MK.Text = "ERR"
                        Case 47
                            J4020MK.Text = "ERR"
                            J4021MK.Text = "ERR"
                        Case 48
                            J4030MK.Text = "ERR"
                            J4031MK.Text = "ERR"
                        Case 49
                            J4040MK.Text = "ERR"
                            J4041MK.Text = "ERR"
                        Case 50
                            J4050MK.Text = "ERR"
                            J4051MK.Text = "ERR"
                        Case 51
                            J4060MK.Text = "ERR"
                            J4061MK.Text = "ERR"
                        Case 52
                            J4070MK.Text = "ERR"
                            J4071MK.Text = "ERR"
                        Case 53
                            J4080MK.Text = "ERR"
                            J4081MK.Text = "ERR"
                        Case 54
                            J4090MK.Text = "ERR"
                            J4091MK.Text = "ERR"
                        Case 55
                            ' Item 55 is position 10 of the J4 group.
                            J4100MK.Text = "ERR"
                            J4101MK.Text = "ERR"
                        Case 56
                            J4110MK.Text = "ERR"
                            J4111MK.Text = "ERR"
                        Case 57
                            J4120MK.Text = "ERR"
                            J4121MK.Text = "ERR"
                        Case 58
                            J4130MK.Text = "ERR"
                            J4131MK.Text = "ERR"
                        Case 59
                            J4140MK.Text = "ERR"
                            J4141MK.Text = "ERR"
                        Case 60
                            ' Last case. An item number outside 1 to 60 would match no case, but
                            ' the loop bounds never produce one.
                            J4150MK.Text = "ERR"
                            J4151MK.Text = "ERR"
                    End Select
                    'フォーカス設定（最初のエラーの入力項目１を対象）
                    If getfocus = 0 Then
                        ' The error pass sets getfocus to the lowest item with an error. The
                        ' warning pass only fills it when no error was found, so an error on item
                        ' 40 takes focus ahead of a warning on item 3.
                        getfocus = i
                    End If
                    ' Recording the error here is what lets the warning pass skip this item.
                    errItem(i) = True

                End If
            Next

            ' Reset to the same base date. The first loop never changes wFROM, so both passes look
            ' up identical dates for each item.
            wFROM = gﾈﾝﾄﾞ
            ' Second pass over the same sixty items, this time looking for '△' rows.
            For i As Integer = 1 To 60
                ' Same date the error pass used for item i.
                wTOYM = DateAdd("d", 1 * i, wFROM)
                ' This warning pass runs after the error pass and writes into the same markers. An
                ' item already marked "ERR" is skipped, so an item with both a '×' row and a '△'
                ' row keeps showing "ERR".
                If Not errItem(i) AndAlso ck.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & wTOYM & "'") Then '条件の書き方は処理に合わせる
                    ' Same item-to-marker mapping as the error pass, writing "CHK" instead of
                    ' "ERR".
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
                            J1100MK.Text = "CHK"
                            J1101MK.Text = "CHK"
                        Case 11
                            J1110MK.Text = "CHK"
                            J1111MK.Text = "CHK"
                        Case 12
                            J1120MK.Text = "CHK"
                            J1121MK.Text = "CHK"
                        Case 13
                            J1130MK.Text = "CHK"
                            J1131MK.Text = "CHK"
                        Case 14
                            J1140MK.Text = "CHK"
                            J1141MK.Text = "CHK"
                        Case 15
                            J1150MK.Text = "CHK"
                            J1151MK.Text = "CHK"
                        Case 16
                            ' Item 16 again opens the J2 group.
                            J2010MK.Text = "CHK"
                            J2011MK.Text = "CHK"
                        Case 17
                            J2020MK.Text = "CHK"
                            J2021MK.Text = "CHK"
                        Case 18
                            J2030MK.Text = "CHK"
                            J2031MK.Text = "CHK"
                        Case 19
                            J2040MK.Text = "CHK"
                            J2041MK.Text = "CHK"
                        Case 20
                            J2050MK.Text = "CHK"
                            J2051MK.Text = "CHK"
                        Case 21
                            J2060MK.Text = "CHK"
                            J2061MK.Text = "CHK"
                        Case 22
                            J2070MK.Text = "CHK"
                            J2071MK.Text = "CHK"
                        Case 23
                            J2080MK.Text = "CHK"
                            J2081MK.Text = "CHK"
                        Case 24
                            J2090MK.Text = "CHK"
                            J2091MK.Text = "CHK"
                        Case 25
                            J2100MK.Text = "CHK"
                            J2101MK.Text = "CHK"
                        Case 26
                            J2110MK.Text = "CHK"
                            J2111MK.Text = "CHK"
                        Case 27
                            J2120MK.Text = "CHK"
                            J2121MK.Text = "CHK"
                        Case 28
                            J2130MK.Text = "CHK"
                            J2131MK.Text = "CHK"
                        Case 29
                            J2140MK.Text = "CHK"
                            J2141MK.Text = "CHK"
                        Case 30
                            J2150MK.Text = "CHK"
                            J2151MK.Text = "CHK"
                        Case 31
                            ' Item 31 again opens the J3 group.
                            J3010MK.Text = "CHK"
                            J3011MK.Text = "CHK"
                        Case 32
                            J3020MK.Text = "CHK"
                            J3021MK.Text = "CHK"
                        Case 33
                            J3030MK.Text = "CHK"
                            J3031MK.Text = "CHK"
                        Case 34
                            J3040MK.Text = "CHK"
                            J3041MK.Text = "CHK"
                        Case 35
                            J3050MK.Text = "CHK"
                            J3051MK.Text = "CHK"
                        Case 36
                            J3060MK.Text = "CHK"
                            J3061MK.Text = "CHK"
                        Case 37
                            J3070MK.Text = "CHK"
                            J3071MK.Text = "CHK"
                        Case 38
                            J3080MK.Text = "CHK"
                            J3081MK.Text = "CHK"
                        Case 39
                            J3090MK.Text = "CHK"
                            J3091MK.Text = "CHK"
                        Case 40
                            J3100MK.Text = "CHK"
                            J3101MK.Text = "CHK"
                        Case 41
                            J3110MK.Text = "CHK"
                            J3111MK.Text = "CHK"
                        Case 42
                            J3120MK.Text = "CHK"
                            J3121MK.Text = "CHK"
                        Case 43
                            J3130MK.Text = "CHK"
                            J3131MK.Text = "CHK"
                        Case 44
                            J3140MK.Text = "CHK"
                            J3141MK.Text = "CHK"
                        Case 45
                            J3150MK.Text = "CHK"
                            J3151MK.Text = "CHK"
                        Case 46
                            ' Item 46 again opens the J4 group.
                            J4010MK.Text = "CHK"
                            J4011MK.Text = "CHK"
                        Case 47
                            J4020MK.Text = "CHK"
                            J4021MK.Text = "CHK"
                        Case 48
                            J4030MK.Text = "CHK"
                            J4031MK.Text = "CHK"
                        Case 49
                            J4040MK.Text = "CHK"
                            J4041MK.Text = "CHK"
                        Case 50
                            J4050MK.Text = "CHK"
                            J4051MK.Text = "CHK"
                        Case 51
                            J4060MK.Text = "CHK"
                            J4061MK.Text = "CHK"
                        Case 52
                            J4070MK.Text = "CHK"
                            J4071MK.Text = "CHK"
                        Case 53
                            J4080MK.Text = "CHK"
                            J4081MK.Text = "CHK"
                        Case 54
                            J4090MK.Text = "CHK"
                            J4091MK.Text = "CHK"
                        Case 55
                            J4100MK.Text = "CHK"
                            J4101MK.Text = "CHK"
                        Case 56
                            J4110MK.Text = "CHK"
                            J4111MK.Text = "CHK"
                        Case 57
                            J4120MK.Text = "CHK"
                            J4121MK.Text = "CHK"
                        Case 58
                            J4130MK.Text = "CHK"
                            J4131MK.Text = "CHK"
                        Case 59
                            J4140MK.Text = "CHK"
                            J4141MK.Text = "CHK"
                        Case 60
                            ' Item 60, the last box of the J4 group.
                            J4150MK.Text = "CHK"
                            J4151MK.Text = "CHK"
                    End Select
                    'フォーカス設定（最初のエラーの入力項目１を対象）
                    If getfocus = 0 Then
                        ' Only reached when the error pass flagged nothing, so focus goes to a
                        ' warning item only when no item has an error.
                        getfocus = i
                    End If
                End If
            Next

            'フォーカス設定
            If getfocus <> 0 Then
                ' The box ID is "J0011" plus the item number padded to two digits: item 7 gives
                ' "J001107" and item 60 gives "J001160". If no control has that ID, the cast
                ' yields Nothing and Focus throws. The catch then shows the message, the print
                ' window is not opened, and False is returned.
                CType(Page.FindControl("J0011" & getfocus.ToString("00")), WebControls.TextBox).Focus()
            End If

            '印刷パラメータ設定 
            pm.gikbn1 = 2
            ' The print parameters are put in session before the window is opened.
            Session("Param") = pm
            ' The error list window opens after every check that finishes, even when no item was
            ' flagged.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' True means the check ran, not that the data passed; a run that flags items still
            ' returns True.
            bln = True

        Catch ex As System.Exception
            ' Any failure, including a missing focus box or a checker step that throws, is
            ' reported here, and the method returns False without opening the print window.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs after both success and the catch, so once Open has returned the checker is
            ' always closed.
            ck.Close()
        End Try

        ' False only when the catch ran, as explained above.
        Return bln

    End Function

#End Region

#Region " SQL "

    ''' <summary>
    ''' データ読込用SQL文作成
    ''' </summary>
    ''' <returns>SQL文</returns>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String

        ' The statement is built by plain concatenation, one column per line, for easy comparison
        ' with the reads in Gamen_Set.
        Dim sql As String = ""

        ' Every column gets an alias with its table prefix. Gamen_Set reads the row only by these
        ' aliases, so a renamed alias here must be renamed there too, or the read by name fails.
        sql = "select "
        ' tb1.DIV selects which row of screen controls Gamen_Set fills, from 1 to 60.
        sql = sql & " tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        ' The J00nn columns are read for every DIV row. J0001 and J0010 are shown as raw text, and
        ' the rest are formatted as numbers.
        sql = sql & ",tb1.J0011 as tb1_J0011"
        sql = sql & ",tb1.J0012 as tb1_J0012"
        sql = sql & ",tb1.J0014 as tb1_J0014"
        sql = sql & ",tb1.J0015 as tb1_J0015"
        sql = sql & ",tb1.J0016 as tb1_J0016"
        sql = sql & ",tb1.J0001 as tb1_J0001"
        sql = sql & ",tb1.J0010 as tb1_J0010"
        sql = sql & ",tb1.J0013 as tb1_J0013"
        sql = sql & ",tb1.J0017 as tb1_J0017"
        sql = sql & ",tb1.J0018 as tb1_J0018"
        sql = sql & ",tb1.J0019 as tb1_J0019"
        ' The tb2 columns feed the totals area, which is shown only from the DIV 1 row. The join
        ' condition has no DIV, so every tb1 row of a key is paired with the same tb2 data.
        sql = sql & ",tb2.J0151 as tb2_J0151"
        ' The J1 totals are 1501 to 1506, then 1508 and 1509, with no 1507.
        sql = sql & ",tb2.J1501 as tb2_J1501"
        sql = sql & ",tb2.J1502 as tb2_J1502"
        sql = sql & ",tb2.J1503 as tb2_J1503"
        sql = sql & ",tb2.J1504 as tb2_J1504"
        sql = sql & ",tb2.J1505 as tb2_J1505"
        sql = sql & ",tb2.J1506 as tb2_J1506"
        sql = sql & ",tb2.J1508 as tb2_J1508"
        sql = sql & ",tb2.J1509 as tb2_J1509"
        ' The J2 totals follow the same pattern: 2501 to 2506, then 2508 and 2509.
        sql = sql & ",tb2.J2501 as tb2_J2501"
        sql = sql & ",tb2.J2502 as tb2_J2502"
        sql = sql & ",tb2.J2503 as tb2_J2503"
        sql = sql & ",tb2.J2504 as tb2_J2504"
        sql = sql & ",tb2.J2505 as tb2_J2505"
        sql = sql & ",tb2.J2506 as tb2_J2506"
        sql = sql & ",tb2.J2508 as tb2_J2508"
        sql = sql & ",tb2.J2509 as tb2_J2509"
        ' The J3 and J4 totals also leave out 3506 and 4506, so those two groups have seven
        ' columns while J1 and J2 have eight.
        sql = sql & ",tb2.J3501 as tb2_J3501"
        sql = sql & ",tb2.J3502 as tb2_J3502"
        sql = sql & ",tb2.J3503 as tb2_J3503"
        sql = sql & ",tb2.J3504 as tb2_J3504"
        sql = sql & ",tb2.J3505 as tb2_J3505"
        sql = sql & ",tb2.J3508 as tb2_J3508"
        sql = sql & ",tb2.J3509 as tb2_J3509"
        sql = sql & ",tb2.J4501 as tb2_J4501"
        sql = sql & ",tb2.J4502 as tb2_J4502"
        sql = sql & ",tb2.J4503 as tb2_J4503"
        sql = sql & ",tb2.J4504 as tb2_J4504"
        sql = sql & ",tb2.J4505 as tb2_J4505"
        sql = sql & ",tb2.J4508 as tb2_J4508"
        sql = sql & ",tb2.J4509 as tb2_J4509"
        ' tb1_UPDCHK and tb2_UPDCHK are read into gupdchk(1) and gupdchk(2), but only from the DIV
        ' 1 row.
        sql = sql & ",tb1.UPDCHK as tb1_UPDCHK"
        sql = sql & ",tb2.UPDCHK as tb2_UPDCHK"
        ' tb1 drives the result: one output row for each tb1 row that meets the conditions below.
        sql = sql & " from JISY08KF721 as tb1"
        ' The left join keeps the tb1 row when tb2 has no match, and every tb2 column then comes
        ' back as DBNull. Columns carry tb1_ and tb2_ aliases so the two UPDCHK columns stay
        ' apart.
        sql = sql & " left join JISY08KF722 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.KBN =  tb2.KBN"
        ' The HCD range is added on top of the equality, so an insurer number outside 300 to 887
        ' returns no rows, and Data_Set then loads nothing but still succeeds.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" &
                    "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
                    "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
                    "  and   tb1.HCD between 300 and 887" &
                    "   and   tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"
        ' Only the KBN value goes through Replace, which doubles single quotes: a value a'b is
        ' written into the text as 'a''b'. A trailing semicolon ends the single statement.
        sql = sql & ";"

        ' Returns the complete statement text. Data_Set and its overload both execute it with
        ' ExecuteSql2.
        Return sql

    End Function

#End Region

#End Region


    ''' <summary>
    ''' 画面設定処理（1行分：tb1_DIV の行を画面の行に、DIV 1 の行のときは tb2 の合計欄と更新チェック値も）
    ''' </summary>
    ''' <param name="Rd">データリーダー</param>
    ''' <returns>True:Sucsess　False:Err</returns>
    Private Function Gamen_Set(ByVal Rd As Odbc.OdbcDataReader) As Boolean

        ' Each If tests the row's DIV on its own. At most one branch matches a row, and a DIV
        ' outside 1 to 60 fills nothing but still refreshes the session and returns True.
        If Rd("tb1_DIV") = 1 Then
            ' Inside this branch the DIV is already known to equal 1, so DIV01 shows "01" through
            ' "{0:00}". Likewise DIV10 to DIV60 show two digits with no padding needed.
            DIV01.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            ' J0001 and J0010 are copied as stored, without formatting, and a null gives an empty
            ' box rather than "0".
            J000101.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001001.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            ' The pattern adds group separators for the current culture and always keeps one
            ' digit: 1234567 becomes "1,234,567" and 0 becomes "0". IIf evaluates both of its
            ' arguments before choosing one.
            J001101.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001201.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001301.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001401.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001501.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001601.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' J0017 keeps four fixed decimals and has no group separators: 2.25 shows as "2.2500"
            ' and 12.34567 as "12.3457".
            J001701.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001801.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001901.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            ' 合計欄（tb2）は DIV 1 の行で表示する
            J0151.Text = IIf(IsDBNull(Rd("tb2_J0151")) = False, String.Format("{0:0.00000000}", Rd("tb2_J0151")), "0")
            ' The totals area continues after J0151, which is shown with eight fixed decimals, so
            ' 0.5 becomes "0.50000000". Every J1501 to J4509 box uses the thousands pattern, with
            ' "0" for null.
            J1501.Text = IIf(IsDBNull(Rd("tb2_J1501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1501")), "0")
            J1502.Text = IIf(IsDBNull(Rd("tb2_J1502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1502")), "0")
            J1503.Text = IIf(IsDBNull(Rd("tb2_J1503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1503")), "0")
            J1504.Text = IIf(IsDBNull(Rd("tb2_J1504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1504")), "0")
            J1505.Text = IIf(IsDBNull(Rd("tb2_J1505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1505")), "0")
            J1506.Text = IIf(IsDBNull(Rd("tb2_J1506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1506")), "0")
            J1508.Text = IIf(IsDBNull(Rd("tb2_J1508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1508")), "0")
            J1509.Text = IIf(IsDBNull(Rd("tb2_J1509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1509")), "0")
            ' J2 totals, taken from the same joined tb2 data as the J1 totals.
            J2501.Text = IIf(IsDBNull(Rd("tb2_J2501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2501")), "0")
            J2502.Text = IIf(IsDBNull(Rd("tb2_J2502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2502")), "0")
            J2503.Text = IIf(IsDBNull(Rd("tb2_J2503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2503")), "0")
            J2504.Text = IIf(IsDBNull(Rd("tb2_J2504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2504")), "0")
            J2505.Text = IIf(IsDBNull(Rd("tb2_J2505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2505")), "0")
            J2506.Text = IIf(IsDBNull(Rd("tb2_J2506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2506")), "0")
            J2508.Text = IIf(IsDBNull(Rd("tb2_J2508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2508")), "0")
            J2509.Text = IIf(IsDBNull(Rd("tb2_J2509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2509")), "0")
            ' J3 totals. There is no J3506 box, matching the query.
            J3501.Text = IIf(IsDBNull(Rd("tb2_J3501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3501")), "0")
            J3502.Text = IIf(IsDBNull(Rd("tb2_J3502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3502")), "0")
            J3503.Text = IIf(IsDBNull(Rd("tb2_J3503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3503")), "0")
            J3504.Text = IIf(IsDBNull(Rd("tb2_J3504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3504")), "0")
            J3505.Text = IIf(IsDBNull(Rd("tb2_J3505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3505")), "0")
            J3508.Text = IIf(IsDBNull(Rd("tb2_J3508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3508")), "0")
            J3509.Text = IIf(IsDBNull(Rd("tb2_J3509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3509")), "0")
            ' J4 totals. There is no J4506 box, matching the query.
            J4501.Text = IIf(IsDBNull(Rd("tb2_J4501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4501")), "0")
            J4502.Text = IIf(IsDBNull(Rd("tb2_J4502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4502")), "0")
            J4503.Text = IIf(IsDBNull(Rd("tb2_J4503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4503")), "0")
            J4504.Text = IIf(IsDBNull(Rd("tb2_J4504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4504")), "0")
            J4505.Text = IIf(IsDBNull(Rd("tb2_J4505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4505")), "0")
            J4508.Text = IIf(IsDBNull(Rd("tb2_J4508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4508")), "0")
            J4509.Text = IIf(IsDBNull(Rd("tb2_J4509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4509")), "0")

            ' 更新チェック値
            gupdchk(0) = ""
            ' Only the DIV 1 row's UPDCHK values are kept. The UPDCHK values on rows with other
            ' DIVs are read by the query but never used.
            gupdchk(1) = Rd("tb1_UPDCHK")
            ' Taken from the same joined row as tb1's value, so both check values describe the
            ' data as of this single read.
            gupdchk(2) = Rd("tb2_UPDCHK")
        End If
        ' DIV 2 fills the second row of controls, all ending in 02. Data_Check item 2 marks
        ' J1020MK and J1021MK and focuses J001102.
        If Rd("tb1_DIV") = 2 Then
            DIV02.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000102.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001002.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001102.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001202.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001302.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001402.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001502.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001602.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001702.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001802.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001902.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Each row is compared against all sixty DIV values in turn, since there is no Else
        ' between the branches.
        If Rd("tb1_DIV") = 3 Then
            DIV03.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000103.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001003.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001103.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001203.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001303.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001403.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001503.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001603.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001703.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001803.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001903.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 4 Then
            DIV04.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000104.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001004.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001104.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001204.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001304.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001404.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001504.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001604.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001704.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001804.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001904.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Data_Check item 5 marks J1050MK and J1051MK and focuses J001105, the J0011 box filled
        ' here.
        If Rd("tb1_DIV") = 5 Then
            DIV05.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000105.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001005.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001105.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001205.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001305.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001405.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001505.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001605.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001705.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001805.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001905.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 6 Then
            DIV06.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000106.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001006.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001106.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001206.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001306.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001406.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001506.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001606.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001706.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001806.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001906.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 7 Then
            DIV07.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000107.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001007.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001107.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001207.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001307.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001407.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001507.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001607.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001707.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001807.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001907.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 8 pairs with Data_Check item 8, whose markers are J1080MK and J1081MK.
        If Rd("tb1_DIV") = 8 Then
            DIV08.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000108.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001008.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001108.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001208.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001308.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001408.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001508.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001608.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001708.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001808.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001908.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 9 Then
            DIV09.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000109.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001009.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001109.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001209.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001309.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001409.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001509.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001609.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001709.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001809.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001909.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' DIV 10 is the first value where "{0:00}" needs no leading zero, so DIV10 shows "10".
        If Rd("tb1_DIV") = 10 Then
            DIV10.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000110.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001010.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001110.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001210.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001310.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001410.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001510.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001610.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001710.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001810.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001910.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 11 Then
            DIV11.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000111.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001011.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001111.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001211.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001311.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001411.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001511.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001611.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001711.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001811.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001911.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 12 pairs with Data_Check item 12, whose markers are J1120MK and J1121MK.
        If Rd("tb1_DIV") = 12 Then
            DIV12.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000112.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001012.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001112.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001212.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001312.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001412.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001512.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001612.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001712.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001812.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001912.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 13 Then
            DIV13.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000113.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001013.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001113.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001213.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001313.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001413.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001513.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001613.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001713.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001813.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001913.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 14 Then
            DIV14.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000114.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001014.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001114.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001214.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001314.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001414.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001514.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001614.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001714.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001814.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001914.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 15 is the last row of the J1 marker group in Data_Check, with markers J1150MK and
        ' J1151MK.
        If Rd("tb1_DIV") = 15 Then
            DIV15.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000115.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001015.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001115.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001215.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001315.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001415.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001515.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001615.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001715.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001815.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001915.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 16 is the first row of the J2 marker group, with markers J2010MK and J2011MK, and
        ' its J001116 box is the focus target for item 16.
        If Rd("tb1_DIV") = 16 Then
            DIV16.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000116.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001016.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001116.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001216.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001316.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001416.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001516.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001616.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001716.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001816.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001916.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 17 Then
            DIV17.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000117.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001017.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001117.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001217.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001317.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001417.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001517.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001617.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001717.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001817.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001917.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 18 Then
            DIV18.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000118.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001018.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001118.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001218.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001318.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001418.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001518.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001618.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001718.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001818.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001918.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 19 Then
            DIV19.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000119.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001019.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001119.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001219.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001319.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001419.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001519.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001619.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001719.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001819.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001919.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 20 pairs with Data_Check item 20: group 2, position 5, so markers J2050MK and
        ' J2051MK.
        If Rd("tb1_DIV") = 20 Then
            DIV20.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000120.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001020.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001120.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001220.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001320.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001420.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001520.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001620.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001720.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001820.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001920.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 21 Then
            DIV21.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000121.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001021.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001121.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001221.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001321.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001421.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001521.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001621.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001721.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001821.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001921.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 22 Then
            DIV22.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000122.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001022.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001122.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001222.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001322.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001422.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001522.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001622.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001722.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001822.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001922.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 23 pairs with item 23: group 2, position 8, so markers J2080MK and J2081MK, with
        ' focus on J001123.
        If Rd("tb1_DIV") = 23 Then
            DIV23.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000123.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001023.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001123.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001223.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001323.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001423.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001523.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001623.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001723.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001823.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001923.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 24 Then
            DIV24.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000124.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001024.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001124.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001224.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001324.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001424.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001524.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001624.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001724.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001824.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001924.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 25 Then
            DIV25.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000125.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001025.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001125.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001225.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001325.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001425.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001525.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001625.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001725.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001825.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001925.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 26 Then
            DIV26.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000126.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001026.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001126.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001226.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001326.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001426.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001526.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001626.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001726.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001826.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001926.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 27 pairs with item 27: group 2, position 12, so markers J2120MK and J2121MK.
        If Rd("tb1_DIV") = 27 Then
            DIV27.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000127.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001027.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001127.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001227.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001327.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001427.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001527.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001627.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001727.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001827.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001927.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 28 Then
            DIV28.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000128.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001028.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001128.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001228.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001328.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001428.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001528.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001628.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001728.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001828.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001928.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 29 Then
            DIV29.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000129.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001029.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001129.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001229.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001329.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001429.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001529.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001629.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001729.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001829.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001929.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 30 closes the J2 group with markers J2150MK and J2151MK.
        If Rd("tb1_DIV") = 30 Then
            DIV30.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000130.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001030.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001130.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001230.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001330.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001430.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001530.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001630.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001730.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001830.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001930.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 31 opens the J3 group with markers J3010MK and J3011MK, and J001131 is its focus
        ' box.
        If Rd("tb1_DIV") = 31 Then
            DIV31.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000131.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001031.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001131.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001231.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001331.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001431.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001531.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001631.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001731.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001831.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001931.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 32 Then
            DIV32.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000132.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001032.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001132.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001232.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001332.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001432.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001532.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001632.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001732.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001832.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001932.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 33 Then
            DIV33.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000133.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001033.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001133.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001233.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001333.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001433.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001533.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001633.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001733.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001833.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001933.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 34 pairs with item 34: group 3, position 4, so markers J3040MK and J3041MK.
        If Rd("tb1_DIV") = 34 Then
            DIV34.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000134.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001034.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001134.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001234.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001334.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001434.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001534.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001634.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001734.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001834.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001934.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 35 Then
            DIV35.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000135.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001035.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001135.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001235.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001335.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001435.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001535.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001635.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001735.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001835.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001935.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 36 Then
            DIV36.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000136.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001036.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001136.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001236.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001336.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001436.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001536.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001636.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001736.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001836.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001936.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 37 Then
            DIV37.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000137.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001037.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001137.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001237.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001337.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001437.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001537.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001637.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001737.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001837.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001937.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 38 pairs with item 38: group 3, position 8, so markers J3080MK and J3081MK.
        If Rd("tb1_DIV") = 38 Then
            DIV38.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000138.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001038.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001138.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001238.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001338.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001438.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001538.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001638.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001738.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001838.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001938.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 39 Then
            DIV39.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000139.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001039.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001139.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001239.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001339.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001439.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001539.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001639.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001739.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001839.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001939.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 40 Then
            DIV40.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000140.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001040.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001140.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001240.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001340.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001440.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001540.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001640.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001740.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001840.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001940.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 41 Then
            DIV41.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000141.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001041.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001141.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001241.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001341.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001441.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001541.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001641.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001741.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001841.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001941.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 42 pairs with item 42: group 3, position 12, so markers J3120MK and J3121MK.
        If Rd("tb1_DIV") = 42 Then
            DIV42.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000142.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001042.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001142.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001242.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001342.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001442.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001542.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001642.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001742.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001842.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001942.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 43 Then
            DIV43.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000143.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001043.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001143.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001243.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001343.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001443.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001543.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001643.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001743.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001843.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001943.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 44 Then
            DIV44.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000144.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001044.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001144.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001244.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001344.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001444.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001544.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001644.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001744.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001844.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001944.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 45 closes the J3 group with markers J3150MK and J3151MK.
        If Rd("tb1_DIV") = 45 Then
            DIV45.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000145.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001045.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001145.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001245.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001345.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001445.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001545.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001645.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001745.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001845.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001945.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 46 opens the J4 group with markers J4010MK and J4011MK, and J001146 is its focus
        ' box.
        If Rd("tb1_DIV") = 46 Then
            DIV46.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000146.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001046.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001146.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001246.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001346.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001446.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001546.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001646.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001746.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001846.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001946.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 47 Then
            DIV47.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000147.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001047.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001147.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001247.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001347.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001447.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001547.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001647.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001747.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001847.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001947.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 48 Then
            DIV48.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000148.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001048.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001148.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001248.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001348.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001448.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001548.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001648.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001748.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001848.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001948.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 49 Then
            DIV49.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000149.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001049.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001149.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001249.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001349.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001449.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001549.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001649.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001749.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001849.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001949.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 50 pairs with item 50: group 4, position 5, so markers J4050MK and J4051MK.
        If Rd("tb1_DIV") = 50 Then
            DIV50.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000150.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001050.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001150.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001250.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001350.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001450.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001550.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001650.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001750.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001850.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001950.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 51 Then
            DIV51.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000151.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001051.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001151.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001251.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001351.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001451.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001551.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001651.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001751.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001851.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001951.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 52 Then
            DIV52.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000152.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001052.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001152.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001252.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001352.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001452.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001552.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001652.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001752.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001852.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001952.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 53 pairs with item 53: group 4, position 8, so markers J4080MK and J4081MK.
        If Rd("tb1_DIV") = 53 Then
            DIV53.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000153.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001053.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001153.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001253.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001353.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001453.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001553.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001653.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001753.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001853.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001953.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 54 Then
            DIV54.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000154.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001054.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001154.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001254.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001354.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001454.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001554.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001654.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001754.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001854.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001954.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 55 Then
            DIV55.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000155.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001055.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001155.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001255.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001355.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001455.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001555.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001655.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001755.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001855.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001955.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 56 Then
            DIV56.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000156.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001056.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001156.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001256.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001356.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001456.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001556.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001656.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001756.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001856.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001956.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 57 pairs with item 57: group 4, position 12, so markers J4120MK and J4121MK.
        If Rd("tb1_DIV") = 57 Then
            DIV57.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000157.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001057.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001157.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001257.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001357.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001457.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001557.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001657.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001757.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001857.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001957.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 58 Then
            DIV58.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000158.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001058.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001158.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001258.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001358.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001458.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001558.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001658.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001758.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001858.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001958.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        If Rd("tb1_DIV") = 59 Then
            DIV59.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000159.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001059.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001159.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001259.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001359.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001459.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001559.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001659.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001759.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001859.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001959.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If
        ' Row 60 is the last row. Its markers J4150MK and J4151MK close the J4 group, and J001160
        ' is its focus box.
        If Rd("tb1_DIV") = 60 Then
            DIV60.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            J000160.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            J001060.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            J001160.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            J001260.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001360.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001460.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            J001560.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001660.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            J001760.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001860.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            J001960.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")
        End If

        ' Written after every row, whatever its DIV. gupdchk changes only in the DIV 1 branch, so
        ' rows with other DIVs store it unchanged.
        Session("UpdChk") = gupdchk

        ' Always True. A failure inside surfaces as an exception in Data_Set, which either reports
        ' it or logs it and rethrows.
        Return True

    End Function

End Class
