' Loads, checks and saves one record on a web page, keyed by year (gﾈﾝﾄﾞ), TCD (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
' and HCD (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), over the "kokuho" ODBC connection. Sql_Select_Set builds the join query
' that both Data_Set overloads run, and each returned row is handed to Gamen_Set. The two
' Data_Update overloads run Sql_Update_Set_01 and Sql_Update_Set_02 and treat zero affected rows
' as a conflict; they use a fresh time stamp in gupdchk, which is stored to Session("UpdChk") only
' on success. The overloads with no parameter open and close their own connection and show errors
' with JMsgBox. The overloads that take an OdbcDbIf leave the connection to the caller, log errors
' and rethrow them. Data_Check runs ClsCheck over 36 periods, marks each period's label pair "ERR"
' or "CHK", focuses the first marked field and opens an error print page.
Imports System.Data.Odbc
Imports TALBETRA.ClsCommon

Partial Public Class J07024F画
        Inherits System.Web.UI.Page

    ''' <summary>
    ''' guserid is used only in the error log entries written by the overloads that take a
    ''' connection.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ together form the record key. They are spliced into
    ''' the select text, bound as parameters in the stamp check, and copied into the ClsCheck
    ''' object.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Int32
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Int32
    ''' <summary>
    ''' gﾈﾝｹﾞﾂ is only handed to ClsCheck in Data_Check.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' gﾈﾝﾄﾞ is also the base date for the 36 periods checked in Data_Check, where period i is this
    ''' date plus i days.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' gdiv is only handed to ClsCheck in Data_Check.
    ''' </summary>
    Dim gdiv As Int32
    Dim gikbn1 As Int32

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' J1011MK is one of the 72 marker labels that Data_Check blanks and then sets to "ERR" or
    ''' "CHK". It forms the period-1 pair together with J1010MK.
    ''' </summary>
    Protected WithEvents J1011MK As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' データベースから情報を取得し、画面上の各コントロールにセットするメソッド
    ''' </summary>
    ''' <returns>処理の成否</returns>
    ''' <remarks>親キー情報を使用して１レコード分の情報を取得する</remarks>
    Private Function Data_Set() As Boolean

        ' dr starts as Nothing so that the catch can tell whether ExecuteSql2 returned a reader
        ' before the failure.
        Dim dr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim db As New OdbcDbIf
        Dim ret As Boolean = False
        ' conn records a successful Connect, and the catch calls Disconnect only when it is True.
        ' It is reset right after the normal Disconnect, so if dr.Dispose then fails, the
        ' connection is not disconnected a second time.
        Dim conn As Boolean = False

        '選択したレコードを表示するＳＱＬ文の設定
        sqlstr = Sql_Select_Set()

        Try
            '更新チェック用の出力するDB接続
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            conn = True

            'ＳＱＬの実行
            dr = db.ExecuteSql2(sqlstr, -1)

            ' Gamen_Set runs once per returned row, in read order. With no rows nothing on screen
            ' is touched and the method still returns True, for example when HCD is 300 and the
            ' between filter in Sql_Select_Set matches nothing.
            If dr.HasRows = True Then
                While dr.Read
                    '画面上の各コントロールに情報をセット
                    Gamen_Set(dr)
                End While
            End If

            db.Disconnect()
            conn = False
            ' The reader is disposed only after the connection has been closed.
            dr.Dispose()

            ret = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            If conn = True Then db.Disconnect()
            ' The error is shown to the user and not rethrown, so callers see only the False
            ' return.
            JMsgBox("Data_Set", ex.Message)
        End Try

        Return ret

    End Function
    ''' <summary>
    ''' Does the same read as Data_Set() on a connection the caller has already opened and will
    ''' close. Any failure is logged and rethrown, so this overload either returns True or throws.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim ret As Boolean = False
        ' sMethod holds this method's own name for the log entry.
        Dim sMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        '選択したレコードを表示するＳＱＬ文の設定
        sqlstr = Sql_Select_Set()

        Try
            'ＳＱＬの実行
            dr = db.ExecuteSql2(sqlstr, -1)

            If dr.HasRows = True Then
                While dr.Read
                    '画面上の各コントロールに情報をセット
                    Gamen_Set(dr)
                End While
            End If

            ' Only the reader is disposed here; the connection stays open for the caller.
            dr.Dispose()

            ret = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The log entry fills cm.ErrorLogMessageFormat with client address, browser name plus
            ' version, user id, page name, method, exception source and message, in that order.
            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim brow As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, brow, guserid, "J07024F画", sMethod, ex.Source, ex.Message))
            ' Because the exception is rethrown after logging, the return of False after the Try
            ' is never reached.
            Throw ex
        End Try

        Return ret

    End Function
    ''' <summary>
    ''' 更新内容をデータベースに登録する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Update() As Boolean

        Dim sqlstr As String = ""
        Dim db As New OdbcDbIf
        ' trans becomes True once Connect succeeds, and it guards both the rollback and the
        ' disconnect in the catch.
        Dim trans As Boolean = False
        Dim ret As Boolean = False

        '更新チェック
        Dim kstr As DateTime = DateTime.Now
        ' The stamp is a 19-character date-time followed by the millisecond count, which is
        ' zero-padded to 3 digits; cutting to 20 characters keeps only its first digit, so 7 ms
        ' ends in "0" and 700 ms in "7". The millisecond part always has three digits, so the
        ' string is never shorter than 20.
        gupdchk(0) = kstr.ToString("yyyy/MM/dd HH:mm:ss") & kstr.Millisecond.ToString("000")
        ' gupdchk(0) is overwritten before the Try, so it keeps the new stamp even when the update
        ' fails. In that case gupdchk(1), gupdchk(2) and the Session assignment are not reached.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        'レコードの更新用ＳＱＬ文の設定
        Try
            'DBとコネクションを結ぶ
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' trans is set before BeginTransaction, so if BeginTransaction itself fails, the catch
            ' still calls RollbackTransaction and Disconnect.
            trans = True

            'トランザクション開始
            db.BeginTransaction()

            'レコードの更新用ＳＱＬ文の設定
            sqlstr = Sql_Update_Set_01()
            '更新処理時の排他処理での件数チェック(件数が０なら更新終了して処理中止)
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                ' Zero rows from ExecuteSql5 is taken to mean another user changed the record. The
                ' throw sends control to the catch, which rolls back, so nothing from this save is
                ' kept.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'レコードの更新用ＳＱＬ文の設定
            sqlstr = Sql_Update_Set_02()
            '更新処理時の排他処理での件数チェック(件数が０なら更新終了して処理中止)
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                ' Both statements run in the same transaction, so a zero count here also undoes
                ' the first statement's changes.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '正常の場合、コミット
            db.CommitTransaction()

            'DBとのコネクションを切る
            db.Disconnect()

            '更新チェック用にセッション変数更新時間を格納
            gupdchk(1) = gupdchk(0)
            ' After success all three slots hold the same 20-character stamp. Session("UpdChk") is
            ' assigned only after the commit.
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            ret = True
        Catch ex As Exception
            If trans = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' The message is shown and False is returned; the exception is not rethrown.
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' 更新内容をデータベースに登録する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Update(db As OdbcDbIf) As Boolean

        ' This overload works inside whatever connection and transaction the caller holds. No
        ' Connect, Commit or Rollback happens here, so after a throw it is up to the caller to
        ' undo the changes.
        Dim sqlstr As String = ""
        Dim ret As Boolean = False
        Dim sMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        '更新チェック
        Dim kstr As DateTime = DateTime.Now
        gupdchk(0) = kstr.ToString("yyyy/MM/dd HH:mm:ss") & kstr.Millisecond.ToString("000")
        ' Both Data_Update overloads build the stamp the same way, so their stamps share the same
        ' 20-character form.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        'レコードの更新用ＳＱＬ文の設定
        Try
            'レコードの更新用ＳＱＬ文の設定
            sqlstr = Sql_Update_Set_01()
            '更新処理時の排他処理での件数チェック(件数が０なら更新終了して処理中止)
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F21E Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                ' The parameters bind in the order of the ? marks: year, TCD, HCD, then the new
                ' stamp. If no row matches, the save is rejected even though the update count
                ' above was nonzero.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'レコードの更新用ＳＱＬ文の設定
            sqlstr = Sql_Update_Set_02()
            '更新処理時の排他処理での件数チェック(件数が０なら更新終了して処理中止)
            If db.ExecuteSql5(sqlstr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新チェック用にセッション変数更新時間を格納
            gupdchk(1) = gupdchk(0)
            ' The session is updated only when both statements and the stamp check have passed.
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            ret = True
        Catch ex As Exception
            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim brow As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, brow, guserid, "J07024F画", sMethod, ex.Source, ex.Message))
            ' The exception is rethrown after logging, so the caller decides how to handle the
            ' open transaction.
            Throw ex
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' エラーチェック処理
    ''' </summary>
    ''' <returns>true:チェックＯＫ false:チェックＮＧ</returns>
    ''' <remarks></remarks>
    Private Function Data_Check() As Boolean

        ' ret becomes True whenever the checks run through without an exception, whether or not
        ' any period was marked. It does not mean the data is free of errors.
        Dim ret As Boolean = False

        'エラーチェックオブジェクト
        Dim hj As New ClsCheck
        ' Open is called before the Try, so an exception from it skips both JMsgBox and the
        ' Finally that closes hj.
        hj.Open()
        ' The checker receives copies of the page's key fields before any check runs.
        hj.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        hj.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        hj.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        hj.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        hj.gdiv = gdiv
        Try

            ' All 72 marker labels (two per period, 36 periods) are blanked first, so marks from
            ' an earlier check do not carry into this one.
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

            Dim dt As DateTime
            Dim yal As DateTime
            ' j keeps the first period that gets any mark; 0 means no period was marked.
            Dim j As Int32 = 0

            'ＨＪＥＲＲのＥＪ７２０１データを全削除
            hj.HJERR削()
            ' The clearing calls run first, then J07024FCHK(0), then HJERR作(1). Only after all of
            ' these does Exist query HJERR, so the marks reflect the rows present after this
            ' sequence.
            hj.HJERRW削()

            hj.J07024FCHK(0)
            '画面の月分チェック

            'エラーフラグは消さない ERRKBN = 1
            hj.HJERR作(1)

            dt = gﾈﾝﾄﾞ
            ' Period i maps to a label pair by group (i-1)\9+1 and digit (i-1) Mod 9+1. For
            ' example, i = 20 gives group 3 and digit 2, so the pair is J3020MK and J3021MK.
            For i As Int32 = 1 To 36 Step 1

                ' DateAdd with "d" adds i days to gﾈﾝﾄﾞ. The resulting Date is turned into text by
                ' concatenation before it is compared with TUKI.
                yal = DateAdd("d", i, dt)
                ' Exist is asked whether HJERR has a row with 正誤 = '×' for this period's TUKI
                ' value.
                If hj.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×'" & " And " & "TUKI =" & "'" & yal & "'") = True Then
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
                    ' Because this pass runs first, j ends as the lowest period with an error when
                    ' there is one. For example, errors at periods 7 and 12 give j = 7.
                    If j = 0 Then
                        j = i
                    End If
                End If

            Next

            ' This warning pass runs after the error pass and writes to the same labels, but a
            ' month with both a '×' and a '△' row is skipped so it stays marked "ERR".
            dt = gﾈﾝﾄﾞ
            For i As Int32 = 1 To 36 Step 1
                yal = DateAdd("d", i, dt)
                If hj.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '△'" & " And " & "TUKI =" & "'" & yal & "'") = True AndAlso hj.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×'" & " And " & "TUKI =" & "'" & yal & "'") = False Then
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
                    ' A warning sets j only if no error mark has set it. For example, an error at
                    ' 12 and a warning at 3 still leave j = 12.
                    If j = 0 Then
                        j = i
                    End If
                End If
            Next

            If j <> 0 Then
                ' The control id is "J0011" followed by j as two digits, so j = 5 focuses J001105.
                CType(Me.Page.FindControl("J0011" & j.ToString("00")), TextBox).Focus()
            End If

            pm.gikbn1 = 2
            ' pm is stored in the session with gikbn1 = 2 before the print window opens.
            Session("Param") = pm

            ' The print page opens on every run that reaches this point, even when no period was
            ' marked.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ret = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' hj is closed whether the checks succeed or throw.
            hj.Close()
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Builds the text of the join read used by both Data_Set overloads.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        ' The left join keeps the JISY08F21E row when no JISY08F22E row matches on year, TCD and
        ' HCD; the tb2_ columns are then null. Every column gets a tb1_ or tb2_ prefix so that the
        ' two UPDCHK columns can be told apart in the reader.
        Dim sqlstr As String = ""

        '共通部
        sqlstr = "select " & _
                 " tb1.DIV as tb1_DIV" & _
                 ",tb1.NENDO as tb1_NENDO" & _
                 ",tb1.TCD as tb1_TCD" & _
                 ",tb1.HCD as tb1_HCD" & _
                 ",tb1.J0011 as tb1_J0011" & _
                 ",tb1.J0012 as tb1_J0012" & _
                 ",tb1.J0014 as tb1_J0014" & _
                 ",tb1.J0015 as tb1_J0015" & _
                 ",tb1.J0016 as tb1_J0016" & _
                 ",tb1.J0001 as tb1_J0001" & _
                 ",tb1.J0010 as tb1_J0010" & _
                 ",tb1.J0013 as tb1_J0013" & _
                 ",tb1.J0017 as tb1_J0017" & _
                 ",tb1.J0018 as tb1_J0018" & _
                 ",tb1.J0019 as tb1_J0019" & _
                 ",tb2.J0151 as tb2_J0151" & _
                 ",tb2.J1501 as tb2_J1501" & _
                 ",tb2.J1502 as tb2_J1502" & _
                 ",tb2.J1503 as tb2_J1503" & _
                 ",tb2.J1504 as tb2_J1504" & _
                 ",tb2.J1505 as tb2_J1505" & _
                 ",tb2.J1506 as tb2_J1506" & _
                 ",tb2.J1508 as tb2_J1508" & _
                 ",tb2.J1509 as tb2_J1509" & _
                 ",tb2.J2501 as tb2_J2501" & _
                 ",tb2.J2502 as tb2_J2502" & _
                 ",tb2.J2503 as tb2_J2503" & _
                 ",tb2.J2504 as tb2_J2504" & _
                 ",tb2.J2505 as tb2_J2505" & _
                 ",tb2.J2506 as tb2_J2506" & _
                 ",tb2.J2508 as tb2_J2508" & _
                 ",tb2.J2509 as tb2_J2509" & _
                 ",tb2.J3501 as tb2_J3501" & _
                 ",tb2.J3502 as tb2_J3502" & _
                 ",tb2.J3503 as tb2_J3503" & _
                 ",tb2.J3504 as tb2_J3504" & _
                 ",tb2.J3505 as tb2_J3505" & _
                 ",tb2.J3508 as tb2_J3508" & _
                 ",tb2.J3509 as tb2_J3509" & _
                 ",tb2.J4501 as tb2_J4501" & _
                 ",tb2.J4502 as tb2_J4502" & _
                 ",tb2.J4503 as tb2_J4503" & _
                 ",tb2.J4504 as tb2_J4504" & _
                 ",tb2.J4505 as tb2_J4505" & _
                 ",tb2.J4508 as tb2_J4508" & _
                 ",tb2.J4509 as tb2_J4509" & _
                 ",tb1.UPDCHK as tb1_UPDCHK" & _
                 ",tb2.UPDCHK as tb2_UPDCHK" & _
                 " from JISY08F21E as tb1" & _
                 " left join JISY08F22E as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD" & _
                 "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                 "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                 "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                 "  and   tb1.HCD between 001 and 299"

        ' The year is spliced in quotes in its Date text form, and TCD and HCD as plain integers:
        ' TCD 13 with HCD 5 gives "tb1.TCD = 13 and tb1.HCD = 5". The literal 001 is the number 1,
        ' so an HCD outside 1 to 299 returns no row.
        sqlstr = sqlstr & ";"

        ' The finished text, ending in a semicolon, goes straight to ExecuteSql2 in both Data_Set
        ' overloads.
        Return sqlstr

    End Function


End Class
