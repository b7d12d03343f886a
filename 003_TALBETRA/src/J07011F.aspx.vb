Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Partial Public Class J07011F画
    Inherits System.Web.UI.Page

    ''********************************************************************************
    ''*　機能：画面データセット処理            　　　　　　                            *
    ''*　引数：                               　　　　　　　                         *
    ''*　戻値：無し                                                                    *
    ''********************************************************************************
    Private Function Data_Set() As Boolean
        ' Opens its own connection, passes every row to Gamen_Set in read order, and returns True.
        ' With no rows the screen is not touched and the result is still True. Errors are shown
        ' through JMsgBox and give False.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db1 As New OdbcDbIf
        Dim retSts As Boolean = False


        strSQL = Sql_Select_Set()

        Try
            db1.Connect("kokuho", "kokuho", "kokuho")

            dr = db1.ExecuteSql2(strSQL)

            If dr.HasRows = True Then
                While dr.Read = True

                    Gamen_Set(dr)

                End While

            End If

            db1.Disconnect()
            dr.Dispose()

            retSts = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        End Try

        Return retSts

    End Function
    ''---------------------------------------------------------------------------------
    Private Function Data_Set(db1 As OdbcDbIf) As Boolean
        ' Runs on the caller's open connection and leaves it open; only the reader is disposed
        ' here. Errors are logged with the client address and browser and then rethrown, so the
        ' result is True or an exception.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim retSts As Boolean = False
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()

        Try

            dr = db1.ExecuteSql2(strSQL)

            If dr.HasRows = True Then
                While dr.Read = True

                    Gamen_Set(dr)

                End While

            End If

            dr.Dispose()

            retSts = True

        Catch ex As Exception
            Dim ipaddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim brow As String = Request.Browser.Browser + Request.Browser.Version
            LogWrite(String.Format(ErrorLogMessageFormat, ipaddress, brow, guserid, "J07011F画", strMethodName, ex.Source, ex.Message))
            Throw ex
        End Try

        Return retSts

    End Function
    ''********************************************************************************
    ''*　機能：  更新処理　                                                            *
    ''*　引数：　なし                                                                 *
    ''*　戻値：　なし                                                                 *
    ''********************************************************************************
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim db3 As New OdbcDbIf
        Dim tranFlg As Boolean = False
        Dim retSts As Boolean = False

        Dim systime As DateTime = DateTime.Now
        ' gupdchk(0) takes the new stamp before the update SQL is built, while gupdchk(1) and
        ' gupdchk(2) still hold the earlier values. On failure gupdchk(0) keeps the new stamp, but
        ' Session("UpdChk") is left as it was.
        gupdchk(0) = systime.ToString("yyyy/MM/dd HH:mm:ss") & systime.Millisecond
        ' The stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text followed by the unpadded
        ' millisecond count, then cut to 20 characters, so only the first digit of the
        ' milliseconds is kept. A time of 12:34:56 with 345 ms ends in "12:34:563", and with 7 ms
        ' it ends in "12:34:567". The millisecond count always adds at least one digit, so the cut
        ' never runs past the end.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try

            db3.Connect("kokuho", "kokuho", "kokuho")
            ' The flag is set before BeginTransaction, so a failure while beginning still rolls
            ' back and disconnects. If Connect itself fails, the flag stays False and no rollback
            ' is tried.
            tranFlg = True
            db3.BeginTransaction()

            strSQL = Sql_Update_Set_01()
            ' A zero row count is treated as another user having changed the data first. The
            ' exception reaches the catch, which rolls back so that neither update is kept.
            If db3.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' This statement must also affect a row. If it affects none after the first succeeded,
            ' the rollback undoes the first as well.
            strSQL = Sql_Update_Set_02()
            If db3.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            db3.CommitTransaction()
            db3.Disconnect()

            ' Only after the commit do (1) and (2) take the new stamp and the array go back into
            ' Session, so a rolled-back save leaves the session values unchanged.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            retSts = True

        Catch ex As Exception
            If tranFlg = True Then
                db3.RollbackTransaction()
                db3.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return retSts

    End Function
    ''--------------------------------------------------------------------------------
    Private Function Data_Update(db1 As OdbcDbIf) As Boolean
        ' Uses the caller's connection and never begins, commits, rolls back or disconnects, so
        ' both updates belong to whatever transaction the caller holds on db1. Failures are logged
        ' and rethrown, so this returns True or throws, never False.
        Dim strSQL As String = ""
        Dim retSts As Boolean = False
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim systime As DateTime = DateTime.Now
        gupdchk(0) = systime.ToString("yyyy/MM/dd HH:mm:ss") & systime.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try


            strSQL = Sql_Update_Set_01()
            ' Zero affected rows is reported as another user's change, and the exception is
            ' rethrown for the caller to roll back.
            If db1.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_02()
            If db1.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' These take the new stamp and go into Session as soon as both statements succeed,
            ' before the caller has committed.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            retSts = True

        Catch ex As Exception
            Dim ipaddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim brow As String = Request.Browser.Browser + Request.Browser.Version
            LogWrite(String.Format(ErrorLogMessageFormat, ipaddress, brow, guserid, "J07011F画", strMethodName, ex.Source, ex.Message))
            Throw ex
        End Try

        Return retSts

    End Function

    ''********************************************************************************
    ''*　機能：  チェック処理                                                          *
    ''*　引数：　なし                                                                 *
    ''*　戻値：　なし                                                                 *
    ''********************************************************************************
    Private Function Data_Check() As Boolean

        ' Clears every mark label, rebuilds the check results through Obj, then marks each of the
        ' 60 days after gﾈﾝﾄﾞ, focuses the first day found and opens the error list. Returns True
        ' only when all of that finishes; errors go to JMsgBox and give False.
        Data_Check = False

        Dim Obj As New ClsCheck

        ' Open and the copies below sit outside the Try, so an exception here goes to the caller
        ' instead of JMsgBox, and the Close in Finally is not reached.
        Obj.Open()
        Obj.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                             '//都道府県番号
        Obj.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                                 '//保険者番号
        Obj.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        Obj.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        Obj.gdiv = gdiv

        Try
            ''子供が居るデータクリア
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
            ' The ...9MK labels exist only for days 7-9 and 13-15 of the first two 15-day blocks,
            ' and only the EJ71F99 pass sets them.
            J1079MK.Text = ""
            J1089MK.Text = ""
            J1099MK.Text = ""
            J1139MK.Text = ""
            J1149MK.Text = ""
            J1159MK.Text = ""
            J2079MK.Text = ""
            J2089MK.Text = ""
            J2099MK.Text = ""
            J2139MK.Text = ""
            J2149MK.Text = ""
            J2159MK.Text = ""
            Dim GmTuki As DateTime
            Dim GmMin As Integer = 0
            Dim CNT As Integer
            Dim DT As DateTime

            ' The four passes below read HJERR through Obj.Exist, so these calls stay ahead of
            ' them.
            Obj.HJERR削()           ''//2020/05/07 Add
            Obj.HJERRW削()
            Obj.J07011FCHK(0)       ''//2020/05/07 Add
            Obj.HJERR作(3)          ''//2020/05/07 Add
            ''エラーテーブルのクリア
            GmTuki = gﾈﾝﾄﾞ
            For CNT = 1 To 60
                ' Day CNT is CNT days after gﾈﾝﾄﾞ, so CNT 1 is the next day and CNT 60 is the
                ' sixtieth. DT is joined into the filter by VB's default Date-to-String
                ' conversion, so TUKI only matches when it holds that same text form.
                DT = DateAdd(DateInterval.Day, CNT, GmTuki)
                ''×
                If Obj.Exist(1, "EJ71F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & DT & "'") = True Then
                    ' Days map onto four 15-day blocks: block = (CNT-1)\15+1 and position =
                    ' (CNT-1) Mod 15+1, which gives the label pair Jbpp0MK/Jbpp1MK. CNT 23 is
                    ' block 2, position 8, so it marks J2080MK and J2081MK.
                    Select Case CNT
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
                    ' GmMin keeps the first day hit in pass order, not the earliest day overall.
                    ' Every × day is checked before any △ day, so × on day 12 with △ on day 3
                    ' gives GmMin 12.
                    If GmMin = 0 Then
                        GmMin = CNT
                    End If
                End If
            Next
            GmTuki = gﾈﾝﾄﾞ
            For CNT = 1 To 60
                DT = DateAdd(DateInterval.Day, CNT, GmTuki)
                ''△
                If Obj.Exist(1, "EJ71F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & DT & "'") = True Then
                    ' This pass runs after the × pass, so a day that has both marks ends up
                    ' showing CHK on both labels, not ERR.
                    Select Case CNT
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
                    If GmMin = 0 Then
                        GmMin = CNT
                    End If
                End If
            Next
            ''98
            GmTuki = gﾈﾝﾄﾞ
            For CNT = 1 To 60
                DT = DateAdd(DateInterval.Day, CNT, GmTuki)
                If Obj.Exist(1, "EJ71F98", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & DT & "'") = True Then
                    ' Only days 7-9 and 13-15 of each block mark anything, and only on the second
                    ' label of the pair. A hit on any other day marks nothing but can still set
                    ' GmMin.
                    Select Case CNT
                        Case 7
                            J1071MK.Text = "CHK"
                        Case 8
                            J1081MK.Text = "CHK"
                        Case 9
                            J1091MK.Text = "CHK"
                        Case 13
                            J1131MK.Text = "CHK"
                        Case 14
                            J1141MK.Text = "CHK"
                        Case 15
                            J1151MK.Text = "CHK"
                        Case 22
                            J2071MK.Text = "CHK"
                        Case 23
                            J2081MK.Text = "CHK"
                        Case 24
                            J2091MK.Text = "CHK"
                        Case 28
                            J2131MK.Text = "CHK"
                        Case 29
                            J2141MK.Text = "CHK"
                        Case 30
                            J2151MK.Text = "CHK"
                        Case 37
                            J3071MK.Text = "CHK"
                        Case 38
                            J3081MK.Text = "CHK"
                        Case 39
                            J3091MK.Text = "CHK"
                        Case 43
                            J3131MK.Text = "CHK"
                        Case 44
                            J3141MK.Text = "CHK"
                        Case 45
                            J3151MK.Text = "CHK"
                        Case 52
                            J4071MK.Text = "CHK"
                        Case 53
                            J4081MK.Text = "CHK"
                        Case 54
                            J4091MK.Text = "CHK"
                        Case 58
                            J4131MK.Text = "CHK"
                        Case 59
                            J4141MK.Text = "CHK"
                        Case 60
                            J4151MK.Text = "CHK"
                    End Select
                    If GmMin = 0 Then
                        GmMin = CNT
                    End If
                End If
            Next
            ''99
            GmTuki = gﾈﾝﾄﾞ
            For CNT = 1 To 60
                DT = DateAdd(DateInterval.Day, CNT, GmTuki)
                If Obj.Exist(1, "EJ71F99", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & DT & "'") = True Then
                    ' Only days 1-30 have ...9MK labels. Days 10-12 and 25-27 are listed but mark
                    ' nothing, and hits on those days or on days 31-60 can still set GmMin.
                    Select Case CNT
                        Case 7
                            J1079MK.Text = "CHK"
                        Case 8
                            J1089MK.Text = "CHK"
                        Case 9
                            J1099MK.Text = "CHK"
                        Case 13
                            J1139MK.Text = "CHK"
                        Case 14
                            J1149MK.Text = "CHK"
                        Case 15
                            J1159MK.Text = "CHK"
                        Case 22
                            J2079MK.Text = "CHK"
                        Case 23
                            J2089MK.Text = "CHK"
                        Case 24
                            J2099MK.Text = "CHK"
                        Case 28
                            J2139MK.Text = "CHK"
                        Case 29
                            J2149MK.Text = "CHK"
                        Case 30
                            J2159MK.Text = "CHK"
                        Case 10
                        Case 11
                        Case 12
                        Case 25
                        Case 26
                        Case 27
                    End Select
                    If GmMin = 0 Then
                        GmMin = CNT
                    End If
                End If
            Next
            ''vvvv Add 2020/05/08
            If GmMin <> 0 Then
                ' The ID is "J0011" followed by the day as two digits, so day 5 gives J001105. If
                ' no TextBox with that ID is found, Focus fails, the catch runs and the error list
                ' is not opened.
                CType(Me.Page.FindControl("J0011" & GmMin.ToString("00")), TextBox).Focus() 'アシスト
            End If

            ''印刷
            pm.gikbn1 = 2
            ' pm is put into Session before the print window opens. The window opens on every
            ' successful check, even when no label was marked.
            Session("Param") = pm
            ''エラーチェックリストの作成
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)

        Finally

            Obj.Close()

        End Try

    End Function

End Class
