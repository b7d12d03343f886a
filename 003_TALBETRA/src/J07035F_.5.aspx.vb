' Loads one record group keyed by year, prefecture code and insurer code from JISY08F31A
' left-joined with JISY08F32A. It saves edits back to both tables and marks check results on 36
' entries. Loading and saving each come in two forms. One form opens its own ODBC connection (and,
' for saving, a transaction), shows errors with JMsgBox and returns False. The other uses the
' caller's OdbcDbIf, writes an error log line and rethrows. Saving stamps gupdchk(0) with the
' current time, treats a zero update result as another user's change, and on success copies the
' stamp into gupdchk(1) and (2) and stores the array in session.
Imports TALBETRA.ClsCommon
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07035F画
    Inherits System.Web.UI.Page

#Region "データセットメソッド"
    'データセット処理//
    Private Function Data_Set() As Boolean

        'GEM作業変数//
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        'GEMクラス定義//
        Dim db As OdbcDbIf = New OdbcDbIf

        ' Stays False if anything in the Try throws, so after the message box the caller sees
        ' False.
        Data_Set = False        'ﾘﾀｰﾝ値初期化//

        strSQL = Sql_Select_Set()               'SELECT文取得//

        Try
            ' The Finally below disconnects whether or not the read succeeds.
            db.Connect("kokuho", "kokuho", "kokuho")                                 ''接続//

            dr = db.ExecuteSql2(strSQL)

            ' Gamen_Set runs once per returned row. Because of the left join, each matching F31A
            ' row comes back once per matching F32A row, or once with null tb2 columns if there is
            ' none.
            If dr.HasRows() Then                                                    ''処理対象分繰り返し//
                Do While dr.Read()
                    Call Gamen_Set(dr)                                              ''画面編集//
                Loop
            End If

            ' An empty result still returns True; no rows just means Gamen_Set is never called.
            Data_Set = True         ''戻り値設定//

        Catch oExcept As Exception
            ' The error is shown and swallowed here, so it does not reach the caller.
            JMsgBox("Data_Set", oExcept.Message)
        Finally
            ' dr is still Nothing if Connect or ExecuteSql2 threw, hence the check before Dispose.
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()         ''切断//
        End Try
    End Function

    'データセット処理 : 他のDBオブジェクト使用 //
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        'GEM作業変数//
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' Neither connects nor disconnects: db must already be connected by the caller and stays
        ' open afterwards.
        Data_Set = False        'ﾘﾀｰﾝ値初期化//
        Dim errSName As String
        ' The method name is captured for the error log line written in the Catch.
        errSName = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()               'SELECT文取得//

        Try
            dr = db.ExecuteSql2(strSQL)

            If dr.HasRows() Then                                                    ''処理対象分繰り返し//
                Do While dr.Read()
                    Call Gamen_Set(dr)                                              ''画面編集//
                Loop
            End If

            ' Disposed here on success and in the Catch on failure, so the reader is closed on
            ' both paths before control returns to the caller that keeps using db.
            dr.Dispose()            'リーダー破棄//

            Data_Set = True         ''戻り値設定//

        Catch oExcept As Exception
            If dr IsNot Nothing Then dr.Dispose()
            Dim addr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim brow As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            ' The log line records client address, browser name plus version, user id, page name,
            ' method name, and the exception source and message, in that order.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, addr, brow, guserid, "J07035F画", errSName, oExcept.Source, oExcept.Message))
            ' Rethrown rather than returning False, so the caller decides what to do with its own
            ' connection.
            Throw oExcept
        End Try
    End Function
#End Region

