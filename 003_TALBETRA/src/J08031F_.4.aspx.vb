' Loads the rows of JISY09F31 left-joined to JISY09F32 for the page's keys into the form, saves
' them with two update statements guarded by an UPDCHK stamp, and marks check results on a
' 28-position grid of labels. Data_Set and Data_Update each come in two forms: the parameterless
' one opens and closes its own ODBC connection and shows failures through JMsgBox, while the one
' taking an OdbcDbIf works on the caller's connection, passes the error details to cm.LogWrite and
' rethrows. Both read paths run the SQL from Sql_Select_Set and hand each row to Gamen_Set. A
' successful save copies the new stamp into gupdchk(1) and gupdchk(2) and stores the array in
' Session UpdChk. Data_Check loads the page's keys into a ClsCheck, runs its check steps in a
' fixed order, then reads HJERR back to mark labels, focus the first flagged entry and open the
' error print window.
Imports System.Data.Odbc
Imports TALBETRA.ClsCommon

Partial Public Class J08031F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copied into the ClsCheck instance in Data_Check, along with gdiv and the other key values,
    ''' before any check step is called.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    Private gdiv As Integer
    Private gikbn1 As Integer
#Region " Data_Set() データロード処理 "

    ''' <summary>
    ''' データロード処理
    ''' </summary>
    ''' <returns>True:OK   False:NG</returns>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim SQLStr As String = ""
        Dim db As New OdbcDbIf
        ' Stays False unless the query and every Gamen_Set call finish. Any exception leaves it
        ' False and is shown through JMsgBox instead of propagating to the caller.
        Dim ret As Boolean = False

        ' SQL文の設定
        SQLStr = Sql_Select_Set()

        ' Opens its own connection. Finally disposes the reader and disconnects on every path.
        Try
            'DBをOpen
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            'SQLを実行
            rs = db.ExecuteSql2(SQLStr, -1)

            'データが取得できた場合、画面に表示する
            If rs.HasRows() Then
                ' Each row is passed to Gamen_Set in reader order, and the query has no ORDER BY,
                ' so the database decides that order. When nothing matches, Gamen_Set is never
                ' called and the method still returns True.
                Do While rs.Read()
                    Call Gamen_Set(rs)
                Loop
            End If

            ret = True

        Catch ex As Exception
            ' The method name is passed here as a literal, while the overloads taking a connection
            ' read it by reflection.
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not rs Is Nothing Then rs.Dispose()
            '成功
            '切断
            db.Disconnect()
        End Try

        '戻り値
        Return ret
    End Function
    ''' <summary>
    ''' Runs on a connection the caller has already opened and neither connects nor disconnects it.
    ''' Unlike the parameterless form it never returns False: a failure is logged and rethrown, so
    ''' the caller's own handler decides what the user sees.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim SQLStr As String = ""
        Dim ret As Boolean = False
        ' Read by reflection so the log line names this method; here it yields "Data_Set".
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' SQL文の設定
        SQLStr = Sql_Select_Set()

        Try
            'SQLを実行
            rs = db.ExecuteSql2(SQLStr, -1)
            If rs.HasRows() Then
                Do While rs.Read()
                    Gamen_Set(rs)
                Loop
            End If
            ' The success path disposes the reader here, so the Catch only has to dispose it when
            ' an exception came before this line.
            rs.Dispose()
            '成功
            ret = True
        Catch myex As Exception
            If rs IsNot Nothing Then rs.Dispose()
            ' The client address and the browser name plus version are gathered only for the log
            ' line built below.
            Dim ipaddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserinfo As String
            browserinfo = Request.Browser.Browser + Request.Browser.Version
            ' Arguments fill cm.ErrorLogMessageFormat by position: address, browser, guserid, the
            ' page name as a literal, the method name, then the exception's Source and Message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipaddress, browserinfo, guserid, "J08031F画", MethodName, myex.Source, myex.Message))
            Throw myex
        End Try
        '戻り値
        Return ret
    End Function
#End Region

#Region " Data_Update() データ更新処理 "

    ''' <summary>
    ''' データ更新処理
    ''' </summary>
    ''' <returns>True:OK   False:NG</returns>
    ''' <remarks></remarks>
    Private Function Data_Update() As Boolean

        Dim SQLStr As String = ""
        Dim db As New OdbcDbIf
        Dim ret As Boolean = False
        ' Holds the rows-affected count from the latest ExecuteSql5. A zero after either statement
        ' is reported as another user having processed the data.
        Dim okcnt As Integer = 0

        ' Set only after Connect succeeds, so the Catch attempts rollback and disconnect only when
        ' a connection exists.
        Dim db_f As Boolean = False

        Dim DATE1 As Date = Date.Now                            '更新日時
        ' Stamp written by this save: 19 characters of "yyyy/MM/dd HH:mm:ss" plus the Millisecond
        ' padded to 3 digits, cut to 20. Only the leading millisecond digit survives, so 45 ms
        ' and 7 ms give "0", 457 ms "4". Millisecond always adds at least one digit, so the string
        ' is never shorter than 20.
        gupdchk(0) = DATE1.ToString("yyyy/MM/dd HH:mm:ss") & DATE1.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            ' DBオープン
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            db_f = True
            'トランザクション開始
            db.BeginTransaction()

            ' SQL文の設定
            SQLStr = Sql_Update_Set_01()

            ' データ更新処理
            okcnt = db.ExecuteSql5(SQLStr, -1)
            ' The message tells the user another user has processed the data and to return to the
            ' menu. Throwing sends control to the Catch, which rolls back, so nothing from this
            ' save is committed.
            If okcnt = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' SQL文の設定
            SQLStr = Sql_Update_Set_02()

            ' データ更新処理
            okcnt = db.ExecuteSql5(SQLStr, -1)
            ' Both statements share one transaction, so a zero count here also discards whatever
            ' the first statement changed.
            If okcnt = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            'コミット
            db.CommitTransaction()
            '切断
            db.Disconnect()

            ' Slots 1 and 2 and Session UpdChk change only after the commit, so a failed save
            ' leaves them as they were; slot 0 already holds the new stamp either way, since it is
            ' set before the Try.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            Session("UpdChk") = gupdchk

            ' 成功
            ret = True

        Catch ex As Exception
            If db_f = True Then
                'ロールバック
                db.RollbackTransaction()
                '切断
                db.Disconnect()
            End If
            ' The error is shown and swallowed here; the caller sees only the False return.
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        ' 戻り値
        Return ret
    End Function
    ''' <summary>
    ''' Runs both updates on the caller's connection with no Begin, Commit or Rollback of its own,
    ''' so any transaction and its outcome belong to the caller. It returns True or throws; it never
    ''' returns False.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim SQLStr As String = ""
        Dim ret As Boolean = False
        Dim okcnt As Integer = 0
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' The same 20-character stamp as the parameterless form, built before the Try, so
        ' gupdchk(0) holds it even when the save then fails.
        Dim DATE1 As Date = Date.Now                            '更新日時
        gupdchk(0) = DATE1.ToString("yyyy/MM/dd HH:mm:ss") & DATE1.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            ' SQL文の設定
            SQLStr = Sql_Update_Set_01()

            ' データ更新処理
            okcnt = db.ExecuteSql5(SQLStr, -1)
            ' Zero rows from the first statement ends the save here, before the stamp check and
            ' the second statement run.
            If okcnt = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 28 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY09F31 Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' SQL文の設定
            SQLStr = Sql_Update_Set_02()

            ' データ更新処理
            okcnt = db.ExecuteSql5(SQLStr, -1)
            ' The second statement runs only after the stamp check passes; a zero count here
            ' raises the same message.
            If okcnt = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Reached only when all three checks pass, so the session receives the array only on a
            ' complete save.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            Session("UpdChk") = gupdchk
            '成功
            ret = True
        Catch myex As Exception
            ' Logged the same way as Data_Set(db), then rethrown, leaving gupdchk(1), gupdchk(2)
            ' and Session UpdChk untouched.
            Dim ipaddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserinfo As String
            browserinfo = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipaddress, browserinfo, guserid, "J08031F画", MethodName, myex.Source, myex.Message))
            Throw myex
        End Try

        ' 戻り値
        Return ret
    End Function
