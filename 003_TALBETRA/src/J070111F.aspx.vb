Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.Owin.Security
Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Partial Public Class J070111F画
    Inherits System.Web.UI.Page

    '************************************************************
    '　処理概要：データセット（画面項目へ）
    '************************************************************
    Private Function Data_Set() As Boolean

        ' Loads the report through its own connection. It returns True even when the query finds
        ' no row. On a failure it shows the message and returns False, and rows already passed to
        ' Gamen_Set stay on screen.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim odbc As New OdbcDbIf
        Data_Set = False

        strSQL = Sql_Select_Set() 'SQL取得

        Try
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            dr = odbc.ExecuteSql2(strSQL, -1)
            ' With no row, the screen keeps whatever it held before and the function still returns
            ' True.
            If dr.HasRows Then
                Do While dr.Read()
                    ' Gamen_Set is called once per returned row, in reader order.
                    Gamen_Set(dr)
                Loop
            End If
            odbc.Disconnect()
            dr.Dispose()
            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Runs the same load on a connection the caller opened. Nothing here connects, disconnects or
    ''' commits. Errors are logged and rethrown, so the caller decides what happens to its
    ''' connection.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""       'SQL文
        Data_Set = False
        Dim sPrgNam As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        strSQL = Sql_Select_Set() 'SQL取得
        Try
            'データーの取得
            dr = db.ExecuteSql2(strSQL, -1)
            If dr.HasRows Then
                Do While dr.Read()
                    Gamen_Set(dr)
                Loop
            End If
            dr.Dispose()
            Data_Set = True
        Catch ex As Exception
            ' Besides the exception source and message, the log line records the client address,
            ' browser name and version, user, screen and method name.
            Dim sCLIENTIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBROWSER As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sCLIENTIP, sBROWSER, guserid, "J070111F画", sPrgNam, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function

    '************************************************************
    '　処理概要：データ更新（画面より）
    '************************************************************
    Private Function Data_Update() As Boolean
        ' Writes both tables in one transaction and returns True only after the commit. Otherwise
        ' it rolls back when a connection exists, shows the message and returns False.
        Dim strSQL As String = ""
        Dim odbc As New OdbcDbIf
        Dim connect_flg As Boolean = False
        Data_Update = False

        Dim wkDateTime As DateTime = DateTime.Now
        ' The stamp is the 19-character date-time followed by the unpadded millisecond count, then
        ' cut to 20 characters, so only the first digit of the count is kept. For example, 47 ms
        ' and 470 ms both add '4', and 5 ms adds '5'.
        gupdchk(0) = wkDateTime.ToString("yyyy/MM/dd HH:mm:ss") & wkDateTime.Millisecond
        ' Millisecond always yields at least one digit, so the string has at least 20 characters
        ' and Substring cannot run past its end.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            connect_flg = True
            ' Both update statements share this transaction, so either both tables change or
            ' neither does.
            odbc.BeginTransaction()
            '更新SQL文
            strSQL = Sql_Update_Set_01()
            '更新を実行する
            If odbc.ExecuteSql5(strSQL, -1) = 0 Then
                ' A statement that changes no row is taken to mean another user got there first.
                ' Throwing sends control to the rollback below.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' This runs only when the first statement changed a row.
            strSQL = Sql_Update_Set_02()
            '更新を実行する
            If odbc.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            odbc.CommitTransaction()
            odbc.Disconnect()
            ' The stamps for both tables are copied only after the commit. On failure, gupdchk(0)
            ' already holds the new stamp while (1) and (2) keep the old ones.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            ' connect_flg is set only after Connect returns, so a failed connect skips
            ' RollbackTransaction and Disconnect.
            If connect_flg = True Then
                odbc.RollbackTransaction()
                odbc.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Runs the same two updates on the caller's connection and transaction, and nothing here
    ''' commits or rolls back. Session("UpdChk") is set here on success, so it holds the new stamps
    ''' even if the caller later rolls back.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""       'SQL文
        Dim sPrgNam As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Data_Update = False

        Dim wkDateTime As DateTime = DateTime.Now
        gupdchk(0) = wkDateTime.ToString("yyyy/MM/dd HH:mm:ss") & wkDateTime.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'データーの更新
            '更新SQL文
            strSQL = Sql_Update_Set_01()
            '更新を実行する
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            strSQL = Sql_Update_Set_02()
            '更新を実行する
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            Dim sCLIENTIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBROWSER As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sCLIENTIP, sBROWSER, guserid, "J070111F画", sPrgNam, ex.Source, ex.Message))
            ' The failure is rethrown so the caller's transaction handling sees it and can undo
            ' the first statement.
            Throw ex
        End Try
    End Function
    '************************************************************
    '　処理概要：チェック処理
    '************************************************************
    Private Function Data_Check() As Boolean
        '2015/05/29 エラーにカーソルの移動を追加 start --------------------------------------------------
        Dim ret As Integer '行エラー退避
        '2015/05/29 エラーにカーソルの移動を追加 end ----------------------------------------------------
        Data_Check = False

        ' The check object gets this screen's keys before any check runs. Open and these
        ' assignments are outside the Try, so a failure here reaches the caller with no message
        ' and without Close.
        Dim cCheck As New ClsCheck
        cCheck.Open()
        cCheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cCheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cCheck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cCheck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cCheck.gdiv = gdiv

        ' Every mark is cleared first, so only days flagged by this run show ERR or CHK.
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
            '2015/09/11 追加 お産一時金の日数がお産入院日数を超えていた場合の警告を追加 start --------------------------------------------------
            J1079MK.Text = ""
            ' The ..9MK controls exist only for rows 7 to 9 of the first two blocks, which are the
            ' same six days the EJ71F99 pass can mark.
            J1089MK.Text = ""
            J1099MK.Text = ""
            J2079MK.Text = ""
            J2089MK.Text = ""
            J2099MK.Text = ""
            '2015/09/11 追加 お産一時金の日数がお産入院日数を超えていた場合の警告を追加 end ----------------------------------------------------



            '2015/05/29 エラーにカーソルの移動を追加 start --------------------------------------------------
            ret = 0 'エラー行格納変数初期化
            '2015/05/29 エラーにカーソルの移動を追加 end ----------------------------------------------------
            'チェックワークを削除
            cCheck.HJERR削()
            ' Both work tables are emptied before J070111FCHK refills them. HJERR作 follows, and
            ' the Exist lookups below read HJERR, so they must stay after it.
            cCheck.HJERRW削()
            'チェックワークに格納
            cCheck.J070111FCHK(0, "7111")


            'チェックリストを作成
            cCheck.HJERR作(3)

            '項目-J1010

            Dim Tuki_wk As DateTime = gﾈﾝﾄﾞ
            ' Day i of the form is the date i days after gﾈﾝﾄﾞ, so i = 1 is the day after gﾈﾝﾄﾞ,
            ' not gﾈﾝﾄﾞ itself.
            Dim i As Integer
            ' Days 1 to 60 map to four blocks of 15 rows. The block is (i - 1) \ 15 + 1 and the
            ' row is (i - 1) Mod 15 + 1, and the marks are J{block}{two-digit row}0MK and ...1MK.
            ' Day 22 gives block 2, row 7: J2070MK and J2071MK.
            For i = 1 To 60
                ' The date enters the filter through the default VB text conversion, which follows
                ' the current culture. A match on TUKI therefore depends on HJERR holding the date
                ' in that same text form.
                Dim Tuki_wk2 As DateTime = DateAdd("d", i, Tuki_wk)
                'KEYチェック
                If cCheck.Exist(1, "EJ71F01", "HJERR", "ERRCD", "正誤 = '" & "×" & "' And TUKI ='" & Tuki_wk2 & "'") Then
                    '画面にエラーがあればエラーマークをセット
                    Select Case i
                        ' The day rows must change together in four places: this Select, the
                        ' clearing list above, and the three passes below.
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
                    '2015/05/29 エラーにカーソルの移動を追加 start --------------------------------------------------
                    'エラー行が0行なら現在行を格納
                    If ret = 0 Then
                        ' ret keeps the first error day. The passes below fill it only when no
                        ' error day was found.
                        ret = i
                    End If
                    '2015/05/29 エラーにカーソルの移動を追加 end ----------------------------------------------------
                End If
            Next i

            ' This warning pass runs after the error pass and writes the same two controls, so a
            ' day that has both an error and a warning ends up showing CHK instead of ERR.
            Tuki_wk = gﾈﾝﾄﾞ
            For i = 1 To 60
                Dim Tuki_wk2 As DateTime = DateAdd("d", i, Tuki_wk)
                'KEYチェック
                If cCheck.Exist(1, "EJ71F01", "HJERR", "ERRCD", "正誤 = '" & "△" & "' And TUKI ='" & Tuki_wk2 & "'") Then
                    '画面にワーニングがあればワーニングマークをセット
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
                    '2015/05/29 エラーにカーソルの移動を追加 start --------------------------------------------------
                    If ret = 0 Then
                        ret = i
                    End If
                    '2015/05/29 エラーにカーソルの移動を追加 end ----------------------------------------------------
                End If
            Next i

            ' This pass marks only the ...1MK control of rows 7 to 9 in each block. Even so, ret
            ' takes any flagged day, including days that have no arm in this Select.
            Tuki_wk = gﾈﾝﾄﾞ
            For i = 1 To 60
                Dim Tuki_wk2 As DateTime = DateAdd("d", i, Tuki_wk)
                'KEYチェック
                If cCheck.Exist(1, "EJ71F98", "HJERR", "ERRCD", "正誤 = '" & "△" & "' And TUKI ='" & Tuki_wk2 & "'") Then
                    '画面にワーニングがあればワーニングマークをセット
                    Select Case i
                        Case 7
                            J1071MK.Text = "CHK"
                        Case 8
                            J1081MK.Text = "CHK"
                        Case 9
                            J1091MK.Text = "CHK"
                        Case 22
                            J2071MK.Text = "CHK"
                        Case 23
                            J2081MK.Text = "CHK"
                        Case 24
                            J2091MK.Text = "CHK"
                        Case 37
                            J3071MK.Text = "CHK"
                        Case 38
                            J3081MK.Text = "CHK"
                        Case 39
                            J3091MK.Text = "CHK"
                        Case 52
                            J4071MK.Text = "CHK"
                        Case 53
                            J4081MK.Text = "CHK"
                        Case 54
                            J4091MK.Text = "CHK"
                    End Select
                    '2015/05/29 エラーにカーソルの移動を追加 start --------------------------------------------------
                    If ret = 0 Then
                        ret = i
                    End If
                    '2015/05/29 エラーにカーソルの移動を追加 end ----------------------------------------------------
                End If
            Next i

            ' Only days 7 to 9 and 22 to 24 have a control for this pass. It sets the ..9MK
            ' controls, which are separate from the day row's own marks.
            Tuki_wk = gﾈﾝﾄﾞ
            For i = 1 To 60
                Dim Tuki_wk2 As DateTime = DateAdd("d", i, Tuki_wk)
                'KEYチェック
                If cCheck.Exist(1, "EJ71F99", "HJERR", "ERRCD", "正誤 = '" & "△" & "' And TUKI ='" & Tuki_wk2 & "'") Then
                    '画面にワーニングがあればワーニングマークをセット
                    Select Case i
                        Case 7
                            J1079MK.Text = "CHK"
                        Case 8
                            J1089MK.Text = "CHK"
                        Case 9
                            J1099MK.Text = "CHK"
                        Case 22
                            J2079MK.Text = "CHK"
                        Case 23
                            J2089MK.Text = "CHK"
                        Case 24
                            J2099MK.Text = "CHK"
                    End Select
                    '2015/05/29 エラーにカーソルの移動を追加 start --------------------------------------------------
                    If ret = 0 Then
                        ret = i
                    End If
                    '2015/05/29 エラーにカーソルの移動を追加 end ----------------------------------------------------
                End If
            Next i

            '2015/05/29 エラーにカーソルの移動を追加 start --------------------------------------------------
            'エラー行が0行以上ならその行へカーソル移動
            If ret <> 0 Then
                ' The cursor goes to the first error day if there is one. Otherwise it goes to the
                ' first warning day in pass order, which need not be the earliest flagged day. The
                ' ID is J0011 plus the day as two digits, so ret = 7 gives J001107.
                Dim wid As String = "J0011" & ret.ToString("00")
                ' A TextBox with this ID must exist for every day from 1 to 60. If FindControl
                ' finds none, Focus runs on Nothing and the exception lands in the catch, so the
                ' error list is not opened.
                CType(Me.Page.FindControl(wid), TextBox).Focus()
            End If
            '2015/05/29 エラーにカーソルの移動を追加 end ----------------------------------------------------
            'チェックリスト印刷
            pm.gikbn1 = 2
            Session("Param") = pm

            ' The list opens only when every step above succeeded, and the function returns True
            ' even when no day was flagged.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")   '帳票印刷
            Data_Check = True

        Catch ex As Exception
            ' Any failure shows the message and returns False without opening the list.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on every path once the Try has been entered.
            cCheck.Close()
        End Try

    End Function

    '************************************************************
    '　処理概要：画面項目のデータ取得用SQL文を生成
    '************************************************************
    Private Function Sql_Select_Set() As String
        ' Builds the query that both Data_Set overloads run, with the key values placed directly
        ' into the text.
        Sql_Select_Set = ""

        'SQL文 
        Sql_Select_Set = "select "
        Sql_Select_Set = Sql_Select_Set & " tb1.DIV as tb1_DIV"
        Sql_Select_Set = Sql_Select_Set & ",tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0014 as tb1_J0014"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0001 as tb1_J0001"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0010 as tb1_J0010"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set = Sql_Select_Set & ",tb1.入力フラグ as tb1_入力フラグ"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J0151 as tb2_J0151"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1501 as tb2_J1501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1502 as tb2_J1502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1503 as tb2_J1503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1311 as tb2_J1311"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1504 as tb2_J1504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1505 as tb2_J1505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1506 as tb2_J1506"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1508 as tb2_J1508"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1509 as tb2_J1509"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2501 as tb2_J2501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2502 as tb2_J2502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2503 as tb2_J2503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2311 as tb2_J2311"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2504 as tb2_J2504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2505 as tb2_J2505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2506 as tb2_J2506"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2508 as tb2_J2508"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2509 as tb2_J2509"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3501 as tb2_J3501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3502 as tb2_J3502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3503 as tb2_J3503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3504 as tb2_J3504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3505 as tb2_J3505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3508 as tb2_J3508"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3509 as tb2_J3509"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4501 as tb2_J4501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4502 as tb2_J4502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4503 as tb2_J4503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4504 as tb2_J4504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4505 as tb2_J4505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4508 as tb2_J4508"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4509 as tb2_J4509"
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set = Sql_Select_Set & ",tb2.UPDCHK as tb2_UPDCHK"
        Sql_Select_Set = Sql_Select_Set & " from JISY08KF711 as tb1"
        ' The left join keeps the tb1 row when tb2 has no match, and every tb2 column then comes
        ' back as null.
        Sql_Select_Set = Sql_Select_Set & " left join JISY08KF712 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.KBN =  tb2.KBN"
        ' gﾈﾝﾄﾞ is compared as quoted text, while TCD and HCD go in as unquoted numbers. The HCD
        ' range 300 to 887 is an extra filter: for a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside it, no row comes back
        ' and Data_Set still reports success. KBN '7111' is the same code that Data_Check passes
        ' to J070111FCHK.
        Sql_Select_Set = Sql_Select_Set & " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and  " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " & " and  " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & _
                          " tb1.HCD between 300 and 887  " & " and  " & " tb1.KBN = '" & "7111" & "'"
        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

End Class