#Region "更新処理"
    '更新処理 
    Private Function Data_Update() As Boolean

        'GEM作業変数//
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf

        ' Becomes True only after Connect succeeds, so the Catch rolls back and disconnects only a
        ' connection that was actually opened.
        Dim Con As Boolean = False

        Data_Update = False      'ﾘﾀｰﾝ値初期化//

        ''更新チェック項目編集//
        Dim dtToday As Date = Date.Now
        ' The stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text plus the 3-digit padded millisecond
        ' count, cut to 20 characters. Only the first millisecond digit survives, so 5 and 50 ms end
        ' in "0" like 0 ms, and 500 ms ends in "5". The millisecond part always adds at least one
        ' digit, so Substring(0, 20) never runs past the end.
        gupdchk(0) = dtToday.ToString("yyyy/MM/dd HH:mm:ss") & dtToday.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            ''接続//
            db.Connect("kokuho", "kokuho", "kokuho")
            ' Any failure from here on reaches the Catch with Con set.
            Con = True

            ''トランザクションスタート//
            db.BeginTransaction()

            ''HJJISY08F31A更新//
            strSQL = Sql_Update_Set_01()
            ' A result of 0 is taken as a change by another user. Throwing sends control to the
            ' rollback, and the message tells the user another user has processed the data and to
            ' return to the menu.
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ''HJJISY08F32A更新//
            strSQL = Sql_Update_Set_02()
            ' Both updates share one transaction, so a 0 here also undoes the first update through
            ' the rollback in the Catch.
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ''トランザクションコミット//
            db.CommitTransaction()

            ''切断//
            db.Disconnect()

            ''更新チェック設定//
            gupdchk(1) = gupdchk(0)
            ' Set only after the commit, so a failed save leaves slots 1 and 2 and the session
            ' copy unchanged.
            gupdchk(2) = gupdchk(0)
            ' The array, with all three slots now holding the new stamp, is kept in session state
            ' under UpdChk.
            Session("UpdChk") = gupdchk

            ''戻り値設定//
            Data_Update = True

        Catch oExcept As Exception
            ' Rollback and Disconnect run only when a connection was opened. The error is then
            ' shown and the function returns False.
            If Con = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If

            JMsgBox("Data_Updatet", oExcept.Message)
        End Try

    End Function

    '更新処理 : 他のDBオブジェクト使用//
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        'GEM作業変数//
        Dim strSQL As String = ""

        ' Starts no transaction and never commits or rolls back; that is left to whoever owns db.
        ' On failure this overload only logs and rethrows.
        Data_Update = False      'ﾘﾀｰﾝ値初期化//
        Dim errSName As String
        errSName = System.Reflection.MethodBase.GetCurrentMethod().Name

        ''更新チェック項目編集//
        Dim dtToday As Date = Date.Now
        ' Same 20-character stamp rule as the connecting Data_Update: the seconds text plus the
        ' first digit of the millisecond count padded to 3 digits.
        gupdchk(0) = dtToday.ToString("yyyy/MM/dd HH:mm:ss") & dtToday.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            ''HJJISY08F31A更新//
            strSQL = Sql_Update_Set_01()
            ' Same zero-result rule as the connecting overload; the exception goes to the
            ' log-and-rethrow Catch.
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F31A Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                ' The query binds NENDO, TCD, HCD and the new stamp in that order. No row back
                ' means the DIV 1 row did not take this save's stamp.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ''HJJISY08F32A更新//
            strSQL = Sql_Update_Set_02()
            ' Runs only after both checks on JISY08F31A have passed.
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ''更新チェック設定//
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' Reached only when every check passed; a throw above leaves gupdchk(1), (2) and the
            ' session copy as they were.
            Session("UpdChk") = gupdchk

            ''戻り値設定//
            Data_Update = True

        Catch oExcept As Exception
            Dim addr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim brow As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, addr, brow, guserid, "J07035F画", errSName, oExcept.Source, oExcept.Message))
            ' The same log line format as the reading overload, then rethrown to the caller.
            Throw oExcept
        End Try

    End Function
#End Region

