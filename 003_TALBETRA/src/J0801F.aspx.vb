' Loads one key's record from JISY09F11, joined with JISY09F12, into the screen, saves both tables
' behind a time-stamp concurrency key, and runs the pre-save checks that mark period fields with
' ERR or CHK. The key comes from page fields (gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), so these must
' be set before Data_Set or Data_Update builds its SQL. Data_Set and Data_Update each come in two
' forms. One opens and closes its own "kokuho" connection and reports failures with JMsgBox. The
' other runs on a connection the caller passes in, writes an error log line and rethrows. A save
' stamps gupdchk and, once it succeeds, stores that array in Session("UpdChk").
Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Partial Public Class J0801F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copied into ClsCheck in Data_Check, as gdiv is, before the check routines run.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gdiv As Integer
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String

#Region " データ処理 "
    '************************************************************************************************
    '　処理概要：Fill出力処理                                                                        *
    '　関 数 名：Data_Set                                                                            *
    '　戻 り 値：True:読込OK, False:読込NG                                                          *
    '************************************************************************************************
    Private Function Data_Set() As Boolean
        ' Self-managed read: the connection, the reader and any error all stay inside this method,
        ' and the caller sees only True or False.
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim db As New OdbcDbIf
        Data_Set = False

        'SQL文編集
        SQL = Sql_Select_Set()

        Try
            ' Connecting inside Try means a failed connect is also shown by JMsgBox, and Finally
            ' still calls Disconnect.
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            dr = db.ExecuteSql2(SQL, -1)
            ' A key with no rows still counts as a successful read: the result becomes True and
            ' Gamen_Set is never called. When there are rows, each one is passed to Gamen_Set in
            ' the order the reader returns them.
            If dr.HasRows = True Then
                While dr.Read
                    Gamen_Set(dr)
                End While
            End If
            ' Reached only when the whole loop finishes; any exception leaves the result False.
            Data_Set = True
        Catch ex As Exception
            '例外が発生した時の処理
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' Runs on success and failure alike, so neither the reader nor the connection outlives
            ' this call.
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try

    End Function

    '************************************************************************************************
    '　処理概要：Fill出力処理                                                                        *
    '　関 数 名：Data_Set                                                                            *
    '　戻 り 値：True:読込OK, False:読込NG                                                          *
    '************************************************************************************************
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Works on the caller's open connection and never connects or disconnects, so the caller
        ' keeps ownership of the connection and of any transaction on it.
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Data_Set = False
        'メソッド名取得
        Dim ProcName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        'SQL文編集
        SQL = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(SQL, -1)
            If dr.HasRows = True Then
                While dr.Read
                    Gamen_Set(dr)
                End While
            End If
            ' The success path disposes the reader here and the failure path disposes it in Catch,
            ' so it is released on both paths and the connection is free for the caller's next
            ' statement.
            dr.Dispose()
            Data_Set = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            'エラーログ出力
            Dim HostAddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, HostAddress, Browser, guserid, "J0801F画", ProcName, ex.Source, ex.Message))
            '例外スロー
            Throw ex
        End Try
    End Function
#End Region

