' Loads, saves and checks the data for one key held in the fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, using tables JISY08F21D (tb1) and JISY08F22D (tb2). Loading and saving each have
' two overloads. One opens and closes its own ODBC connection (and transaction, for the save) and
' reports failure in a message box. The other works on a connection the caller passes in, logs the
' failure and rethrows it, so the caller owns the connection and any rollback. A save stamps
' gupdchk(0) with the current time and treats an update that touches no rows as a clash with
' another user. Data_Check marks up to 36 entries on screen as ERR or CHK, moves focus to the
' first marked entry and opens the error list for printing.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Partial Public Class J07023F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Read here only when building the error-log line in the two overloads that take a connection.
    ''' </summary>
    Private guserid As String                               'ログインID
    ''' <summary>
    ''' Used as the TCD key in the select and in the stamp query of Data_Update(db); it is also
    ''' copied into the checker.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                       '都道府県番号
    ''' <summary>
    ''' Used as the HCD key. The select also requires HCD between 1 and 299, so a value outside that
    ''' range finds no rows.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                          '保健者番号
    ''' <summary>
    ''' Read here only to be copied into the checker in Data_Check.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Serves two roles. It is the NENDO key, joined into the select as text and passed as a
    ''' parameter in the stamp query. It is also the base date from which Data_Check derives its 36
    ''' TUKI dates.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Read here only to be copied into the checker in Data_Check.
    ''' </summary>
    Private gdiv As Integer
    Private gikbn1 As Integer

    ''' <summary>データセット Open Close付</summary>
    Private Function Data_Set() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim db As New OdbcDbIf
        Dim isconn As Boolean = False

        ' Starts as False, so any exception below leaves the result False.
        Data_Set = False


        '-------------------------------------------------
        '読込処理
        '-------------------------------------------------
        'Sql文作成
        sSql = Sql_Select_Set()

        Try
            '接続
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Set only after Connect returns, so a failed Connect skips Disconnect in the catch.
            isconn = True
            ' Each row the reader returns is handed to Gamen_Set in turn. With no rows nothing on
            ' screen is touched, yet the method still returns True.
            dr = db.ExecuteSql2(sSql, -1)
            If dr.HasRows Then
                While dr.Read
                    Gamen_Set(dr)                     '画面にデータセット
                End While
            End If
            db.Disconnect()
            dr.Dispose()
            ' True means the read ran without raising. It does not mean a row was found.
            Data_Set = True

        Catch ex As Exception
            ' dr is still Nothing when Connect or ExecuteSql2 failed before assigning it, hence
            ' the check before Dispose.
            If dr IsNot Nothing Then dr.Dispose()
            If isconn = True Then db.Disconnect()
            ' The failure is shown and not rethrown, so callers learn of it only through the False
            ' result.
            JMsgBox("Data_Set", ex.Message)
        End Try


    End Function

    ''' <summary>データセット(追加用DB接続引き継ぎ)</summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Overload for a connection the caller has already opened. It neither connects nor
        ' disconnects, so the connection's lifetime stays with the caller.
        Dim dr As OdbcDataReader = Nothing
        Dim sSql As String = ""
        Data_Set = False


        ' Gives "Data_Set" for the error-log line below.
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '-------------------------------------------------
        '読込処理
        '-------------------------------------------------
        'Sql文作成
        sSql = Sql_Select_Set()
        Try
            '読込処理
            dr = db.ExecuteSql2(sSql, -1)
            If dr.HasRows Then
                While dr.Read
                    Gamen_Set(dr)                     '画面にデータセット
                End While
            End If

            ' The reader is disposed, but the caller's connection is left open for further work.
            dr.Dispose()

            Data_Set = True

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The client address and the browser name plus version are gathered only to fill the
            ' log line.
            Dim remoteIP As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat _
              , remoteIP, browser, guserid, "J07023F画", method _
              , ex.Source, ex.Message))

            ' Rethrows after logging, unlike the parameterless overload. The caller's handler then
            ' decides on rollback and on what the user sees.
            Throw ex

        End Try

    End Function

    ''' <summary>データUpdate Open Close付</summary>
    Private Function Data_Update() As Boolean
        Dim sSql As String = ""
        Dim db As New OdbcDbIf
        Dim istran As Boolean = False
        Data_Update = False
        ' A single read of the clock, so the date text and the millisecond digit come from the
        ' same instant.
        Dim timeSt As DateTime = DateTime.Now
        ' Builds the new update stamp from the date-time text, which is 19 characters, followed by
        ' the millisecond count padded to 3 digits.
        gupdchk(0) = timeSt.ToString("yyyy/MM/dd HH:mm:ss") & timeSt.Millisecond.ToString("000")
        ' Keeps 20 characters, so only the tenths digit of the millisecond count survives. For
        ' example, 742 ms adds "7" and 7 ms adds "0". Millisecond always adds at least one digit, so
        ' Substring never runs short.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            '接続
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Marks that Connect succeeded. The catch uses this flag to decide whether to roll
            ' back and disconnect.
            istran = True
            '接続文
            db.BeginTransaction()
            '-------------------------------------------------
            '更新処理		
            '-------------------------------------------------
            'Sql文の作成
            sSql = Sql_Update_Set_01()

            ' A zero result from ExecuteSql5 is taken as the row having been changed by another
            ' user. The throw skips the commit and lands in the rollback below.
            If db.ExecuteSql5(sSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Runs in the same transaction as the first statement. A zero result here therefore
            ' also rolls back the first update.
            sSql = Sql_Update_Set_02()

            If db.ExecuteSql5(sSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Committing comes before the session is touched. A failed save thus leaves the
            ' session's earlier stamps as they were.
            db.CommitTransaction()
            db.Disconnect()
            '更新時間
            gupdchk(1) = gupdchk(0)                         'TB1
            gupdchk(2) = gupdchk(0)                         'TB2
            ' The whole gupdchk array goes into the session, with slots 1 and 2 now equal to the
            ' stamp just written.
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            ' Rollback and disconnect run only when Connect had succeeded. When it had not, there
            ' is nothing to undo or close.
            If istran = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' Shows the message and returns False. Nothing is rethrown.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function

    ''' <summary>データUPDATE(共通DB使用)</summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Shares its statements with the parameterless overload but has no Connect,
        ' BeginTransaction or Commit. Any transaction belongs to the caller.
        Dim sSql As String = ""
        Data_Update = False
        ' Gives "Data_Update" for the error-log line.
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim timeSt As DateTime = DateTime.Now
        ' Builds the same 20-character stamp as the other overload, keeping only the first digit
        ' of the millisecond count padded to 3 digits.
        gupdchk(0) = timeSt.ToString("yyyy/MM/dd HH:mm:ss") & timeSt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            '-------------------------------------------------
            '更新処理		
            '-------------------------------------------------
            'Sql文の作成
            sSql = Sql_Update_Set_01()

            ' A zero result throws without rolling back here. The rethrow at the end passes the
            ' clean-up to the caller.
            If db.ExecuteSql5(sSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F21D Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Runs only after the stamp query has confirmed the DIV 1 row carries gupdchk(0).
            sSql = Sql_Update_Set_02()

            If db.ExecuteSql5(sSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新時間
            gupdchk(1) = gupdchk(0)                         'TB1
            ' As in the other overload, slots 1 and 2 take the new stamp only after every
            ' statement has reported rows. The session then holds the new array.
            gupdchk(2) = gupdchk(0)                         'TB2
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            Dim remoteIP As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat _
              , remoteIP, browser, guserid, "J07023F画", method _
              , ex.Source, ex.Message))


            ' Rethrows after logging, so the caller's transaction can be rolled back by its own
            ' handler.
            Throw ex

        End Try

    End Function

    ''' <summary>データチェック処理</summary>
    Private Function Data_Check() As Boolean
        Data_Check = False

        ' The checker is opened before the Try. The Finally closes it whether the check succeeds
        ' or fails.
        Dim sCheck As New ClsCheck
        Dim idx As Integer
        Dim max_idx As Integer

        sCheck.Open()

        ' The key fields are copied into the checker before any of its checks run.
        sCheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sCheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        sCheck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        sCheck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        sCheck.gdiv = gdiv

        ' All 72 marker boxes, four groups of nine pairs, are cleared first. The loops below only
        ' ever set ERR or CHK, so without this, marks from an earlier check would remain.
        Try

            '画面クリア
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

            Dim tuki As DateTime
            Dim tuki2 As DateTime

            ' 0 means nothing has been flagged yet. Each loop sets it only when it is still 0.
            max_idx = 0
            sCheck.HJERR削()
            sCheck.HJERRW削()

            sCheck.J07023FCHK(0)
            sCheck.HJERR作(1)

            ' エラーチェック（×があればエラー）
            tuki = gﾈﾝﾄﾞ
            ' Entry idx is matched to the date gﾈﾝﾄﾞ plus idx days. If gﾈﾝﾄﾞ is day D, entry 1
            ' looks at D+1 and entry 36 at D+36.
            For idx = 1 To 36
                tuki2 = DateAdd("d", CDbl(idx), tuki)
                ' The filter is built as text. CStr(tuki2) writes the date in the current
                ' culture's format, so a TUKI value matches only if it is stored in that same
                ' form.
                If sCheck.Exist(1, "EJ72F01", _
                                "HJERR", _
                                "ERRCD", _
                                "正誤 = '×' And TUKI ='" & CStr(tuki2) & "'") = True Then
                    ' Entry idx maps to group (idx-1)\9+1 and position (idx-1) Mod 9+1, and the
                    ' boxes J{group}0{position}0MK and J{group}0{position}1MK are marked. For
                    ' example, idx 14 gives group 2 and position 5, so J2050MK and J2051MK.
                    Select Case idx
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
                    ' The loop runs upward, so the first flagged entry, the lowest idx, is the one
                    ' kept.
                    If max_idx = 0 Then
                        max_idx = idx
                    End If
                End If
            Next

            ' ワーニングチェック（△があればワーニング）
            tuki = gﾈﾝﾄﾞ
            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            For idx = 1 To 36
                ' Same date rule as the error pass: gﾈﾝﾄﾞ plus idx days.
                tuki2 = DateAdd("d", CDbl(idx), tuki)
                ' Because of AndAlso, the second Exist query runs only for dates that already have
                ' a '△' row.
                If sCheck.Exist(1, "EJ72F01", _
                                "HJERR", _
                                "ERRCD", _
                                "正誤 = '△' And TUKI ='" & CStr(tuki2) & "'") = True AndAlso Not sCheck.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & CStr(tuki2) & "'") Then
                    Select Case idx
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
                    ' The error pass runs first. So when any error exists, max_idx keeps the
                    ' lowest error entry, and only with no errors does it take the lowest warning
                    ' entry.
                    If max_idx = 0 Then
                        max_idx = idx
                    End If
                End If
            Next

            ' Focus goes to the control whose ID is "J0011" followed by idx as two digits. For
            ' example, idx 7 gives J001107 and idx 28 gives J001128.
            If max_idx <> 0 Then
                'フォーカス
                DirectCast(Page.FindControl("J0011" & max_idx.ToString("00")), TextBox).Focus()
            End If


            'エラーチェックリスト発行
            pm.gikbn1 = 2

            'パラメータをセッション項目へ退避させる
            Session("Param") = pm

            '帳票出力
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")


            ' True means the check ran to the end. Entries marked ERR or CHK still give True, and
            ' the print window opens in either case.
            Data_Check = True


        Catch ex As Exception
            ' Any failure above is shown here and the result stays False. The Finally still closes
            ' the checker.
            JMsgBox("Data_Check", ex.Message)
        Finally
            sCheck.Close()
        End Try


    End Function

    ''' <summary>SELECT文作成</summary>
    Private Function Sql_Select_Set() As String
        ' Builds the single select that Data_Set reads. It returns one tb1 row per key, each
        ' joined with its tb2 row when one exists.
        Dim sSql As String = ""

        sSql = "select "
        ' Every column is aliased with a tb1_ or tb2_ prefix. This keeps the two UPDCHK columns,
        ' which share a name, apart in the reader.
        sSql = sSql & " tb1.DIV as tb1_DIV"
        sSql = sSql & ",tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"

        sSql = sSql & ",tb1.J0011 as tb1_J0011"
        sSql = sSql & ",tb1.J0012 as tb1_J0012"
        sSql = sSql & ",tb1.J0014 as tb1_J0014"
        sSql = sSql & ",tb1.J0015 as tb1_J0015"
        sSql = sSql & ",tb1.J0016 as tb1_J0016"
        sSql = sSql & ",tb1.J0010 as tb1_J0010"
        sSql = sSql & ",tb1.J0013 as tb1_J0013"
        sSql = sSql & ",tb1.J0001 as tb1_J0001"
        sSql = sSql & ",tb1.J0017 as tb1_J0017"
        sSql = sSql & ",tb1.J0018 as tb1_J0018"
        sSql = sSql & ",tb1.J0019 as tb1_J0019"

        ' With the left join, every tb2 column is DBNull when JISY08F22D has no row for the key,
        ' while the tb1 columns are still returned.
        sSql = sSql & ",tb2.J0151 as tb2_J0151"

        sSql = sSql & ",tb2.J1501 as tb2_J1501"
        sSql = sSql & ",tb2.J1502 as tb2_J1502"
        sSql = sSql & ",tb2.J1503 as tb2_J1503"
        sSql = sSql & ",tb2.J1504 as tb2_J1504"
        sSql = sSql & ",tb2.J1505 as tb2_J1505"
        sSql = sSql & ",tb2.J1506 as tb2_J1506"
        sSql = sSql & ",tb2.J1508 as tb2_J1508"
        sSql = sSql & ",tb2.J1509 as tb2_J1509"

        sSql = sSql & ",tb2.J2501 as tb2_J2501"
        sSql = sSql & ",tb2.J2502 as tb2_J2502"
        sSql = sSql & ",tb2.J2503 as tb2_J2503"
        sSql = sSql & ",tb2.J2504 as tb2_J2504"
        sSql = sSql & ",tb2.J2505 as tb2_J2505"
        sSql = sSql & ",tb2.J2506 as tb2_J2506"
        sSql = sSql & ",tb2.J2508 as tb2_J2508"
        sSql = sSql & ",tb2.J2509 as tb2_J2509"

        sSql = sSql & ",tb2.J3501 as tb2_J3501"
        sSql = sSql & ",tb2.J3502 as tb2_J3502"
        sSql = sSql & ",tb2.J3503 as tb2_J3503"
        sSql = sSql & ",tb2.J3504 as tb2_J3504"
        sSql = sSql & ",tb2.J3505 as tb2_J3505"
        sSql = sSql & ",tb2.J3508 as tb2_J3508"
        sSql = sSql & ",tb2.J3509 as tb2_J3509"

        sSql = sSql & ",tb2.J4501 as tb2_J4501"
        sSql = sSql & ",tb2.J4502 as tb2_J4502"
        sSql = sSql & ",tb2.J4503 as tb2_J4503"
        sSql = sSql & ",tb2.J4504 as tb2_J4504"
        sSql = sSql & ",tb2.J4505 as tb2_J4505"
        sSql = sSql & ",tb2.J4508 as tb2_J4508"
        sSql = sSql & ",tb2.J4509 as tb2_J4509"

        ' Both tables' stamps are read together with the data.
        sSql = sSql & ",tb1.UPDCHK as tb1_UPDCHK"
        sSql = sSql & ",tb2.UPDCHK as tb2_UPDCHK"

        sSql = sSql & " from JISY08F21D as tb1"
        ' The join matches on all three key columns, NENDO, TCD and HCD, the same ones the where
        ' clause fixes for tb1.
        sSql = sSql & " left join JISY08F22D as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' NENDO is compared with gﾈﾝﾄﾞ joined in as quoted text in the current culture's date
        ' format. TCD and HCD are inserted as plain integers. The literal 001 in the range reads
        ' as 1.
        sSql = sSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & "  and   tb1.HCD between 001 and 299"

        ' The statement ends with a semicolon, and no parameters are used.
        sSql = sSql & ";"

        Return sSql
    End Function

End Class
