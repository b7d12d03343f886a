Imports System.Web
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic

Partial Public Class J07016F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' データを移動する
    ''' </summary>
    Private Function Data_Set() As Boolean
        ' Loads the record on a connection of its own. Any failure is shown with JMsgBox and the
        ' method returns False instead of throwing.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim oaccdb As New OdbcDbIf         'ODBCアクセス用インスタンス作成
        Data_Set = False
        sql = Sql_Select_Set()             'SQL文作成
        '---------------------------------------------------------------------------------------------
        'データセット設定処理
        '---------------------------------------------------------------------------------------------
        Try
            'データベースへ接続する
            oaccdb.Connect("kokuho", "kokuho", "kokuho", -1)

            'データセットクラスに取得したデータ項目を設定する
            dr = oaccdb.ExecuteSql2(sql, -1)
            ' With no matching row Gamen_Set is never called, the screen keeps its current values,
            ' and the method still returns True.
            If dr.HasRows Then
                While dr.Read() = True
                    '画面設定処理
                    Gamen_Set(dr)
                End While
            End If
            'データベース接続を閉じる
            oaccdb.Disconnect()
            dr.Dispose()
            Data_Set = True
        Catch ex As System.Exception
            JMsgBox("Data_Set", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Loads the record on the caller's connection, which is left open. A failure is logged with
    ''' the client address, browser and user, then rethrown so the caller decides what to show and
    ''' whether to roll back.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        Dim sql As String = ""
        Dim errormid As String             'Exceptionメッセージ呼出し元
        Dim errorurl As String             'Exception発生URL
        Dim errorbrow As String            'Exception発生ブラウザ情報

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Data_Set = False
        errormid = System.Reflection.MethodBase.GetCurrentMethod().Name
        sql = Sql_Select_Set()             'SQL文作成
        '---------------------------------------------------------------------------------------------
        'データセット設定処理
        '---------------------------------------------------------------------------------------------
        Try
            'データセットクラスに取得したデータ項目を設定する
            dr = db.ExecuteSql2(sql, -1)
            ' No matching row still returns True without calling Gamen_Set.
            If dr.HasRows Then
                While dr.Read() = True
                    '画面設定処理
                    Gamen_Set(dr)
                End While
            End If
            dr.Dispose()
            Data_Set = True
        Catch ex As Exception
            'ブラウザ情報取得
            'サーバー内のErrorログへ書き込み
            'アプリケーション内で処理した場合、呼出し元へ制御を渡す
            errorurl = HttpContext.Current.Request.UserHostAddress
            errorbrow = Request.Browser.Browser + Request.Browser.Version
            '呼出し元に制御を渡すためThrowする
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, errorurl, errorbrow, guserid, "J07016F画", errormid, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' データを更新する
    ''' </summary>
    Private Function Data_Update() As Boolean
        ' Saves both tables in one transaction on a connection of its own, stamping the save with
        ' the current time. Every failure, including a refused save, is shown with JMsgBox and
        ' returns False.
        Dim sql As String = ""
        Dim oaccdb As New OdbcDbIf         'ODBCアクセス用インスタンス作成
        Dim connect As Boolean = False     'ODBC接続OK
        Data_Update = False                'データ処理(更新)
        '更新用システム時刻を取得
        Dim dtnow As System.DateTime = System.DateTime.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the millisecond with no
        ' zero padding, so it is always at least 20 characters long and the Substring below never
        ' runs short. Cutting at 20 keeps only the first digit of the millisecond: 734 ms adds
        ' "7", 58 ms adds "5".
        gupdchk(0) = dtnow.ToString("yyyy/MM/dd HH:mm:ss") & dtnow.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        '---------------------------------------------------------------------------------------------
        'データベース更新処理
        '---------------------------------------------------------------------------------------------
        Try
            'データベースへ接続する
            oaccdb.Connect("kokuho", "kokuho", "kokuho", -1)
            ' connect turns True only after Connect returns, so the catch rolls back and
            ' disconnects only a connection that was actually opened.
            connect = True
            '更新開始
            oaccdb.BeginTransaction()

            sql = Sql_Update_Set_01()
            ' Both updates run in one transaction. An update that affects zero rows is reported as
            ' another user's change; throwing here sends control to the catch, which rolls back,
            ' so the first update is undone when only the second one finds nothing.
            If oaccdb.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            sql = Sql_Update_Set_02()
            If oaccdb.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '変更ができた場合、コミット
            'データベース接続を閉じる
            oaccdb.CommitTransaction()
            oaccdb.Disconnect()
            ' Slots 1 and 2 get the new stamp only after the commit succeeds, so a refused or
            ' failed save leaves their previous values in place. Both tables are written in the
            ' same save, so both slots take the same value.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            '更新時刻をセッションに保持
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As System.Exception
            'アプリケーション内で処理した場合、呼出し元へ制御を渡す
            If connect Then
                'ロールバックしてから切断
                oaccdb.RollbackTransaction()
                oaccdb.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' This overload runs on the caller's connection and neither begins, commits nor rolls back a
    ''' transaction. If the second update finds nothing after the first has run, the first stays
    ''' pending on db until the caller rolls back. The session stamps are set here, before the
    ''' caller commits.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim sql As String = ""             'SQL文
        Dim errormid As String             'Exceptionメッセージ呼出し元
        Dim errorurl As String             'Exception発生URL
        Dim errorbrow As String            'Exception発生ブラウザ情報

        Data_Update = False
        errormid = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新用システム時刻を取得
        Dim dtnow As System.DateTime = System.DateTime.Now
        gupdchk(0) = dtnow.ToString("yyyy/MM/dd HH:mm:ss") & dtnow.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        '---------------------------------------------------------------------------------------------
        'データベース更新処理
        '---------------------------------------------------------------------------------------------
        Try
            '更新開始

            sql = Sql_Update_Set_01()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            sql = Sql_Update_Set_02()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            '更新時刻をセッションに保持
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As System.Exception
            'ブラウザ情報取得
            'サーバー内のErrorログへ書き込み
            'アプリケーション内で処理した場合、呼出し元へ制御を渡す
            errorurl = HttpContext.Current.Request.UserHostAddress
            errorbrow = Request.Browser.Browser + Request.Browser.Version
            '呼出し元に制御を渡すためThrowする
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, errorurl, errorbrow, guserid, "J07016F画", errormid, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Runs the checks for the current keys, marks each of the 60 positions with ERR or CHK, moves
    ''' focus to the first flagged position and opens the error printout. Returns False when any
    ''' step inside the Try throws.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim oaccdb As New ClsCheck         'ODBCアクセス用インスタンス作成 
        Data_Check = False
        oaccdb.Open()
        oaccdb.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        oaccdb.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        oaccdb.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        oaccdb.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        oaccdb.gdiv = gdiv
        '---------------------------------------------------------------------------------------------
        'チェック処理
        '---------------------------------------------------------------------------------------------
        Try
            ' Every mark label is cleared first so marks from an earlier check do not survive when
            ' the position is now clean; any label added to the Select Case blocks must also be
            ' cleared here.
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


            J1139MK.Text = ""
            J1149MK.Text = ""
            J1159MK.Text = ""
            J2139MK.Text = ""
            J2149MK.Text = ""
            J2159MK.Text = ""

            Dim ptgt As String = ""

            Dim wday As Date
            Dim wtuki As Date
            Dim wch As Integer = 0

            oaccdb.HJERR削()
            oaccdb.HJERRW削()
            oaccdb.J07016FCHK(0)
            oaccdb.HJERR作(3)

            wday = gﾈﾝﾄﾞ

            For i As Integer = 1 To 60

                ' Position i stands for the date i days after gﾈﾝﾄﾞ, e.g. i = 1 is the next day
                ' and i = 60 the sixtieth.
                wtuki = DateAdd("d", i, wday)

                '*******************************************
                '   エラー表示
                '*******************************************
                ptgt = "正誤 = '×' And TUKI ='" + CStr(wtuki) + "'"

                If oaccdb.Exist(1, "EJ71F01", "HJERR", "ERRCD", ptgt) Then
                    ' Position i maps to block (i - 1) \ 15 + 1 and row (i - 1) Mod 15 + 1; the
                    ' labels are "J", the block, the row as two digits, then "0" or "1", then
                    ' "MK". For example i = 17 gives block 2, row 2: J2020MK and J2021MK. The
                    ' other Select Case blocks below use the same mapping.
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
                    ' wch is set only while it is still 0, so it holds the first flagged position
                    ' of the earliest loop that finds anything. An ERR at position 40 therefore
                    ' takes the focus ahead of a CHK at position 3.
                    If wch = 0 Then
                        wch = i
                    End If
                End If
            Next

            wday = gﾈﾝﾄﾞ

            For i As Integer = 1 To 60

                wtuki = DateAdd("d", i, wday)

                '*******************************************
                '   エラー表示
                '*******************************************
                ptgt = "正誤 = '△' And TUKI ='" + CStr(wtuki) + "'"

                ' This loop runs after the ERR loop and writes the same labels, so a position that
                ' has both a '×' and a '△' row under EJ71F01 ends up showing CHK, not ERR.
                If oaccdb.Exist(1, "EJ71F01", "HJERR", "ERRCD", ptgt) Then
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
                    If wch = 0 Then
                        wch = i
                    End If
                End If
            Next

            wday = gﾈﾝﾄﾞ

            For i As Integer = 1 To 60

                wtuki = DateAdd("d", i, wday)

                '*******************************************
                '   エラー表示
                '*******************************************
                ptgt = "正誤 = '△' And TUKI ='" + CStr(wtuki) + "'"

                ' EJ71F98 warnings mark only the second label of rows 13 to 15 in each block, and
                ' only with CHK; this can replace an ERR left in that label while the paired
                ' ...0MK label keeps ERR. A match at any other position shows no mark but can
                ' still set wch.
                If oaccdb.Exist(1, "EJ71F98", "HJERR", "ERRCD", ptgt) Then
                    Select Case i
                        Case 13
                            J1131MK.Text = "CHK"
                        Case 14
                            J1141MK.Text = "CHK"
                        Case 15
                            J1151MK.Text = "CHK"
                        Case 28
                            J2131MK.Text = "CHK"
                        Case 29
                            J2141MK.Text = "CHK"
                        Case 30
                            J2151MK.Text = "CHK"
                        Case 43
                            J3131MK.Text = "CHK"
                        Case 44
                            J3141MK.Text = "CHK"
                        Case 45
                            J3151MK.Text = "CHK"
                        Case 58
                            J4131MK.Text = "CHK"
                        Case 59
                            J4141MK.Text = "CHK"
                        Case 60
                            J4151MK.Text = "CHK"
                    End Select
                    If wch = 0 Then
                        wch = i
                    End If
                End If
            Next

            wday = gﾈﾝﾄﾞ

            For i As Integer = 1 To 60

                wtuki = DateAdd("d", i, wday)

                '*******************************************
                '   エラー表示
                '*******************************************
                ptgt = "正誤 = '△' And TUKI ='" + CStr(wtuki) + "'"

                ' EJ71F99 warnings go to the separate ...9MK labels, which exist only for rows 13
                ' to 15 of blocks 1 and 2; a match at any other position shows no mark but can
                ' still set wch.
                If oaccdb.Exist(1, "EJ71F99", "HJERR", "ERRCD", ptgt) Then
                    Select Case i
                        Case 13
                            J1139MK.Text = "CHK"
                        Case 14
                            J1149MK.Text = "CHK"
                        Case 15
                            J1159MK.Text = "CHK"
                        Case 28
                            J2139MK.Text = "CHK"
                        Case 29
                            J2149MK.Text = "CHK"
                        Case 30
                            J2159MK.Text = "CHK"
                    End Select
                    If wch = 0 Then
                        wch = i
                    End If
                End If
            Next

            ' With nothing flagged, focus stays where it was.
            If wch <> 0 Then
                ' The focus target ID is "J0011" plus the position as two digits, e.g. wch 7 gives
                ' "J001107" and wch 60 gives "J001160". If no TextBox with that ID is found, this
                ' line throws, the catch below shows the message, and the print window is not
                ' opened.
                Dim wid As String = "J0011" + wch.ToString("00")
                DirectCast(Page.FindControl(wid), TextBox).Focus()
            End If

            ' The print window opens whenever the check finishes, even when nothing is flagged. pm
            ' is stored in the session before Window_Open is called.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True

        Catch ex As Exception
            'アプリケーション内で処理した場合、呼出し元へ制御を渡す
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs even when the check fails, but Open and the key copies above sit outside
            ' the Try, so a failure there skips Close and reaches the caller.
            oaccdb.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds the query for the record of gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ together with its
    ''' JISY08F12B row. Blocks 3 and 4 read seven columns each, with no counterpart to J1311/J1506
    ''' and J2311/J2506.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""
        Sql_Select_Set = "select "
        Sql_Select_Set += " tb1.DIV as tb1_DIV"
        Sql_Select_Set += ",tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"

        Sql_Select_Set += ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set += ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set += ",tb1.J0014 as tb1_J0014"
        Sql_Select_Set += ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set += ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set += ",tb1.J0161 as tb1_J0161"

        Sql_Select_Set += ",tb1.J0001 as tb1_J0001"
        Sql_Select_Set += ",tb1.J0010 as tb1_J0010"
        Sql_Select_Set += ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set += ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set += ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set += ",tb1.J0019 as tb1_J0019"

        Sql_Select_Set += ",tb1.入力フラグ as tb1_入力フラグ"

        Sql_Select_Set += ",tb2.J0151 as tb2_J0151"
        Sql_Select_Set += ",tb2.J1501 as tb2_J1501"
        Sql_Select_Set += ",tb2.J1502 as tb2_J1502"
        Sql_Select_Set += ",tb2.J1503 as tb2_J1503"
        Sql_Select_Set += ",tb2.J1311 as tb2_J1311"
        Sql_Select_Set += ",tb2.J1504 as tb2_J1504"
        Sql_Select_Set += ",tb2.J1505 as tb2_J1505"
        Sql_Select_Set += ",tb2.J1506 as tb2_J1506"
        Sql_Select_Set += ",tb2.J1508 as tb2_J1508"
        Sql_Select_Set += ",tb2.J1509 as tb2_J1509"

        Sql_Select_Set += ",tb2.J2501 as tb2_J2501"
        Sql_Select_Set += ",tb2.J2502 as tb2_J2502"
        Sql_Select_Set += ",tb2.J2503 as tb2_J2503"
        Sql_Select_Set += ",tb2.J2311 as tb2_J2311"
        Sql_Select_Set += ",tb2.J2504 as tb2_J2504"
        Sql_Select_Set += ",tb2.J2505 as tb2_J2505"
        Sql_Select_Set += ",tb2.J2506 as tb2_J2506"
        Sql_Select_Set += ",tb2.J2508 as tb2_J2508"
        Sql_Select_Set += ",tb2.J2509 as tb2_J2509"

        Sql_Select_Set += ",tb2.J3501 as tb2_J3501"
        Sql_Select_Set += ",tb2.J3502 as tb2_J3502"
        Sql_Select_Set += ",tb2.J3503 as tb2_J3503"
        Sql_Select_Set += ",tb2.J3504 as tb2_J3504"
        Sql_Select_Set += ",tb2.J3505 as tb2_J3505"
        Sql_Select_Set += ",tb2.J3508 as tb2_J3508"
        Sql_Select_Set += ",tb2.J3509 as tb2_J3509"

        Sql_Select_Set += ",tb2.J4501 as tb2_J4501"
        Sql_Select_Set += ",tb2.J4502 as tb2_J4502"
        Sql_Select_Set += ",tb2.J4503 as tb2_J4503"
        Sql_Select_Set += ",tb2.J4504 as tb2_J4504"
        Sql_Select_Set += ",tb2.J4505 as tb2_J4505"
        Sql_Select_Set += ",tb2.J4508 as tb2_J4508"
        Sql_Select_Set += ",tb2.J4509 as tb2_J4509"

        ' Both tables have an UPDCHK column; the tb1_ and tb2_ prefixes keep the two values apart
        ' in the reader.
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set += ",tb2.UPDCHK as tb2_UPDCHK"

        ' The left join keeps the JISY08F11B row when JISY08F12B has no matching row; the tb2_
        ' columns then come back as Null.
        Sql_Select_Set += " from JISY08F11B as tb1"
        ' ------------リンク
        Sql_Select_Set += " left join JISY08F12B as tb2 on tb1.NENDO =  tb2.NENDO" +
                                                     " and tb1.TCD =  tb2.TCD" +
                                                     " and tb1.HCD =  tb2.HCD"

        ' NENDO is compared as quoted text while TCD and HCD are placed unquoted, so those two
        ' values must be numeric for the statement to be valid.
        Sql_Select_Set += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" +
                            "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString +
                            "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString +
                            "  and   tb1.HCD between 001 and 299"
        Sql_Select_Set += ";"
        'SELECTSQL編集
    End Function

End Class
