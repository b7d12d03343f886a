' Loads, saves and checks one set of records keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Both
' Data_Set overloads run the join built by Sql_Select_Set and pass each row to Gamen_Set. Both
' Data_Update overloads run Sql_Update_Set_01 then Sql_Update_Set_02, treat a zero count as
' another user's change, and store a fresh stamp in gupdchk and Session("UpdChk"). The
' parameterless overloads open and close their own connection and report errors through JMsgBox,
' while those taking an OdbcDbIf reuse the caller's connection, log and rethrow. Data_Check runs
' the checker, marks 36 label pairs ERR or CHK and opens the error print page.
Imports System.Data.Odbc

Partial Public Class J07022F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Written into every error log line by the overloads that take an OdbcDbIf, next to the client
    ''' address and browser.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' Used as the TCD key, both in the select text and in the stamp check of Data_Update(db), and
    ''' copied onto the checker in Data_Check.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Used as the HCD key in the same places as the TCD value. Sql_Select_Set returns rows only
    ''' when it lies between 1 and 887.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Serves as the NENDO key of the queries, and as the base date from which Data_Check offsets
    ''' its 36 entries by 1 to 36 days.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Copied onto the checker in Data_Check, together with the key fields and gﾈﾝｹﾞﾂ.
    ''' </summary>
    Private gdiv As Integer
    Private gikbn1 As Integer

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' This is the second label of the first pair that Data_Check clears and then marks with ERR or
    ''' CHK for entry 1.
    ''' </summary>
    Protected WithEvents J1011MK As Global.System.Web.UI.WebControls.Label

#Region " Special"

#Region "  Data_Set (データセット)"
    ''' <summary>
    ''' データセット
    ''' </summary>
    ''' <returns></returns>
    Private Function Data_Set() As Boolean
        ' Opens its own connection, reads every row of the Sql_Select_Set query into the page
        ' through Gamen_Set, and returns True unless an exception was caught. An empty result
        ' still returns True, with nothing passed to Gamen_Set.
        Dim dr As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db As New OdbcDbIf
        Dim flg As Boolean = False
        ' Set only after Connect succeeds, so Finally does not call Disconnect on a connection
        ' that never opened.
        Dim bc As Boolean = False

        sql = Sql_Select_Set()
        Try
            db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            bc = True
            dr = db.ExecuteSql2(sql, -1)
            ' When several rows match, Gamen_Set runs once per row in reader order, so values set
            ' by a later row replace those set by an earlier one.
            If dr.HasRows Then
                While dr.Read
                    Gamen_Set(dr)
                End While
            End If
            flg = True
        Catch ex As Exception
            ' The error is shown to the user rather than rethrown, so the caller only sees False.
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' Disposing the reader before disconnecting releases it while its connection is still
            ' open, on both the success path and the error path.
            If dr IsNot Nothing Then dr.Dispose()
            If bc = True Then db.Disconnect()
        End Try
        Return flg
    End Function
#End Region

#Region " Data_Set (データセット 途中計算での使用)"
    ''' <summary>
    ''' データセット 途中計算での使用
    ''' </summary>
    ''' <returns></returns>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Does the same read as the parameterless overload but on a connection the caller owns, so
        ' it neither connects nor disconnects. Failures are logged and rethrown, which lets the
        ' caller end its own transaction.
        Dim dr As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim flg As Boolean = False
        ' Holds the name of this method and not the class, and goes into the log line as the
        ' method field.
        Dim ClassName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        sql = Sql_Select_Set()
        Try
            dr = db.ExecuteSql2(sql, -1)
            If dr.HasRows Then
                While dr.Read
                    Gamen_Set(dr)
                End While
            End If
            ' The reader is closed before returning so the shared connection can run further
            ' statements.
            dr.Dispose()
            flg = True
        Catch ex As Exception
            ' The reader is disposed here as well because the rethrow below skips the normal
            ' dispose.
            If dr IsNot Nothing Then dr.Dispose()
            Dim ClientIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim ClientBrw As String = Request.Browser.Browser & Request.Browser.Version
            ' The log line joins the client address, the browser name with its version, the user
            ' id, the page name, the method name and the exception source and message through
            ' cm.ErrorLogMessageFormat.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ClientIP, ClientBrw, guserid, "J07022F画", ClassName, ex.Source, ex.Message))
            ' The bare Throw keeps the original exception, so the caller receives it unchanged
            ' after it has been logged.
            Throw
        End Try
        Return flg
    End Function
#End Region

#Region " Data_Update (更新処理)"
    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <returns></returns>
    Private Function Data_Update() As Boolean
        ' Saves the page in one transaction on its own connection. Both update statements must
        ' each report a nonzero count, or everything rolls back and the user sees the message. On
        ' success the new stamp is written to all three gupdchk slots and to the session.
        Dim sql As String = ""
        Dim db As New OdbcDbIf
        Dim bc As Boolean = False
        Dim flg As Boolean = False
        '更新チェック用
        Dim dt As Date = DateTime.Now()
        ' The stamp is taken once, before any statement runs. The same value is later copied to
        ' gupdchk(1) and gupdchk(2) and saved in the session.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' The stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text plus the millisecond, cut to 20
        ' characters, so only the first digit of the millisecond is kept. Milliseconds are
        ' zero-padded to 3 digits: 457 ms keeps 4, 57 ms keeps 0 and 7 ms keeps 0.
        gupdchk(0) = gupdchk(0).Substring(0, 20)    '2009/10/27 追加

        Try

            db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            ' bc tells the catch block whether there is a connection to roll back and close. A
            ' failure inside Connect leaves it False.
            bc = True

            'ﾄﾗﾝｻﾞｸｼｮﾝ開始
            db.BeginTransaction()

            ' A zero count from ExecuteSql5 is taken to mean another user already changed the
            ' rows, and the exception routes control to the rollback in the catch block.
            sql = Sql_Update_Set_01()
            '実行
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' Runs only when the first statement changed rows. Its own zero count also undoes the
            ' first statement through the same rollback.
            sql = Sql_Update_Set_02()
            '実行
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'ｺﾐｯﾄ
            db.CommitTransaction()

            '接続解除
            db.Disconnect()
            ' The stamp is copied into the other slots only after the commit, so a failed save
            ' leaves gupdchk(1) and gupdchk(2) as they were, although gupdchk(0) already holds the
            ' new stamp.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            'Sessionに処理日付を保存する-----------------------------------------
            Session("UpdChk") = gupdchk
            '---------------------------------------------------------------------
            flg = True
        Catch ex As Exception
            'ﾛｰﾙﾊﾞｯｸ
            If bc = True Then
                ' Undoes both statements when either reported zero rows or threw an error, then
                ' closes the connection.
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' As in Data_Set, the error goes to the user and the method returns False instead of
            ' rethrowing.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return flg
    End Function
#End Region

#Region " Data_Update (更新処理)"
    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <returns></returns>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Runs the same two updates on a connection and transaction that belong to the caller.
        ' This method neither begins, commits nor rolls back. It also checks that the DIV 1 row
        ' now carries the new stamp, and any failure is logged and rethrown.
        Dim sql As String = ""
        Dim flg As Boolean = False
        Dim ClassName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        '更新チェック用
        Dim dt As Date = DateTime.Now()
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' The stamp is built the same way as in the other overload: 20 characters, with only the
        ' first digit of the millisecond padded to 3 digits.
        gupdchk(0) = gupdchk(0).Substring(0, 20)    '2009/10/27 追加
        Try
            ' A zero count here stops the save before either the stamp query or the second
            ' statement runs.
            sql = Sql_Update_Set_01()
            '実行
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F21C Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                ' No DIV 1 row with the new stamp means the first statement did not write this
                ' save's stamp to the row for these keys, so the save is treated as a conflict.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The second statement runs only after both the count check and the stamp check have
            ' passed.
            sql = Sql_Update_Set_02()
            '実行
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The session receives the stamp here, before the caller has committed the
            ' transaction.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            'Sessionに処理日付を保存する-----------------------------------------
            Session("UpdChk") = gupdchk
            '---------------------------------------------------------------------
            flg = True
        Catch ex As Exception
            Dim ClientIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim ClientBrw As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ClientIP, ClientBrw, guserid, "J07022F画", ClassName, ex.Source, ex.Message))
            ' Rethrowing lets the caller roll back its transaction. Unlike the parameterless
            ' overload, nothing is shown to the user from here.
            Throw
        End Try
        Return flg
    End Function
#End Region


#Region "  Data_Check (データチェック)(★)"
    ''' <summary>
    ''' データチェック
    ''' </summary>
    ''' <returns></returns>
    Private Function Data_Check() As Boolean
        ' Rebuilds the error list through the checker, then marks each of the 36 entries. Entries
        ' with a '×' row show ERR, and entries with only a '△' row show CHK. Focus moves to the
        ' lowest marked entry, or to the lowest warning when no entry is in error. Finally the
        ' error print page opens.
        Dim flg As Boolean = False
        Dim chk As New ClsCheck
        ' The checker is opened before use, and the Finally block closes it whatever happens.
        chk.Open()

        'Viewステート用
        chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ '2009/08/07
        chk.gdiv = gdiv

        Try
            'エラー削除＆作成
            Dim i As Integer
            Dim ii As Integer '2009/08/07

            ' All 72 labels are cleared first, so marks from an earlier check do not remain on
            ' entries that are now correct.
            J1010MK.Text = "" : J1020MK.Text = "" : J1030MK.Text = "" : J1040MK.Text = "" : J1050MK.Text = ""
            J1060MK.Text = "" : J1070MK.Text = "" : J1080MK.Text = "" : J1090MK.Text = ""
            J1011MK.Text = "" : J1021MK.Text = "" : J1031MK.Text = "" : J1041MK.Text = "" : J1051MK.Text = ""
            J1061MK.Text = "" : J1071MK.Text = "" : J1081MK.Text = "" : J1091MK.Text = ""

            J2010MK.Text = "" : J2020MK.Text = "" : J2030MK.Text = "" : J2040MK.Text = "" : J2050MK.Text = ""
            J2060MK.Text = "" : J2070MK.Text = "" : J2080MK.Text = "" : J2090MK.Text = ""
            J2011MK.Text = "" : J2021MK.Text = "" : J2031MK.Text = "" : J2041MK.Text = "" : J2051MK.Text = ""
            J2061MK.Text = "" : J2071MK.Text = "" : J2081MK.Text = "" : J2091MK.Text = ""

            J3010MK.Text = "" : J3020MK.Text = "" : J3030MK.Text = "" : J3040MK.Text = "" : J3050MK.Text = ""
            J3060MK.Text = "" : J3070MK.Text = "" : J3080MK.Text = "" : J3090MK.Text = ""
            J3011MK.Text = "" : J3021MK.Text = "" : J3031MK.Text = "" : J3041MK.Text = "" : J3051MK.Text = ""
            J3061MK.Text = "" : J3071MK.Text = "" : J3081MK.Text = "" : J3091MK.Text = ""

            J4010MK.Text = "" : J4020MK.Text = "" : J4030MK.Text = "" : J4040MK.Text = "" : J4050MK.Text = ""
            J4060MK.Text = "" : J4070MK.Text = "" : J4080MK.Text = "" : J4090MK.Text = ""
            J4011MK.Text = "" : J4021MK.Text = "" : J4031MK.Text = "" : J4041MK.Text = "" : J4051MK.Text = ""
            J4061MK.Text = "" : J4071MK.Text = "" : J4081MK.Text = "" : J4091MK.Text = ""

            '---------------------------------------------------------------------------------
            Dim year As Date '2009/08/07
            Dim fdat As Date
            ' Zero means no entry has been marked yet, and it stays zero when nothing is flagged,
            ' so focus is not moved.
            ii = 0 '2009/08/07
            ' The checker calls run in this order: remove the existing error rows and work rows,
            ' run J07022FCHK(0), then create error rows with HJERR作(1). The loops below query what
            ' these calls leave behind.
            chk.HJERR削()
            chk.HJERRW削()
            chk.J07022FCHK(0)
            chk.HJERR作(1)
            '//////////////////////////////////////////////////////////////////////////////////////////
            year = gﾈﾝﾄﾞ '2009/08/07
            ' Entry i sets label group (i - 1) \ 9 + 1 at position (i - 1) Mod 9 + 1. For example,
            ' i = 20 gives group 3, position 2, which is J3020MK and J3021MK.
            For i = 1 To 36 '2009/08/07
                ' Each entry is matched by the date i days after gﾈﾝﾄﾞ. For example, i = 3 looks
                ' for TUKI equal to the date three days after gﾈﾝﾄﾞ. The date is joined into the
                ' filter text as VB converts it to a string.
                fdat = DateAdd("d", i, (year))
                'エラーチェック
                If chk.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & fdat & "'") Then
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
                    ' Because i rises, ii keeps the lowest entry that has an error.
                    If ii = 0 Then
                        ii = i
                    End If
                End If
            Next

            '警告ステータス
            year = gﾈﾝﾄﾞ '2009/08/07
            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            For i = 1 To 36
                fdat = DateAdd("d", i, (year))
                'エラーチェック 警告
                If chk.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & fdat & "'") AndAlso Not chk.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & fdat & "'") Then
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
                    ' ii changes here only when the error pass marked nothing, so an error entry
                    ' always takes focus ahead of a warning.
                    If ii = 0 Then
                        ii = i
                    End If
                End If
            Next
            '画面制御
            If ii <> 0 Then
                ' The control name is J0011 followed by the entry number as two digits, so ii = 7
                ' focuses J001107.
                CType(Page.FindControl("J0011" & ii.ToString("00")), TextBox).Focus()
            End If
            '帳票制御
            pm.gikbn1 = 2
            Session("Param") = pm

            'エラー帳票
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            flg = True
        Catch ex As Exception
            ' Any failure from the checker or a missing control lands here, and the method returns
            ' False.
            JMsgBox("Data_Check", ex.Message)
        Finally
            chk.Close()
        End Try
        Return flg
    End Function
#End Region

#Region " Sql_Select_Set (Select文作成)"
    ''' <summary>
    ''' Select文作成
    ''' </summary>
    ''' <returns></returns>
    Private Function Sql_Select_Set() As String
        ' Builds the text of one select that joins the two tables on NENDO, TCD and HCD for the
        ' current page keys.
        Dim sql As String = ""

        sql = "select "
        ' Each column is given a tb1_ or tb2_ prefix so that names found in both tables, such as
        ' UPDCHK, stay distinct in the reader.
        sql = sql & " tb1.DIV as tb1_DIV"                            'DIV
        sql = sql & ",tb1.NENDO as tb1_NENDO"                        'NENDO
        sql = sql & ",tb1.TCD as tb1_TCD"                            'TCD
        sql = sql & ",tb1.HCD as tb1_HCD"                            'HCD
        sql = sql & ",tb1.J0011 as tb1_J0011"                        'J0011
        sql = sql & ",tb1.J0012 as tb1_J0012"                        'J0012
        sql = sql & ",tb1.J0014 as tb1_J0014"                        'J0014
        sql = sql & ",tb1.J0015 as tb1_J0015"                        'J0015
        sql = sql & ",tb1.J0016 as tb1_J0016"                        'J0016
        sql = sql & ",tb1.J0001 as tb1_J0001"                        'J0001
        sql = sql & ",tb1.J0010 as tb1_J0010"                        'J0010
        sql = sql & ",tb1.J0013 as tb1_J0013"                        'J0013
        sql = sql & ",tb1.J0017 as tb1_J0017"                        'J0017
        sql = sql & ",tb1.J0018 as tb1_J0018"                        'J0018
        sql = sql & ",tb1.J0019 as tb1_J0019"                        'J0019
        sql = sql & ",tb2.J0151 as tb2_J0151"                        'J0151
        sql = sql & ",tb2.J1501 as tb2_J1501"                        'J1501
        sql = sql & ",tb2.J1502 as tb2_J1502"                        'J1502
        sql = sql & ",tb2.J1503 as tb2_J1503"                        'J1503
        sql = sql & ",tb2.J1504 as tb2_J1504"                        'J1504
        sql = sql & ",tb2.J1505 as tb2_J1505"                        'J1505
        sql = sql & ",tb2.J1506 as tb2_J1506"                        'J1506
        sql = sql & ",tb2.J1508 as tb2_J1508"                        'J1508
        sql = sql & ",tb2.J1509 as tb2_J1509"                        'J1509
        sql = sql & ",tb2.J2501 as tb2_J2501"                        'J2501
        sql = sql & ",tb2.J2502 as tb2_J2502"                        'J2502
        sql = sql & ",tb2.J2503 as tb2_J2503"                        'J2503
        sql = sql & ",tb2.J2504 as tb2_J2504"                        'J2504
        sql = sql & ",tb2.J2505 as tb2_J2505"                        'J2505
        sql = sql & ",tb2.J2506 as tb2_J2506"                        'J2506
        sql = sql & ",tb2.J2508 as tb2_J2508"                        'J2508
        sql = sql & ",tb2.J2509 as tb2_J2509"                        'J2509
        sql = sql & ",tb2.J3501 as tb2_J3501"                        'J3501
        sql = sql & ",tb2.J3502 as tb2_J3502"                        'J3502
        sql = sql & ",tb2.J3503 as tb2_J3503"                        'J3503
        sql = sql & ",tb2.J3504 as tb2_J3504"                        'J3504
        sql = sql & ",tb2.J3505 as tb2_J3505"                        'J3505
        sql = sql & ",tb2.J3508 as tb2_J3508"                        'J3508
        sql = sql & ",tb2.J3509 as tb2_J3509"                        'J3509
        sql = sql & ",tb2.J4501 as tb2_J4501"                        'J4501
        sql = sql & ",tb2.J4502 as tb2_J4502"                        'J4502
        sql = sql & ",tb2.J4503 as tb2_J4503"                        'J4503
        sql = sql & ",tb2.J4504 as tb2_J4504"                        'J4504
        sql = sql & ",tb2.J4505 as tb2_J4505"                        'J4505
        sql = sql & ",tb2.J4508 as tb2_J4508"                        'J4508
        sql = sql & ",tb2.J4509 as tb2_J4509"                        'J4509
        ' Both tables' UPDCHK stamps are read so that each one can be held separately.
        sql = sql & ",tb1.UPDCHK as tb1_UPDCHK"                      'UPDCHK
        sql = sql & ",tb2.UPDCHK as tb2_UPDCHK"                      'UPDCHK
        sql = sql & " from JISY08F21C as tb1"
        ' With a left join, a JISY08F21C row with no matching JISY08F22C row still comes back, and
        ' every tb2 column in it is NULL.
        sql = sql & " left join JISY08F22C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The date is joined as text inside quotes, so the NENDO match depends on how VB converts
        ' gﾈﾝﾄﾞ to a string. Both integer keys are joined unquoted.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sql = sql & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sql = sql & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' Leading zeros do not change the numeric values, so this allows HCD from 1 to 887. Any
        ' other key returns no rows, and Data_Set then still reports success.
        sql = sql & "  and   tb1.HCD between 001 and 887"
        sql = sql & ";"

        Return sql
    End Function
#End Region

#End Region

End Class