#Region "データチェック処理"

    ''' <summary>
    ''' Clears the 72 marker labels, lets ClsCheck prepare the error rows, then scans 36 entries
    ''' twice: first for '×' rows (ERR), then for '△' rows (CHK). It focuses the first marked entry
    ''' and opens the error print window. It returns True on success; on any error it shows a
    ''' message and returns False.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False      'ﾘﾀｰﾝ値初期化//

        '被保険者Clsオープン
        Dim clsChk As New ClsCheck
        ' Open runs before the Try, so a failure here skips the Finally and its Close.
        clsChk.Open()
        ' The screen keys are copied into the checker before any of its calls below use them.
        clsChk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clsChk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clsChk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clsChk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        clsChk.gdiv = gdiv

        Try
            ' Every marker is blanked first so marks left from an earlier check do not survive;
            ' the two passes below only ever set text, never clear it.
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

            ' i keeps the number of the first entry that gets a mark, or stays 0 if none does.
            Dim i, WK_NISSU As Integer
            Dim sstart As Date
            Dim sinday As Date
            i = 0

            '該当データ削除(エラーNO=1)
            clsChk.HJERR削()
            clsChk.HJERRW削()
            ' These ClsCheck calls run in this order before the loops; the loops only see the
            ' HJERR rows present after them.
            clsChk.J07035FCHK(0)

            'エラーMAX表示数取得
            clsChk.HJERR作(1)

            ' sstart takes gﾈﾝﾄﾞ as a Date. Entry n is matched against sstart plus n days, so
            ' entry 1 is the day after and entry 36 is 36 days after.
            sstart = gﾈﾝﾄﾞ
            For WK_NISSU = 1 To 36
                'エラーを設定
                sinday = DateAdd("d", WK_NISSU, sstart)
                ' sinday is joined into the filter text in its default Date string form, so the
                ' match depends on TUKI holding that same text.
                If clsChk.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & sinday & "'") = True Then
                    ' Entry n sets labels group (n-1)\9+1 and position (n-1) Mod 9+1, both
                    ' suffixes 0 and 1. For example, n = 11 gives 10\9 = 1 and 10 Mod 9 = 1, so
                    ' group 2 and position 2, which is J2020MK and J2021MK.
                    Select Case WK_NISSU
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
                    ' Entries are visited in ascending order, so i ends up as the lowest ERR
                    ' entry.
                    If i = 0 Then
                        i = WK_NISSU
                    End If
                End If
            Next

            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            sstart = gﾈﾝﾄﾞ
            For WK_NISSU = 1 To 36
                'エラーを設定
                sinday = DateAdd("d", WK_NISSU, sstart)
                ' Two Exist queries run per entry, one for '△' and one for '×', so a CHK mark
                ' never overwrites an ERR mark.
                If clsChk.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & sinday & "'") = True AndAlso Not clsChk.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & sinday & "'") Then
                    ' Uses the same entry-to-label mapping as the ERR pass.
                    Select Case WK_NISSU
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
                    ' i changes here only if the ERR pass found nothing. Focus therefore goes to
                    ' the first ERR entry when there is one, even if a CHK entry comes earlier.
                    If i = 0 Then
                        i = WK_NISSU
                    End If
                End If
            Next

            If i <> 0 Then
                ' The control id is "J0011" plus i as two digits. For example, i = 5 gives
                ' "J001105" and i = 28 gives "J001128".
                DirectCast(Page.FindControl("J0011" & i.ToString("00")), TextBox).Focus()
            End If

            ' The page division is set to 2 and the parameter object is put back in session before
            ' the print window is opened.
            pm.gikbn1 = 2 'ページ区分セット
            Session("Param") = pm
            ' Opened on every successful check, whether or not any entry was marked.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True

        Catch oExcept As Exception
            ' The message box replaces the rethrow, so the caller only sees False; the Finally
            ' still closes the checker.
            JMsgBox("Data_Check", oExcept.Message)
        Finally
            'クラスのクローズ
            clsChk.Close()
        End Try

    End Function
#End Region

#Region "ＳＱＬ文字列取得"
    'SELECT文文字列取得処理//
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""

        ' Every column carries a tb1_ or tb2_ prefix so that same-named columns stay distinct in
        ' the reader.
        strSQL = "select "
        strSQL = strSQL & " tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        ' Selects the F31A header fields used by the screen.
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0010 as tb1_J0010"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & ",tb1.J0018 as tb1_J0018"
        strSQL = strSQL & ",tb1.J0019 as tb1_J0019"
        ' Selects the F32A fields used by the screen.
        strSQL = strSQL & ",tb2.J0151 as tb2_J0151"
        strSQL = strSQL & ",tb2.J1501 as tb2_J1501"
        strSQL = strSQL & ",tb2.J1502 as tb2_J1502"
        strSQL = strSQL & ",tb2.J1503 as tb2_J1503"
        strSQL = strSQL & ",tb2.J1504 as tb2_J1504"
        strSQL = strSQL & ",tb2.J1505 as tb2_J1505"
        strSQL = strSQL & ",tb2.J1506 as tb2_J1506"
        strSQL = strSQL & ",tb2.J1508 as tb2_J1508"
        strSQL = strSQL & ",tb2.J1509 as tb2_J1509"
        strSQL = strSQL & ",tb2.J2501 as tb2_J2501"
        strSQL = strSQL & ",tb2.J2502 as tb2_J2502"
        strSQL = strSQL & ",tb2.J2503 as tb2_J2503"
        strSQL = strSQL & ",tb2.J2504 as tb2_J2504"
        strSQL = strSQL & ",tb2.J2505 as tb2_J2505"
        strSQL = strSQL & ",tb2.J2506 as tb2_J2506"
        strSQL = strSQL & ",tb2.J2508 as tb2_J2508"
        strSQL = strSQL & ",tb2.J2509 as tb2_J2509"
        strSQL = strSQL & ",tb2.J3501 as tb2_J3501"
        strSQL = strSQL & ",tb2.J3502 as tb2_J3502"
        strSQL = strSQL & ",tb2.J3503 as tb2_J3503"
        strSQL = strSQL & ",tb2.J3504 as tb2_J3504"
        strSQL = strSQL & ",tb2.J3505 as tb2_J3505"
        strSQL = strSQL & ",tb2.J3508 as tb2_J3508"
        strSQL = strSQL & ",tb2.J3509 as tb2_J3509"
        strSQL = strSQL & ",tb2.J4501 as tb2_J4501"
        strSQL = strSQL & ",tb2.J4502 as tb2_J4502"
        strSQL = strSQL & ",tb2.J4503 as tb2_J4503"
        strSQL = strSQL & ",tb2.J4504 as tb2_J4504"
        strSQL = strSQL & ",tb2.J4505 as tb2_J4505"
        strSQL = strSQL & ",tb2.J4508 as tb2_J4508"
        strSQL = strSQL & ",tb2.J4509 as tb2_J4509"
        ' Both tables' UPDCHK values are read under separate aliases.
        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL = strSQL & ",tb2.UPDCHK as tb2_UPDCHK"
        strSQL = strSQL & " from JISY08F31A as tb1"
        ' A left join, so an F31A row without a matching F32A row still loads, with every tb2
        ' column null.
        strSQL = strSQL & " left join JISY08F32A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' NENDO is compared as quoted text, while TCD and HCD are put in unquoted as numeric text
        ' straight from the page fields.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
         "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
         "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
         "  and   tb1.HCD between 001 and 299"
        ' The statement ends with a semicolon before it is handed to ExecuteSql2.
        strSQL = strSQL & ";"

        ' The function returns the whole statement as one string; both Data_Set overloads use it
        ' unchanged.
        Sql_Select_Set = strSQL
    End Function
#End Region
End Class