#Region " データアップデート処理 "
    '************************************************************************************************
    '　処理概要：Fill更新処理                                                                        *
    '　関 数 名：Data_Update                                                                         *
    '　戻 り 値：True:登録OK, False:登録NG                                                           *
    '************************************************************************************************
    Private Function Data_Update() As Boolean
        ' Self-managed save: connects, opens a transaction, updates both tables and commits. Any
        ' failure rolls back and is shown with JMsgBox, and the function returns False.
        Dim SQL As String = ""
        Dim db As New OdbcDbIf
        ' Becomes True only after Connect succeeds, so a failed connect skips the rollback and
        ' disconnect that would otherwise act on a connection that never opened.
        Dim Trn_wk As Boolean = False

        '更新チェック用項目設定
        Data_Update = False
        ' A fresh stamp goes into gupdchk(0) before either update statement is built. The
        ' caller-connection overload reads this value back from the updated row, so it must be set
        ' first.
        Dim d As Date = DateTime.Now
        gupdchk(0) = d.ToString("yyyy/MM/dd HH:mm:ss") & d.Millisecond.ToString("000")
        ' The format gives 19 characters and the millisecond is appended padded to 3 digits, so cutting to
        ' 20 keeps only its first digit, the tenths: 456 ms ends the key in "4", 7 ms in "0" and 700 ms
        ' in "7". The key is never shorter than 20 characters, so Substring never throws.
        gupdchk(0) = gupdchk(0).Substring(0, 20)            '共通更新チェックキー

        '---------------------------------------------------------------------------------------------------'
        ' 更新処理                                                                                          '
        '---------------------------------------------------------------------------------------------------'
        Try
            '接続
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' From here on, every failure path must roll back and disconnect.
            Trn_wk = True

            'トランザクション開始
            db.BeginTransaction()

            'データ更新…JISY09F11
            SQL = Sql_Update_Set_01()
            ' A count of 0 from the first update is treated as another user's change. The throw
            ' skips the second update and the commit, and Catch rolls back.
            If db.ExecuteSql5(SQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'データ更新…JISY09F12
            SQL = Sql_Update_Set_02()
            ' Throwing here also undoes the JISY09F11 update already made, so neither table keeps
            ' a half-finished save.
            If db.ExecuteSql5(SQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'コミット
            db.CommitTransaction()

            'DB切断
            db.Disconnect()
            ' Reached only after the commit. The other two slots take the same stamp, and the
            ' whole array is put in Session("UpdChk").
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            ' Rollback and disconnect run only when Connect succeeded. If Connect itself failed,
            ' the error is only shown.
            If Trn_wk = True Then
                'ロールバック
                db.RollbackTransaction()
                'DB切断
                db.Disconnect()
            End If
            '例外が発生した時の処理
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try
        Exit Function
    End Function

    '************************************************************************************************
    '　処理概要：Fill更新処理                                                                        *
    '　関 数 名：Data_Update                                                                         *
    '　戻 り 値：True:登録OK, False:登録NG                                                           *
    '************************************************************************************************
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Caller-managed save: no transaction is begun or committed here. On failure it logs and
        ' rethrows, which leaves the commit or rollback of both tables to the caller.
        Dim SQL As String = ""
        Data_Update = False
        'メソッド名取得
        Dim ProcName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        '更新チェック用項目設定
        Dim d As Date = DateTime.Now
        gupdchk(0) = d.ToString("yyyy/MM/dd HH:mm:ss") & d.Millisecond.ToString("000")
        ' Same key rule as the self-managed overload: 19 characters of date and time plus the
        ' first digit of the millisecond padded to 3 digits.
        gupdchk(0) = gupdchk(0).Substring(0, 20)            '共通更新チェックキー

        '---------------------------------------------------------------------------------------------------'
        ' 更新処理                                                                                          '
        '---------------------------------------------------------------------------------------------------'
        Try
            'データ更新…JISY09F11
            SQL = Sql_Update_Set_01()
            ' As in the self-managed form, a result of 0 is raised as another user's change before
            ' anything else runs.
            If db.ExecuteSql5(SQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY09F11 Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                ' Raising here, before JISY09F12 is touched, lets the caller's rollback undo the
                ' JISY09F11 change alone.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'データ更新…JISY09F12
            SQL = Sql_Update_Set_02()
            ' The second table's update must also report a non-zero result, or the save is raised
            ' as another user's change.
            If db.ExecuteSql5(SQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The stamp is copied into all three slots and into Session only when both updates and
            ' the stamp read-back pass. On any failure, Catch rethrows before these lines.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            'エラーログ出力
            Dim HostAddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, HostAddress, Browser, guserid, "J0801F画", ProcName, ex.Source, ex.Message))
            '例外スロー
            Throw ex
        End Try
        Exit Function
    End Function
#End Region

#Region " 登録前チェック処理 "
    '************************************************************************************************
    '　処理概要：登録前チェック処理                                                                  *
    '　関 数 名：Data_Check                                                                          *
    '　戻 り 値：True:正常, False:異常                                                               *
    '************************************************************************************************
    Private Function Data_Check() As Boolean
        ' Stays False unless the whole check block runs without an exception. A failure is shown,
        ' Exit Function skips the final True, and Finally still closes the check object.
        Data_Check = False
        Dim cCHK As New ClsCheck

        '----------------------------------------------------------------------------------------------------
        '   初期処理
        '----------------------------------------------------------------------------------------------------
        cCHK.Open()
        ' The check object gets the same keys the page loaded with. They must be in place before
        ' J0801FCHK and the Exist queries below run.
        cCHK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cCHK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cCHK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cCHK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cCHK.gdiv = gdiv

        Try
            'エラーチェック画面クリア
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

            ' Only groups 1 and 2, rows 7 to 9, have this third label. The last pass below is the
            ' only one that writes it.
            J1079MK.Text = ""
            J1089MK.Text = ""
            J1099MK.Text = ""
            J2079MK.Text = ""
            J2089MK.Text = ""
            J2099MK.Text = ""

            Dim wTUKI As Date
            Dim wERRCD As Date

            ' m records the first flagged position, numbered 1 to 36, and stays 0 when nothing is
            ' flagged. It is set only once across all four passes, so a hit in an earlier pass
            ' wins over any later one.
            Dim m As Integer = 0
            Dim i As Integer
            Dim s As String

            ' These four check-object calls run in this order before any Exist query. The passes
            ' below read HJERR, so they see only what these calls leave behind.
            cCHK.HJERR削()
            cCHK.HJERRW削()
            cCHK.J0801FCHK(0)
            cCHK.HJERR作(3)

            '発生月の順でエラーチェックする
            wTUKI = gﾈﾝﾄﾞ
            ' Each offset i is turned into a date i days after gﾈﾝﾄﾞ and used as the TUKI filter.
            ' Only offsets 1-9, 16-24, 31-39 and 46-54 have a Case, giving groups 1 to 4 rows 1 to
            ' 9. The other offsets are queried but mark nothing and leave m alone.
            For i = 1 To 60
                wERRCD = DateAdd("d", i, wTUKI)
                If cCHK.Exist(1, "EJ81F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & wERRCD & "'") = True Then
                    'エラーコードメッセージ
                    Select Case i
                        ' Row number is i minus the group's starting offset plus 1. For example, i
                        ' = 17 is group 2 row 2, so J2020MK and J2021MK both get ERR.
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
                    End Select
                    ' Folds the four offset bands into one 1-36 position by removing the gaps: i =
                    ' 5 gives 5, i = 17 gives 11, i = 33 gives 21 and i = 46 gives 28.
                    If m = 0 Then
                        If (i >= 1 And i <= 9) Then
                            m = i
                        End If
                        If (i >= 16 And i <= 24) Then
                            m = i - 6
                        End If
                        If (i >= 31 And i <= 39) Then
                            m = i - 12
                        End If
                        If (i >= 46 And i <= 54) Then
                            m = i - 18
                        End If
                    End If
                End If
            Next

            '発生月の順でチェックする
            wTUKI = gﾈﾝﾄﾞ
            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            For i = 1 To 60
                ' Same offset-to-date walk as the ERR pass, but it looks for '△' rows under
                ' EJ81F01 and writes CHK instead of ERR.
                wERRCD = DateAdd("d", i, wTUKI)
                If cCHK.Exist(1, "EJ81F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & wERRCD & "'") = True AndAlso Not cCHK.Exist(1, "EJ81F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & wERRCD & "'") Then
                    'チェックコードメッセージ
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
                    End Select
                    ' Same fold as in the ERR pass. It only takes effect if that pass found
                    ' nothing, because m is already non-zero otherwise.
                    If m = 0 Then
                        If (i >= 1 And i <= 9) Then
                            m = i
                        End If
                        If (i >= 16 And i <= 24) Then
                            m = i - 6
                        End If
                        If (i >= 31 And i <= 39) Then
                            m = i - 12
                        End If
                        If (i >= 46 And i <= 54) Then
                            m = i - 18
                        End If
                    End If
                End If
            Next

            '発生月の順でチェックする①②③
            wTUKI = gﾈﾝﾄﾞ
            For i = 1 To 60
                wERRCD = DateAdd("d", i, wTUKI)
                ' This pass marks only the second field of rows 7 to 9 in each group; a period that
                ' also has an EJ81F01 '×' row is skipped, so its ERR stays.
                If cCHK.Exist(1, "EJ81F98", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & wERRCD & "'") = True AndAlso Not cCHK.Exist(1, "EJ81F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & wERRCD & "'") Then
                    'チェックコードメッセージ
                    Select Case i
                        ' Only rows 7 to 9 of each group have a Case here, and each writes only
                        ' the second label of its row.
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
                    ' The fold still covers all 36 positions. A '△' hit at an offset with no Case
                    ' in this pass (row 3, for example) marks nothing but can still set m.
                    If m = 0 Then
                        If (i >= 1 And i <= 9) Then
                            m = i
                        End If
                        If (i >= 16 And i <= 24) Then
                            m = i - 6
                        End If
                        If (i >= 31 And i <= 39) Then
                            m = i - 12
                        End If
                        If (i >= 46 And i <= 54) Then
                            m = i - 18
                        End If
                    End If
                End If
            Next

            '発生月の順でチェックする④
            wTUKI = gﾈﾝﾄﾞ
            For i = 1 To 60
                wERRCD = DateAdd("d", i, wTUKI)
                ' This pass has no '×' exclusion because it writes only the separate third labels,
                ' which the ERR pass never touches, so it cannot hide an ERR mark.
                If cCHK.Exist(1, "EJ81F99", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & wERRCD & "'") = True Then
                    'チェックコードメッセージ
                    Select Case i
                        ' Only groups 1 and 2 have these labels. Hits at offsets 37-39 or 52-54
                        ' mark nothing here but can still set m through the fold below.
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
                    If m = 0 Then
                        If (i >= 1 And i <= 9) Then
                            m = i
                        End If
                        If (i >= 16 And i <= 24) Then
                            m = i - 6
                        End If
                        If (i >= 31 And i <= 39) Then
                            m = i - 12
                        End If
                        If (i >= 46 And i <= 54) Then
                            m = i - 18
                        End If
                    End If
                End If
            Next

            ' Focus goes to the input tied to the first flagged position, with m padded to two
            ' digits: m = 11 gives the control ID "J001111". If no control has that ID, the Focus
            ' call raises, the Catch shows the message and the function returns False.
            If m <> 0 Then
                Dim tbx As TextBox
                s = "J0011" & (m).ToString("00")
                tbx = CType(Page.FindControl(s), System.Web.UI.WebControls.TextBox)
                tbx.Focus()
            End If

            'ボタン制御(エラーリストへ移動)
            pm.gikbn1 = 2
            Session("Param") = pm
            'エラーリスト出力
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
        Catch ex As Exception
            '例外が発生した時の処理
            Call JMsgBox("Data_Check", ex.Message)
            ' Leaves with the result still False. The Finally block below still closes the check
            ' object.
            Exit Function
        Finally
            ' Runs on success and on failure, so the check object opened before the Try is always
            ' closed.
            cCHK.Close()
        End Try

        ' Reached only when the Try finished without an exception, marks or no marks. Flagged
        ' periods do not make this function return False.
        Data_Check = True

    End Function

#End Region

#Region " SQL文編集 "
    '************************************************************************************************
    '　処理概要：Fillデータ抽出用SQL文編集処理                                                      *
    '　関 数 名：Sql_Select_Set                                                                      *
    '　戻 り 値：処理結果文字列                                                                      *
    '************************************************************************************************
    Private Function Sql_Select_Set() As String
        ' Builds the single query that Data_Set runs. Its result depends only on the three key
        ' fields at the time of the call.
        Dim SQL As String = ""

        SQL = "select "
        ' Each column gets a tb1_ or tb2_ prefix so that columns with the same name in both
        ' tables, such as UPDCHK, come back as separate fields.
        SQL = SQL & " tb1.DIV as tb1_DIV"
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.J0011 as tb1_J0011"
        SQL = SQL & ",tb1.J0012 as tb1_J0012"
        SQL = SQL & ",tb1.J0014 as tb1_J0014"
        SQL = SQL & ",tb1.J0015 as tb1_J0015"
        SQL = SQL & ",tb1.J0016 as tb1_J0016"
        SQL = SQL & ",tb1.J0001 as tb1_J0001"
        SQL = SQL & ",tb1.J0010 as tb1_J0010"
        SQL = SQL & ",tb1.J0013 as tb1_J0013"
        SQL = SQL & ",tb1.J0017 as tb1_J0017"
        SQL = SQL & ",tb1.J0018 as tb1_J0018"
        SQL = SQL & ",tb1.J0019 as tb1_J0019"
        SQL = SQL & ",tb1.入力フラグ as tb1_入力フラグ"
        SQL = SQL & ",tb2.J0151 as tb2_J0151"
        SQL = SQL & ",tb2.J1501 as tb2_J1501"
        SQL = SQL & ",tb2.J1502 as tb2_J1502"
        SQL = SQL & ",tb2.J1503 as tb2_J1503"
        SQL = SQL & ",tb2.J1504 as tb2_J1504"
        SQL = SQL & ",tb2.J1505 as tb2_J1505"
        SQL = SQL & ",tb2.J1506 as tb2_J1506"
        SQL = SQL & ",tb2.J1508 as tb2_J1508"
        SQL = SQL & ",tb2.J1509 as tb2_J1509"
        SQL = SQL & ",tb2.J2501 as tb2_J2501"
        SQL = SQL & ",tb2.J2502 as tb2_J2502"
        SQL = SQL & ",tb2.J2503 as tb2_J2503"
        SQL = SQL & ",tb2.J2504 as tb2_J2504"
        SQL = SQL & ",tb2.J2505 as tb2_J2505"
        SQL = SQL & ",tb2.J2506 as tb2_J2506"
        SQL = SQL & ",tb2.J2508 as tb2_J2508"
        SQL = SQL & ",tb2.J2509 as tb2_J2509"
        SQL = SQL & ",tb2.J3501 as tb2_J3501"
        SQL = SQL & ",tb2.J3502 as tb2_J3502"
        SQL = SQL & ",tb2.J3503 as tb2_J3503"
        SQL = SQL & ",tb2.J3504 as tb2_J3504"
        SQL = SQL & ",tb2.J3505 as tb2_J3505"
        SQL = SQL & ",tb2.J3508 as tb2_J3508"
        SQL = SQL & ",tb2.J3509 as tb2_J3509"
        SQL = SQL & ",tb2.J4501 as tb2_J4501"
        SQL = SQL & ",tb2.J4502 as tb2_J4502"
        SQL = SQL & ",tb2.J4503 as tb2_J4503"
        SQL = SQL & ",tb2.J4504 as tb2_J4504"
        SQL = SQL & ",tb2.J4505 as tb2_J4505"
        SQL = SQL & ",tb2.J4508 as tb2_J4508"
        SQL = SQL & ",tb2.J4509 as tb2_J4509"
        SQL = SQL & ",tb1.UPDCHK as tb1_UPDCHK"
        SQL = SQL & ",tb2.UPDCHK as tb2_UPDCHK"
        SQL = SQL & " from JISY09F11 as tb1"
        ' A left join, so a JISY09F11 row is returned even when JISY09F12 has no matching row. The
        ' tb2_ fields are then null.
        SQL = SQL & " left join JISY09F12 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gﾈﾝﾄﾞ is written inside quotes, while the two code keys below are written as bare
        ' numbers.
        SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        SQL = SQL & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        SQL = SQL & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The HCD range filter means a key outside 300 to 887 returns no rows, and Data_Set then
        ' reports success with nothing loaded. For example, 301 is read, but 888 is not.
        SQL = SQL & "  and   tb1.HCD between 300 and 887"

        ' The statement ends with a semicolon before it is handed to ExecuteSql2.
        SQL = SQL & ";"

        Sql_Select_Set = SQL
    End Function

#End Region

End Class
