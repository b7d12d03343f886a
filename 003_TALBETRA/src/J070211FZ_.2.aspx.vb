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
        Dim sql As String = ""
        Dim db As New OdbcDbIf
        Dim bln As Boolean = False

        sql = Sql_Select_Set()

        Try

            db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            dbReader = db.ExecuteSql2(sql, -1)
            ' No rows is not a failure: the screen keeps its current values and True is still
            ' returned.
            If dbReader.HasRows = True Then
                While dbReader.Read()
                    Call Gamen_Set(dbReader) '画面展開処理（T2）
                End While
            End If
            db.Disconnect()
            dbReader.Dispose()
            bln = True

        Catch ex As System.Exception
            JMsgBox("Data_Set", ex.Message)
        End Try

        Return bln

    End Function

    ''' <summary>
    ''' データ読込処理
    ''' </summary>＜オーバーロード用＞
    ''' <param name="db">データベースクラス</param>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim bln As Boolean = False
        Dim thisMethod As String = MethodBase.GetCurrentMethod().Name

        sql = Sql_Select_Set()

        Try

            ' Runs on the caller's connection and leaves it open. It returns True or throws.
            ' Failures are logged with client address, browser, user and method name, then
            ' rethrown.
            dbReader = db.ExecuteSql2(sql, -1)
            If dbReader.HasRows = True Then
                While dbReader.Read()
                    Call Gamen_Set(dbReader) '画面展開処理（T2）
                End While
            End If
            dbReader.Dispose()
            bln = True

        Catch ex As System.Exception

            Dim userHostAddress = HttpContext.Current.Request.UserHostAddress
            Dim userAgent = Me.Request.Browser.Browser + Me.Request.Browser.Version
            ' The log line records client address, browser name and version, user, screen and
            ' method name, then the exception's source and message.
            LogWrite(String.Format(ErrorLogMessageFormat, userHostAddress, userAgent, guserid, "J070211FZ画", thisMethod, ex.Source, ex.Message))
            Throw ex

        End Try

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
        Dim db As New OdbcDbIf
        Dim bﾄﾗﾝｻﾞｸｼｮﾝ As Boolean = False
        Dim bln As Boolean = False

        '更新チェック用変数設定
        Dim nowDateTime As DateTime = DateTime.Now
        ' The format gives 19 characters and the millisecond is appended without padding as one to
        ' three digits. The Substring therefore never runs short, and it keeps only the first
        ' digit of the millisecond: 7 ms and 700 ms both end in "7", and 45 ms ends in "4".
        gupdchk(0) = nowDateTime.ToString("yyyy/MM/dd HH:mm:ss") & nowDateTime.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            ' The flag is raised before BeginTransaction, so a failure inside BeginTransaction
            ' still goes through rollback and disconnect. A failure in Connect skips both.
            bﾄﾗﾝｻﾞｸｼｮﾝ = True
            db.BeginTransaction()

            sql = Sql_Update_Set_01()
            ' An update that touches zero rows is treated as another user having already processed
            ' the record. The exception sends control to the rollback below.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' If this second update matches no rows, throwing here also undoes the first update,
            ' since both ran in the same transaction.
            sql = Sql_Update_Set_02()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' gupdchk(1), gupdchk(2) and Session("UpdChk") are refreshed only after this commit.
            ' On any failure, gupdchk(0) already holds the new stamp while the other two and the
            ' session keep the previous ones.
            db.CommitTransaction()
            db.Disconnect()

            '更新チェック用変数設定
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            bln = True

        Catch ex As System.Exception
            If bﾄﾗﾝｻﾞｸｼｮﾝ Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try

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
        Dim bln As Boolean = False
        Dim thisMethod As String = MethodBase.GetCurrentMethod().Name

        '更新チェック用変数設定
        Dim nowDateTime As DateTime = DateTime.Now
        gupdchk(0) = nowDateTime.ToString("yyyy/MM/dd HH:mm:ss") & nowDateTime.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' This overload neither connects nor opens a transaction; the caller owns both. Failures
        ' are logged and rethrown so the caller can roll back, so the method returns True or
        ' throws and never returns False.
        Try

            sql = Sql_Update_Set_01()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            sql = Sql_Update_Set_02()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新チェック用変数設定
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            bln = True

        Catch ex As System.Exception

            Dim userHostAddress = HttpContext.Current.Request.UserHostAddress
            Dim userAgent = Me.Request.Browser.Browser + Me.Request.Browser.Version
            LogWrite(String.Format(ErrorLogMessageFormat, userHostAddress, userAgent, guserid, "J070211FZ画", thisMethod, ex.Source, ex.Message))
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

        Dim bln As Boolean = False
        Dim ck As New ClsCheck
        Dim wFROM As Date
        Dim wTOYM As Date

        ' Open is outside the Try, so if it throws, the Finally's Close is not reached and the
        ' exception goes to the caller. The key values below must be copied onto the checker
        ' before J070211FCHK runs.
        ck.Open()
        ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ck.gdiv = gdiv

        ' All 120 markers are cleared first so that items passing this time do not keep an "ERR"
        ' or "CHK" from an earlier check.
        Try

            '初期化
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

            Dim getfocus As Integer = 0

            ' Earlier results in HJERR and HJERRW are deleted before the check runs, so the
            ' lookups below see only rows produced in this run.
            ck.HJERR削()
            ck.HJERRW削()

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
                wTOYM = DateAdd("d", 1 * i, wFROM)
                If ck.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & wTOYM & "'") Then '条件の書き方は処理に合わせる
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

                End If
            Next

            wFROM = gﾈﾝﾄﾞ
            For i As Integer = 1 To 60
                wTOYM = DateAdd("d", 1 * i, wFROM)
                ' This warning pass runs after the error pass and writes into the same markers. An
                ' item with both a '×' row and a '△' row therefore ends up showing "CHK", not
                ' "ERR".
                If ck.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & wTOYM & "'") Then '条件の書き方は処理に合わせる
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
            JMsgBox("Data_Check", ex.Message)
        Finally
            ck.Close()
        End Try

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

        Dim sql As String = ""

        sql = "select "
        sql = sql & " tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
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
        sql = sql & ",tb2.J0151 as tb2_J0151"
        sql = sql & ",tb2.J1501 as tb2_J1501"
        sql = sql & ",tb2.J1502 as tb2_J1502"
        sql = sql & ",tb2.J1503 as tb2_J1503"
        sql = sql & ",tb2.J1504 as tb2_J1504"
        sql = sql & ",tb2.J1505 as tb2_J1505"
        sql = sql & ",tb2.J1506 as tb2_J1506"
        sql = sql & ",tb2.J1508 as tb2_J1508"
        sql = sql & ",tb2.J1509 as tb2_J1509"
        sql = sql & ",tb2.J2501 as tb2_J2501"
        sql = sql & ",tb2.J2502 as tb2_J2502"
        sql = sql & ",tb2.J2503 as tb2_J2503"
        sql = sql & ",tb2.J2504 as tb2_J2504"
        sql = sql & ",tb2.J2505 as tb2_J2505"
        sql = sql & ",tb2.J2506 as tb2_J2506"
        sql = sql & ",tb2.J2508 as tb2_J2508"
        sql = sql & ",tb2.J2509 as tb2_J2509"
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
        sql = sql & ",tb1.UPDCHK as tb1_UPDCHK"
        sql = sql & ",tb2.UPDCHK as tb2_UPDCHK"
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
        sql = sql & ";"

        Return sql

    End Function

#End Region

#End Region


End Class
