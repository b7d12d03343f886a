' Loads one year's record for a prefecture and insurer pair into a 60-row screen, saves it under a
' timestamp concurrency check, and marks periods that fail validation. Sql_Select_Set joins
' JISY08F221 to JISY08F222. Data_Set runs that query and hands each row to Gamen_Set, which fills
' the row whose DIV matches and, for DIV 1, the tb2 totals and the loaded stamps. The gupdchk
' array is shared state: Gamen_Set loads it, both Data_Update forms overwrite it, and each copies
' it into Session("UpdChk") for the next postback. Data_Check runs ClsCheck, marks periods ERR or
' CHK, focuses the first and opens a printout.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Partial Public Class J07021F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 検索ボタン処理
    ''' </summary>
    ''' <returns></returns>
    Private Function Data_Set() As Boolean
        ' This overload opens and closes its own connection. Errors are shown in a message box and
        ' reported as a False return.
        Dim cn As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim db As New OdbcDbIf
        Dim ret As Boolean = False
        Dim connected As Boolean = False
        'SQL文の取得
        sqlstr = Sql_Select_Set()
        Try
            '検索SQLの発行
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' connected turns True only once Connect has returned, so the Catch block calls
            ' Disconnect only for a connection this method actually opened. A throw from Connect
            ' leaves it False and skips Disconnect.
            connected = True
            ' The reader is returned before any row is read. Every row is consumed in the loop
            ' below while db is still connected, and Disconnect is reached only after the loop has
            ' finished with the last row.
            cn = db.ExecuteSql2(sqlstr, -1)
            'データの取得
            If cn.HasRows() = True Then
                ' Each row returned is handed to Gamen_Set in turn. No rows leaves the screen
                ' untouched and still returns True.
                While cn.Read = True
                    'データのセット
                    Gamen_Set(cn)
                End While
            End If
            db.Disconnect()
            cn.Dispose()
            ' ret is set only after Disconnect and Dispose have both returned. An exception from
            ' either cleanup call therefore still ends in the message box and a False return
            ' instead of True.
            ret = True
        Catch ex As Exception
            ' cn is still Nothing when ExecuteSql2 throws, so a reader is disposed only when one
            ' was actually returned. When a row fails inside Gamen_Set, the open reader is
            ' released here.
            If cn IsNot Nothing Then cn.Dispose()
            If connected = True Then db.Disconnect()
            ' The exception stops here and is not rethrown. Its message goes to JMsgBox with the
            ' method label, so a caller can tell a failure only from the False return value.
            JMsgBox("Data_Set", ex.Message)
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' This overload uses the caller's open connection and never disconnects it. Errors are logged
    ''' and rethrown instead of shown.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        Dim cn As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim ret As Boolean = False
        ' GetCurrentMethod().Name resolves to Data_Set for this overload. It is captured before
        ' the Try so the Catch block can put it in the log line next to the page name without a
        ' literal string.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'SQL文の取得
        sqlstr = Sql_Select_Set()
        Try
            '検索SQLの発行
            cn = db.ExecuteSql2(sqlstr, -1)
            'データの取得
            If cn.HasRows() = True Then
                ' Gamen_Set writes straight into the page controls, and its return value is
                ' discarded. Each row read here changes the screen at once, so a failure on a
                ' later row leaves the earlier rows already displayed.
                While cn.Read = True
                    'データのセット
                    Gamen_Set(cn)
                End While
            End If
            ' Only the reader is released here. The connection stays open for the caller.
            cn.Dispose()
            ' This is the only place ret changes. Every failure leaves through the rethrow in the
            ' Catch block, so this overload returns True or throws and never returns False.
            ret = True
        Catch ex As Exception
            ' Only the reader is released on failure. The connection passed in is neither closed
            ' nor rolled back, so whatever transaction the caller holds is still open when the
            ' exception reaches it.
            If cn IsNot Nothing Then cn.Dispose()
            ' ユーザーのIPアドレス(リクエスト送信元)を取得
            Dim userIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            'ユーザーのブラウザ名とバージョンの取得
            Dim userBrowser As String = Request.Browser.Browser + Request.Browser.Version
            ' ログ出力
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                             userIpAddress, userBrowser, guserid, "J07021F画", methodName, ex.Source, ex.Message))
            ' The same exception object that was just logged is rethrown. The caller receives the
            ' original type and message and decides what to do with its own connection.
            Throw ex
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' 更新ボタン処理
    ''' </summary>
    ''' <returns></returns>
    Private Function Data_Update() As Boolean
        Dim sqlstr As String = ""
        Dim db As New OdbcDbIf
        Dim tran As Boolean = False        'トランザクション処理
        Dim ret As Boolean = False
        Dim updchk As String

        '最終更新日時の取得
        Dim d As Date = Date.Now
        ' The format part is always 19 characters and the millisecond is padded to 3 digits,
        ' so the 20-character cut keeps only its leading digit. For example, 345 ms gives a final
        ' digit of '3' and 7 ms gives '0', so 7 ms and 700 ms produce different stamps.
        gupdchk(0) = d.ToString("yyyy/MM/dd HH:mm:ss") & d.Millisecond.ToString("000")
        ' The text built above is 19 characters of date and time plus 3 millisecond digits, 22 in
        ' all. Substring(0, 20) therefore always has enough characters and simply drops the last
        ' two digits.
        updchk = gupdchk(0).Substring(0, 20)
        ' This value is written to the record as its new stamp. It is overwritten before the
        ' update runs, so it has already changed even if the update later fails.
        gupdchk(0) = updchk
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            'トランザクション処理(開始)
            tran = True
            ' Both tables are updated inside one transaction, so a failed second update rolls back
            ' the first and the pair of records stays consistent.
            db.BeginTransaction()
            'データの更新
            sqlstr = Sql_Update_Set_01()    'SQL文の設定
            ' A zero row count is treated as another user having saved this record first. Throwing
            ' sends the flow to the rollback below instead of committing a partial change.
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                ' A zero count here means the first update changed nothing, so the rollback in the
                ' Catch block has none of this save's changes to undo. The message tells the user
                ' that another user has processed the record and asks them to return to the menu.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sqlstr = Sql_Update_Set_02()    'SQL文の設定
            ' The second table gets the same check, so a change that only one of the two tables
            ' accepts is also rejected as a concurrent save.
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            'コミットする
            db.CommitTransaction()

            ' Disconnect comes only after CommitTransaction, so the stamps below are realigned
            ' only once both tables have been saved.
            db.Disconnect()

            ' After a successful commit, every slot holds the stamp just written, so the next save
            ' from this screen starts from the current record.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            ' The array goes back into the session so the stamps survive the postback.
            Session("UpdChk") = gupdchk

            ' ret is set last, after the session write. An exception at any earlier step,
            ' including the commit, leaves the result False.
            ret = True
        Catch ex As Exception
            ' This is only true once BeginTransaction has been reached. If Connect fails, nothing
            ' is rolled back or disconnected here.
            If tran = True Then
                ' RollbackTransaction runs before Disconnect so the uncommitted change to the
                ' first table is discarded on the connection that made it, before that connection
                ' is released.
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' Failures are shown to the user and reported as False rather than thrown.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        ' After a failure only gupdchk(0) has moved to the new stamp. gupdchk(1) and gupdchk(2)
        ' still hold the values Gamen_Set read at load, and Session("UpdChk") is not assigned on
        ' that path.
        Return ret
    End Function
    ''' <summary>
    ''' This overload uses the caller's connection and transaction. It never commits, rolls back or
    ''' disconnects, so the caller owns all three.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim sqlstr As String = ""
        Dim ret As Boolean = False
        Dim updchk As String
        ' GetCurrentMethod().Name resolves to Data_Update here and is used only in the log line
        ' that the Catch block writes.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '最終更新日時の取得
        Dim d As Date = Date.Now
        ' The stamp is built the same way as in the self-connecting overload. A save at 12 ms and
        ' one at 98 ms in the same second both keep the digit 0, so they produce the same stamp,
        ' while one at 512 ms keeps 5.
        gupdchk(0) = d.ToString("yyyy/MM/dd HH:mm:ss") & d.Millisecond.ToString("000")
        updchk = gupdchk(0).Substring(0, 20)
        gupdchk(0) = updchk
        ' No transaction is begun here. The throws below can undo the first table's update only if
        ' the caller began a transaction on db before calling, and the caller must roll it back
        ' when the exception is rethrown.
        Try
            'データの更新
            sqlstr = Sql_Update_Set_01()    'SQL文の設定
            ' A zero row count is taken to mean another user saved first. Throwing lets the caller
            ' roll back its transaction.
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                ' This throw comes before the stamp check and the second update. A zero count on
                ' the first table therefore never runs the SELECT below and never touches the
                ' second table.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 60 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F221 Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                ' ExecuteParam binds its values to the ? markers in order: gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, then the new stamp in gupdchk(0). Getting no row back is handled
                ' like a zero update count and raises the same message.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The second table is written only after the first table's DIV 1 row has been
            ' confirmed to carry this save's stamp.
            sqlstr = Sql_Update_Set_02()    'SQL文の設定
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Every slot is aligned to the new stamp even though the caller has not committed yet.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            Session("UpdChk") = gupdchk

            ' As in the other connection-taking overload, ret changes only here and every failure
            ' is rethrown, so this method returns True or throws.
            ret = True
        Catch ex As Exception
            ' ユーザーのIPアドレス(リクエスト送信元)を取得
            Dim userIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            'ユーザーのブラウザ名とバージョンの取得
            Dim userBrowser As String = Request.Browser.Browser + Request.Browser.Version
            ' ログ出力
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                             userIpAddress, userBrowser, guserid, "J07021F画", methodName, ex.Source, ex.Message))
            ' The error is logged and then passed up, so the caller decides whether to roll back.
            Throw ex
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Runs the validation, marks every period whose results hold an error or a warning, focuses
    ''' the first flagged period and opens the error printout. Returns False only when a step
    ''' throws.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim ret As Boolean = False
        ' ck.Open runs before the Try. An exception from it reaches the caller directly and skips
        ' both the message box and the Close in the Finally block.
        Dim ck As New ClsCheck
        ck.Open()
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and gdiv are handed to the checker before
        ' any check runs. The check and the error lookups below therefore work on the record
        ' currently on screen.
        ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ck.gdiv = gdiv

        Try
            '■チェックマーククリア
            J1010MK.Text = ""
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
            ' The labels ending in 1 are each period's second marker. Every period owns one label
            ' ending in 0MK and one ending in 1MK, and both passes always write the two together.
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

            ' Group 2 covers periods 16 to 30, so J2010MK belongs to period 16 and J2150MK to
            ' period 30.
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

            ' Group 3 covers periods 31 to 45, running from J3010MK to J3150MK together with their
            ' partners ending in 1MK.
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

            ' Group 4 covers periods 46 to 60, from J4010MK to J4150MK, the last labels the two
            ' loops below can reach.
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

            Dim stday As Date
            Dim symd As Date
            ' i holds the number of the first flagged period. Period numbers start at 1, so 0 can
            ' stand for "no period flagged yet".
            Dim i As Integer

            '■ERRワークの削除
            ck.HJERR削()
            ' Both deletions come before J07021FCHK and HJERR作, so the rows Exist searches below
            ' come from this run rather than from an earlier check.
            ck.HJERRW削()
            i = 0
            ' The check must run and fill the error table before the per-period lookups below can
            ' find anything.
            ck.J07021FCHK(0)
            ck.HJERR作(1)
            ' The base date comes from the year value, not the system clock. Period Cnt is looked
            ' up as the base date plus Cnt days.
            stday = gﾈﾝﾄﾞ      'システム日付取得　※本来はシステム日付だが月表示データから決定
            ' Period number maps to labels as group = (Cnt - 1) \ 15 + 1 and position = (Cnt - 1)
            ' Mod 15 + 1. For example, Cnt 17 is group 2, position 02, so its labels are J2020MK
            ' and J2021MK.
            For Cnt As Integer = 1 To 60       '月別令和５年０４月(旧4/1)から令和一ヶ年分
                ' DateAdd with "d" adds whole days. Period 1 is the day after stday and period 60
                ' is 60 days after it; stday itself is never looked up.
                symd = DateAdd("d", Cnt, stday)
                ' The filter combines 正誤 = '×' with the period's date. symd is joined into the
                ' text by string concatenation, so the date appears in the current culture's
                ' default form. A True result marks the period ERR.
                If ck.Exist(1, "EJ72F01", "HJERR", "ERRCD",
                            "正誤 = '×' And TUKI ='" & symd & "'") = True Then
                    Select Case Cnt
                        ' Case 1 gives group 1 and position 01, so period 1 uses J1010MK and
                        ' J1011MK, the first labels cleared above.
                        Case 1
                            J1010MK.Text() = "ERR"
                            J1011MK.Text() = "ERR"
                        Case 2
                            J1020MK.Text() = "ERR"
                            J1021MK.Text() = "ERR"
                        Case 3
                            J1030MK.Text() = "ERR"
                            J1031MK.Text() = "ERR"
                        Case 4
                            J1040MK.Text() = "ERR"
                            J1041MK.Text() = "ERR"
                        ' (5 - 1) Mod 15 + 1 = 5 in group 1, so period 5 takes J1050MK and
                        ' J1051MK.
                        Case 5
                            J1050MK.Text() = "ERR"
                            J1051MK.Text() = "ERR"
                        Case 6
                            J1060MK.Text() = "ERR"
                            J1061MK.Text() = "ERR"
                        Case 7
                            J1070MK.Text() = "ERR"
                            J1071MK.Text() = "ERR"
                        Case 8
                            J1080MK.Text() = "ERR"
                            J1081MK.Text() = "ERR"
                        Case 9
                            J1090MK.Text() = "ERR"
                            J1091MK.Text() = "ERR"
                        ' Period 10 has position 10, and adding the 0 or 1 suffix gives J1100MK
                        ' and J1101MK. The 100 in the name is not a separate number.
                        Case 10
                            J1100MK.Text() = "ERR"
                            J1101MK.Text() = "ERR"
                        Case 11
                            J1110MK.Text() = "ERR"
                            J1111MK.Text() = "ERR"
                        Case 12
                            J1120MK.Text() = "ERR"
                            J1121MK.Text() = "ERR"
                        Case 13
                            J1130MK.Text() = "ERR"
                            J1131MK.Text() = "ERR"
                        Case 14
                            J1140MK.Text() = "ERR"
                            J1141MK.Text() = "ERR"
                        ' Period 15 has position 15 and is the last period of group 1, so the next
                        ' period wraps to group 2 at position 01.
                        Case 15
                            J1150MK.Text() = "ERR"
                            J1151MK.Text() = "ERR"
                        ' (16 - 1) \ 15 + 1 = 2 and (16 - 1) Mod 15 + 1 = 1, so period 16 opens
                        ' group 2 with J2010MK and J2011MK.
                        Case 16
                            J2010MK.Text() = "ERR"
                            J2011MK.Text() = "ERR"
                        Case 17
                            J2020MK.Text() = "ERR"
                            J2021MK.Text() = "ERR"
                        Case 18
                            J2030MK.Text() = "ERR"
                            J2031MK.Text() = "ERR"
                        Case 19
                            J2040MK.Text() = "ERR"
                            J2041MK.Text() = "ERR"
                        Case 20
                            J2050MK.Text() = "ERR"
                            J2051MK.Text() = "ERR"
                        Case 21
                            J2060MK.Text() = "ERR"
                            J2061MK.Text() = "ERR"
                        Case 22
                            J2070MK.Text() = "ERR"
                            J2071MK.Text() = "ERR"
                        Case 23
                            J2080MK.Text() = "ERR"
                            J2081MK.Text() = "ERR"
                        Case 24
                            J2090MK.Text() = "ERR"
                            J2091MK.Text() = "ERR"
                        Case 25
                            J2100MK.Text() = "ERR"
                            J2101MK.Text() = "ERR"
                        Case 26
                            J2110MK.Text() = "ERR"
                            J2111MK.Text() = "ERR"
                        ' (27 - 1) \ 15 + 1 = 2 and (27 - 1) Mod 15 + 1 = 12, so period 27 takes
                        ' J2120MK and J2121MK.
                        Case 27
                            J2120MK.Text() = "ERR"
                            J2121MK.Text() = "ERR"
                        Case 28
                            J2130MK.Text() = "ERR"
                            J2131MK.Text() = "ERR"
                        Case 29
                            J2140MK.Text() = "ERR"
                            J2141MK.Text() = "ERR"
                        Case 30
                            J2150MK.Text() = "ERR"
                            J2151MK.Text() = "ERR"
                        ' (31 - 1) \ 15 + 1 = 3 and (31 - 1) Mod 15 + 1 = 1, so period 31 opens
                        ' group 3 with J3010MK and J3011MK.
                        Case 31
                            J3010MK.Text() = "ERR"
                            J3011MK.Text() = "ERR"
                        Case 32
                            J3020MK.Text() = "ERR"
                            J3021MK.Text() = "ERR"
                        Case 33
                            J3030MK.Text() = "ERR"
                            J3031MK.Text() = "ERR"
                        Case 34
                            J3040MK.Text() = "ERR"
                            J3041MK.Text() = "ERR"
                        Case 35
                            J3050MK.Text() = "ERR"
                            J3051MK.Text() = "ERR"
                        Case 36
                            J3060MK.Text() = "ERR"
                            J3061MK.Text() = "ERR"
                        Case 37
                            J3070MK.Text() = "ERR"
                            J3071MK.Text() = "ERR"
                        Case 38
                            J3080MK.Text() = "ERR"
                            J3081MK.Text() = "ERR"
                        Case 39
                            J3090MK.Text() = "ERR"
                            J3091MK.Text() = "ERR"
                        ' (40 - 1) \ 15 + 1 = 3 and (40 - 1) Mod 15 + 1 = 10, so period 40 takes
                        ' J3100MK and J3101MK.
                        Case 40
                            J3100MK.Text() = "ERR"
                            J3101MK.Text() = "ERR"
                        Case 41
                            J3110MK.Text() = "ERR"
                            J3111MK.Text() = "ERR"
                        Case 42
                            J3120MK.Text() = "ERR"
                            J3121MK.Text() = "ERR"
                        Case 43
                            J3130MK.Text() = "ERR"
                            J3131MK.Text() = "ERR"
                        Case 44
                            J3140MK.Text() = "ERR"
                            J3141MK.Text() = "ERR"
                        Case 45
                            J3150MK.Text() = "ERR"
                            J3151MK.Text() = "ERR"
                        ' (46 - 1) \ 15 + 1 = 4 and (46 - 1) Mod 15 + 1 = 1, so period 46 opens
                        ' group 4 with J4010MK and J4011MK.
                        Case 46
                            J4010MK.Text() = "ERR"
                            J4011MK.Text() = "ERR"
                        Case 47
                            J4020MK.Text() = "ERR"
                            J4021MK.Text() = "ERR"
                        Case 48
                            J4030MK.Text() = "ERR"
                            J4031MK.Text() = "ERR"
                        Case 49
                            J4040MK.Text() = "ERR"
                            J4041MK.Text() = "ERR"
                        Case 50
                            J4050MK.Text() = "ERR"
                            J4051MK.Text() = "ERR"
                        Case 51
                            J4060MK.Text() = "ERR"
                            J4061MK.Text() = "ERR"
                        Case 52
                            J4070MK.Text() = "ERR"
                            J4071MK.Text() = "ERR"
                        Case 53
                            J4080MK.Text() = "ERR"
                            J4081MK.Text() = "ERR"
                        Case 54
                            J4090MK.Text() = "ERR"
                            J4091MK.Text() = "ERR"
                        ' (55 - 1) \ 15 + 1 = 4 and (55 - 1) Mod 15 + 1 = 10, so period 55 takes
                        ' J4100MK and J4101MK.
                        Case 55
                            J4100MK.Text() = "ERR"
                            J4101MK.Text() = "ERR"
                        Case 56
                            J4110MK.Text() = "ERR"
                            J4111MK.Text() = "ERR"
                        Case 57
                            J4120MK.Text() = "ERR"
                            J4121MK.Text() = "ERR"
                        Case 58
                            J4130MK.Text() = "ERR"
                            J4131MK.Text() = "ERR"
                        Case 59
                            J4140MK.Text() = "ERR"
                            J4141MK.Text() = "ERR"
                        ' (60 - 1) \ 15 + 1 = 4 and (60 - 1) Mod 15 + 1 = 15, so the last period
                        ' uses J4150MK and J4151MK. The loop bounds keep Cnt within 1 to 60, so
                        ' every value has a Case.
                        Case 60
                            J4150MK.Text() = "ERR"
                            J4151MK.Text() = "ERR"
                    End Select

                    ' This keeps the first period that has an error. Later periods never replace
                    ' it.
                    If i = 0 Then
                        i = Cnt
                    End If
                End If
            Next

            ' The warning pass runs after the error pass. A period that has both an error and a
            ' warning ends up showing CHK.
            stday = gﾈﾝﾄﾞ      'システム日付取得　※本来はシステム日付だが月表示データから決定
            ' The second loop walks the same 60 days as the first. stday was just set again from
            ' the same gﾈﾝﾄﾞ, and nothing in the first loop changes it.
            For Cnt As Integer = 1 To 60       '月別令和５年０４月(旧4/1)から令和一ヶ年分
                symd = DateAdd("d", Cnt, stday)
                ' This filter differs from the error pass only in the 正誤 value '△'. A True result
                ' marks the period CHK.
                If ck.Exist(1, "EJ72F01", "HJERR", "ERRCD",
                            "正誤 = '△' And TUKI ='" & symd & "'") = True Then
                    Select Case Cnt
                        Case 1
                            J1010MK.Text() = "CHK"
                            J1011MK.Text() = "CHK"
                        Case 2
                            J1020MK.Text() = "CHK"
                            J1021MK.Text() = "CHK"
                        Case 3
                            J1030MK.Text() = "CHK"
                            J1031MK.Text() = "CHK"
                        Case 4
                            J1040MK.Text() = "CHK"
                            J1041MK.Text() = "CHK"
                        Case 5
                            J1050MK.Text() = "CHK"
                            J1051MK.Text() = "CHK"
                        Case 6
                            J1060MK.Text() = "CHK"
                            J1061MK.Text() = "CHK"
                        Case 7
                            J1070MK.Text() = "CHK"
                            J1071MK.Text() = "CHK"
                        Case 8
                            J1080MK.Text() = "CHK"
                            J1081MK.Text() = "CHK"
                        ' (9 - 1) Mod 15 + 1 = 9 in group 1, so a warning for period 9 writes CHK
                        ' to J1090MK and J1091MK.
                        Case 9
                            J1090MK.Text() = "CHK"
                            J1091MK.Text() = "CHK"
                        Case 10
                            J1100MK.Text() = "CHK"
                            J1101MK.Text() = "CHK"
                        Case 11
                            J1110MK.Text() = "CHK"
                            J1111MK.Text() = "CHK"
                        Case 12
                            J1120MK.Text() = "CHK"
                            J1121MK.Text() = "CHK"
                        Case 13
                            J1130MK.Text() = "CHK"
                            J1131MK.Text() = "CHK"
                        Case 14
                            J1140MK.Text() = "CHK"
                            J1141MK.Text() = "CHK"
                        Case 15
                            J1150MK.Text() = "CHK"
                            J1151MK.Text() = "CHK"
                        Case 16
                            J2010MK.Text() = "CHK"
                            J2011MK.Text() = "CHK"
                        Case 17
                            J2020MK.Text() = "CHK"
                            J2021MK.Text() = "CHK"
                        Case 18
                            J2030MK.Text() = "CHK"
                            J2031MK.Text() = "CHK"
                        Case 19
                            J2040MK.Text() = "CHK"
                            J2041MK.Text() = "CHK"
                        Case 20
                            J2050MK.Text() = "CHK"
                            J2051MK.Text() = "CHK"
                        Case 21
                            J2060MK.Text() = "CHK"
                            J2061MK.Text() = "CHK"
                        Case 22
                            J2070MK.Text() = "CHK"
                            J2071MK.Text() = "CHK"
                        ' (23 - 1) \ 15 + 1 = 2 and (23 - 1) Mod 15 + 1 = 8, so period 23 uses
                        ' J2080MK and J2081MK.
                        Case 23
                            J2080MK.Text() = "CHK"
                            J2081MK.Text() = "CHK"
                        Case 24
                            J2090MK.Text() = "CHK"
                            J2091MK.Text() = "CHK"
                        Case 25
                            J2100MK.Text() = "CHK"
                            J2101MK.Text() = "CHK"
                        Case 26
                            J2110MK.Text() = "CHK"
                            J2111MK.Text() = "CHK"
                        Case 27
                            J2120MK.Text() = "CHK"
                            J2121MK.Text() = "CHK"
                        Case 28
                            J2130MK.Text() = "CHK"
                            J2131MK.Text() = "CHK"
                        Case 29
                            J2140MK.Text() = "CHK"
                            J2141MK.Text() = "CHK"
                        ' (30 - 1) \ 15 + 1 = 2 and (30 - 1) Mod 15 + 1 = 15, so period 30 is the
                        ' last of group 2, with J2150MK and J2151MK.
                        Case 30
                            J2150MK.Text() = "CHK"
                            J2151MK.Text() = "CHK"
                        Case 31
                            J3010MK.Text() = "CHK"
                            J3011MK.Text() = "CHK"
                        Case 32
                            J3020MK.Text() = "CHK"
                            J3021MK.Text() = "CHK"
                        Case 33
                            J3030MK.Text() = "CHK"
                            J3031MK.Text() = "CHK"
                        Case 34
                            J3040MK.Text() = "CHK"
                            J3041MK.Text() = "CHK"
                        Case 35
                            J3050MK.Text() = "CHK"
                            J3051MK.Text() = "CHK"
                        ' (36 - 1) \ 15 + 1 = 3 and (36 - 1) Mod 15 + 1 = 6, so period 36 uses
                        ' J3060MK and J3061MK.
                        Case 36
                            J3060MK.Text() = "CHK"
                            J3061MK.Text() = "CHK"
                        Case 37
                            J3070MK.Text() = "CHK"
                            J3071MK.Text() = "CHK"
                        Case 38
                            J3080MK.Text() = "CHK"
                            J3081MK.Text() = "CHK"
                        Case 39
                            J3090MK.Text() = "CHK"
                            J3091MK.Text() = "CHK"
                        Case 40
                            J3100MK.Text() = "CHK"
                            J3101MK.Text() = "CHK"
                        Case 41
                            J3110MK.Text() = "CHK"
                            J3111MK.Text() = "CHK"
                        Case 42
                            J3120MK.Text() = "CHK"
                            J3121MK.Text() = "CHK"
                        Case 43
                            J3130MK.Text() = "CHK"
                            J3131MK.Text() = "CHK"
                        Case 44
                            J3140MK.Text() = "CHK"
                            J3141MK.Text() = "CHK"
                        Case 45
                            J3150MK.Text() = "CHK"
                            J3151MK.Text() = "CHK"
                        ' Period 46 is the first of group 4 for warnings as it is for errors, and
                        ' a warning writes CHK to J4010MK and J4011MK.
                        Case 46
                            J4010MK.Text() = "CHK"
                            J4011MK.Text() = "CHK"
                        Case 47
                            J4020MK.Text() = "CHK"
                            J4021MK.Text() = "CHK"
                        Case 48
                            J4030MK.Text() = "CHK"
                            J4031MK.Text() = "CHK"
                        Case 49
                            J4040MK.Text() = "CHK"
                            J4041MK.Text() = "CHK"
                        Case 50
                            J4050MK.Text() = "CHK"
                            J4051MK.Text() = "CHK"
                        Case 51
                            J4060MK.Text() = "CHK"
                            J4061MK.Text() = "CHK"
                        ' (52 - 1) \ 15 + 1 = 4 and (52 - 1) Mod 15 + 1 = 7, so period 52 uses
                        ' J4070MK and J4071MK.
                        Case 52
                            J4070MK.Text() = "CHK"
                            J4071MK.Text() = "CHK"
                        Case 53
                            J4080MK.Text() = "CHK"
                            J4081MK.Text() = "CHK"
                        Case 54
                            J4090MK.Text() = "CHK"
                            J4091MK.Text() = "CHK"
                        Case 55
                            J4100MK.Text() = "CHK"
                            J4101MK.Text() = "CHK"
                        Case 56
                            J4110MK.Text() = "CHK"
                            J4111MK.Text() = "CHK"
                        Case 57
                            J4120MK.Text() = "CHK"
                            J4121MK.Text() = "CHK"
                        Case 58
                            J4130MK.Text() = "CHK"
                            J4131MK.Text() = "CHK"
                        ' (59 - 1) \ 15 + 1 = 4 and (59 - 1) Mod 15 + 1 = 14, so period 59 takes
                        ' J4140MK and J4141MK.
                        Case 59
                            J4140MK.Text() = "CHK"
                            J4141MK.Text() = "CHK"
                        ' Period 60 ends the warning pass the same way it ends the error pass,
                        ' with J4150MK and J4151MK.
                        Case 60
                            J4150MK.Text() = "CHK"
                            J4151MK.Text() = "CHK"
                    End Select

                    ' This only takes effect when no period had an error, so the focus prefers the
                    ' first error over the first warning.
                    If i = 0 Then
                        i = Cnt
                    End If
                End If
            Next
            ' i is still 0 only when neither pass flagged any of the 60 periods, and then no
            ' control is given focus.
            If i <> 0 Then
                ' The period number becomes two digits in the control ID. For example, period 7
                ' gives "J001107" and period 45 gives "J001145".
                Dim ctrl = Me.Page.FindControl("J0011" & i.ToString("00"))
                ' J0011 followed by the two-digit period is the box Gamen_Set fills from tb1_J0011
                ' of the row with that DIV, so focus lands on the first flagged row. Period 1
                ' gives J001101, which is filled from the DIV 1 row.
                CType(ctrl, TextBox).Focus()
            End If
            '印刷呼出
            pm.gikbn1 = 2
            ' The parameter object goes into the session so that the opened print page can read
            ' it.
            Session("Param") = pm
            ' The printout is opened whenever the check completes, even when no period was
            ' flagged.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ret = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' The checker is closed in Finally so that it is released whether or not a step threw.
            ck.Close()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' 検索用SELECT文の設定
    ''' </summary>
    ''' <returns></returns>
    Private Function Sql_Select_Set() As String
        Dim sqlstr As String = ""

        ' The tb1_ and tb2_ prefixes keep same-named columns from the two tables apart. Both
        ' tables have UPDCHK, and each stamp is read separately.
        sqlstr = "select "
        ' Every column after the first is appended with a leading comma, so a new column added
        ' after this line needs its own leading comma.
        sqlstr = sqlstr & " tb1.DIV as tb1_DIV"
        sqlstr = sqlstr & ",tb1.NENDO as tb1_NENDO"
        sqlstr = sqlstr & ",tb1.TCD as tb1_TCD"
        sqlstr = sqlstr & ",tb1.HCD as tb1_HCD"
        ' J0011 and J0012 are selected ahead of J0001 and J0010. Gamen_Set reads every column by
        ' its alias, so this order has no effect on the screen.
        sqlstr = sqlstr & ",tb1.J0011 as tb1_J0011"
        sqlstr = sqlstr & ",tb1.J0012 as tb1_J0012"
        sqlstr = sqlstr & ",tb1.J0014 as tb1_J0014"
        sqlstr = sqlstr & ",tb1.J0015 as tb1_J0015"
        sqlstr = sqlstr & ",tb1.J0016 as tb1_J0016"
        ' J0001 and J0010 are the two first-table columns that Gamen_Set shows without number
        ' formatting.
        sqlstr = sqlstr & ",tb1.J0001 as tb1_J0001"
        sqlstr = sqlstr & ",tb1.J0010 as tb1_J0010"
        sqlstr = sqlstr & ",tb1.J0013 as tb1_J0013"
        sqlstr = sqlstr & ",tb1.J0017 as tb1_J0017"
        sqlstr = sqlstr & ",tb1.J0018 as tb1_J0018"
        sqlstr = sqlstr & ",tb1.J0019 as tb1_J0019"
        ' Gamen_Set reads tb2_J0151 and the J1501 to J4509 columns only for the DIV 1 row. For
        ' every other row the join still returns them, but they are ignored.
        sqlstr = sqlstr & ",tb2.J0151 as tb2_J0151"
        sqlstr = sqlstr & ",tb2.J1501 as tb2_J1501"
        sqlstr = sqlstr & ",tb2.J1502 as tb2_J1502"
        sqlstr = sqlstr & ",tb2.J1503 as tb2_J1503"
        sqlstr = sqlstr & ",tb2.J1504 as tb2_J1504"
        sqlstr = sqlstr & ",tb2.J1505 as tb2_J1505"
        sqlstr = sqlstr & ",tb2.J1506 as tb2_J1506"
        sqlstr = sqlstr & ",tb2.J1508 as tb2_J1508"
        sqlstr = sqlstr & ",tb2.J1509 as tb2_J1509"
        ' The J2 columns mirror the J1 set: 01 to 06, then 08 and 09.
        sqlstr = sqlstr & ",tb2.J2501 as tb2_J2501"
        sqlstr = sqlstr & ",tb2.J2502 as tb2_J2502"
        sqlstr = sqlstr & ",tb2.J2503 as tb2_J2503"
        sqlstr = sqlstr & ",tb2.J2504 as tb2_J2504"
        sqlstr = sqlstr & ",tb2.J2505 as tb2_J2505"
        sqlstr = sqlstr & ",tb2.J2506 as tb2_J2506"
        sqlstr = sqlstr & ",tb2.J2508 as tb2_J2508"
        sqlstr = sqlstr & ",tb2.J2509 as tb2_J2509"
        ' The J3 set has no J3506 column, matching the absence of a J3506 control in Gamen_Set.
        ' The J1, J2 and J4 sets each include a 06 column.
        sqlstr = sqlstr & ",tb2.J3501 as tb2_J3501"
        sqlstr = sqlstr & ",tb2.J3502 as tb2_J3502"
        sqlstr = sqlstr & ",tb2.J3503 as tb2_J3503"
        sqlstr = sqlstr & ",tb2.J3504 as tb2_J3504"
        sqlstr = sqlstr & ",tb2.J3505 as tb2_J3505"
        sqlstr = sqlstr & ",tb2.J3508 as tb2_J3508"
        sqlstr = sqlstr & ",tb2.J3509 as tb2_J3509"
        ' The J4 columns again run 01 to 06, then 08 and 09, and they end the tb2 totals before
        ' the two stamps.
        sqlstr = sqlstr & ",tb2.J4501 as tb2_J4501"
        sqlstr = sqlstr & ",tb2.J4502 as tb2_J4502"
        sqlstr = sqlstr & ",tb2.J4503 as tb2_J4503"
        sqlstr = sqlstr & ",tb2.J4504 as tb2_J4504"
        sqlstr = sqlstr & ",tb2.J4505 as tb2_J4505"
        sqlstr = sqlstr & ",tb2.J4508 as tb2_J4508"
        sqlstr = sqlstr & ",tb2.J4509 as tb2_J4509"
        ' Gamen_Set stores tb1_UPDCHK in gupdchk(1) and tb2_UPDCHK in gupdchk(2), and it takes
        ' them only from the DIV 1 row.
        sqlstr = sqlstr & ",tb1.UPDCHK as tb1_UPDCHK"
        sqlstr = sqlstr & ",tb2.UPDCHK as tb2_UPDCHK"
        ' Each returned row carries one JISY08F221 row, and its DIV value picks which screen row
        ' Gamen_Set fills.
        sqlstr = sqlstr & " from JISY08F221 as tb1"
        ' A left join still returns the first table's row when the second table has no matching
        ' row. In that case every tb2 column comes back as null.
        sqlstr = sqlstr & " left join JISY08F222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The year is quoted as text, while the prefecture and insurer numbers are inserted
        ' unquoted as numbers.
        sqlstr = sqlstr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sqlstr = sqlstr & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        sqlstr = sqlstr & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        ' A record whose HCD is outside this range returns no row, so the screen is left unfilled.
        sqlstr = sqlstr & "  and   tb1.HCD between 001 and 887"
        sqlstr = sqlstr & ";"
        Return sqlstr
    End Function

    ''' <summary>
    ''' 画面設定処理（1行分：tb1_DIV の行を画面の行に、DIV 1 の行のときは tb2 の合計欄と更新チェック値も）
    ''' </summary>
    ''' <param name="Rd">データリーダー</param>
    ''' <returns>True:Sucsess　False:Err</returns>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' Rd("tb1_DIV") is compared as a late-bound object against each constant in turn. A DIV
        ' outside 1 to 60 matches none of the blocks, so that row changes no control but still
        ' reaches the session write at the end.
        If Rd("tb1_DIV") = 1 Then
            ' The {0:00} format pads to two digits, so a DIV of 1 displays as 01 in DIV01.
            DIV01.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0")
            ' J0001 and J0010 are shown unformatted, with an empty string for null. Every numeric
            ' field below falls back to 0 instead.
            J000101.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "")
            ' A null J0010 leaves J001001 empty rather than showing 0, following the same rule as
            ' J0001 above.
            J001001.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "")
            ' The grouping format always shows at least one digit: 1234567 displays as 1,234,567
            ' and 0 as 0, using the current culture's group separator.
            J001101.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
            ' J0012 uses the same integer grouping, so 50000 shows as 50,000.
            J001201.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
            J001301.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
            J001401.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
            ' J0015 is grouped the same way. A negative value such as -1200 keeps its sign and
            ' shows as -1,200.
            J001501.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
            J001601.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
            ' J0017 has four fixed decimals and no grouping: 2.71828 displays as 2.7183 and 1234.5
            ' as 1234.5000.
            J001701.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0")
            J001801.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
            ' J0019 closes the per-row fields. Each DIV block below repeats this same set of
            ' twelve assignments for its own controls.
            J001901.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

            ' 合計欄（tb2）は DIV 1 の行で表示する
            J0151.Text = IIf(IsDBNull(Rd("tb2_J0151")) = False, String.Format("{0:0.00000000}", Rd("tb2_J0151")), "0")
            ' Each total group shows columns 01 to 06 plus 08 and 09, with no 07 column. The same
            ' integer grouping turns 50000 into 50,000.
            J1501.Text = IIf(IsDBNull(Rd("tb2_J1501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1501")), "0")
            J1502.Text = IIf(IsDBNull(Rd("tb2_J1502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1502")), "0")
            J1503.Text = IIf(IsDBNull(Rd("tb2_J1503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1503")), "0")
            J1504.Text = IIf(IsDBNull(Rd("tb2_J1504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1504")), "0")
            J1505.Text = IIf(IsDBNull(Rd("tb2_J1505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1505")), "0")
            J1506.Text = IIf(IsDBNull(Rd("tb2_J1506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1506")), "0")
            J1508.Text = IIf(IsDBNull(Rd("tb2_J1508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1508")), "0")
            J1509.Text = IIf(IsDBNull(Rd("tb2_J1509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1509")), "0")
            ' The J2 totals follow the J1 layout. The grouping format shows no decimals, so a
            ' fractional value such as 1234.6 shows rounded as 1,235.
            J2501.Text = IIf(IsDBNull(Rd("tb2_J2501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2501")), "0")
            J2502.Text = IIf(IsDBNull(Rd("tb2_J2502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2502")), "0")
            J2503.Text = IIf(IsDBNull(Rd("tb2_J2503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2503")), "0")
            J2504.Text = IIf(IsDBNull(Rd("tb2_J2504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2504")), "0")
            J2505.Text = IIf(IsDBNull(Rd("tb2_J2505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2505")), "0")
            J2506.Text = IIf(IsDBNull(Rd("tb2_J2506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2506")), "0")
            J2508.Text = IIf(IsDBNull(Rd("tb2_J2508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2508")), "0")
            J2509.Text = IIf(IsDBNull(Rd("tb2_J2509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2509")), "0")
            ' The J3 totals run 01 to 05, then 08 and 09, with no 06 control, matching the columns
            ' selected in Sql_Select_Set.
            J3501.Text = IIf(IsDBNull(Rd("tb2_J3501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3501")), "0")
            J3502.Text = IIf(IsDBNull(Rd("tb2_J3502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3502")), "0")
            J3503.Text = IIf(IsDBNull(Rd("tb2_J3503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3503")), "0")
            J3504.Text = IIf(IsDBNull(Rd("tb2_J3504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3504")), "0")
            J3505.Text = IIf(IsDBNull(Rd("tb2_J3505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3505")), "0")
            J3508.Text = IIf(IsDBNull(Rd("tb2_J3508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3508")), "0")
            J3509.Text = IIf(IsDBNull(Rd("tb2_J3509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3509")), "0")
            ' The J4 totals are the last group filled from tb2. Like the others, they fall back to
            ' 0 when the second table had no matching row.
            J4501.Text = IIf(IsDBNull(Rd("tb2_J4501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4501")), "0")
            J4502.Text = IIf(IsDBNull(Rd("tb2_J4502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4502")), "0")
            J4503.Text = IIf(IsDBNull(Rd("tb2_J4503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4503")), "0")
            J4504.Text = IIf(IsDBNull(Rd("tb2_J4504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4504")), "0")
            J4505.Text = IIf(IsDBNull(Rd("tb2_J4505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4505")), "0")
            J4508.Text = IIf(IsDBNull(Rd("tb2_J4508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4508")), "0")
            J4509.Text = IIf(IsDBNull(Rd("tb2_J4509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4509")), "0")

            ' 更新チェック値
            gupdchk(0) = ""
            ' The two loaded stamps are the values read at load time, and they come only from the
            ' DIV 1 row. Both Data_Update overloads set them to the new stamp once their updates
            ' succeed.
            gupdchk(1) = Rd("tb1_UPDCHK")
            gupdchk(2) = Rd("tb2_UPDCHK")
        End If
        ' Each DIV test is a separate If rather than an ElseIf chain, so every row is compared
        ' against all 60 values even after its own block has run. DIV 2 fills only its own
        ' controls ending in 02; the totals and stamps come from DIV 1 alone.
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
        ' DIV 3 writes DIV03 and the fields ending in 03. Data_Check marks period 3 with J1030MK
        ' and J1031MK and, when period 3 is the first flagged, focuses J001103 from this block.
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
        ' The DIV 4 row goes to controls ending in 04. J001704 shows J0017 with four decimals, so
        ' 0.25 appears as 0.2500. Its markers in Data_Check are J1040MK and J1041MK.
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
        ' DIV 5 appears as 05 in DIV05 through the {0:00} format. Data_Check marks period 5 with
        ' J1050MK and J1051MK and focuses J001105 if it is the first flagged.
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
        ' Controls ending in 06 take the DIV 6 row. A null J0001 leaves J000106 empty, while a
        ' null J0011 shows 0 in J001106. Period 6 is marked by J1060MK and J1061MK.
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
        ' DIV 7 feeds the controls ending in 07, among them J001907, which shows 1000000 as
        ' 1,000,000. Period 7's markers are J1070MK and J1071MK.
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
        ' The DIV 8 row lands in controls ending in 08. Data_Check flags period 8 with J1080MK and
        ' J1081MK, and its focus target is J001108, set here from tb1_J0011.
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
        ' DIV 9 fills the 09 controls and is the last DIV that {0:00} pads with a leading zero.
        ' Period 9 is marked through J1090MK and J1091MK.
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
        ' From DIV 10 up, the {0:00} format adds no padding, so DIV10 shows 10 as it is. Period 10
        ' uses the markers J1100MK and J1101MK and the focus box J001110.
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
        ' DIV 11 writes the controls ending in 11, and a J0018 of -2500 shows as -2,500 in
        ' J001811. Data_Check marks period 11 with J1110MK and J1111MK.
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
        ' The DIV 12 row fills controls ending in 12. Period 12 is marked by J1120MK and J1121MK,
        ' and J001112 receives focus when period 12 is the first flagged.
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
        ' DIV 13 goes to the 13 controls, and J001713 shows 100 as 100.0000. Its period markers
        ' are J1130MK and J1131MK.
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
        ' Controls ending in 14 take the DIV 14 row. Data_Check flags period 14 through J1140MK
        ' and J1141MK and focuses J001114.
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
        ' DIV 15 is the last row whose markers sit in group 1, J1150MK and J1151MK. Its fields end
        ' in 15, with J001115 as the focus target.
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
        ' DIV 16 is the first row whose markers move to group 2, J2010MK and J2011MK, although its
        ' own fields simply end in 16, such as J001116.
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
        ' The DIV 17 row fills controls ending in 17. J001217 shows 999 unchanged, since it has no
        ' thousands to separate.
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
        ' DIV 18 writes the 18 controls. Data_Check marks period 18 with J2030MK and J2031MK and
        ' focuses J001118 when it is the first flagged.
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
        ' Controls ending in 19 take the DIV 19 row, and a null J0010 leaves J001019 empty. Period
        ' 19 is marked by J2040MK and J2041MK.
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
        ' DIV 20 fills the controls ending in 20. Its markers are J2050MK and J2051MK, and J001120
        ' is its focus box.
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
        ' The DIV 21 row goes to controls ending in 21, where J001421 shows 1000 as 1,000. Period
        ' 21 uses J2060MK and J2061MK.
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
        ' DIV 22 writes DIV22 and the fields ending in 22. Data_Check flags period 22 with J2070MK
        ' and J2071MK.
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
        ' Controls ending in 23 take the DIV 23 row. Period 23 is marked by J2080MK and J2081MK,
        ' and J001123 is focused when period 23 is the first flagged.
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
        ' DIV 24 fills the 24 controls, and J001724 shows 3.14159 as 3.1416. Its period markers
        ' are J2090MK and J2091MK.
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
        ' The DIV 25 row lands in controls ending in 25. Period 25 has position 10 in group 2,
        ' which gives the markers J2100MK and J2101MK.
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
        ' DIV 26 writes the controls ending in 26. Data_Check marks period 26 with J2110MK and
        ' J2111MK and focuses J001126.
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
        ' Controls ending in 27 take the DIV 27 row, and a null J0016 shows 0 in J001627. Period
        ' 27 uses J2120MK and J2121MK.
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
        ' DIV 28 fills the fields ending in 28. Its markers are J2130MK and J2131MK, and its focus
        ' box is J001128.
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
        ' The DIV 29 row goes to controls ending in 29. Data_Check flags period 29 through J2140MK
        ' and J2141MK, with J001129 as the focus target.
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
        ' DIV 30 is the last row whose markers sit in group 2, J2150MK and J2151MK. Its fields end
        ' in 30.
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
        ' DIV 31 starts group 3 in Data_Check, marked by J3010MK and J3011MK, while its own fields
        ' end in 31, such as J001131.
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
        ' Controls ending in 32 take the DIV 32 row. Period 32 is marked by J3020MK and J3021MK.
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
        ' DIV 33 writes the controls ending in 33, and J001533 shows 250000 as 250,000. Its
        ' markers are J3030MK and J3031MK.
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
        ' The DIV 34 row fills controls ending in 34. Data_Check flags period 34 with J3040MK and
        ' J3041MK and focuses J001134 when period 34 is the first flagged.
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
        ' DIV 35 goes to the 35 controls. Period 35 uses J3050MK and J3051MK, and J001135 is its
        ' focus box.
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
        ' Controls ending in 36 take the DIV 36 row, and a null J0013 shows 0 in J001336. Period
        ' 36 is marked by J3060MK and J3061MK.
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
        ' DIV 37 fills the controls ending in 37. Its markers are J3070MK and J3071MK, and its
        ' focus box is J001137.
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
        ' The DIV 38 row lands in controls ending in 38. Data_Check marks period 38 with J3080MK
        ' and J3081MK.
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
        ' DIV 39 writes the fields ending in 39. J001739 shows 0.00004 as 0.0000 after rounding to
        ' four decimals. Period 39 uses J3090MK and J3091MK.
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
        ' Controls ending in 40 take the DIV 40 row. Period 40 sits at position 10 of group 3, so
        ' its markers are J3100MK and J3101MK.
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
        ' DIV 41 fills the 41 controls. Data_Check flags period 41 with J3110MK and J3111MK and
        ' focuses J001141.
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
        ' The DIV 42 row goes to controls ending in 42, and J001842 shows 12345 as 12,345. Its
        ' markers are J3120MK and J3121MK.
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
        ' DIV 43 writes the controls ending in 43. Period 43 is marked by J3130MK and J3131MK.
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
        ' Controls ending in 44 take the DIV 44 row. Data_Check marks period 44 with J3140MK and
        ' J3141MK, with J001144 as its focus box.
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
        ' DIV 45 is the last row whose markers sit in group 3, J3150MK and J3151MK. The fields
        ' filled here end in 45.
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
        ' DIV 46 opens group 4 in Data_Check, marked by J4010MK and J4011MK, while its own fields
        ' end in 46, such as J001146.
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
        ' The DIV 47 row fills controls ending in 47, and a null J0012 shows 0 in J001247. Period
        ' 47 uses J4020MK and J4021MK.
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
        ' DIV 48 goes to the 48 controls. Its markers are J4030MK and J4031MK, and J001148 is
        ' focused when period 48 is the first flagged.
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
        ' Controls ending in 49 take the DIV 49 row. Data_Check marks period 49 with J4040MK and
        ' J4041MK.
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
        ' DIV 50 writes the fields ending in 50, and J001750 shows 7 as 7.0000. Period 50 is
        ' marked by J4050MK and J4051MK.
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
        ' The DIV 51 row lands in controls ending in 51. Period 51 uses J4060MK and J4061MK and
        ' the focus box J001151.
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
        ' DIV 52 fills the 52 controls. Data_Check flags period 52 with J4070MK and J4071MK.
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
        ' Controls ending in 53 take the DIV 53 row, and J001953 shows 1000 as 1,000. Its markers
        ' are J4080MK and J4081MK.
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
        ' DIV 54 writes the controls ending in 54. Period 54 is marked by J4090MK and J4091MK,
        ' with J001154 as its focus target.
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
        ' The DIV 55 row goes to controls ending in 55. Period 55 sits at position 10 of group 4,
        ' which gives the markers J4100MK and J4101MK.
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
        ' DIV 56 fills the fields ending in 56, and a null J0014 shows 0 in J001456. Period 56
        ' uses J4110MK and J4111MK.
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
        ' Controls ending in 57 take the DIV 57 row. Data_Check marks period 57 with J4120MK and
        ' J4121MK and focuses J001157.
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
        ' DIV 58 writes the 58 controls. Its markers are J4130MK and J4131MK.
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
        ' The DIV 59 row lands in controls ending in 59, and J001559 shows 123456789 as
        ' 123,456,789. Period 59 is marked by J4140MK and J4141MK.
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
        ' DIV 60 is the last row with controls, and any higher DIV matches no block. Its fields
        ' end in 60, and Data_Check marks period 60 with J4150MK and J4151MK and focuses J001160.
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

        ' The session is written after every row, whatever its DIV. After the read loop it holds
        ' the stamps of the DIV 1 row if one was read; rows 2 to 60 store the array unchanged.
        Session("UpdChk") = gupdchk

        ' The result is always True, and both Data_Set overloads ignore it. An exception from any
        ' assignment above goes to the caller instead.
        Return True

    End Function

End Class
