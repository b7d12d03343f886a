Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class J07011FZ画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' データ取得( 画面処理モード:新規追加、変更、参照)
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim SQLcmd As String = ""
        ' This overload opens and closes its own connection. The overload below uses the caller's
        ' connection.
        Dim objDbIf As New OdbcDbIf
        Dim WRET As Boolean = False

        SQLcmd = Sql_Select_Set()
        Try
            objDbIf.Connect("kokuho", "kokuho", "kokuho", -1)

            '・データ取得
            rs = objDbIf.ExecuteSql2(SQLcmd, -1)

            ' With no rows, nothing is shown on screen and the method still returns True.
            If rs.HasRows Then
                ' Each row is passed to Gamen_Set in turn, so if the join yields several rows, the
                ' last one is what stays on screen.
                While rs.Read
                    '画面セット
                    Gamen_Set(rs)
                End While
            End If

            'DBのクローズ
            objDbIf.Disconnect()
            rs.Dispose()
            WRET = True
        Catch ex As Exception
            ' The error is shown to the user and False is returned. The exception does not reach
            ' the caller.
            Call JMsgBox("Data_Set", ex.Message)
        End Try
        Return WRET
    End Function

    ''' <summary>
    ''' データ取得( 画面処理モード:新規追加、変更、参照)
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Uses the caller's open connection and leaves it open.
        Dim rs As OdbcDataReader = Nothing
        Dim SQLcmd As String = ""
        Dim WRET As Boolean = False
        ' The method name is read before the Try so the log entry names this method.
        Dim bMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'Sql文取得
        SQLcmd = Sql_Select_Set()

        Try
            '・データ取得
            rs = db.ExecuteSql2(SQLcmd, -1)

            ' With no rows, nothing is shown on screen and True is still returned.
            If rs.HasRows Then
                While rs.Read
                    '画面セット
                    Gamen_Set(rs)
                End While
            End If

            rs.Dispose()
            WRET = True
        Catch ex As Exception
            Dim sHostName As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBrowser As String = Request.Browser.Browser + Request.Browser.Version
            LogWrite(String.Format(ErrorLogMessageFormat, sHostName, sBrowser, guserid, "J07011FZ画", bMethodName, ex.Source, ex.Message))
            ' The error is logged and rethrown, so this overload either returns True or throws and
            ' never returns False. The caller keeps its connection and decides what to show.
            Throw ex
        End Try
        Return WRET
    End Function

    ''' <summary>
    ''' データ更新( 画面処理モード:変更)
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim SqlStr As String = ""
        Dim objDbIf As New OdbcDbIf
        Dim isConnect As Boolean = False
        Dim WRET As Boolean = False

        '***** ＤＢオープン準備  *****
        Dim DateTimeNow As DateTime = DateTime.Now
        ' The new check value is set before the update statements are built.
        gupdchk(0) = DateTimeNow.ToString("yyyy/MM/dd HH:mm:ss") & DateTimeNow.Millisecond
        ' The formatted time is 19 characters and the milliseconds add one to three digits, so
        ' cutting at 20 keeps only the first millisecond digit: 7 ms and 742 ms both end in "7".
        ' The string is always at least 20 long, so Substring cannot go out of range.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            '***** ＤＢオープン *****
            objDbIf.Connect("kokuho", "kokuho", "kokuho", -1)

            isConnect = True
            objDbIf.BeginTransaction()

            '★[JISY08F121Z] - 保険者別指定訂正（２２）
            SqlStr = Sql_Update_Set_01()
            ' Both updates share one transaction. A result of zero from either is taken as another
            ' user having changed the data first, and the throw rolls back whatever the first
            ' statement already wrote.
            If (objDbIf.ExecuteSql5(SqlStr, -1) = 0) Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '★[JISY08F122Z] - 保険者別指定異動（２２）
            SqlStr = Sql_Update_Set_02()
            If (objDbIf.ExecuteSql5(SqlStr, -1) = 0) Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            objDbIf.CommitTransaction()
            objDbIf.Disconnect()

            '***** 成功 *****
            gupdchk(1) = gupdchk(0)
            ' Slots 1 and 2 and the session copy change only after the commit, so a failed save
            ' leaves them at their earlier values.
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            WRET = True
        Catch ex As Exception
            ' Rollback is attempted only once Connect has succeeded. If Connect itself fails,
            ' there is nothing to undo.
            If isConnect = True Then
                objDbIf.RollbackTransaction()
                objDbIf.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return WRET
    End Function


    ''' <summary>
    ''' データ更新( 画面処理モード:変更)
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim SqlStr As String = ""
        Dim WRET As Boolean = False
        Dim bMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '***** ＤＢオープン準備  *****
        Dim DateTimeNow As DateTime = DateTime.Now
        gupdchk(0) = DateTimeNow.ToString("yyyy/MM/dd HH:mm:ss") & DateTimeNow.Millisecond
        ' Same 20-character check value as in the other overload: 19 characters of time plus the
        ' first digit of the milliseconds.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' No transaction is opened or committed here. The caller owns the connection and its
        ' transaction, and the rethrow below lets it roll back.
        Try
            '★[JISY08F121Z] - 保険者別指定訂正（２２）
            SqlStr = Sql_Update_Set_01()
            If (db.ExecuteSql5(SqlStr, -1) = 0) Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '★[JISY08F122Z] - 保険者別指定異動（２２）
            SqlStr = Sql_Update_Set_02()
            If (db.ExecuteSql5(SqlStr, -1) = 0) Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If


            '***** 成功 *****
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' The session copy is replaced only after both statements have changed at least one
            ' row each.
            Session("UpdChk") = gupdchk

            WRET = True
        Catch ex As Exception
            Dim sHostName As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBrowser As String = Request.Browser.Browser + Request.Browser.Version
            LogWrite(String.Format(ErrorLogMessageFormat, sHostName, sBrowser, guserid, "J07011FZ画", bMethodName, ex.Source, ex.Message))
            ' The error is logged and rethrown, so this overload either returns True or throws and
            ' never returns False.
            Throw ex
        End Try
        Return WRET
    End Function
    ''' <summary>
    ''' データチェック
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim WRET As Boolean = False
        Dim DB As New ClsCheck

        ' DB.Open is outside the Try, so the Close in Finally runs only after Open has succeeded.
        DB.Open()
        'キー情報
        DB.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        DB.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        DB.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        DB.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        DB.gdiv = gdiv
        Try
            '実行前に画面のエラー表示を消去する
            '1011-T110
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
            'J1011-T210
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

            'J2010MK-T110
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
            'J2010MK-T210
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

            'J3010MK-T110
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
            'J3010MK-T210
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

            'J4010MK-T110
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
            'J4010MK-T210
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

            Dim BASDAY As Date
            Dim CHKDAY As Date
            ' FAS stays 0 until a flagged day is found. If it is still 0 after both passes, focus
            ' is not moved.
            Dim FAS As Integer = 0
            Dim I As Integer
            'エラー削除
            DB.HJERR削()
            DB.HJERRW削()
            '画面非表示用
            DB.J07011FZCHK(0)

            'ヘッダレコード作成
            DB.HJERR作(1)

            'まず「×」処理
            BASDAY = gﾈﾝﾄﾞ
            For I = 1 To 60
                CHKDAY = DateAdd("d", I, BASDAY)
                ' CHKDAY is turned into text with the current culture's date format, so the TUKI
                ' match depends on that format.
                If DB.Exist(1, "EJ71F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & CHKDAY & "'") Then
                    ' Days map to four blocks of 15: days 1–15 use J1xxx, 16–30 use J2xxx, 31–45
                    ' use J3xxx and 46–60 use J4xxx. The n-th day of a block uses the labels
                    ' numbered n×10 and n×10+1. For I = 17 that is J2020MK and J2021MK.
                    Select Case I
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
                    If FAS = 0 Then FAS = I
                End If
            Next

            BASDAY = gﾈﾝﾄﾞ
            For I = 1 To 60
                CHKDAY = DateAdd("d", I, BASDAY)
                ' This pass runs after the "×" pass and overwrites its labels, so a day that has
                ' both "×" and "△" rows ends up showing "CHK".
                If DB.Exist(1, "EJ71F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & CHKDAY & "'") Then
                    Select Case I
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
                    ' Because the "×" pass runs first, FAS already holds the earliest error day if
                    ' there is one. Only when no day has "×" does it take the earliest "△" day.
                    If FAS = 0 Then FAS = I
                End If
            Next
            ' The control to focus is "J0011" plus FAS in two digits, so FAS = 7 gives J001107. If
            ' no such TextBox exists, the cast yields Nothing, Focus throws, and the Catch shows
            ' the message.
            If FAS <> 0 Then

                '最初のエラーにフォーカスをあてる
                CType(Me.Page.FindControl("J0011" & FAS.ToString("00")), Web.UI.WebControls.TextBox).Focus()

            End If

            pm.gikbn1 = 2
            Session("Param") = pm

            '印刷
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' True is returned even when days are flagged. Flagged days are reported through the
            ' markers and the printout, not through the return value.
            WRET = True
        Catch ex As Exception
            '***** 失敗 *****
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            'DBのクローズ
            DB.Close()
        End Try
        Return WRET
    End Function


    Private Function Sql_Select_Set() As String

        Dim SQLcmd As String = ""

        '**** データー取得 ****
        SQLcmd = "select "

        '【  					AS	メインテーブル】
        SQLcmd += " tb1.DIV as tb1_DIV"
        SQLcmd += ",tb1.NENDO as tb1_NENDO"
        SQLcmd += ",tb1.TCD as tb1_TCD"
        SQLcmd += ",tb1.HCD as tb1_HCD"
        SQLcmd += ",tb1.J0011 as tb1_J0011"
        SQLcmd += ",tb1.J0012 as tb1_J0012"
        SQLcmd += ",tb1.J0014 as tb1_J0014"
        SQLcmd += ",tb1.J0015 as tb1_J0015"
        SQLcmd += ",tb1.J0016 as tb1_J0016"
        SQLcmd += ",tb1.J0161 as tb1_J0161"
        SQLcmd += ",tb1.J0001 as tb1_J0001"
        SQLcmd += ",tb1.J0010 as tb1_J0010"
        SQLcmd += ",tb1.J0013 as tb1_J0013"
        SQLcmd += ",tb1.J0017 as tb1_J0017"
        SQLcmd += ",tb1.J0018 as tb1_J0018"
        SQLcmd += ",tb1.J0019 as tb1_J0019"
        SQLcmd += ",tb2.J0151 as tb2_J0151"
        SQLcmd += ",tb2.J1501 as tb2_J1501"
        SQLcmd += ",tb2.J1502 as tb2_J1502"
        SQLcmd += ",tb2.J1503 as tb2_J1503"
        SQLcmd += ",tb2.J1311 as tb2_J1311"
        SQLcmd += ",tb2.J1504 as tb2_J1504"
        SQLcmd += ",tb2.J1505 as tb2_J1505"
        SQLcmd += ",tb2.J1506 as tb2_J1506"
        SQLcmd += ",tb2.J1508 as tb2_J1508"
        SQLcmd += ",tb2.J1509 as tb2_J1509"
        SQLcmd += ",tb2.J2501 as tb2_J2501"
        SQLcmd += ",tb2.J2502 as tb2_J2502"
        SQLcmd += ",tb2.J2503 as tb2_J2503"
        SQLcmd += ",tb2.J2311 as tb2_J2311"
        SQLcmd += ",tb2.J2504 as tb2_J2504"
        SQLcmd += ",tb2.J2505 as tb2_J2505"
        SQLcmd += ",tb2.J2506 as tb2_J2506"
        SQLcmd += ",tb2.J2508 as tb2_J2508"
        SQLcmd += ",tb2.J2509 as tb2_J2509"
        SQLcmd += ",tb2.J3501 as tb2_J3501"
        SQLcmd += ",tb2.J3502 as tb2_J3502"
        SQLcmd += ",tb2.J3503 as tb2_J3503"
        SQLcmd += ",tb2.J3504 as tb2_J3504"
        SQLcmd += ",tb2.J3505 as tb2_J3505"
        SQLcmd += ",tb2.J3508 as tb2_J3508"
        SQLcmd += ",tb2.J3509 as tb2_J3509"
        SQLcmd += ",tb2.J4501 as tb2_J4501"
        SQLcmd += ",tb2.J4502 as tb2_J4502"
        SQLcmd += ",tb2.J4503 as tb2_J4503"
        SQLcmd += ",tb2.J4504 as tb2_J4504"
        SQLcmd += ",tb2.J4505 as tb2_J4505"
        SQLcmd += ",tb2.J4508 as tb2_J4508"
        SQLcmd += ",tb2.J4509 as tb2_J4509"
        ' Both tables' UPDCHK columns are read under separate tb1_ and tb2_ aliases, so the same
        ' column name from each table stays distinct.
        SQLcmd += ",tb1.UPDCHK as tb1_UPDCHK"
        SQLcmd += ",tb2.UPDCHK as tb2_UPDCHK"
        SQLcmd += " from JISY08F121Z as tb1"
        ' Left join: when JISY08F122Z has no matching row, every tb2_ column, including
        ' tb2_UPDCHK, comes back NULL.
        SQLcmd += " left join JISY08F122Z as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' NENDO is compared as quoted text, while TCD and HCD are inserted unquoted as numbers.
        ' Insurer numbers outside 1–299 match no row, and Data_Set then leaves the screen
        ' unchanged yet still returns True.
        SQLcmd += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
            "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   tb1.HCD between 001 and 299"

        SQLcmd += ";"

        Return SQLcmd
    End Function

End Class
