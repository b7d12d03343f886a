Imports System.Web.UI.WebControls

Partial Public Class J07045F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page state for one fiscal year, prefecture and insurer. The g fields must be set before
    ''' Data_Set, Data_Update or Data_Check runs, because each builds SQL or check parameters from
    ''' them.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As DateTime
    ''' <summary>
    ''' Base date for the 36-day check: day i of the grid is this date plus i days, so day 1 is the
    ''' day after it.
    ''' </summary>
    Private gﾈﾝﾄﾞ As DateTime
    Private gdiv As Integer
    Private gikbn1 As Integer
    Dim pm As ClsCommon.Param_Struct

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Marker labels follow J{row}{column}{0 or 1}MK: rows 1 to 4 hold nine days each, and both
    ''' labels of a pair always receive the same text.
    ''' </summary>
    Protected WithEvents J1011MK As Global.System.Web.UI.WebControls.Label

    ' 
    ' Function:データセット処理
    '
    ' Check   :
    '
    ' Comment :
    '

    Private Function Data_Set() As Boolean

        ' Loads the record into the controls over a connection of its own. Returns True when the
        ' query succeeded, even if it found no row, in which case the controls keep their current
        ' values; on an error it shows the message and returns False.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Data_Set = False

        '画面表示用SQL文の設定
        strSQL = Sql_Select_Set()

        Try

            'DB接続open
            db.Connect("kokuho", "kokuho", "kokuho", -1)     'DB接続open

            'データリーダー作成
            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows = True Then
                ' Gamen_Set is called for every row, so if more than one row matched, the controls
                ' end up with the last one.
                While dr.Read                           'データあり


                    '変数にフィールド値を格納
                    Gamen_Set(dr)

                End While
            End If

            'DB切断
            db.Disconnect()
            dr.Dispose()

            Data_Set = True

        Catch oExcept As Exception
            JMsgBox("Data_Set", oExcept.Message)
        End Try

    End Function
    ''' <summary>
    ''' Same load as Data_Set() but on a connection the caller opened and will close. Errors are
    ''' logged with client address, browser and user, then thrown again to the caller.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False
        Dim strメソッド名 As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        '画面表示用SQL文の設定
        strSQL = Sql_Select_Set()

        Try
            'データリーダー作成
            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows = True Then
                While dr.Read
                    '変数にフィールド値を格納
                    Gamen_Set(dr)

                End While

            End If

            dr.Dispose()

            Data_Set = True

        Catch oExcept As Exception
            Dim クライアントパソコンのIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim クライアントパソコンの使用ブラウザ As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, クライアントパソコンのIP, クライアントパソコンの使用ブラウザ, guserid, "J07045F画", strメソッド名, oExcept.Source, oExcept.Message))
            Throw oExcept

        End Try

    End Function
    ' 
    ' Function:データ更新処理
    '
    ' Check   :
    '
    ' Comment :
    '

    Private Function Data_Update() As Boolean

        ' Saves both tables in one transaction on its own connection. Returns True only when both
        ' updates changed at least one row and the commit went through; otherwise it shows the
        ' message and returns False.
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim upf As Boolean = False

        'データセットの日付を更新日付として設定する（後で時刻をセット）
        Dim dtNOW As Date = DateTime.Now

        ' The stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text followed by the unpadded
        ' millisecond count, so it is always at least 20 characters long and the cut below never
        ' fails. At 12:34:56.789 the text ends in ":56789" and is cut back to ":567", keeping only
        ' the first millisecond digit; 5 ms and 500 ms both leave a trailing "5".
        gupdchk(0) = dtNOW.ToString("yyyy/MM/dd HH:mm:ss") & dtNOW.Millisecond.ToString
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            'DB接続open
            db.Connect("kokuho", "kokuho", "kokuho", -1)     'DB接続open

            ' Set only after Connect succeeds, so a failed connection skips the rollback and
            ' disconnect in the catch.
            upf = True
            'トランザクション開始
            db.BeginTransaction()

            '画面更新用SQL文の設定
            strSQL = Sql_Update_Set_01()

            'DB更新
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                ' A zero row count is treated as another user having saved first.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '画面更新用SQL文の設定
            strSQL = Sql_Update_Set_02()

            'DB更新
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                ' Throwing after the first update has run makes the catch roll it back, so the
                ' first table is never left updated without the second.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'トランザクション終了
            db.CommitTransaction()

            'DB切断
            db.Disconnect()

            ' The stamp is copied to indices 1 and 2 only after the commit; if either update fails
            ' they keep their earlier values and the session is not written.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            'Set UpdChk Data To Session 
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch oExcept As Exception
            If upf = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            JMsgBox("Data_Updatet", oExcept.Message)
        End Try

    End Function
    ''' <summary>
    ''' Same two updates as Data_Update() but inside the caller's connection and transaction:
    ''' nothing is committed or rolled back here. A zero row count still throws, and the error is
    ''' logged and thrown again so the caller can roll back.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean

        Dim strSQL As String = ""
        Dim strメソッド名 As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        'データセットの日付を更新日付として設定する（後で時刻をセット）
        Dim dtNOW As Date = DateTime.Now
        gupdchk(0) = dtNOW.ToString("yyyy/MM/dd HH:mm:ss") & dtNOW.Millisecond.ToString
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            '----------------------------------------
            'ＳＱＬ文の設定
            '----------------------------------------

            '画面更新用SQL文の設定
            strSQL = Sql_Update_Set_01()

            'DB更新
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '画面更新用SQL文の設定
            strSQL = Sql_Update_Set_02()

            'DB更新
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Indices 1 and 2 take the new stamp only after both updates have matched a row.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)

            'Set UpdChk Data To Session 
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch oExcept As Exception
            Dim クライアントパソコンのIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim クライアントパソコンの使用ブラウザ As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, クライアントパソコンのIP, クライアントパソコンの使用ブラウザ, guserid, "J07045F画", strメソッド名, oExcept.Source, oExcept.Message))
            Throw oExcept

        End Try

    End Function

    ''' <summary>
    ''' Runs the checks, marks each of the 36 days with ERR or CHK, moves focus to the first marked
    ''' day and opens the error report window. Returns True once the window has been requested and
    ''' False if anything threw; the checker is closed in either case.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim ret As Boolean = False
        Dim ck As ClsCheck = New ClsCheck()
        ck.Open()

        '必要な変数をセットする
        ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ck.gdiv = gdiv

        Try
            ' All 72 markers are cleared first so that a day with no error rows this time does not
            ' keep a mark from an earlier check.
            J1010mk.text = ""
            J1020mk.text = ""
            J1030mk.text = ""
            J1040mk.text = ""
            J1050mk.text = ""
            J1060mk.text = ""
            J1070mk.text = ""
            J1080mk.text = ""
            J1090mk.text = ""
            J1011mk.text = ""
            J1021mk.text = ""
            J1031mk.text = ""
            J1041mk.text = ""
            J1051mk.text = ""
            J1061mk.text = ""
            J1071mk.text = ""
            J1081mk.text = ""
            J1091mk.text = ""

            J2010mk.text = ""
            J2020mk.text = ""
            J2030mk.text = ""
            J2040mk.text = ""
            J2050mk.text = ""
            J2060mk.text = ""
            J2070mk.text = ""
            J2080mk.text = ""
            J2090mk.text = ""
            J2011mk.text = ""
            J2021mk.text = ""
            J2031mk.text = ""
            J2041mk.text = ""
            J2051mk.text = ""
            J2061mk.text = ""
            J2071mk.text = ""
            J2081mk.text = ""
            J2091mk.text = ""

            J3010mk.text = ""
            J3020mk.text = ""
            J3030mk.text = ""
            J3040mk.text = ""
            J3050mk.text = ""
            J3060mk.text = ""
            J3070mk.text = ""
            J3080mk.text = ""
            J3090mk.text = ""
            J3011mk.text = ""
            J3021mk.text = ""
            J3031mk.text = ""
            J3041mk.text = ""
            J3051mk.text = ""
            J3061mk.text = ""
            J3071mk.text = ""
            J3081mk.text = ""
            J3091mk.text = ""

            J4010mk.text = ""
            J4020mk.text = ""
            J4030mk.text = ""
            J4040mk.text = ""
            J4050mk.text = ""
            J4060mk.text = ""
            J4070mk.text = ""
            J4080mk.text = ""
            J4090mk.text = ""
            J4011mk.text = ""
            J4021mk.text = ""
            J4031mk.text = ""
            J4041mk.text = ""
            J4051mk.text = ""
            J4061mk.text = ""
            J4071mk.text = ""
            J4081mk.text = ""
            J4091mk.text = ""

            Dim p1day As DateTime
            Dim t1day As DateTime
            Dim t1cnt As Integer = 0

            'HJERR削除処理
            ck.HJERR削()
            ck.HJERRW削()

            '変数初期化
            ck.J07045FCHK(0)

            'HJERR作成
            ck.HJERR作(1)

            'チェック
            '前日セット
            p1day = gﾈﾝﾄﾞ
            'チェック
            For i As Integer = 1 To 36
                ' Day i maps to row (i - 1) \ 9 + 1 and column (i - 1) Mod 9 + 1; for i = 20 that
                ' is row 3, column 2, the pair J3020MK/J3021MK.
                t1day = DateAdd("d", i, p1day)

                ' The date goes into the condition as Visual Basic's string form of a Date, so
                ' TUKI has to hold that same text for a row to be found.
                If ck.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & t1day & "'") Then
                    Select Case i
                        Case Is = 1
                            J1010mk.text = "ERR"
                            J1011mk.text = "ERR"
                        Case Is = 2
                            J1020mk.text = "ERR"
                            J1021mk.text = "ERR"
                        Case Is = 3
                            J1030mk.text = "ERR"
                            J1031mk.text = "ERR"
                        Case Is = 4
                            J1040mk.text = "ERR"
                            J1041mk.text = "ERR"
                        Case Is = 5
                            J1050mk.text = "ERR"
                            J1051mk.text = "ERR"
                        Case Is = 6
                            J1060mk.text = "ERR"
                            J1061mk.text = "ERR"
                        Case Is = 7
                            J1070mk.text = "ERR"
                            J1071mk.text = "ERR"
                        Case Is = 8
                            J1080mk.text = "ERR"
                            J1081mk.text = "ERR"
                        Case Is = 9
                            J1090mk.text = "ERR"
                            J1091mk.text = "ERR"

                        Case Is = 10
                            J2010mk.text = "ERR"
                            J2011mk.text = "ERR"
                        Case Is = 11
                            J2020mk.text = "ERR"
                            J2021mk.text = "ERR"
                        Case Is = 12
                            J2030mk.text = "ERR"
                            J2031mk.text = "ERR"
                        Case Is = 13
                            J2040mk.text = "ERR"
                            J2041mk.text = "ERR"
                        Case Is = 14
                            J2050mk.text = "ERR"
                            J2051mk.text = "ERR"
                        Case Is = 15
                            J2060mk.text = "ERR"
                            J2061mk.text = "ERR"
                        Case Is = 16
                            J2070mk.text = "ERR"
                            J2071mk.text = "ERR"
                        Case Is = 17
                            J2080mk.text = "ERR"
                            J2081mk.text = "ERR"
                        Case Is = 18
                            J2090mk.text = "ERR"
                            J2091mk.text = "ERR"

                        Case Is = 19
                            J3010mk.text = "ERR"
                            J3011mk.text = "ERR"
                        Case Is = 20
                            J3020mk.text = "ERR"
                            J3021mk.text = "ERR"
                        Case Is = 21
                            J3030mk.text = "ERR"
                            J3031mk.text = "ERR"
                        Case Is = 22
                            J3040mk.text = "ERR"
                            J3041mk.text = "ERR"
                        Case Is = 23
                            J3050mk.text = "ERR"
                            J3051mk.text = "ERR"
                        Case Is = 24
                            J3060mk.text = "ERR"
                            J3061mk.text = "ERR"
                        Case Is = 25
                            J3070mk.text = "ERR"
                            J3071mk.text = "ERR"
                        Case Is = 26
                            J3080mk.text = "ERR"
                            J3081mk.text = "ERR"
                        Case Is = 27
                            J3090mk.text = "ERR"
                            J3091mk.text = "ERR"

                        Case Is = 28
                            J4010mk.text = "ERR"
                            J4011mk.text = "ERR"
                        Case Is = 29
                            J4020mk.text = "ERR"
                            J4021mk.text = "ERR"
                        Case Is = 30
                            J4030mk.text = "ERR"
                            J4031mk.text = "ERR"
                        Case Is = 31
                            J4040mk.text = "ERR"
                            J4041mk.text = "ERR"
                        Case Is = 32
                            J4050mk.text = "ERR"
                            J4051mk.text = "ERR"
                        Case Is = 33
                            J4060mk.text = "ERR"
                            J4061mk.text = "ERR"
                        Case Is = 34
                            J4070mk.text = "ERR"
                            J4071mk.text = "ERR"
                        Case Is = 35
                            J4080mk.text = "ERR"
                            J4081mk.text = "ERR"
                        Case Is = 36
                            J4090mk.text = "ERR"
                            J4091mk.text = "ERR"

                    End Select

                    ' The error pass runs first, so t1cnt keeps the earliest ERR day; a CHK day is
                    ' used only when no day has an error.
                    If t1cnt = 0 Then
                        t1cnt = i
                    End If

                End If

            Next i

            'チェック
            '前日セット
            p1day = gﾈﾝﾄﾞ
            'チェック
            For i As Integer = 1 To 36
                t1day = DateAdd("d", i, p1day)

                ' Because this pass runs second, a day with both × and △ rows ends up showing CHK,
                ' not ERR.
                If ck.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & t1day & "'") Then
                    Select Case i
                        Case Is = 1
                            J1010mk.text = "CHK"
                            J1011mk.text = "CHK"
                        Case Is = 2
                            J1020mk.text = "CHK"
                            J1021mk.text = "CHK"
                        Case Is = 3
                            J1030mk.text = "CHK"
                            J1031mk.text = "CHK"
                        Case Is = 4
                            J1040mk.text = "CHK"
                            J1041mk.text = "CHK"
                        Case Is = 5
                            J1050mk.text = "CHK"
                            J1051mk.text = "CHK"
                        Case Is = 6
                            J1060mk.text = "CHK"
                            J1061mk.text = "CHK"
                        Case Is = 7
                            J1070mk.text = "CHK"
                            J1071mk.text = "CHK"
                        Case Is = 8
                            J1080mk.text = "CHK"
                            J1081mk.text = "CHK"
                        Case Is = 9
                            J1090mk.text = "CHK"
                            J1091mk.text = "CHK"

                        Case Is = 10
                            J2010mk.text = "CHK"
                            J2011mk.text = "CHK"
                        Case Is = 11
                            J2020mk.text = "CHK"
                            J2021mk.text = "CHK"
                        Case Is = 12
                            J2030mk.text = "CHK"
                            J2031mk.text = "CHK"
                        Case Is = 13
                            J2040mk.text = "CHK"
                            J2041mk.text = "CHK"
                        Case Is = 14
                            J2050mk.text = "CHK"
                            J2051mk.text = "CHK"
                        Case Is = 15
                            J2060mk.text = "CHK"
                            J2061mk.text = "CHK"
                        Case Is = 16
                            J2070mk.text = "CHK"
                            J2071mk.text = "CHK"
                        Case Is = 17
                            J2080mk.text = "CHK"
                            J2081mk.text = "CHK"
                        Case Is = 18
                            J2090mk.text = "CHK"
                            J2091mk.text = "CHK"

                        Case Is = 19
                            J3010mk.text = "CHK"
                            J3011mk.text = "CHK"
                        Case Is = 20
                            J3020mk.text = "CHK"
                            J3021mk.text = "CHK"
                        Case Is = 21
                            J3030mk.text = "CHK"
                            J3031mk.text = "CHK"
                        Case Is = 22
                            J3040mk.text = "CHK"
                            J3041mk.text = "CHK"
                        Case Is = 23
                            J3050mk.text = "CHK"
                            J3051mk.text = "CHK"
                        Case Is = 24
                            J3060mk.text = "CHK"
                            J3061mk.text = "CHK"
                        Case Is = 25
                            J3070mk.text = "CHK"
                            J3071mk.text = "CHK"
                        Case Is = 26
                            J3080mk.text = "CHK"
                            J3081mk.text = "CHK"
                        Case Is = 27
                            J3090mk.text = "CHK"
                            J3091mk.text = "CHK"

                        Case Is = 28
                            J4010mk.text = "CHK"
                            J4011mk.text = "CHK"
                        Case Is = 29
                            J4020mk.text = "CHK"
                            J4021mk.text = "CHK"
                        Case Is = 30
                            J4030mk.text = "CHK"
                            J4031mk.text = "CHK"
                        Case Is = 31
                            J4040mk.text = "CHK"
                            J4041mk.text = "CHK"
                        Case Is = 32
                            J4050mk.text = "CHK"
                            J4051mk.text = "CHK"
                        Case Is = 33
                            J4060mk.text = "CHK"
                            J4061mk.text = "CHK"
                        Case Is = 34
                            J4070mk.text = "CHK"
                            J4071mk.text = "CHK"
                        Case Is = 35
                            J4080mk.text = "CHK"
                            J4081mk.text = "CHK"
                        Case Is = 36
                            J4090mk.text = "CHK"
                            J4091mk.text = "CHK"

                    End Select

                    If t1cnt = 0 Then
                        t1cnt = i
                    End If

                End If

            Next i

            ' t1cnt stays 0 when no day is marked, and focus is then left as it was.
            If t1cnt <> 0 Then
                ' The control name is "J0011" plus the day as two digits, e.g. day 7 gives
                ' J001107. A missing control makes this call throw, and the catch then shows the
                ' message and skips opening the report.
                CType(Page.FindControl("J0011" & t1cnt.ToString("00")), TextBox).Focus()
            End If

            ' The parameter structure is written back to the session with gikbn1 = 2 before the
            ' report window is opened.
            pm.gikbn1 = 2
            Session("Param") = pm

            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' The Finally block still closes the checker before this value is returned.
            Return True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ck.Close()
        End Try
        Return ret

    End Function
    ''' <summary>
    ''' Builds the query for one fiscal year, prefecture and insurer. Every column is aliased with a
    ''' tb1_ or tb2_ prefix so the two UPDCHK columns get distinct names.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        '自身のテーブルを取得するSQL
        Sql_Select_Set = "select "
        'tb1 のカラム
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
        'tb2 のカラム
        Sql_Select_Set = Sql_Select_Set & ",tb2.J0151 as tb2_J0151"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1501 as tb2_J1501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1502 as tb2_J1502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1503 as tb2_J1503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1504 as tb2_J1504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1505 as tb2_J1505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J1506 as tb2_J1506"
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
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3501 as tb2_J3501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3502 as tb2_J3502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3503 as tb2_J3503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3504 as tb2_J3504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3505 as tb2_J3505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3508 as tb2_J3508"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3509 as tb2_J3509"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4501 as tb2_J4501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4502 as tb2_J4502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4503 as tb2_J4503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4504 as tb2_J4504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4505 as tb2_J4505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4508 as tb2_J4508"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J4509 as tb2_J4509"
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set = Sql_Select_Set & ",tb2.UPDCHK as tb2_UPDCHK"
        'From部編集
        Sql_Select_Set = Sql_Select_Set & " from JISY08F41A as tb1"
        ' A left join, so the tb1 row is returned even without a matching tb2 row; all tb2 columns
        ' are then DBNull.
        Sql_Select_Set = Sql_Select_Set & " left join JISY08F42A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' NENDO is compared as quoted text built from the Date's string form, while TCD and HCD
        ' are compared as unquoted numbers.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                                        & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                                        & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                                        & "  and   tb1.HCD between 001 and 299"

        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

End Class
