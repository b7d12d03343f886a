' Backs a page that loads one JISY08F211 record with its joined JISY08F212 detail, saves two
' update statements under a timestamp check, and marks day slots as ERR or CHK from check results.
' Data_Set and Data_Update each come in two forms. One form opens its own kokuho connection
' (Data_Update also opens its own transaction), shows a failure through JMsgBox and returns False.
' The form that takes an OdbcDbIf uses the caller's connection, logs the failure and rethrows it.
' The key fields must hold the target year and codes before any of these run, because both the
' query and the checker read them.
Option Strict Off
Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Partial Public Class J08032F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Read here only as the user column of the error log line written by the overloads that take a
    ''' connection.
    ''' </summary>
    Dim guserid As String

    ''' <summary>
    ''' Used as the TCD filter in the select and in the stamp recheck, and copied to the checker
    ''' before Data_Check runs.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Used as the HCD filter in the same places as the TCD field. The select also requires it to
    ''' fall between 300 and 887.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Only handed to the checker in this class.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Used as the NENDO filter, and also as day zero for the 36 offsets that Data_Check tests.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Only handed to the checker in this class.
    ''' </summary>
    Dim gdiv As Integer
    Dim gikbn1 As Integer


    ''' <summary>
    ''' Returns True even when no row matches, so a True result does not mean anything was shown.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db_appl As New OdbcDbIf
        Dim rtn As Boolean = False

        strSQL = Sql_Select_Set()


        Try

            'DB設定
            db_appl.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            dbReader = db_appl.ExecuteSql2(strSQL, -1)

            ' Every row returned is passed to Gamen_Set in turn, so whatever that method writes
            ' last is what remains on screen.
            If dbReader.HasRows Then
                While dbReader.Read() = True
                    Gamen_Set(dbReader)
                End While
            End If

            rtn = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)

        Finally
            ' Runs on success and on failure, so the reader is closed before the connection this
            ' method opened.
            If Not dbReader Is Nothing Then dbReader.Dispose()
            db_appl.Disconnect()
        End Try

        Return rtn
    End Function
    ''' <summary>
    ''' The caller owns the connection, so this form never disconnects. It closes only its own
    ''' reader, once on the normal path and once in the handler.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim rtn As Boolean = False
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()


        Try
            'DB設定
            dbReader = db.ExecuteSql2(strSQL, -1)

            If dbReader.HasRows Then
                While dbReader.Read() = True
                    Gamen_Set(dbReader)
                End While
            End If
            ' The reader must be closed here, because the caller may reuse the same connection for
            ' further statements.
            dbReader.Dispose()

            rtn = True

        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()
            Dim ipAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserVer As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAddress, browserVer, guserid, "J08032F画", methodName, ex.Source, ex.Message))
            ' The exception goes back to the caller after logging, so the caller decides whether
            ' to roll back.
            Throw ex
        End Try

        Return rtn
    End Function
    ''' <summary>
    ''' Runs both update statements in one transaction. A zero result from either one is treated as
    ''' another user's change, and nothing is kept.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim db_appl As New OdbcDbIf
        Dim rtn As Boolean = False
        Dim wstart_f As Boolean = False
        Dim dtToday As DateTime = DateTime.Now

        ' The stamp is 19 characters of date and time followed by the millisecond count padded to 3
        ' digits, cut to 20 characters. Only the tenths digit is kept, so 123 ms ends in "1" and
        ' 1 ms in "0".
        gupdchk(0) = dtToday.ToString("yyyy/MM/dd HH:mm:ss") & dtToday.Millisecond.ToString("000")
        ' The stamp is built before the Try block. A failed save therefore still leaves the new
        ' value in element 0, while elements 1 and 2 and the session copy keep their old values.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try


            'DB設定
            '''DB接続 訂正項目
            db_appl.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            ' The flag is set only after Connect returns, so the handler tries a rollback only
            ' when a connection was opened.
            wstart_f = True
            db_appl.BeginTransaction()



            strSQL = Sql_Update_Set_01()
            ' Throwing here sends control to the handler, which rolls back and shows the message,
            ' so the second statement never runs.
            If db_appl.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If



            strSQL = Sql_Update_Set_02()
            If db_appl.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db_appl.CommitTransaction()        '　トランザクション終了
            db_appl.Disconnect()                '　DB切断

            ' These copies and the session store run only after the commit, so later requests see
            ' the new stamp only when both statements were saved.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            rtn = True

        Catch ex As Exception
            ' If the failure came before the connection opened, nothing is rolled back or closed
            ' here.
            If wstart_f Then
                db_appl.RollbackTransaction()
                db_appl.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return rtn
    End Function
    ''' <summary>
    ''' Does no transaction work of its own. Commit or rollback is left to whoever passed the
    ''' connection, and the thrown exception tells that caller which one to choose.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Dim rtn As Boolean = False
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Gives the same 20-character stamp as the self-connecting form.
        Dim dtToday As DateTime = DateTime.Now

        gupdchk(0) = dtToday.ToString("yyyy/MM/dd HH:mm:ss") & dtToday.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            '' SQL作成 
            strSQL = Sql_Update_Set_01()
            ' The stamp recheck that follows runs through the same connection. It can therefore
            ' see the first statement's changes before any commit.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 28 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F211 Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If



            ' Runs only after the stamp recheck passes, so the second statement is never applied
            ' over a row another user changed.
            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Session is updated before the caller commits. If the caller later rolls back, the
            ' session still holds this stamp.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk


            rtn = True

        Catch ex As Exception
            Dim ipAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserVer As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAddress, browserVer, guserid, "J08032F画", methodName, ex.Source, ex.Message))
            Throw ex
        End Try

        Return rtn
    End Function
    ''' <summary>
    ''' Clears every marker, runs the checker, then marks each day that has result rows. The four
    ''' blocks of seven days are separated by two skipped days each.
    ''' </summary>
    Private Function Data_Check() As Boolean

        Dim rtn As Boolean = False
        Dim chdb As New ClsCheck
        ' Opened outside the Try block, so a failure in Open is not caught here. Close in the
        ' Finally block runs only once the Try has been entered.
        chdb.Open()
        ''引渡項目
        chdb.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chdb.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chdb.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chdb.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        chdb.gdiv = gdiv

        Try
            ' All 56 markers are cleared first. A day that passes this time must not keep ERR or
            ' CHK from an earlier check.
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

            ' wcnt holds the 1 to 28 position of the first flagged day, and 0 means no day was
            ' flagged.
            Dim wdate, gdate As Date
            Dim wcnt As Integer = 0
            ' These four checker calls run in this order before any Exist lookup, because each
            ' lookup reads the HJERR table.
            chdb.HJERR削()
            chdb.HJERRW削()
            chdb.J08032FCHK(0)
            chdb.HJERR作(1)
            wdate = gﾈﾝﾄﾞ
            ' Offsets 8, 9, 17, 18, 26, 27, 35 and 36 are queried but have no Case branch, so they
            ' set no marker and leave wcnt unchanged.
            For ii As Integer = 1 To 36
                gdate = DateAdd("d", ii, wdate)
                ' The date is turned into text by the current culture's conversion, so matching
                ' TUKI depends on that format.
                If chdb.Exist(1, "EJ83F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & gdate & "'") Then
                    Select Case ii
                        Case 1 : J1010MK.Text = "ERR" : J1011MK.Text = "ERR"
                        Case 2 : J1020MK.Text = "ERR" : J1021MK.Text = "ERR"
                        Case 3 : J1030MK.Text = "ERR" : J1031MK.Text = "ERR"
                        Case 4 : J1040MK.Text = "ERR" : J1041MK.Text = "ERR"
                        Case 5 : J1050MK.Text = "ERR" : J1051MK.Text = "ERR"
                        Case 6 : J1060MK.Text = "ERR" : J1061MK.Text = "ERR"
                        Case 7 : J1070MK.Text = "ERR" : J1071MK.Text = "ERR"
                        Case 10 : J2010MK.Text = "ERR" : J2011MK.Text = "ERR"
                        Case 11 : J2020MK.Text = "ERR" : J2021MK.Text = "ERR"
                        Case 12 : J2030MK.Text = "ERR" : J2031MK.Text = "ERR"
                        Case 13 : J2040MK.Text = "ERR" : J2041MK.Text = "ERR"
                        Case 14 : J2050MK.Text = "ERR" : J2051MK.Text = "ERR"
                        Case 15 : J2060MK.Text = "ERR" : J2061MK.Text = "ERR"
                        Case 16 : J2070MK.Text = "ERR" : J2071MK.Text = "ERR"
                        Case 19 : J3010MK.Text = "ERR" : J3011MK.Text = "ERR"
                        Case 20 : J3020MK.Text = "ERR" : J3021MK.Text = "ERR"
                        Case 21 : J3030MK.Text = "ERR" : J3031MK.Text = "ERR"
                        Case 22 : J3040MK.Text = "ERR" : J3041MK.Text = "ERR"
                        Case 23 : J3050MK.Text = "ERR" : J3051MK.Text = "ERR"
                        Case 24 : J3060MK.Text = "ERR" : J3061MK.Text = "ERR"
                        Case 25 : J3070MK.Text = "ERR" : J3071MK.Text = "ERR"
                        Case 28 : J4010MK.Text = "ERR" : J4011MK.Text = "ERR"
                        Case 29 : J4020MK.Text = "ERR" : J4021MK.Text = "ERR"
                        Case 30 : J4030MK.Text = "ERR" : J4031MK.Text = "ERR"
                        Case 31 : J4040MK.Text = "ERR" : J4041MK.Text = "ERR"
                        Case 32 : J4050MK.Text = "ERR" : J4051MK.Text = "ERR"
                        Case 33 : J4060MK.Text = "ERR" : J4061MK.Text = "ERR"
                        Case 34 : J4070MK.Text = "ERR" : J4071MK.Text = "ERR"

                    End Select
                    ' Only the first day found sets wcnt. The error pass runs first, so an ERR day
                    ' wins over any CHK day. For example, ii=12 gives 12-2=10, and ii=30 gives
                    ' 30-6=24.
                    If wcnt = 0 Then
                        If ii >= 1 And ii <= 7 Then
                            wcnt = ii
                        End If
                        If ii >= 10 And ii <= 16 Then
                            wcnt = ii - 2
                        End If
                        If ii >= 19 And ii <= 25 Then
                            wcnt = ii - 4
                        End If
                        If ii >= 28 And ii <= 34 Then
                            wcnt = ii - 6
                        End If
                    End If
                End If
            Next ii
            ' wcnt is not reset here. The CHK pass can set focus only when the error pass found
            ' nothing.
            wdate = gﾈﾝﾄﾞ
            For ii As Integer = 1 To 36
                gdate = DateAdd("d", ii, wdate)
                ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
                ' so it keeps showing ERR.
                If chdb.Exist(1, "EJ83F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & gdate & "'") AndAlso Not chdb.Exist(1, "EJ83F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & gdate & "'") Then
                    Select Case ii
                        Case 1 : J1010MK.Text = "CHK" : J1011MK.Text = "CHK"
                        Case 2 : J1020MK.Text = "CHK" : J1021MK.Text = "CHK"
                        Case 3 : J1030MK.Text = "CHK" : J1031MK.Text = "CHK"
                        Case 4 : J1040MK.Text = "CHK" : J1041MK.Text = "CHK"
                        Case 5 : J1050MK.Text = "CHK" : J1051MK.Text = "CHK"
                        Case 6 : J1060MK.Text = "CHK" : J1061MK.Text = "CHK"
                        Case 7 : J1070MK.Text = "CHK" : J1071MK.Text = "CHK"
                        Case 10 : J2010MK.Text = "CHK" : J2011MK.Text = "CHK"
                        Case 11 : J2020MK.Text = "CHK" : J2021MK.Text = "CHK"
                        Case 12 : J2030MK.Text = "CHK" : J2031MK.Text = "CHK"
                        Case 13 : J2040MK.Text = "CHK" : J2041MK.Text = "CHK"
                        Case 14 : J2050MK.Text = "CHK" : J2051MK.Text = "CHK"
                        Case 15 : J2060MK.Text = "CHK" : J2061MK.Text = "CHK"
                        Case 16 : J2070MK.Text = "CHK" : J2071MK.Text = "CHK"
                        Case 19 : J3010MK.Text = "CHK" : J3011MK.Text = "CHK"
                        Case 20 : J3020MK.Text = "CHK" : J3021MK.Text = "CHK"
                        Case 21 : J3030MK.Text = "CHK" : J3031MK.Text = "CHK"
                        Case 22 : J3040MK.Text = "CHK" : J3041MK.Text = "CHK"
                        Case 23 : J3050MK.Text = "CHK" : J3051MK.Text = "CHK"
                        Case 24 : J3060MK.Text = "CHK" : J3061MK.Text = "CHK"
                        Case 25 : J3070MK.Text = "CHK" : J3071MK.Text = "CHK"
                        Case 28 : J4010MK.Text = "CHK" : J4011MK.Text = "CHK"
                        Case 29 : J4020MK.Text = "CHK" : J4021MK.Text = "CHK"
                        Case 30 : J4030MK.Text = "CHK" : J4031MK.Text = "CHK"
                        Case 31 : J4040MK.Text = "CHK" : J4041MK.Text = "CHK"
                        Case 32 : J4050MK.Text = "CHK" : J4051MK.Text = "CHK"
                        Case 33 : J4060MK.Text = "CHK" : J4061MK.Text = "CHK"
                        Case 34 : J4070MK.Text = "CHK" : J4071MK.Text = "CHK"

                    End Select
                    If wcnt = 0 Then
                        If ii >= 1 And ii <= 7 Then
                            wcnt = ii
                        End If
                        If ii >= 10 And ii <= 16 Then
                            wcnt = ii - 2
                        End If
                        If ii >= 19 And ii <= 25 Then
                            wcnt = ii - 4
                        End If
                        If ii >= 28 And ii <= 34 Then
                            wcnt = ii - 6
                        End If
                    End If
                End If
            Next ii


            ' With wcnt=10 the control looked up is "J0011" & "10", which is "J001110". If no such
            ' TextBox exists, Focus is called on Nothing and the handler below reports the error.
            If wcnt <> 0 Then
                CType(Page.FindControl("J0011" & wcnt.ToString("00")), TextBox).Focus()
            End If

            ' Runs whether or not any day was flagged, so the error print window opens after every
            ' successful check.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            rtn = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            chdb.Close()

        End Try

        Return rtn

    End Function


    ''' <summary>
    ''' Builds a single statement. The key values are placed directly into the SQL text.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim wkstring As String = ""

        wkstring = "select "
        wkstring += " tb1.DIV as tb1_DIV"
        wkstring += ",tb1.NENDO as tb1_NENDO"
        wkstring += ",tb1.TCD as tb1_TCD"
        wkstring += ",tb1.HCD as tb1_HCD"
        wkstring += ",tb1.J0011 as tb1_J0011"
        wkstring += ",tb1.J0012 as tb1_J0012"
        wkstring += ",tb1.J0014 as tb1_J0014"
        wkstring += ",tb1.J0015 as tb1_J0015"
        wkstring += ",tb1.J0016 as tb1_J0016"
        wkstring += ",tb1.J0001 as tb1_J0001"
        wkstring += ",tb1.J0010 as tb1_J0010"
        wkstring += ",tb1.J0013 as tb1_J0013"
        wkstring += ",tb1.J0017 as tb1_J0017"
        wkstring += ",tb1.J0018 as tb1_J0018"
        wkstring += ",tb1.J0019 as tb1_J0019"
        wkstring += ",tb2.J0151 as tb2_J0151"
        wkstring += ",tb2.J1501 as tb2_J1501"
        wkstring += ",tb2.J1502 as tb2_J1502"
        wkstring += ",tb2.J1503 as tb2_J1503"
        wkstring += ",tb2.J1504 as tb2_J1504"
        wkstring += ",tb2.J1505 as tb2_J1505"
        wkstring += ",tb2.J1506 as tb2_J1506"
        wkstring += ",tb2.J1508 as tb2_J1508"
        wkstring += ",tb2.J1509 as tb2_J1509"
        wkstring += ",tb2.J2501 as tb2_J2501"
        wkstring += ",tb2.J2502 as tb2_J2502"
        wkstring += ",tb2.J2503 as tb2_J2503"
        wkstring += ",tb2.J2504 as tb2_J2504"
        wkstring += ",tb2.J2505 as tb2_J2505"
        wkstring += ",tb2.J2506 as tb2_J2506"
        wkstring += ",tb2.J2508 as tb2_J2508"
        wkstring += ",tb2.J2509 as tb2_J2509"
        wkstring += ",tb2.J3501 as tb2_J3501"
        wkstring += ",tb2.J3502 as tb2_J3502"
        wkstring += ",tb2.J3503 as tb2_J3503"
        wkstring += ",tb2.J3504 as tb2_J3504"
        wkstring += ",tb2.J3505 as tb2_J3505"
        wkstring += ",tb2.J3508 as tb2_J3508"
        wkstring += ",tb2.J3509 as tb2_J3509"
        wkstring += ",tb2.J4501 as tb2_J4501"
        wkstring += ",tb2.J4502 as tb2_J4502"
        wkstring += ",tb2.J4503 as tb2_J4503"
        wkstring += ",tb2.J4504 as tb2_J4504"
        wkstring += ",tb2.J4505 as tb2_J4505"
        wkstring += ",tb2.J4508 as tb2_J4508"
        wkstring += ",tb2.J4509 as tb2_J4509"
        wkstring += ",tb1.UPDCHK as tb1_UPDCHK"
        wkstring += ",tb2.UPDCHK as tb2_UPDCHK"
        ' tb1 is the driving table, so a record with no JISY08F212 row still returns one row, with
        ' every tb2 column null.
        wkstring += " from JISY08F211 as tb1"
        wkstring += " left join JISY08F212 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' NENDO is compared as a quoted date string, while TCD and HCD are written as bare
        ' numbers. An HCD outside 300 to 887 returns no rows, and Data_Set then leaves the screen
        ' untouched.
        wkstring += " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   tb1.HCD between 300 and 887"
        wkstring += ";"
        Return wkstring
    End Function

End Class
