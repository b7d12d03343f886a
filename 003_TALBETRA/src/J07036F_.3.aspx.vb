' Code-behind for a page that loads a set of records keyed by year (gﾈﾝﾄﾞ), TCD and HCD, marks
' check results for 36 day offsets, and saves edits using an update stamp held in Session
' "UpdChk". Sql_Select_Set builds the single query that both Data_Set forms run, and each returned
' row goes to Gamen_Set. The key fields must therefore be filled before either Data_Set is called.
' Data_Set and Data_Update each come in two forms: the parameterless one opens its own connection
' and shows errors with JMsgBox, while the one taking a db works on the caller's connection, logs
' the error and rethrows it. Data_Check runs the ClsCheck routines, paints ERR or CHK markers,
' focuses the first flagged input and opens the error print page.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Services

Partial Public Class J07036F画 : Inherits System.Web.UI.Page

    '単は鍵項目をﾒﾝﾊﾞｰ宣言している
    Dim guserid As String                       : '利用者id
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                 : '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                   : '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                            : '(一覧)年月
    ''' <summary>
    ''' Base date for Data_Check's 36 offsets and the year key in every query; Sql_Select_Set
    ''' concatenates it in its default Date string form.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date                             : '年度
    ''' <summary>
    ''' In the shown code this value is only copied onto the checker in Data_Check.
    ''' </summary>
    Dim gdiv As Integer

    Dim gikbn1 As Integer                       ': 決定区分１

    ''' <summary>
    ''' Returns True when the query ran, even if it matched no rows and Gamen_Set was never called.
    ''' Returns False only after the message box has shown an exception from the connect, the query
    ''' or Gamen_Set.
    ''' </summary>
    Private Function Data_Set() As Boolean      '画面初期値セット(クライアント）
        Dim dr As OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim db As New OdbcDbIf
        Dim bRtn As Boolean = False

        'SQL文の作成
        sSql = Sql_Select_Set()

        Try
            ' The connect is inside the Try, so a failed connect reaches the message box instead
            ' of escaping the page, and the Finally below still runs.
            db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)   'DB接続

            dr = db.ExecuteSql2(sSql, -1)                   'SELECT

            ' Gamen_Set runs once per returned row, in reader order. The query does not filter on
            ' DIV, so every DIV row for the key can arrive here.
            If dr.HasRows Then
                While dr.Read()
                    Gamen_Set(dr)
                End While
            End If

            bRtn = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before the connection is dropped, and only when ExecuteSql2
            ' actually returned one.
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try
        Return bRtn
    End Function

    ''' <summary>
    ''' Works on the caller's connection and never connects, disconnects or starts a transaction, so
    ''' those stay with the caller. A failure is logged, not shown, and is rethrown so the caller
    ''' decides what happens next.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean  '画面初期値セット（サーバー）
        Dim dr As OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim bRtn As Boolean = False
        ' Reflection gives "Data_Set" here, which goes into the error log line next to the page
        ' name.
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'SQL文の作成
        sSql = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(sSql, -1)                   'SELECT

            If dr.HasRows Then
                While dr.Read()
                    Gamen_Set(dr)
                End While
            End If

            ' With no Finally in this form, the success path disposes the reader here and the
            ' Catch does it on the failure path.
            dr.Dispose()

            bRtn = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The log line records client address, browser name plus version, and the user id,
            ' then the same exception is rethrown.
            Dim IP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IP, Browser, guserid, "J07036F画", MethodName, ex.Source, ex.Message))
            Throw ex
        End Try
        Return bRtn
    End Function

    ''' <summary>
    ''' Both UPDATE statements share one transaction. If either affects no rows or throws, the
    ''' rollback in the Catch also undoes the first. The result is True on commit and False
    ''' otherwise, through the Data_Update = False set before the Try.
    ''' </summary>
    Private Function Data_Update() As Boolean
        'UPDATE文を作成し、更新する。
        Dim sSql As String = ""
        Dim db As New OdbcDbIf
        Dim bOpen As Boolean = False
        '更新用日付項目のセッティング.
        Dim dUpdChk As Date = System.DateTime.Now
        ' The stamp is 19 characters plus the millisecond value padded to 3 digits. Substring(0, 20)
        ' keeps only its first digit, so 7 ms gives "0" and 734 ms gives "7". At least one digit is
        ' always appended, so the Substring never runs short.
        gupdchk(0) = dUpdChk.ToString("yyyy/MM/dd HH:mm:ss") & dUpdChk.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)                'UPDCHK
        Data_Update = False
        Try
            db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            ' bOpen is set only after Connect succeeds, so the Catch rolls back and disconnects
            ' only when a connection exists. A failed connect goes straight to the message box.
            bOpen = True                                        '接続OK
            db.BeginTransaction()                               'ﾄﾗﾝｻﾞｸｼｮﾝの開始

            sSql = Sql_Update_Set_01()
            ' A row count of 0 is treated as the record having been saved or changed by another
            ' user. The thrown message tells the user to return to the menu, and the Catch rolls
            ' back.
            If db.ExecuteSql5(sSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            sSql = Sql_Update_Set_02()
            If db.ExecuteSql5(sSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Commit happens before the Session stamp changes, so Session only takes the new stamp
            ' once both updates are committed.
            db.CommitTransaction()                              'commit
            db.Disconnect()

            ' All three gupdchk slots take the stamp just written, and the array is put back into
            ' Session "UpdChk" for later requests on this page.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session.Item("UpdChk") = gupdchk

            Return True
        Catch ex As Exception
            If bOpen = True Then
                db.RollbackTransaction()        'ROLLBACK
                db.Disconnect()                 'DB切断
            End If
            ' The caller sees only the False result. The message box shows the exception text
            ' under the label "Data_Updatet" as written.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same two updates as the parameterless form, but on the caller's connection, with no commit
    ''' or rollback here. It adds a stamp check between the two statements, and on failure it logs
    ''' and rethrows instead of returning False.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        'UPDATE文を作成し、更新する。
        Dim sSql As String = ""
        Data_Update = False
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        '更新用日付項目のセッティング.
        Dim dUpdChk As Date = System.DateTime.Now
        gupdchk(0) = dUpdChk.ToString("yyyy/MM/dd HH:mm:ss") & dUpdChk.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)                'UPDCHK
        Try
            sSql = Sql_Update_Set_01()
            If db.ExecuteSql5(sSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F31B Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Reached only after the first statement changed rows and the DIV 1 row carries this
            ' save's stamp. A zero count here is reported with the same message.
            sSql = Sql_Update_Set_02()
            If db.ExecuteSql5(sSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The Session stamp is updated before the caller commits or rolls back. If the caller
            ' later rolls back, Session still holds this stamp.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session.Item("UpdChk") = gupdchk
            Return True

        Catch ex As Exception
            Dim IP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IP, Browser, guserid, "J07036F画", MethodName, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns True whenever the check routines, marker painting and print window finish, whether
    ''' or not any ERR or CHK was found. Returns False only when an exception reached the message
    ''' box. The checker is closed in the Finally on both paths.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim checkOK As Boolean = False
        Dim hnt As New ClsCheck()
        ' The page's five key fields are copied onto the checker after Open and before any of its
        ' routines run.
        hnt.Open()
        hnt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        hnt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        hnt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        hnt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        hnt.gdiv = gdiv

        ' All 72 markers (a pair for each of the 36 offsets) are blanked first, so no ERR or CHK
        ' from an earlier check survives into this one.
        Try
            'エラー(ERR)クリア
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

            ' iMaxZZ holds the first flagged offset, and 0 means nothing has been flagged yet.
            ' Tuki and Tuki2 are the base date and the date being tested.
            Dim i As Integer, iMaxZZ As Integer = 0
            Dim Tuki As Date
            Dim Tuki2 As Date

            'HJERR全消(高々36行の処理）
            hnt.HJERR削()
            ' HJERR削, HJERRW削, J07036FCHK(0) and HJERR作(1) run in that order. The Exist lookups
            ' below read HJERR, so they only start once this sequence has finished.
            hnt.HJERRW削()
            hnt.J07036FCHK(0)
            '今回作成分
            hnt.HJERR作(1)

            ' Offset i tests the date i days after gﾈﾝﾄﾞ, so i=1 is the following day and i=36 is
            ' 36 days later. The date joins the condition as text in its default string form, so a
            ' match needs TUKI to hold that same form.
            Tuki = gﾈﾝﾄﾞ
            '日付範囲以内？
            For i = 1 To 36
                Tuki2 = DateAdd("d", i, Tuki)
                '存在チェック
                '非該当でERR
                If hnt.Exist(1, "EJ73F01", "HJERR", "ERRCD", _
                                "正誤 = '×' And TUKI ='" & Tuki2 & "'") = True Then
                    ' Offsets map to marker pairs in blocks of nine: block (i-1)\9+1 and slot
                    ' (i-1) Mod 9+1. For example, i=20 gives block 3, slot 2, which is J3020MK and
                    ' J3021MK. Both markers of a pair always change together.
                    Select Case i
                        Case 1      '１
                            J1010MK.Text = "ERR"            '給付額
                            J1011MK.Text = "ERR"            '給付額(変更前)
                        Case 2      '２
                            J1020MK.Text = "ERR"
                            J1021MK.Text = "ERR"
                        Case 3      '３
                            J1030MK.Text = "ERR"
                            J1031MK.Text = "ERR"
                        Case 4      '４
                            J1040MK.Text = "ERR"
                            J1041MK.Text = "ERR"
                        Case 5      '５
                            J1050MK.Text = "ERR"
                            J1051MK.Text = "ERR"
                        Case 6      '６
                            J1060MK.Text = "ERR"
                            J1061MK.Text = "ERR"
                        Case 7      '７
                            J1070MK.Text = "ERR"
                            J1071MK.Text = "ERR"
                        Case 8      '８
                            J1080MK.Text = "ERR"
                            J1081MK.Text = "ERR"
                        Case 9      '９
                            J1090MK.Text = "ERR"
                            J1091MK.Text = "ERR"
                        Case 10      '10
                            J2010MK.Text = "ERR"
                            J2011MK.Text = "ERR"
                        Case 11      '11
                            J2020MK.Text = "ERR"
                            J2021MK.Text = "ERR"
                        Case 12      '12
                            J2030MK.Text = "ERR"
                            J2031MK.Text = "ERR"
                        Case 13      '13
                            J2040MK.Text = "ERR"
                            J2041MK.Text = "ERR"
                        Case 14      '14
                            J2050MK.Text = "ERR"
                            J2051MK.Text = "ERR"
                        Case 15      '15
                            J2060MK.Text = "ERR"
                            J2061MK.Text = "ERR"
                        Case 16      '16
                            J2070MK.Text = "ERR"
                            J2071MK.Text = "ERR"
                        Case 17      '17
                            J2080MK.Text = "ERR"
                            J2081MK.Text = "ERR"
                        Case 18      '18
                            J2090MK.Text = "ERR"
                            J2091MK.Text = "ERR"
                        Case 19      '19
                            J3010MK.Text = "ERR"
                            J3011MK.Text = "ERR"
                        Case 20      '20
                            J3020MK.Text = "ERR"
                            J3021MK.Text = "ERR"
                        Case 21      '21
                            J3030MK.Text = "ERR"
                            J3031MK.Text = "ERR"
                        Case 22      '22
                            J3040MK.Text = "ERR"
                            J3041MK.Text = "ERR"
                        Case 23      '23
                            J3050MK.Text = "ERR"
                            J3051MK.Text = "ERR"
                        Case 24      '24
                            J3060MK.Text = "ERR"
                            J3061MK.Text = "ERR"
                        Case 25      '25
                            J3070MK.Text = "ERR"
                            J3071MK.Text = "ERR"
                        Case 26      '26
                            J3080MK.Text = "ERR"
                            J3081MK.Text = "ERR"
                        Case 27      '27
                            J3090MK.Text = "ERR"
                            J3091MK.Text = "ERR"
                        Case 28      '28
                            J4010MK.Text = "ERR"
                            J4011MK.Text = "ERR"
                        Case 29      '29
                            J4020MK.Text = "ERR"
                            J4021MK.Text = "ERR"
                        Case 30      '30
                            J4030MK.Text = "ERR"
                            J4031MK.Text = "ERR"
                        Case 31      '31
                            J4040MK.Text = "ERR"
                            J4041MK.Text = "ERR"
                        Case 32      '32
                            J4050MK.Text = "ERR"
                            J4051MK.Text = "ERR"
                        Case 33      '33
                            J4060MK.Text = "ERR"
                            J4061MK.Text = "ERR"
                        Case 34      '34
                            J4070MK.Text = "ERR"
                            J4071MK.Text = "ERR"
                        Case 35      '35
                            J4080MK.Text = "ERR"
                            J4081MK.Text = "ERR"
                        Case 36      '36
                            J4090MK.Text = "ERR"
                            J4091MK.Text = "ERR"
                    End Select

                    ' The loop counts upward, so the first '×' offset is kept. For example, ERR at
                    ' 5 and 12 leaves iMaxZZ at 5.
                    If iMaxZZ = 0 Then
                        iMaxZZ = i
                    End If
                End If
            Next i

            ' The second pass starts only after every ERR has been painted, and it reads the same
            ' HJERR rows.
            Tuki = gﾈﾝﾄﾞ
            '日付範囲以内？
            For i = 1 To 36
                ' A '△' row shows CHK only when the same date has no '×' row, so an ERR marker
                ' from the first pass is never overwritten by CHK.
                Tuki2 = DateAdd("d", i, Tuki)
                '存在チェック
                '非該当でチェック表示
                If hnt.Exist(1, "EJ73F01", "HJERR", "ERRCD", _
                                "正誤 = '△' And TUKI ='" & Tuki2 & "'") = True AndAlso Not hnt.Exist(1, "EJ73F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & Tuki2 & "'") Then
                    Select Case i
                        Case 1      '１
                            J1010MK.Text = "CHK"
                            J1011MK.Text = "CHK"
                        Case 2      '２
                            J1020MK.Text = "CHK"
                            J1021MK.Text = "CHK"
                        Case 3      '３
                            J1030MK.Text = "CHK"
                            J1031MK.Text = "CHK"
                        Case 4      '４
                            J1040MK.Text = "CHK"
                            J1041MK.Text = "CHK"
                        Case 5      '５
                            J1050MK.Text = "CHK"
                            J1051MK.Text = "CHK"
                        Case 6      '６
                            J1060MK.Text = "CHK"
                            J1061MK.Text = "CHK"
                        Case 7      '７
                            J1070MK.Text = "CHK"
                            J1071MK.Text = "CHK"
                        Case 8      '８
                            J1080MK.Text = "CHK"
                            J1081MK.Text = "CHK"
                        Case 9      '９
                            J1090MK.Text = "CHK"
                            J1091MK.Text = "CHK"
                        Case 10      '10
                            J2010MK.Text = "CHK"
                            J2011MK.Text = "CHK"
                        Case 11      '11
                            J2020MK.Text = "CHK"
                            J2021MK.Text = "CHK"
                        Case 12      '12
                            J2030MK.Text = "CHK"
                            J2031MK.Text = "CHK"
                        Case 13      '13
                            J2040MK.Text = "CHK"
                            J2041MK.Text = "CHK"
                        Case 14      '14
                            J2050MK.Text = "CHK"
                            J2051MK.Text = "CHK"
                        Case 15      '15
                            J2060MK.Text = "CHK"
                            J2061MK.Text = "CHK"
                        Case 16      '16
                            J2070MK.Text = "CHK"
                            J2071MK.Text = "CHK"
                        Case 17      '17
                            J2080MK.Text = "CHK"
                            J2081MK.Text = "CHK"
                        Case 18      '18
                            J2090MK.Text = "CHK"
                            J2091MK.Text = "CHK"
                        Case 19      '19
                            J3010MK.Text = "CHK"
                            J3011MK.Text = "CHK"
                        Case 20      '20
                            J3020MK.Text = "CHK"
                            J3021MK.Text = "CHK"
                        Case 21      '21
                            J3030MK.Text = "CHK"
                            J3031MK.Text = "CHK"
                        Case 22      '22
                            J3040MK.Text = "CHK"
                            J3041MK.Text = "CHK"
                        Case 23      '23
                            J3050MK.Text = "CHK"
                            J3051MK.Text = "CHK"
                        Case 24      '24
                            J3060MK.Text = "CHK"
                            J3061MK.Text = "CHK"
                        Case 25      '25
                            J3070MK.Text = "CHK"
                            J3071MK.Text = "CHK"
                        Case 26      '26
                            J3080MK.Text = "CHK"
                            J3081MK.Text = "CHK"
                        Case 27      '27
                            J3090MK.Text = "CHK"
                            J3091MK.Text = "CHK"
                        Case 28      '28
                            J4010MK.Text = "CHK"
                            J4011MK.Text = "CHK"
                        Case 29      '29
                            J4020MK.Text = "CHK"
                            J4021MK.Text = "CHK"
                        Case 30      '30
                            J4030MK.Text = "CHK"
                            J4031MK.Text = "CHK"
                        Case 31      '31
                            J4040MK.Text = "CHK"
                            J4041MK.Text = "CHK"
                        Case 32      '32
                            J4050MK.Text = "CHK"
                            J4051MK.Text = "CHK"
                        Case 33      '33
                            J4060MK.Text = "CHK"
                            J4061MK.Text = "CHK"
                        Case 34      '34
                            J4070MK.Text = "CHK"
                            J4071MK.Text = "CHK"
                        Case 35      '35
                            J4080MK.Text = "CHK"
                            J4081MK.Text = "CHK"
                        Case 36      '36
                            J4090MK.Text = "CHK"
                            J4091MK.Text = "CHK"
                    End Select

                    ' iMaxZZ can only still be 0 here if the first pass found no ERR, so ERR wins
                    ' the focus. For example, ERR at 12 and CHK at 3 focuses offset 12, while CHK
                    ' alone at 3 and 8 focuses 3.
                    If iMaxZZ = 0 Then
                        iMaxZZ = i
                    End If
                End If
            Next i

            If iMaxZZ <> 0 Then
                ' The focus target is named J0011 plus the offset as two digits: iMaxZZ 7 gives
                ' J001107, and iMaxZZ 20 gives J001120.
                Dim txt As TextBox = CType(Page.FindControl("J0011" & iMaxZZ.ToString("00")), TextBox)
                txt.Focus()
            End If

            ' pm.gikbn1 is set to 2 and pm is stored in Session "Param" before the print window
            ' opens. The window opens on every completed check, including one with no markers.
            pm.gikbn1 = 2
            Session.Item("Param") = pm

            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            checkOK = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs in the Finally, so the checker Open created is released even when
            ' clearing, checking or opening the window threw.
            hnt.Close()
        End Try
        Return checkOK
    End Function

    ''' <summary>
    ''' Returns the select run by both Data_Set forms. It returns one row per tb1 row for the key,
    ''' across all DIV values, each joined to its tb2 row.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        '条件が変わればこの関数のみ変更する
        Dim sSql As String = ""

        sSql = "select "
        ' Every column gets a tb1_ or tb2_ alias, so the two tables' same-named columns, such as
        ' UPDCHK, stay distinct in the reader.
        sSql += " tb1.DIV as tb1_DIV"
        sSql += ",tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TCD as tb1_TCD"
        sSql += ",tb1.HCD as tb1_HCD"
        sSql += ",tb1.J0011 as tb1_J0011"
        sSql += ",tb1.J0012 as tb1_J0012"
        sSql += ",tb1.J0014 as tb1_J0014"
        sSql += ",tb1.J0015 as tb1_J0015"
        sSql += ",tb1.J0016 as tb1_J0016"
        sSql += ",tb1.J0001 as tb1_J0001"
        sSql += ",tb1.J0010 as tb1_J0010"
        sSql += ",tb1.J0013 as tb1_J0013"
        sSql += ",tb1.J0017 as tb1_J0017"
        sSql += ",tb1.J0018 as tb1_J0018"
        sSql += ",tb1.J0019 as tb1_J0019"
        sSql += ",tb2.J0151 as tb2_J0151"
        sSql += ",tb2.J1501 as tb2_J1501"
        sSql += ",tb2.J1502 as tb2_J1502"
        sSql += ",tb2.J1503 as tb2_J1503"
        sSql += ",tb2.J1504 as tb2_J1504"
        sSql += ",tb2.J1505 as tb2_J1505"
        sSql += ",tb2.J1506 as tb2_J1506"
        sSql += ",tb2.J1508 as tb2_J1508"
        sSql += ",tb2.J1509 as tb2_J1509"
        sSql += ",tb2.J2501 as tb2_J2501"
        sSql += ",tb2.J2502 as tb2_J2502"
        sSql += ",tb2.J2503 as tb2_J2503"
        sSql += ",tb2.J2504 as tb2_J2504"
        sSql += ",tb2.J2505 as tb2_J2505"
        sSql += ",tb2.J2506 as tb2_J2506"
        sSql += ",tb2.J2508 as tb2_J2508"
        sSql += ",tb2.J2509 as tb2_J2509"
        sSql += ",tb2.J3501 as tb2_J3501"
        sSql += ",tb2.J3502 as tb2_J3502"
        sSql += ",tb2.J3503 as tb2_J3503"
        sSql += ",tb2.J3504 as tb2_J3504"
        sSql += ",tb2.J3505 as tb2_J3505"
        sSql += ",tb2.J3508 as tb2_J3508"
        sSql += ",tb2.J3509 as tb2_J3509"
        sSql += ",tb2.J4501 as tb2_J4501"
        sSql += ",tb2.J4502 as tb2_J4502"
        sSql += ",tb2.J4503 as tb2_J4503"
        sSql += ",tb2.J4504 as tb2_J4504"
        sSql += ",tb2.J4505 as tb2_J4505"
        sSql += ",tb2.J4508 as tb2_J4508"
        sSql += ",tb2.J4509 as tb2_J4509"
        ' Both tables' UPDCHK values come back with the data, one per table.
        sSql += ",tb1.UPDCHK as tb1_UPDCHK"
        sSql += ",tb2.UPDCHK as tb2_UPDCHK"
        sSql += " from JISY08F31B as tb1"
        ' A left join keeps the tb1 row even when JISY08F32B has no row with the same year, TCD
        ' and HCD. In that case every tb2_ column comes back null.
        sSql += " left join JISY08F32B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The year is quoted as text, while TCD and HCD are plain integers. The range 001 to 299
        ' is read as 1 to 299, so an HCD of 300 returns no rows, and Data_Set then reports success
        ' with nothing set.
        sSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                & "  and   tb1.HCD between 001 and 299"
        sSql += ";"

        Return sSql
    End Function

End Class
