' Loads, saves and validates one set of records for the key held in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gskbn1, so those fields must be set before any of the methods run. Data_Set and
' Data_Update each come in two overloads. The parameterless ones open their own "kokuho"
' connection, show failures through JMsgBox and return False. The ones taking an OdbcDbIf use the
' caller's connection, write an error log line and rethrow. Data_Update marks its writes with a
' timestamp and then publishes it in Session("UpdChk"). Data_Check runs ClsCheck validation, marks
' 36 slots of label pairs as ERR or CHK, focuses the first marked slot and stores pm in
' Session("Param") before opening the error print page.
Partial Public Class J070311F画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Read only when building error log lines, where it fills the user position of
    ''' cm.ErrorLogMessageFormat.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Integer TCD key. It is concatenated unquoted into the select filter, bound as a parameter in
    ''' the stamp check and copied into ClsCheck.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Integer HCD key. The select also requires HCD between 300 and 887, so a value outside that
    ''' range loads no rows.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' In the shown code this is only handed to ClsCheck before validation.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Serves both as the NENDO key (quoted text in the select, a bound parameter in the stamp
    ''' check) and as the base date for the 36 day offsets in Data_Check.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' In the shown code this is only copied into ClsCheck.
    ''' </summary>
    Dim gdiv As Integer
    Dim gikbn1 As Integer
    ''' <summary>
    ''' String KBN key. Single quotes are doubled before it goes into the select, and it is passed
    ''' to J070311FCHK as the check's second argument.
    ''' </summary>
    Dim gskbn1 As String

    ''' <summary>
    ''' Opens its own connection, runs the select from Sql_Select_Set and hands each row to
    ''' Gamen_Set. It returns True when the read finishes, including when no rows match, and False
    ''' after showing the error message.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim retv As Boolean = False

        sql = Sql_Select_Set()

        ' Connect is inside the Try, so a failed connect is reported by JMsgBox like any other
        ' error, and the Finally block still runs Disconnect.
        Try
            'データベースに接続する
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            'レコードを取得する
            dr = db.ExecuteSql2(sql, -1)

            'fetchを実行する
            If dr.HasRows Then
                ' The query does not filter on DIV, so every DIV row for the key reaches Gamen_Set
                ' one after another, in whatever order the database returns them.
                While dr.Read
                    Gamen_Set(dr)
                End While
            End If

            retv = True

        Catch ex As Exception

            ' Swallows the exception after showing it, so the caller only sees the False result.
            JMsgBox("Data_Set", ex.Message)
        Finally
            'データリーダーを閉じる
            If Not dr Is Nothing Then dr.Dispose()
            'データベースを閉じる
            db.Disconnect()
        End Try
        Return retv
    End Function
    ''' <summary>
    ''' Same read as the parameterless overload, but on a connection the caller has already opened.
    ''' This method neither connects nor disconnects. Because failures are rethrown, it either
    ''' returns True or throws.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim retv As Boolean = False
        Dim dbname As String
        ' Holds "Data_Set", so the log line names this method without a hard-coded string.
        dbname = System.Reflection.MethodBase.GetCurrentMethod().Name

        sql = Sql_Select_Set()

        Try
            'レコードを取得する
            dr = db.ExecuteSql2(sql, -1)

            'fetchを実行する
            If dr.HasRows Then
                While dr.Read
                    Gamen_Set(dr)
                End While
            End If
            'データリーダーを閉じる
            dr.Dispose()

            retv = True

        Catch ex As Exception
            ' There is no Finally here, so the reader is disposed on the failure path and again
            ' separately after a successful read.
            If dr IsNot Nothing Then dr.Dispose()
            Dim sErrorIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBrowserInfo As String = Request.Browser.Browser + Request.Browser.Version
            ' The log line carries client address, browser name plus version, guserid, the page
            ' name, this method's name and the exception's source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sErrorIPAddress, sBrowserInfo, guserid, "J070311F画", dbname, ex.Source, ex.Message))
            ' Rethrowing leaves rollback and user messaging to the caller that owns the
            ' connection.
            Throw ex
        End Try
        Return retv
    End Function
    ''' <summary>
    ''' Saves the screen in one transaction on its own connection, running two update statements. A
    ''' statement that reports zero affected rows is treated as a concurrent change and rolls
    ''' everything back. On success the new stamp is stored in the session.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim sql As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim flg As Boolean = False
        Dim retv As Boolean = False

        ' A single Date.Now read means the seconds text and the millisecond digit come from the
        ' same instant.
        Dim dt As Date = Date.Now

        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' The stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text followed by the 3-digit padded
        ' millisecond, and cutting it to 20 characters keeps only the millisecond's first digit,
        ' so 5 ms ends in "0" and 500 ms in "5". Millisecond always adds at least one digit, so
        ' Substring never runs short.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'データベースに接続する
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Set only after Connect succeeds, so the Catch block rolls back and disconnects only
            ' when there is an open connection to act on.
            flg = True

            ' Both updates share this transaction, so either both are committed or neither is.
            db.BeginTransaction()

            sql = Sql_Update_Set_01()

            ' A zero result from ExecuteSql5 raises the "another user has processed it" message.
            ' That sends control to the rollback and JMsgBox, and the method returns False.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            sql = Sql_Update_Set_02()

            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit happens only after both statements have reported a nonzero result.
            db.CommitTransaction()

            'データベースを閉じる
            db.Disconnect()

            ' This runs only after commit, so a failed save leaves gupdchk slots 1 and 2 and
            ' Session("UpdChk") as they were before the call.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            retv = True

        Catch ex As Exception

            ' When Connect itself failed there is nothing to roll back, and only the message is
            ' shown.
            If flg = True Then
                db.RollbackTransaction()
                'データベースを閉じる
                db.Disconnect()
            End If

            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return retv
    End Function
    ''' <summary>
    ''' Same two-step update on the caller's connection. This overload starts, commits and rolls
    ''' back nothing, so the caller owns the transaction and must undo it when this rethrows. It
    ''' adds a read-back of the stamp between the two steps.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim sql As String = ""
        Dim retv As Boolean = False
        Dim dbname As String
        dbname = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim dt As Date = Date.Now

        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' Same 20-character cut as in the parameterless overload, giving seconds plus the first
        ' millisecond digit.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            sql = Sql_Update_Set_01()

            ' Zero affected rows raises the concurrency message, which is logged and rethrown
            ' below.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08KF731 Where NENDO = ? And TCD = ? And HCD = ? And KBN = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gskbn1, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            sql = Sql_Update_Set_02()

            ' The second statement runs only after the DIV 1 read-back has found the new stamp.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' These are reached only when all three checks passed, so the session stamp changes
            ' only on a full success here. The caller still has to commit.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            retv = True

        Catch ex As Exception
            Dim sErrorIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBrowserInfo As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sErrorIPAddress, sBrowserInfo, guserid, "J070311F画", dbname, ex.Source, ex.Message))
            ' The caller sees the original exception, including the concurrency message text.
            Throw ex
        End Try
        Return retv
    End Function
    ''' <summary>
    ''' Validates the saved data through ClsCheck and turns the resulting error list into screen
    ''' markers. Rows marked '×' become ERR, and rows marked '△' with no '×' become CHK. It then
    ''' focuses the first marked slot and opens the error print page. It returns False only after
    ''' showing an error message.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim retv As Boolean = False
        Dim ck As ClsCheck = New ClsCheck

        ' Open runs before the Try, so a failure there goes straight to the caller and the Finally
        ' with Close is never reached.
        ck.Open()

        ' The key fields are copied before any ClsCheck call, so the deletions and the check all
        ' work on this screen's key.
        ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ck.gdiv = gdiv

        Try

            ' All 72 markers (36 slots, two labels each) are blanked first, so a slot that passes
            ' this time loses an ERR or CHK left from an earlier run.
            J1010MK.Text = ""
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

            Dim i As Integer
            Dim xeginpdate As Date
            Dim ymd As Date

            Dim xfocusno As Integer = 0

            'エラーチェックリストの削除
            ck.HJERR削()

            ' Both error lists are cleared before J070311FCHK runs and HJERR作(1) builds the list
            ' that the Exist calls below read.
            ck.HJERRW削()

            '入力チェック
            ck.J070311FCHK(0, gskbn1)

            '作業用エラーリストの作成
            ck.HJERR作(1)

            ' Each slot's date is the offset i counted in days from this base, so slot 1 is one
            ' day after gﾈﾝﾄﾞ and slot 36 is 36 days after.
            xeginpdate = gﾈﾝﾄﾞ

            '削除も含めてエラーは後に戻す
            For i = 1 To 36
                ymd = DateAdd("d", i, xeginpdate)
                ' ymd is joined into the filter through VB's implicit Date-to-String conversion,
                ' and a match needs a '×' row whose TUKI equals that text.
                If ck.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & ymd & "'") Then
                    ' Slot i maps to labels J{b}{p}0MK and J{b}{p}1MK, with b = (i - 1) \ 9 + 1
                    ' and p = (i - 1) Mod 9 + 1. For i = 10, b = 2 and p = 1, giving J2010MK and
                    ' J2011MK. For i = 36, b = 4 and p = 9, giving J4090MK and J4091MK.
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
                    ' i rises from 1, so this keeps the lowest-numbered ERR slot.
                    If xfocusno = 0 Then xfocusno = i
                End If
            Next

            xeginpdate = gﾈﾝﾄﾞ

            '削除も含めてチェックは後に戻す
            For i = 1 To 36
                ' Uses the same day offset as the error pass, so the same slot number lines up
                ' with the same TUKI date.
                ymd = DateAdd("d", i, xeginpdate)
                ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
                ' so it keeps showing ERR.
                If ck.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & ymd & "'") AndAlso Not ck.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & ymd & "'") Then
                    ' The label mapping is identical to the ERR pass, so a CHK slot and an ERR
                    ' slot with the same number write the same pair of labels.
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
                    ' This only sets the focus slot when the ERR pass found nothing, so an ERR
                    ' slot always wins focus over a CHK slot.
                    If xfocusno = 0 Then xfocusno = i
                End If
            Next

            If xfocusno <> 0 Then
                ' The slot number is padded to two digits, so slot 7 focuses the control with ID
                ' "J001107" and slot 36 focuses "J001136".
                CType(Page.FindControl("J0011" & xfocusno.ToString("00")), Global.System.Web.UI.WebControls.TextBox).Focus()
            End If

            ' pm is stored in the session before the print window opens, with gikbn1 set to 2 for
            ' this request.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' This is reached whether or not any slot was marked. The return value reports only
            ' that the check ran without an exception.
            retv = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs after success and after a caught failure, releasing what Open set up.
            ck.Close()
        End Try
        Return retv
    End Function
    ''' <summary>
    ''' Builds the single select that Data_Set runs. It returns the tb1 header columns and the tb2
    ''' detail columns under tb1_ and tb2_ aliases, plus both tables' UPDCHK values.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim retv As String = ""

        retv = "select "
        retv = retv & " tb1.DIV as tb1_DIV"
        retv = retv & ",tb1.NENDO as tb1_NENDO"
        retv = retv & ",tb1.TCD as tb1_TCD"
        retv = retv & ",tb1.HCD as tb1_HCD"
        retv = retv & ",tb1.J0011 as tb1_J0011"
        retv = retv & ",tb1.J0012 as tb1_J0012"
        retv = retv & ",tb1.J0014 as tb1_J0014"
        retv = retv & ",tb1.J0015 as tb1_J0015"
        retv = retv & ",tb1.J0016 as tb1_J0016"
        retv = retv & ",tb1.J0001 as tb1_J0001"
        retv = retv & ",tb1.J0010 as tb1_J0010"
        retv = retv & ",tb1.J0013 as tb1_J0013"
        retv = retv & ",tb1.J0017 as tb1_J0017"
        retv = retv & ",tb1.J0018 as tb1_J0018"
        retv = retv & ",tb1.J0019 as tb1_J0019"
        retv = retv & ",tb2.J0151 as tb2_J0151"
        retv = retv & ",tb2.J1501 as tb2_J1501"
        retv = retv & ",tb2.J1502 as tb2_J1502"
        retv = retv & ",tb2.J1503 as tb2_J1503"
        retv = retv & ",tb2.J1504 as tb2_J1504"
        retv = retv & ",tb2.J1505 as tb2_J1505"
        retv = retv & ",tb2.J1506 as tb2_J1506"
        retv = retv & ",tb2.J1508 as tb2_J1508"
        retv = retv & ",tb2.J1509 as tb2_J1509"
        retv = retv & ",tb2.J2501 as tb2_J2501"
        retv = retv & ",tb2.J2502 as tb2_J2502"
        retv = retv & ",tb2.J2503 as tb2_J2503"
        retv = retv & ",tb2.J2504 as tb2_J2504"
        retv = retv & ",tb2.J2505 as tb2_J2505"
        retv = retv & ",tb2.J2506 as tb2_J2506"
        retv = retv & ",tb2.J2508 as tb2_J2508"
        retv = retv & ",tb2.J2509 as tb2_J2509"
        retv = retv & ",tb2.J3501 as tb2_J3501"
        retv = retv & ",tb2.J3502 as tb2_J3502"
        retv = retv & ",tb2.J3503 as tb2_J3503"
        retv = retv & ",tb2.J3504 as tb2_J3504"
        retv = retv & ",tb2.J3505 as tb2_J3505"
        retv = retv & ",tb2.J3508 as tb2_J3508"
        retv = retv & ",tb2.J3509 as tb2_J3509"
        retv = retv & ",tb2.J4501 as tb2_J4501"
        retv = retv & ",tb2.J4502 as tb2_J4502"
        retv = retv & ",tb2.J4503 as tb2_J4503"
        retv = retv & ",tb2.J4504 as tb2_J4504"
        retv = retv & ",tb2.J4505 as tb2_J4505"
        retv = retv & ",tb2.J4508 as tb2_J4508"
        retv = retv & ",tb2.J4509 as tb2_J4509"
        retv = retv & ",tb1.UPDCHK as tb1_UPDCHK"
        retv = retv & ",tb2.UPDCHK as tb2_UPDCHK"

        retv = retv & " from JISY08KF731 as tb1"
        ' With a left join, a tb1 row with no matching tb2 row on all four keys is still returned,
        ' and every tb2_ column comes back NULL.
        retv = retv & " left join JISY08KF732 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.KBN =  tb2.KBN"

        ' NENDO goes in as quoted Date text and TCD and HCD as plain integers. Only gskbn1 has its
        ' quotes doubled. The HCD range test narrows the rows further, beyond the equality test.
        retv = retv & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   tb1.HCD between 300 and 887   and   tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"

        ' The statement ends with a semicolon and is returned as text without running it.
        retv = retv & ";"

        Return retv
    End Function
End Class