#End Region

#Region " Data_Check() データチェック処理 "

    ''' <summary>
    ''' データチェック処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Check() As Boolean

        Dim ret As Boolean = False          ' 処理結果
        ' A ClsCheck rather than the OdbcDbIf used by the other methods. Open is called before the
        ' Try, so a failure there leaves Data_Check without reaching JMsgBox or Close.
        Dim db As New ClsCheck

        'データベースオープン
        db.Open()

        db.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        db.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        db.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        db.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        db.gdiv = gdiv

        Try

            ' All 56 labels, two per grid position, are cleared first. The passes below write only
            ' positions that have results, so without this a mark from an earlier check would stay
            ' on screen.
            J1010MK.Text = ""
            J1020MK.Text = ""
            J1030MK.Text = ""
            J1040MK.Text = ""
            J1050MK.Text = ""
            J1060MK.Text = ""
            J1070MK.Text = ""
            J1011MK.Text = ""
            J1021MK.Text = ""
            J1031MK.Text = ""
            J1041MK.Text = ""
            J1051MK.Text = ""
            J1061MK.Text = ""
            J1071MK.Text = ""

            J2010MK.Text = ""
            J2020MK.Text = ""
            J2030MK.Text = ""
            J2040MK.Text = ""
            J2050MK.Text = ""
            J2060MK.Text = ""
            J2070MK.Text = ""
            J2011MK.Text = ""
            J2021MK.Text = ""
            J2031MK.Text = ""
            J2041MK.Text = ""
            J2051MK.Text = ""
            J2061MK.Text = ""
            J2071MK.Text = ""

            J3010MK.Text = ""
            J3020MK.Text = ""
            J3030MK.Text = ""
            J3040MK.Text = ""
            J3050MK.Text = ""
            J3060MK.Text = ""
            J3070MK.Text = ""
            J3011MK.Text = ""
            J3021MK.Text = ""
            J3031MK.Text = ""
            J3041MK.Text = ""
            J3051MK.Text = ""
            J3061MK.Text = ""
            J3071MK.Text = ""

            J4010MK.Text = ""
            J4020MK.Text = ""
            J4030MK.Text = ""
            J4040MK.Text = ""
            J4050MK.Text = ""
            J4060MK.Text = ""
            J4070MK.Text = ""
            J4011MK.Text = ""
            J4021MK.Text = ""
            J4031MK.Text = ""
            J4041MK.Text = ""
            J4051MK.Text = ""
            J4061MK.Text = ""
            J4071MK.Text = ""

            Dim kijyun_date As Date
            Dim tmpdate As Date
            Dim cnt As Integer = 0
            ' Grid position 1 to 28 of the first flagged date, or 0 when nothing mapped is
            ' flagged; it picks the text box focused at the end.
            Dim err_ichi As Integer = 0

            ' The check steps run in a fixed order: HJERR削 and HJERRW削, then J08031FCHK(0), then
            ' HJERR作(1). Only after all four do the Exist queries below read HJERR.
            db.HJERR削()
            db.HJERRW削()

            db.J08031FCHK(0)

            db.HJERR作(1)

            'チェック年月日を求める
            kijyun_date = gﾈﾝﾄﾞ

            ' Each cnt checks the date cnt days after kijyun_date. Only cnt 1-7, 10-16, 19-25 and
            ' 28-34 have labels, so hits at 8, 9, 17, 18, 26, 27, 35 or 36 mark nothing and never
            ' set err_ichi.
            For cnt = 1 To 36

                tmpdate = DateAdd("d", cnt, kijyun_date)

                ' A row with 正誤 '×' for that date marks both labels of the position ERR; for cnt
                ' 20 these are J3020MK and J3021MK.
                If db.Exist(1, "EJ83F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & tmpdate & "'") = True Then
                    Select Case cnt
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
                    End Select

                    ' Only the first hit is kept. Each band of seven maps to consecutive
                    ' positions: cnt 1-7 to 1-7, 10-16 to 8-14, 19-25 to 15-21 and 28-34 to 22-28;
                    ' for example cnt 20 gives 20 - 4 = 16.
                    If err_ichi = 0 Then
                        If cnt >= 1 And cnt <= 7 Then
                            err_ichi = cnt
                        End If
                        If cnt >= 10 And cnt <= 16 Then
                            err_ichi = cnt - 2
                        End If
                        If cnt >= 19 And cnt <= 25 Then
                            err_ichi = cnt - 4
                        End If
                        If cnt >= 28 And cnt <= 34 Then
                            err_ichi = cnt - 6
                        End If
                    End If

                End If

            Next


            'チェック年月日を求める
            kijyun_date = gﾈﾝﾄﾞ

            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            For cnt = 1 To 36

                tmpdate = DateAdd("d", cnt, kijyun_date)

                If db.Exist(1, "EJ83F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & tmpdate & "'") = True AndAlso Not db.Exist(1, "EJ83F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & tmpdate & "'") Then
                    Select Case cnt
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
                    End Select

                    ' Still 0 only when the error pass set nothing, so focus goes to the first CHK
                    ' position only when no mapped ERR exists.
                    If err_ichi = 0 Then
                        If cnt >= 1 And cnt <= 7 Then
                            err_ichi = cnt
                        End If
                        If cnt >= 10 And cnt <= 16 Then
                            err_ichi = cnt - 2
                        End If
                        If cnt >= 19 And cnt <= 25 Then
                            err_ichi = cnt - 4
                        End If
                        If cnt >= 28 And cnt <= 34 Then
                            err_ichi = cnt - 6
                        End If
                    End If

                End If

            Next

            If err_ichi <> 0 Then
                ' The ID is the position padded to two digits: position 16 gives "J001116",
                ' position 3 gives "J001103".
                DirectCast(Page.FindControl("J0011" & err_ichi.ToString("00")), TextBox).Focus()
            End If

            pm.gikbn1 = 2
            Session("Param") = pm

            ' Reached only when every check step and both label passes completed; an exception
            ' anywhere above skips this window and goes to JMsgBox.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ret = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)

        Finally
            ' Close runs whether the checks succeed or fail, once Open has returned.
            db.Close()
        End Try

        Return ret

    End Function

#End Region

#Region " Sql_Select_Set() Select文設定 "
    ''' <summary>
    ''' SELECT文の設定
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""

        strSQL = "select "

        ' Every column gets an alias prefixed tb1_ or tb2_, so the reader can tell apart the
        ' UPDCHK present in both tables.
        strSQL += " tb1.DIV as tb1_DIV"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0010 as tb1_J0010"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0018 as tb1_J0018"
        strSQL += ",tb1.J0019 as tb1_J0019"

        strSQL += ",tb2.J0151 as tb2_J0151"

        ' Each JISY09F32 group lists its own columns: J1 and J2 take 01-06, 08 and 09, while J3
        ' and J4 take 01-05, 08 and 09.
        strSQL += ",tb2.J1501 as tb2_J1501"
        strSQL += ",tb2.J1502 as tb2_J1502"
        strSQL += ",tb2.J1503 as tb2_J1503"
        strSQL += ",tb2.J1504 as tb2_J1504"
        strSQL += ",tb2.J1505 as tb2_J1505"
        strSQL += ",tb2.J1506 as tb2_J1506"
        strSQL += ",tb2.J1508 as tb2_J1508"
        strSQL += ",tb2.J1509 as tb2_J1509"

        strSQL += ",tb2.J2501 as tb2_J2501"
        strSQL += ",tb2.J2502 as tb2_J2502"
        strSQL += ",tb2.J2503 as tb2_J2503"
        strSQL += ",tb2.J2504 as tb2_J2504"
        strSQL += ",tb2.J2505 as tb2_J2505"
        strSQL += ",tb2.J2506 as tb2_J2506"
        strSQL += ",tb2.J2508 as tb2_J2508"
        strSQL += ",tb2.J2509 as tb2_J2509"

        strSQL += ",tb2.J3501 as tb2_J3501"
        strSQL += ",tb2.J3502 as tb2_J3502"
        strSQL += ",tb2.J3503 as tb2_J3503"
        strSQL += ",tb2.J3504 as tb2_J3504"
        strSQL += ",tb2.J3505 as tb2_J3505"
        strSQL += ",tb2.J3508 as tb2_J3508"
        strSQL += ",tb2.J3509 as tb2_J3509"

        strSQL += ",tb2.J4501 as tb2_J4501"
        strSQL += ",tb2.J4502 as tb2_J4502"
        strSQL += ",tb2.J4503 as tb2_J4503"
        strSQL += ",tb2.J4504 as tb2_J4504"
        strSQL += ",tb2.J4505 as tb2_J4505"
        strSQL += ",tb2.J4508 as tb2_J4508"
        strSQL += ",tb2.J4509 as tb2_J4509"

        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL += ",tb2.UPDCHK as tb2_UPDCHK"

        ' テーブル
        strSQL += " from JISY09F31 as tb1"

        ' A left join keeps the JISY09F31 rows even when no JISY09F32 row matches; the tb2 columns
        ' then come back as DBNull.
        strSQL += " left join JISY09F32 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' where条件
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                & "  and   tb1.HCD between 300 and 887"

        ' In the where clause above, NENDO is compared as a quoted literal while TCD and HCD are
        ' unquoted numbers. With the fixed HCD range 300 to 887, a key outside it returns no rows,
        ' so Data_Set calls Gamen_Set zero times and still returns True.
        strSQL += ";"

        ' SELECT文を返す
        Return strSQL

    End Function
#End Region

End Class
