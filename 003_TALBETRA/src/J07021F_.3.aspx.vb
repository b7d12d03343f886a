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
        'SQL文の取得
        sqlstr = Sql_Select_Set()
        Try
            '検索SQLの発行
            db.Connect("kokuho", "kokuho", "kokuho", -1)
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
            ret = True
        Catch ex As Exception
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
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'SQL文の取得
        sqlstr = Sql_Select_Set()
        Try
            '検索SQLの発行
            cn = db.ExecuteSql2(sqlstr, -1)
            'データの取得
            If cn.HasRows() = True Then
                While cn.Read = True
                    'データのセット
                    Gamen_Set(cn)
                End While
            End If
            ' Only the reader is released here. The connection stays open for the caller.
            cn.Dispose()
            ret = True
        Catch ex As Exception
            ' ユーザーのIPアドレス(リクエスト送信元)を取得
            Dim userIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            'ユーザーのブラウザ名とバージョンの取得
            Dim userBrowser As String = Request.Browser.Browser + Request.Browser.Version
            ' ログ出力
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                             userIpAddress, userBrowser, guserid, "J07021F画", methodName, ex.Source, ex.Message))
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
        ' The format part is always 19 characters and the millisecond is appended without padding,
        ' so the 20-character cut keeps only its leading digit. For example, 345 ms gives a final
        ' digit of '3' and 7 ms gives '7', so 7 ms and 700 ms produce the same stamp.
        gupdchk(0) = d.ToString("yyyy/MM/dd HH:mm:ss") & d.Millisecond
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

            db.Disconnect()

            ' After a successful commit, every slot holds the stamp just written, so the next save
            ' from this screen starts from the current record.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            ' The array goes back into the session so the stamps survive the postback.
            Session("UpdChk") = gupdchk

            ret = True
        Catch ex As Exception
            ' This is only true once BeginTransaction has been reached. If Connect fails, nothing
            ' is rolled back or disconnected here.
            If tran = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' Failures are shown to the user and reported as False rather than thrown.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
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
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '最終更新日時の取得
        Dim d As Date = Date.Now
        gupdchk(0) = d.ToString("yyyy/MM/dd HH:mm:ss") & d.Millisecond
        updchk = gupdchk(0).Substring(0, 20)
        gupdchk(0) = updchk
        Try
            'データの更新
            sqlstr = Sql_Update_Set_01()    'SQL文の設定
            ' A zero row count is taken to mean another user saved first. Throwing lets the caller
            ' roll back its transaction.
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            sqlstr = Sql_Update_Set_02()    'SQL文の設定
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Every slot is aligned to the new stamp even though the caller has not committed yet.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            Session("UpdChk") = gupdchk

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
        Dim ck As New ClsCheck
        ck.Open()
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
            Dim i As Integer

            '■ERRワークの削除
            ck.HJERR削()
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
                symd = DateAdd("d", Cnt, stday)
                If ck.Exist(1, "EJ72F01", "HJERR", "ERRCD",
                            "正誤 = '×' And TUKI ='" & symd & "'") = True Then
                    Select Case Cnt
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
                        Case 15
                            J1150MK.Text() = "ERR"
                            J1151MK.Text() = "ERR"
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
            For Cnt As Integer = 1 To 60       '月別令和５年０４月(旧4/1)から令和一ヶ年分
                symd = DateAdd("d", Cnt, stday)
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
                        Case 59
                            J4140MK.Text() = "CHK"
                            J4141MK.Text() = "CHK"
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
            If i <> 0 Then
                ' The period number becomes two digits in the control ID. For example, period 7
                ' gives "J001107" and period 45 gives "J001145".
                Dim ctrl = Me.Page.FindControl("J0011" & i.ToString("00"))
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
        sqlstr = sqlstr & " tb1.DIV as tb1_DIV"
        sqlstr = sqlstr & ",tb1.NENDO as tb1_NENDO"
        sqlstr = sqlstr & ",tb1.TCD as tb1_TCD"
        sqlstr = sqlstr & ",tb1.HCD as tb1_HCD"
        sqlstr = sqlstr & ",tb1.J0011 as tb1_J0011"
        sqlstr = sqlstr & ",tb1.J0012 as tb1_J0012"
        sqlstr = sqlstr & ",tb1.J0014 as tb1_J0014"
        sqlstr = sqlstr & ",tb1.J0015 as tb1_J0015"
        sqlstr = sqlstr & ",tb1.J0016 as tb1_J0016"
        sqlstr = sqlstr & ",tb1.J0001 as tb1_J0001"
        sqlstr = sqlstr & ",tb1.J0010 as tb1_J0010"
        sqlstr = sqlstr & ",tb1.J0013 as tb1_J0013"
        sqlstr = sqlstr & ",tb1.J0017 as tb1_J0017"
        sqlstr = sqlstr & ",tb1.J0018 as tb1_J0018"
        sqlstr = sqlstr & ",tb1.J0019 as tb1_J0019"
        sqlstr = sqlstr & ",tb2.J0151 as tb2_J0151"
        sqlstr = sqlstr & ",tb2.J1501 as tb2_J1501"
        sqlstr = sqlstr & ",tb2.J1502 as tb2_J1502"
        sqlstr = sqlstr & ",tb2.J1503 as tb2_J1503"
        sqlstr = sqlstr & ",tb2.J1504 as tb2_J1504"
        sqlstr = sqlstr & ",tb2.J1505 as tb2_J1505"
        sqlstr = sqlstr & ",tb2.J1506 as tb2_J1506"
        sqlstr = sqlstr & ",tb2.J1508 as tb2_J1508"
        sqlstr = sqlstr & ",tb2.J1509 as tb2_J1509"
        sqlstr = sqlstr & ",tb2.J2501 as tb2_J2501"
        sqlstr = sqlstr & ",tb2.J2502 as tb2_J2502"
        sqlstr = sqlstr & ",tb2.J2503 as tb2_J2503"
        sqlstr = sqlstr & ",tb2.J2504 as tb2_J2504"
        sqlstr = sqlstr & ",tb2.J2505 as tb2_J2505"
        sqlstr = sqlstr & ",tb2.J2506 as tb2_J2506"
        sqlstr = sqlstr & ",tb2.J2508 as tb2_J2508"
        sqlstr = sqlstr & ",tb2.J2509 as tb2_J2509"
        sqlstr = sqlstr & ",tb2.J3501 as tb2_J3501"
        sqlstr = sqlstr & ",tb2.J3502 as tb2_J3502"
        sqlstr = sqlstr & ",tb2.J3503 as tb2_J3503"
        sqlstr = sqlstr & ",tb2.J3504 as tb2_J3504"
        sqlstr = sqlstr & ",tb2.J3505 as tb2_J3505"
        sqlstr = sqlstr & ",tb2.J3508 as tb2_J3508"
        sqlstr = sqlstr & ",tb2.J3509 as tb2_J3509"
        sqlstr = sqlstr & ",tb2.J4501 as tb2_J4501"
        sqlstr = sqlstr & ",tb2.J4502 as tb2_J4502"
        sqlstr = sqlstr & ",tb2.J4503 as tb2_J4503"
        sqlstr = sqlstr & ",tb2.J4504 as tb2_J4504"
        sqlstr = sqlstr & ",tb2.J4505 as tb2_J4505"
        sqlstr = sqlstr & ",tb2.J4508 as tb2_J4508"
        sqlstr = sqlstr & ",tb2.J4509 as tb2_J4509"
        sqlstr = sqlstr & ",tb1.UPDCHK as tb1_UPDCHK"
        sqlstr = sqlstr & ",tb2.UPDCHK as tb2_UPDCHK"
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

End Class
