' Reads, writes and validates one JISY08F111 record group, joined to JISY08F112, for the key held
' in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and marks the form's 36 label pairs with ERR or CHK.
' Data_Set and Data_Update each come in two forms: one opens and closes its own ODBC connection
' and reports failures with JMsgBox, the other runs on a connection the caller owns, logs the
' failure and rethrows it. Both loads run the query from Sql_Select_Set and pass each row to
' Gamen_Set. Both saves stamp gupdchk(0) with the current time before running two update
' statements, and they treat zero affected rows as a change made by another user. Data_Check
' rebuilds the error table through ClsCheck, then reads it back entry by entry to set the labels
' and the focus.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07032F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Data_Check copies this value and gdiv into the checker before any check runs.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                                                          '年月退避
    Dim gdiv As Integer
    Dim gikbn1 As Integer

    ''' <summary>
    ''' データ取得処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean

        ' The reader starts as Nothing so the Finally block can tell whether ExecuteSql2 ever
        ' returned one.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db As New OdbcDbIf()
        Dim ret As Boolean = False

        sql = Sql_Select_Set()

        Try
            ' This overload owns its connection and opens it here. The Finally block closes it on
            ' both the success path and the failure path.
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            dr = db.ExecuteSql2(sql, -1)
            ' An empty result leaves the form as it was and still returns True. With several rows,
            ' Gamen_Set runs once per row, so the last row's values are the ones left on screen.
            If dr.HasRows = True Then
                While (dr.Read)
                    Gamen_Set(dr)
                End While
            End If
            ret = True
        Catch ex As Exception
            ' Any failure in the connect, query or row mapping is shown to the user rather than
            ' rethrown, and the method returns False.
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before the disconnect, so the connection is not closed while
            ' the reader is still open.
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try

        Return ret
    End Function


    ''' <summary>
    ''' データ取得処理2
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        ' This overload runs on the caller's connection and never connects or disconnects.
        ' Opening, closing and any transaction stay with the caller.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim ret As Boolean = False
        Dim sMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        sql = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(sql, -1)
            If dr.HasRows = True Then
                While (dr.Read)
                    Gamen_Set(dr)
                End While
            End If
            ' There is no Finally block, so the reader is disposed here on success and again in
            ' the Catch on failure.
            dr.Dispose()
            ret = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The error log line records the client address, browser name and version, user, page,
            ' method name, exception source and message, in the order that
            ' cm.ErrorLogMessageFormat expects.
            Dim sIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sIp, sBrowser, guserid, "J07032F画", sMethod, ex.Source, ex.Message))
            ' Because the exception is rethrown, this overload either returns True or throws, and
            ' it never returns False. The caller decides how the failure is shown.
            Throw (ex)
        End Try

        Return ret
    End Function


    ''' <summary>
    ''' Sql_Select文編集
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String

        ' The query is built by assigning to the function name. Whatever it holds at End Function
        ' is the return value.
        Sql_Select_Set = ""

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
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0001 as tb1_J0001"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0010 as tb1_J0010"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J0151 as tb2_J0151"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1506 as tb2_J1506"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1501 as tb2_J1501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1502 as tb2_J1502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1503 as tb2_J1503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1504 as tb2_J1504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1505 as tb2_J1505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1508 as tb2_J1508"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1509 as tb2_J1509"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2501 as tb2_J2501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2502 as tb2_J2502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2503 as tb2_J2503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2504 as tb2_J2504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2505 as tb2_J2505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2506 as tb2_J2506"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2508 as tb2_J2508"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2509 as tb2_J2509"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3509 as tb2_J3509"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3501 as tb2_J3501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3502 as tb2_J3502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3503 as tb2_J3503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3504 as tb2_J3504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3505 as tb2_J3505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3508 as tb2_J3508"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4501 as tb2_J4501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4502 as tb2_J4502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4503 as tb2_J4503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4504 as tb2_J4504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4505 as tb2_J4505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4508 as tb2_J4508"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4509 as tb2_J4509"
        ' Both tables' UPDCHK stamps are read together with the data.
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set = Sql_Select_Set & ",tb2.UPDCHK as tb2_UPDCHK"
        Sql_Select_Set = Sql_Select_Set & " from JISY08F111 as tb1"
        ' With a left join, a tb1 row is still returned when JISY08F112 has no matching row, and
        ' every tb2_ column then comes back as NULL.
        Sql_Select_Set = Sql_Select_Set & " left join JISY08F112 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' NENDO is compared as a quoted string, while TCD and HCD are inserted unquoted as numbers
        ' taken from ToString.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql_Select_Set = Sql_Select_Set & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        Sql_Select_Set = Sql_Select_Set & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' This limits the result to HCD values from 1 through 887, inclusive at both ends. A key
        ' outside that range returns no rows.
        Sql_Select_Set = Sql_Select_Set & "  and   tb1.HCD between 001 and 887"
        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

    ''' <summary>
    ''' DB更新処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Update() As Boolean

        ' A single stamp in gupdchk(0) is shared by both update statements built below.
        Dim sql As String = ""
        Dim db As New OdbcDbIf()
        Dim bBeginTran As Boolean = False                                               'ﾄﾗﾝｻﾞｸｼｮﾝ開始フラグ
        Dim ret As Boolean = False

        'ﾃﾞｰﾀ更新時の排他制御用
        Dim dt As DateTime
        ' The stamp is taken before the connection opens, so gupdchk(0) is overwritten even when
        ' the save later fails. gupdchk(1) and gupdchk(2) keep their earlier values in that case.
        dt = DateTime.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the millisecond padded to 3 digits,
        ' so it always has at least 20 characters and the cut below cannot fail. For example, a
        ' time of 14:03:07 with millisecond 45 gives "…14:03:07045", which is cut to "…14:03:070".
        ' Only the tenths digit survives.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)


        Try
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' The flag is set before BeginTransaction, so a failure inside BeginTransaction still
            ' leads to a rollback and a disconnect. A failure in Connect leaves the flag False,
            ' and neither of them runs.
            bBeginTran = True
            db.BeginTransaction()

            sql = Sql_Update_Set_01()
            ' ExecuteSql5's result is treated as an affected-row count. Zero means no row matched
            ' the statement's conditions, so the save stops and everything is rolled back.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The second statement runs only after the first has changed at least one row. Both
            ' statements are committed together or not at all.
            sql = Sql_Update_Set_02()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db.CommitTransaction()
            db.Disconnect()

            ' gupdchk(1) and gupdchk(2) are brought level with the new stamp only after the
            ' commit. The session then holds the stamp this save used for the next save.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            ret = True
        Catch ex As Exception
            ' When no transaction was started, the connection is not disconnected here.
            If bBeginTran Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' The message includes either the "other user" text thrown above or any driver error.
            ' The method returns False in both cases.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' DB更新処理2
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim sql As String = ""
        Dim ret As Boolean = False
        Dim sMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'ﾃﾞｰﾀ更新時の排他制御用
        Dim dt As DateTime
        ' Unlike the first overload, this one neither connects nor begins a transaction. If the
        ' updates must be atomic, the caller has to wrap this call in its own transaction.
        dt = DateTime.Now
        ' The stamp is built the same way as in Data_Update(), using 20 characters.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)


        Try
            sql = Sql_Update_Set_01()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F111 Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The second statement runs only after both the row count and the stamp readback have
            ' passed.
            sql = Sql_Update_Set_02()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' On any exception these lines are skipped, so Session("UpdChk") still holds the
            ' previous stamps while gupdchk(0) already holds the new one.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            ret = True
        Catch ex As Exception
            Dim sIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBrowser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sIp, sBrowser, guserid, "J07032F画", sMethod, ex.Source, ex.Message))
            ' The caller receives the same exception after it has been logged, and it is
            ' responsible for any rollback.
            Throw (ex)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' This method validates the current key, rewrites the ERR or CHK marks on all 36 label pairs,
    ''' moves the focus to the first flagged entry and opens the error print window. It returns
    ''' False only if a step throws.
    ''' </summary>
    Private Function Data_Check() As Boolean

        Dim ret As Boolean = False

        ' The checker is opened here and closed in the Finally block on every path through the
        ' Try, including failures.
        Dim db As New ClsCheck
        db.Open()
        db.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        db.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        db.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        db.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        db.gdiv = gdiv

        Try

            '表示ERR⇒CHK
            'ﾗﾍﾞﾙ初期化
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

            Dim i As Integer                                                           'index
            Dim ierr As Integer = 0                                                     'ERR項目
            Dim dt As Date
            Dim sym As Date
            'HJERR削除
            db.HJERR削()
            db.HJERRW削()
            'HJERR写
            db.J07032FCHK(0)
            db.HJERR作(1)

            'ERR 次処理     項目行列 
            dt = gﾈﾝﾄﾞ
            ' Each entry's index is encoded as a day offset from the base date in HJERR's TUKI
            ' column. The TUKI value for entry i is the base date plus i days.
            For i = 1 To 36
                sym = DateAdd("d", i, dt)
                ' The date is inserted into the filter as text, so it has to match how TUKI is
                ' stored for the row to be found.
                If db.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & sym & "'") = True Then
                    ' Entries are laid out in four groups of nine. Group (i-1)\9+1 gives the first
                    ' digit, and ((i-1) Mod 9+1)*10 gives the next two. For example, i = 12 gives
                    ' group 2 and position 3, so the labels J2030MK and J2031MK are marked.
                    Select Case i
                        Case 1
                            J1010MK.Text = "ERR" : J1011MK.Text = "ERR"
                        Case 2
                            J1020MK.Text = "ERR" : J1021MK.Text = "ERR"
                        Case 3
                            J1030MK.Text = "ERR" : J1031MK.Text = "ERR"
                        Case 4
                            J1040MK.Text = "ERR" : J1041MK.Text = "ERR"
                        Case 5
                            J1050MK.Text = "ERR" : J1051MK.Text = "ERR"
                        Case 6
                            J1060MK.Text = "ERR" : J1061MK.Text = "ERR"
                        Case 7
                            J1070MK.Text = "ERR" : J1071MK.Text = "ERR"
                        Case 8
                            J1080MK.Text = "ERR" : J1081MK.Text = "ERR"
                        Case 9
                            J1090MK.Text = "ERR" : J1091MK.Text = "ERR"
                        Case 10
                            J2010MK.Text = "ERR" : J2011MK.Text = "ERR"
                        Case 11
                            J2020MK.Text = "ERR" : J2021MK.Text = "ERR"
                        Case 12
                            J2030MK.Text = "ERR" : J2031MK.Text = "ERR"
                        Case 13
                            J2040MK.Text = "ERR" : J2041MK.Text = "ERR"
                        Case 14
                            J2050MK.Text = "ERR" : J2051MK.Text = "ERR"
                        Case 15
                            J2060MK.Text = "ERR" : J2061MK.Text = "ERR"
                        Case 16
                            J2070MK.Text = "ERR" : J2071MK.Text = "ERR"
                        Case 17
                            J2080MK.Text = "ERR" : J2081MK.Text = "ERR"
                        Case 18
                            J2090MK.Text = "ERR" : J2091MK.Text = "ERR"
                        Case 19
                            J3010MK.Text = "ERR" : J3011MK.Text = "ERR"
                        Case 20
                            J3020MK.Text = "ERR" : J3021MK.Text = "ERR"
                        Case 21
                            J3030MK.Text = "ERR" : J3031MK.Text = "ERR"
                        Case 22
                            J3040MK.Text = "ERR" : J3041MK.Text = "ERR"
                        Case 23
                            J3050MK.Text = "ERR" : J3051MK.Text = "ERR"
                        Case 24
                            J3060MK.Text = "ERR" : J3061MK.Text = "ERR"
                        Case 25
                            J3070MK.Text = "ERR" : J3071MK.Text = "ERR"
                        Case 26
                            J3080MK.Text = "ERR" : J3081MK.Text = "ERR"
                        Case 27
                            J3090MK.Text = "ERR" : J3091MK.Text = "ERR"
                        Case 28
                            J4010MK.Text = "ERR" : J4011MK.Text = "ERR"
                        Case 29
                            J4020MK.Text = "ERR" : J4021MK.Text = "ERR"
                        Case 30
                            J4030MK.Text = "ERR" : J4031MK.Text = "ERR"
                        Case 31
                            J4040MK.Text = "ERR" : J4041MK.Text = "ERR"
                        Case 32
                            J4050MK.Text = "ERR" : J4051MK.Text = "ERR"
                        Case 33
                            J4060MK.Text = "ERR" : J4061MK.Text = "ERR"
                        Case 34
                            J4070MK.Text = "ERR" : J4071MK.Text = "ERR"
                        Case 35
                            J4080MK.Text = "ERR" : J4081MK.Text = "ERR"
                        Case 36
                            J4090MK.Text = "ERR" : J4091MK.Text = "ERR"
                    End Select
                    ' Because the loop counts upward, ierr keeps the lowest index that has an
                    ' error.
                    If ierr = 0 Then ierr = i
                End If
            Next i
            'CHK   項目行列
            dt = gﾈﾝﾄﾞ
            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            For i = 1 To 36
                sym = DateAdd("d", i, dt)
                ' Each entry needs two lookups here: one for '△' and one to rule out '×'.
                If db.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & sym & "'") = True AndAlso Not db.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & sym & "'") Then
                    Select Case i
                        Case 1
                            J1010MK.Text = "CHK" : J1011MK.Text = "CHK"
                        Case 2
                            J1020MK.Text = "CHK" : J1021MK.Text = "CHK"
                        Case 3
                            J1030MK.Text = "CHK" : J1031MK.Text = "CHK"
                        Case 4
                            J1040MK.Text = "CHK" : J1041MK.Text = "CHK"
                        Case 5
                            J1050MK.Text = "CHK" : J1051MK.Text = "CHK"
                        Case 6
                            J1060MK.Text = "CHK" : J1061MK.Text = "CHK"
                        Case 7
                            J1070MK.Text = "CHK" : J1071MK.Text = "CHK"
                        Case 8
                            J1080MK.Text = "CHK" : J1081MK.Text = "CHK"
                        Case 9
                            J1090MK.Text = "CHK" : J1091MK.Text = "CHK"
                        Case 10
                            J2010MK.Text = "CHK" : J2011MK.Text = "CHK"
                        Case 11
                            J2020MK.Text = "CHK" : J2021MK.Text = "CHK"
                        Case 12
                            J2030MK.Text = "CHK" : J2031MK.Text = "CHK"
                        Case 13
                            J2040MK.Text = "CHK" : J2041MK.Text = "CHK"
                        Case 14
                            J2050MK.Text = "CHK" : J2051MK.Text = "CHK"
                        Case 15
                            J2060MK.Text = "CHK" : J2061MK.Text = "CHK"
                        Case 16
                            J2070MK.Text = "CHK" : J2071MK.Text = "CHK"
                        Case 17
                            J2080MK.Text = "CHK" : J2081MK.Text = "CHK"
                        Case 18
                            J2090MK.Text = "CHK" : J2091MK.Text = "CHK"
                        Case 19
                            J3010MK.Text = "CHK" : J3011MK.Text = "CHK"
                        Case 20
                            J3020MK.Text = "CHK" : J3021MK.Text = "CHK"
                        Case 21
                            J3030MK.Text = "CHK" : J3031MK.Text = "CHK"
                        Case 22
                            J3040MK.Text = "CHK" : J3041MK.Text = "CHK"
                        Case 23
                            J3050MK.Text = "CHK" : J3051MK.Text = "CHK"
                        Case 24
                            J3060MK.Text = "CHK" : J3061MK.Text = "CHK"
                        Case 25
                            J3070MK.Text = "CHK" : J3071MK.Text = "CHK"
                        Case 26
                            J3080MK.Text = "CHK" : J3081MK.Text = "CHK"
                        Case 27
                            J3090MK.Text = "CHK" : J3091MK.Text = "CHK"
                        Case 28
                            J4010MK.Text = "CHK" : J4011MK.Text = "CHK"
                        Case 29
                            J4020MK.Text = "CHK" : J4021MK.Text = "CHK"
                        Case 30
                            J4030MK.Text = "CHK" : J4031MK.Text = "CHK"
                        Case 31
                            J4040MK.Text = "CHK" : J4041MK.Text = "CHK"
                        Case 32
                            J4050MK.Text = "CHK" : J4051MK.Text = "CHK"
                        Case 33
                            J4060MK.Text = "CHK" : J4061MK.Text = "CHK"
                        Case 34
                            J4070MK.Text = "CHK" : J4071MK.Text = "CHK"
                        Case 35
                            J4080MK.Text = "CHK" : J4081MK.Text = "CHK"
                        Case 36
                            J4090MK.Text = "CHK" : J4091MK.Text = "CHK"
                    End Select
                    ' ierr is set here only if no entry had an error in the first pass, so the
                    ' focus prefers the first ERR over any CHK. If there is no ERR, it goes to the
                    ' first CHK.
                    If ierr = 0 Then ierr = i
                End If
            Next i
            'ERR START項目
            If ierr = 0 Then
            Else
                ' The control ID is J0011 followed by the entry index as two digits. For example,
                ' ierr = 5 gives J001105.
                CType(Me.Page.FindControl("J0011" & ierr.ToString("00")), TextBox).Focus()
            End If
            '新エラー処理 2010/5/25
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The print window opens whether or not any entry was flagged.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ret = True
        Catch ex As Exception
            ' A failure in any step, including the checker calls and the focus lookup, is shown to
            ' the user, and the method returns False without opening the print window.
            JMsgBox("Data_Check", ex.Message)
        Finally
            db.Close()
        End Try
        Return ret
    End Function

End Class
