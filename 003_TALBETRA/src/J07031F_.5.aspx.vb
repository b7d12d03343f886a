' Reads, saves and error-checks one record held in JISY08F31 joined to JISY08F32, keyed by gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Data_Set runs the query from Sql_Select_Set and hands each row
' to Gamen_Set. Data_Update runs Sql_Update_Set_01 and then _02, and treats a zero result as a
' change by another user. Each has two overloads: one opens and closes its own connection and
' shows errors with JMsgBox, the other works on a caller's OdbcDbIf, logs through cm.LogWrite and
' rethrows. Data_Check rebuilds the error tables through ClsCheck, marks 36 entries as ERR or CHK,
' focuses the first marked entry and opens the error print page.
Option Explicit On
Option Strict On

Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports TALBETRA.ClsCommon.Param_Struct

Partial Public Class J07031F画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Opens its own connection, reads the rows from Sql_Select_Set and passes each one to
    ''' Gamen_Set. Returns True once the loop ends, also when no row matches. On any failure the
    ''' message goes to JMsgBox and False is returned, so callers must test the result because
    ''' nothing is thrown.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db_real As OdbcDbIf = New OdbcDbIf
        Data_Set = False

        strSQL = Sql_Select_Set()

        Try

            '実データーベース接続実行
            db_real.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            '読み込み処理
            dr = db_real.ExecuteSql2(strSQL, -1)

            ' The query filters tb1 only on NENDO, TCD and HCD, not on DIV, and has no ORDER BY.
            ' Gamen_Set therefore sees every matching DIV row, in whatever order the reader yields
            ' them.
            If (dr.HasRows = True) Then
                While dr.Read

                    Call Gamen_Set(dr)

                End While
            End If

            Data_Set = True
        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before Disconnect, and both run on success and on failure.
            If Not dr Is Nothing Then dr.Dispose()
            ''切断処理
            db_real.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' Does the same read as the other overload but on a connection the caller has opened and will
    ''' close; nothing here connects or disconnects. Errors are logged with the client address,
    ''' browser, user and method name and then rethrown, so the result is True or an exception,
    ''' never False.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False

        ' The method name for the log line is read before the Try so the catch can use it.
        Dim mn As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()

        Try

            '読み込み処理
            dr = db.ExecuteSql2(strSQL, -1)

            If (dr.HasRows = True) Then
                While dr.Read

                    Call Gamen_Set(dr)

                End While
            End If

            ' Disposed here on the success path because this overload has no Finally; the catch
            ' disposes it on the failure path.
            dr.Dispose()

            Data_Set = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()

            ' The log entry is built from the current request, so this overload needs a live HTTP
            ' context. The seven arguments fill cm.ErrorLogMessageFormat in this order.
            Dim strIpaddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIpaddress, strBrowser, guserid, "J07031F画", mn, ex.Source, ex.Message))
            ' Rethrown after logging so the failure reaches the caller that owns the connection.
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Saves the screen on its own connection inside one transaction. Both update statements must
    ''' each return a nonzero count, or everything rolls back. Returns True only after commit; any
    ''' failure, including the other-user check, is shown with JMsgBox and False is returned.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim db_real As OdbcDbIf = New OdbcDbIf
        ' Set only after Connect returns, so a failed connect skips the rollback and disconnect in
        ' the catch.
        Dim wfConnect As Boolean = False
        Data_Update = False

        Dim dt As Date = DateTime.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the millisecond count
        ' padded to 3 digits, then cut to 20 characters, so only the first digit of that count is
        ' kept. At 12:34:56 with 789 ms the stamp ends "12:34:567". A count of 45 ms and one of
        ' 450 ms give "0" and "4". The count always has at least one digit, so the string is never
        ' shorter than 20 and Substring cannot throw.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")   'ミリ秒を追加(重複対策)
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            '実データーベース接続実行
            db_real.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            wfConnect = True

            ' Both statements share this transaction, so if the second fails the first is undone
            ' as well.
            db_real.BeginTransaction()

            strSQL = Sql_Update_Set_01()
            ' A zero from ExecuteSql5 is reported as another user having processed the data
            ' ("another user processed it; return to the menu"). The throw leads to the rollback
            ' below.
            If db_real.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            End If

            ' Runs only after the first statement returned a nonzero count, and applies the same
            ' zero check.
            strSQL = Sql_Update_Set_02()
            If db_real.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            End If

            ' Commit comes before Disconnect, and the stamp slots are refreshed only after the
            ' commit returns.
            db_real.CommitTransaction()

            ''切断処理
            db_real.Disconnect()

            ' Only after commit do slots 1 and 2 take the new stamp and the array go back into
            ' Session("UpdChk"). Slot 0 was already overwritten before the Try, so after a failure
            ' it holds the unsaved new stamp while slots 1 and 2 keep their old values.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            If wfConnect = True Then
                db_real.RollbackTransaction()
                db_real.Disconnect()
            End If

            Call JMsgBox("Data_Updatet", ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Runs the same two updates as the other overload but on the caller's connection. No
    ''' transaction is begun, committed or rolled back here, so the caller must roll back when this
    ''' throws. Between the two statements it reads back the DIV 1 row of JISY08F31 for the key to
    ''' confirm it carries this save's stamp. Returns True or throws after logging, never False.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Data_Update = False
        Dim mn As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim dt As Date = DateTime.Now
        ' Builds the same 20-character stamp as the other overload. It is set before the Try, so
        ' it changes even when the save fails.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")   'ミリ秒を追加(重複対策)
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try


            strSQL = Sql_Update_Set_01()
            ' As in the other overload, a zero count is reported as another user having processed
            ' the data.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F31 Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Reached only when the read-back found the DIV 1 row with this stamp. Its four ?
            ' markers take NENDO, TCD, HCD and the stamp, in that order.
            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            End If

            ' Slots 1 and 2 and the session entry change only when all three steps succeed.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception

            Dim strIpaddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIpaddress, strBrowser, guserid, "J07031F画", mn, ex.Source, ex.Message))
            ' Rethrown after logging. The caller owns the transaction and has to roll it back.
            Throw ex

        End Try

    End Function


    ''' <summary>
    ''' Runs the error check for the current key and shows the result. The 72 marker boxes are
    ''' cleared first. Each of the 36 entries then gets ERR on both of its boxes if the error table
    ''' has a '×' row for its day, or CHK if it has only '△' rows. Focus moves to the first ERR
    ''' entry, or to the first CHK entry if there is no ERR, and the error print page opens even
    ''' when nothing was marked. Errors inside the Try are shown with JMsgBox and give False.
    ''' </summary>
    Private Function Data_Check() As Boolean

        Data_Check = False
        Dim clsCHK As ClsCheck = New ClsCheck

        ' Open runs before the Try, so a failure there is not caught here and the Close in Finally
        ' is not reached.
        clsCHK.Open()
        ' These five values are copied onto the checker before any of its check calls run.
        clsCHK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clsCHK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clsCHK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clsCHK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        clsCHK.gdiv = gdiv

        Try


            '画面クリア
            J1010MK.Text = ""
            ' Clearing every box first makes marks from an earlier run disappear when an entry no
            ' longer has errors. Each entry owns one box ending 0MK and one ending 1MK.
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



            Dim naibu_date As DateTime
            Dim wari_date As DateTime
            ' Holds the entry number, 1 to 36, that receives the focus. Zero means no entry was
            ' marked, and the focus move is skipped.
            Dim seikai_err_Index As Integer = 0

            '一時テーブル削除
            clsCHK.HJERR削()
            ' The deletes run before J07031FCHK and HJERR作, and the Exist queries below come after
            ' all four, so the marks reflect this run's check.
            clsCHK.HJERRW削()
            clsCHK.J07031FCHK(0)
            clsCHK.HJERR作(1)

            'エラーチェック & エラー一覧ファイル作成


            '正誤エラーのチェック
            naibu_date = gﾈﾝﾄﾞ
            For cnt As Integer = 1 To 36

                ' DateAdd adds whole days: cnt 1 is the day after gﾈﾝﾄﾞ and cnt 36 is 36 days
                ' after it. The Date is concatenated into the filter in VB's default string form,
                ' so the TUKI match depends on how the database compares TUKI with that text.
                wari_date = DateAdd("d", cnt, naibu_date)

                If clsCHK.Exist(1, _
                    "EJ73F01", "HJERR", "ERRCD", _
                    "正誤 = '×'" _
                    & " And TUKI ='" & wari_date & "'") Then

                    ' Entry cnt maps to group (cnt - 1) \ 9 + 1 and position (cnt - 1) Mod 9 + 1.
                    ' For example, cnt 14 gives group 2, position 5, so J2050MK and J2051MK; cnt
                    ' 28 gives group 4, position 1, so J4010MK and J4011MK.
                    Select Case cnt
                        Case 1
                            J1010MK.Text = "ERR"
                            J1011MK.Text = "ERR"
                            Exit Select
                        Case 2
                            J1020MK.Text = "ERR"
                            J1021MK.Text = "ERR"
                            Exit Select
                        Case 3
                            J1030MK.Text = "ERR"
                            J1031MK.Text = "ERR"
                            Exit Select
                        Case 4
                            J1040MK.Text = "ERR"
                            J1041MK.Text = "ERR"
                            Exit Select
                        Case 5
                            J1050MK.Text = "ERR"
                            J1051MK.Text = "ERR"
                            Exit Select
                        Case 6
                            J1060MK.Text = "ERR"
                            J1061MK.Text = "ERR"
                            Exit Select
                        Case 7
                            J1070MK.Text = "ERR"
                            J1071MK.Text = "ERR"
                            Exit Select
                        Case 8
                            J1080MK.Text = "ERR"
                            J1081MK.Text = "ERR"
                            Exit Select
                        Case 9
                            J1090MK.Text = "ERR"
                            J1091MK.Text = "ERR"
                            Exit Select
                        Case 10
                            J2010MK.Text = "ERR"
                            J2011MK.Text = "ERR"
                            Exit Select
                        Case 11
                            J2020MK.Text = "ERR"
                            J2021MK.Text = "ERR"
                            Exit Select
                        Case 12
                            J2030MK.Text = "ERR"
                            J2031MK.Text = "ERR"
                            Exit Select
                        Case 13
                            J2040MK.Text = "ERR"
                            J2041MK.Text = "ERR"
                            Exit Select
                        Case 14
                            J2050MK.Text = "ERR"
                            J2051MK.Text = "ERR"
                            Exit Select
                        Case 15
                            J2060MK.Text = "ERR"
                            J2061MK.Text = "ERR"
                            Exit Select
                        Case 16
                            J2070MK.Text = "ERR"
                            J2071MK.Text = "ERR"
                            Exit Select
                        Case 17
                            J2080MK.Text = "ERR"
                            J2081MK.Text = "ERR"
                            Exit Select
                        Case 18
                            J2090MK.Text = "ERR"
                            J2091MK.Text = "ERR"
                            Exit Select
                        Case 19
                            J3010MK.Text = "ERR"
                            J3011MK.Text = "ERR"
                            Exit Select
                        Case 20
                            J3020MK.Text = "ERR"
                            J3021MK.Text = "ERR"
                            Exit Select
                        Case 21
                            J3030MK.Text = "ERR"
                            J3031MK.Text = "ERR"
                            Exit Select
                        Case 22
                            J3040MK.Text = "ERR"
                            J3041MK.Text = "ERR"
                            Exit Select
                        Case 23
                            J3050MK.Text = "ERR"
                            J3051MK.Text = "ERR"
                            Exit Select
                        Case 24
                            J3060MK.Text = "ERR"
                            J3061MK.Text = "ERR"
                            Exit Select
                        Case 25
                            J3070MK.Text = "ERR"
                            J3071MK.Text = "ERR"
                            Exit Select
                        Case 26
                            J3080MK.Text = "ERR"
                            J3081MK.Text = "ERR"
                            Exit Select
                        Case 27
                            J3090MK.Text = "ERR"
                            J3091MK.Text = "ERR"
                            Exit Select
                        Case 28
                            J4010MK.Text = "ERR"
                            J4011MK.Text = "ERR"
                            Exit Select
                        Case 29
                            J4020MK.Text = "ERR"
                            J4021MK.Text = "ERR"
                            Exit Select
                        Case 30
                            J4030MK.Text = "ERR"
                            J4031MK.Text = "ERR"
                            Exit Select
                        Case 31
                            J4040MK.Text = "ERR"
                            J4041MK.Text = "ERR"
                            Exit Select
                        Case 32
                            J4050MK.Text = "ERR"
                            J4051MK.Text = "ERR"
                            Exit Select
                        Case 33
                            J4060MK.Text = "ERR"
                            J4061MK.Text = "ERR"
                            Exit Select
                        Case 34
                            J4070MK.Text = "ERR"
                            J4071MK.Text = "ERR"
                            Exit Select
                        Case 35
                            J4080MK.Text = "ERR"
                            J4081MK.Text = "ERR"
                            Exit Select
                        Case 36
                            J4090MK.Text = "ERR"
                            J4091MK.Text = "ERR"
                            Exit Select
                    End Select

                    ' Only the first '×' entry is kept. Because this pass runs first, an ERR entry
                    ' takes the focus over any CHK entry, even one with a lower number: CHK at 3
                    ' and ERR at 10 give 10.
                    If seikai_err_Index = 0 Then
                        seikai_err_Index = cnt
                    End If
                End If
            Next

            '整合性エラーのチェック
            naibu_date = gﾈﾝﾄﾞ
            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            For cnt As Integer = 1 To 36

                ' Computes the same day for each cnt as the first pass, so both passes test the
                ' same 36 days.
                wari_date = DateAdd("d", cnt, naibu_date)

                If clsCHK.Exist(1, _
                    "EJ73F01", "HJERR", "ERRCD", _
                    "正誤 = '△'" _
                    & " And TUKI ='" & wari_date & "'") AndAlso Not clsCHK.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & wari_date & "'") Then

                    ' Uses the same cnt-to-box mapping as the first pass but writes CHK instead of
                    ' ERR.
                    Select Case cnt
                        Case 1
                            J1010MK.Text = "CHK"
                            J1011MK.Text = "CHK"
                            Exit Select
                        Case 2
                            J1020MK.Text = "CHK"
                            J1021MK.Text = "CHK"
                            Exit Select
                        Case 3
                            J1030MK.Text = "CHK"
                            J1031MK.Text = "CHK"
                            Exit Select
                        Case 4
                            J1040MK.Text = "CHK"
                            J1041MK.Text = "CHK"
                            Exit Select
                        Case 5
                            J1050MK.Text = "CHK"
                            J1051MK.Text = "CHK"
                            Exit Select
                        Case 6
                            J1060MK.Text = "CHK"
                            J1061MK.Text = "CHK"
                            Exit Select
                        Case 7
                            J1070MK.Text = "CHK"
                            J1071MK.Text = "CHK"
                            Exit Select
                        Case 8
                            J1080MK.Text = "CHK"
                            J1081MK.Text = "CHK"
                            Exit Select
                        Case 9
                            J1090MK.Text = "CHK"
                            J1091MK.Text = "CHK"
                            Exit Select
                        Case 10
                            J2010MK.Text = "CHK"
                            J2011MK.Text = "CHK"
                            Exit Select
                        Case 11
                            J2020MK.Text = "CHK"
                            J2021MK.Text = "CHK"
                            Exit Select
                        Case 12
                            J2030MK.Text = "CHK"
                            J2031MK.Text = "CHK"
                            Exit Select
                        Case 13
                            J2040MK.Text = "CHK"
                            J2041MK.Text = "CHK"
                            Exit Select
                        Case 14
                            J2050MK.Text = "CHK"
                            J2051MK.Text = "CHK"
                            Exit Select
                        Case 15
                            J2060MK.Text = "CHK"
                            J2061MK.Text = "CHK"
                            Exit Select
                        Case 16
                            J2070MK.Text = "CHK"
                            J2071MK.Text = "CHK"
                            Exit Select
                        Case 17
                            J2080MK.Text = "CHK"
                            J2081MK.Text = "CHK"
                            Exit Select
                        Case 18
                            J2090MK.Text = "CHK"
                            J2091MK.Text = "CHK"
                            Exit Select
                        Case 19
                            J3010MK.Text = "CHK"
                            J3011MK.Text = "CHK"
                            Exit Select
                        Case 20
                            J3020MK.Text = "CHK"
                            J3021MK.Text = "CHK"
                            Exit Select
                        Case 21
                            J3030MK.Text = "CHK"
                            J3031MK.Text = "CHK"
                            Exit Select
                        Case 22
                            J3040MK.Text = "CHK"
                            J3041MK.Text = "CHK"
                            Exit Select
                        Case 23
                            J3050MK.Text = "CHK"
                            J3051MK.Text = "CHK"
                            Exit Select
                        Case 24
                            J3060MK.Text = "CHK"
                            J3061MK.Text = "CHK"
                            Exit Select
                        Case 25
                            J3070MK.Text = "CHK"
                            J3071MK.Text = "CHK"
                            Exit Select
                        Case 26
                            J3080MK.Text = "CHK"
                            J3081MK.Text = "CHK"
                            Exit Select
                        Case 27
                            J3090MK.Text = "CHK"
                            J3091MK.Text = "CHK"
                            Exit Select
                        Case 28
                            J4010MK.Text = "CHK"
                            J4011MK.Text = "CHK"
                            Exit Select
                        Case 29
                            J4020MK.Text = "CHK"
                            J4021MK.Text = "CHK"
                            Exit Select
                        Case 30
                            J4030MK.Text = "CHK"
                            J4031MK.Text = "CHK"
                            Exit Select
                        Case 31
                            J4040MK.Text = "CHK"
                            J4041MK.Text = "CHK"
                            Exit Select
                        Case 32
                            J4050MK.Text = "CHK"
                            J4051MK.Text = "CHK"
                            Exit Select
                        Case 33
                            J4060MK.Text = "CHK"
                            J4061MK.Text = "CHK"
                            Exit Select
                        Case 34
                            J4070MK.Text = "CHK"
                            J4071MK.Text = "CHK"
                            Exit Select
                        Case 35
                            J4080MK.Text = "CHK"
                            J4081MK.Text = "CHK"
                            Exit Select
                        Case 36
                            J4090MK.Text = "CHK"
                            J4091MK.Text = "CHK"
                            Exit Select
                    End Select

                    ' Reached with zero only when the first pass found no ERR, so it records the
                    ' lowest CHK entry.
                    If seikai_err_Index = 0 Then
                        seikai_err_Index = cnt
                    End If
                End If
            Next

            '該当月の初めのエラー画面に移動
            If seikai_err_Index <> 0 Then
                ' The focus target is named J0011 plus the two-digit entry number: entry 5 gives
                ' J001105 and entry 14 gives J001114.
                CType(Me.Page.FindControl("J0011" & seikai_err_Index.ToString("00")) _
                        , TextBox).Focus()
            End If

            ' gikbn1 is set to 2 and pm is stored in Session("Param") before the print window
            ' opens. Both steps run whether or not any entry was marked.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True

        Catch ex As Exception
            Call JMsgBox("Data_Check", ex.Message)

        Finally
            ' Once Open has succeeded, Close runs on both success and failure.
            clsCHK.Close()

        End Try

    End Function


    ''' <summary>
    ''' Builds the read query for Data_Set from columns of JISY08F31 (tb1) and JISY08F32 (tb2). Each
    ''' column is aliased with its table prefix, such as tb2_J1501, so same-named columns like
    ''' UPDCHK stay separate.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSelect As String = ""

        strSelect = "select "

        strSelect += " tb1.DIV as tb1_DIV"
        strSelect += ",tb1.NENDO as tb1_NENDO"
        strSelect += ",tb1.TCD as tb1_TCD"
        strSelect += ",tb1.HCD as tb1_HCD"
        strSelect += ",tb1.J0011 as tb1_J0011"
        strSelect += ",tb1.J0012 as tb1_J0012"
        strSelect += ",tb1.J0014 as tb1_J0014"
        strSelect += ",tb1.J0015 as tb1_J0015"
        strSelect += ",tb1.J0016 as tb1_J0016"
        strSelect += ",tb1.J0001 as tb1_J0001"
        strSelect += ",tb1.J0010 as tb1_J0010"
        strSelect += ",tb1.J0013 as tb1_J0013"
        strSelect += ",tb1.J0017 as tb1_J0017"
        strSelect += ",tb1.J0018 as tb1_J0018"
        strSelect += ",tb1.J0019 as tb1_J0019"
        strSelect += ",tb2.J0151 as tb2_J0151"
        strSelect += ",tb2.J1501 as tb2_J1501"
        strSelect += ",tb2.J1502 as tb2_J1502"
        strSelect += ",tb2.J1503 as tb2_J1503"
        strSelect += ",tb2.J1504 as tb2_J1504"
        strSelect += ",tb2.J1505 as tb2_J1505"
        strSelect += ",tb2.J1506 as tb2_J1506"
        strSelect += ",tb2.J1508 as tb2_J1508"
        strSelect += ",tb2.J1509 as tb2_J1509"
        strSelect += ",tb2.J2501 as tb2_J2501"
        strSelect += ",tb2.J2502 as tb2_J2502"
        strSelect += ",tb2.J2503 as tb2_J2503"
        strSelect += ",tb2.J2504 as tb2_J2504"
        strSelect += ",tb2.J2505 as tb2_J2505"
        strSelect += ",tb2.J2506 as tb2_J2506"
        strSelect += ",tb2.J2508 as tb2_J2508"
        strSelect += ",tb2.J2509 as tb2_J2509"
        strSelect += ",tb2.J3501 as tb2_J3501"
        strSelect += ",tb2.J3502 as tb2_J3502"
        strSelect += ",tb2.J3503 as tb2_J3503"
        strSelect += ",tb2.J3504 as tb2_J3504"
        strSelect += ",tb2.J3505 as tb2_J3505"
        strSelect += ",tb2.J3508 as tb2_J3508"
        strSelect += ",tb2.J3509 as tb2_J3509"
        strSelect += ",tb2.J4501 as tb2_J4501"
        strSelect += ",tb2.J4502 as tb2_J4502"
        strSelect += ",tb2.J4503 as tb2_J4503"
        strSelect += ",tb2.J4504 as tb2_J4504"
        strSelect += ",tb2.J4505 as tb2_J4505"
        strSelect += ",tb2.J4508 as tb2_J4508"
        strSelect += ",tb2.J4509 as tb2_J4509"
        ' Both tables' UPDCHK values come back with the data, each under its own alias.
        strSelect += ",tb1.UPDCHK as tb1_UPDCHK"
        strSelect += ",tb2.UPDCHK as tb2_UPDCHK"

        strSelect += " from JISY08F31 as tb1"
        ' The left join keeps the tb1 row when JISY08F32 has no row with the same NENDO, TCD and
        ' HCD; the tb2 columns are then null.
        strSelect += " left join JISY08F32 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The values are concatenated into the text. NENDO is quoted, while TCD and HCD go in
        ' unquoted in their ToString form. The range keeps HCD between 1 and 887, since the
        ' unquoted 001 is the number 1. A key outside that range returns no rows, and Data_Set
        ' then returns True without calling Gamen_Set.
        strSelect += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" _
            & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
            & "  and   tb1.HCD between 001 and 887"

        strSelect += ";"

        Sql_Select_Set = strSelect

    End Function

End Class
