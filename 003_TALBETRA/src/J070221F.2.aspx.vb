' The code loads one record for a given gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gskbn1 from
' JISY08KF721 left-joined to JISY08KF722 and passes each row to Gamen_Set. It checks the input and
' marks 36 period entries as ERR or CHK, then saves through two update statements guarded by a
' time stamp kept in gupdchk. Loading and saving each have two forms. One opens its own
' connection, shows failures with JMsgBox and returns False. The other works on a connection the
' caller passes in, logs the failure with the client address and browser, and rethrows. The
' g-fields feed the query and the checker, so they must be set before any of these methods runs.
Option Strict On
Option Explicit On

Imports System.Data.Odbc

Partial Public Class J070221F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Read here only when a failure is written to the error log.
    ''' </summary>
    Private guserid As String
    ''' <summary>
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ go into the select as unquoted numbers, go into the stamp
    ''' recheck as parameters, and are copied into the checker.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Only copied into the checker here.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Quoted into the select as text, passed as a parameter to the stamp recheck, and used as the
    ''' base date of both marking loops.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Only copied into the checker here.
    ''' </summary>
    Private gdiv As Integer
    Private gikbn1 As Integer
    ''' <summary>
    ''' Its quotes are doubled when it is placed in the select text, and it is also passed to
    ''' J070221FCHK and to the stamp recheck.
    ''' </summary>
    Private gskbn1 As String

    ''' <summary>
    ''' Its gikbn1 is set to 2 and the whole structure is put in Session("Param") before the error
    ''' print window opens.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct

    '-------------------------------------------------------------------------------
    '　処理名：起動処理
    '
    '　機能：初期処理時に起動
    '-------------------------------------------------------------------------------
    Private Function Data_Set() As Boolean

        ' Standalone load: it connects, runs the select, and hands every row to Gamen_Set in read
        ' order. It returns True once the rows are read and the connection is closed. On any
        ' exception it shows the message and returns False without rethrowing.
        Dim OdbcReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim odbcDB As New OdbcDbIf
        ' Lets the catch block disconnect only when Connect had already succeeded.
        Dim DbConnect As Boolean = False        'DBコネクト済フラグ
        Data_Set = False

        sql = Sql_Select_Set()
        Try

            'DBオープン
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            DbConnect = True        'DBコネクト済

            'データを取得
            OdbcReader = odbcDB.ExecuteSql2(sql, -1)

            ' When no rows come back, no row is passed to Gamen_Set and the function still returns
            ' True.
            If OdbcReader.HasRows = True Then
                While (OdbcReader.Read())
                    'データセット
                    Gamen_Set(OdbcReader)
                End While
            End If

            'Readerクローズ
            odbcDB.Disconnect()
            OdbcReader.Dispose()

            Data_Set = True

        Catch ex As Exception
            ' The reader is disposed here only if ExecuteSql2 had returned one before the failure.
            If OdbcReader IsNot Nothing Then OdbcReader.Dispose()
            If DbConnect = True Then odbcDB.Disconnect()
            JMsgBox("Data_Set", ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' This overload uses the caller's connection. It never connects or disconnects, so the caller
    ''' owns the connection and any transaction. On failure it logs and rethrows instead of showing
    ''' a message.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim OdbcReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Data_Set = False

        ' Gives the method's own name for the log line, here "Data_Set".
        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Dim clientIp As String
        Dim clientBrowser As String

        sql = Sql_Select_Set()

        Try

            'データを取得
            OdbcReader = db.ExecuteSql2(sql, -1)

            If OdbcReader.HasRows = True Then
                While (OdbcReader.Read())
                    'データセット
                    Gamen_Set(OdbcReader)
                End While
            End If

            'Readerクローズ
            OdbcReader.Dispose()

            Data_Set = True

        Catch ex As Exception
            If OdbcReader IsNot Nothing Then OdbcReader.Dispose()

            ' The client address and browser are read only on the failure path, and only for the
            ' log line.
            clientIp = System.Web.HttpContext.Current.Request.UserHostAddress
            clientBrowser = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, clientIp, clientBrowser, guserid, "J070221F画", methodName, ex.Source, ex.Message))
            ' Rethrowing lets the caller see the failure and decide what to do with its open
            ' connection.
            Throw ex
        End Try
    End Function
    '-------------------------------------------------------------------------------
    '　処理名：更新処理
    '-------------------------------------------------------------------------------
    Private Function Data_Update() As Boolean

        ' Standalone save: it makes a new stamp, connects, begins a transaction and runs two
        ' updates. If either update affects no rows, the code throws a message saying another user
        ' has already processed the record. The catch then rolls back both updates, so neither one
        ' stays. It returns True only after a commit.
        Dim sql As String = ""
        Dim odbcDB As New OdbcDbIf
        Data_Update = False
        '楽観的排他制御(4/4)
        Dim DbConnect As Boolean = False        'DBコネクト済フラグ
        Dim dtNow As New DateTime               '現在日付

        ' The stamp is put in gupdchk(0) before either update builder runs, so both builders run
        ' after the new value is set.
        dtNow = DateTime.Now
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        ' The stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text followed by the 3-digit padded
        ' millisecond count, cut to 20 characters. Only the first digit of the milliseconds
        ' survives (the tenths), so 7 ms and 70 ms end in "0" and 742 ms in "7". The cut never
        ' fails because the millisecond count always adds three digits.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            'DBオープン
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            DbConnect = True        'DBコネクト済
            'トランザクション開始
            odbcDB.BeginTransaction()

            '更新１
            sql = Sql_Update_Set_01()
            ' A result of zero from ExecuteSql5 is treated as a concurrent change. The throw sends
            ' control to the rollback below.
            If odbcDB.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新２
            sql = Sql_Update_Set_02()
            If odbcDB.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'コミット
            odbcDB.CommitTransaction()
            'DBクローズ
            odbcDB.Disconnect()

            '楽観的排他制御(4/4)
            gupdchk(1) = gupdchk(0)
            ' gupdchk(1) and gupdchk(2) take the new stamp only after the commit. On failure they
            ' keep their earlier values, though gupdchk(0) already holds the new one.
            gupdchk(2) = gupdchk(0)

            ' Session("UpdChk") is written only on this success path.
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception

            ' The rollback and disconnect run only when a connection had been opened. The failure
            ' is then shown, not rethrown.
            If DbConnect = True Then
                'ロールバック
                odbcDB.RollbackTransaction()
                'DBクローズ
                odbcDB.Disconnect()
            End If

            JMsgBox("Data_Updatet", ex.Message)

        End Try

    End Function
    ''' <summary>
    ''' This save uses the caller's connection and opens no transaction of its own. Between the two
    ''' updates, a parameterized select must find the DIV 1 row holding this save's stamp. If it
    ''' does not, the code throws before the second update runs. Any failure is logged and rethrown,
    ''' so rollback is up to the caller.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim sql As String = ""
        Data_Update = False

        Dim methodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Dim clientIp As String
        Dim clientBrowser As String

        Dim dtNow As New DateTime               '現在日付
        dtNow = DateTime.Now
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        ' This is the same 20-character stamp as in the transactional overload: the seconds plus
        ' the first digit of the millisecond count padded to 3 digits.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'TABLE更新
            sql = Sql_Update_Set_01()
            ' When the first update changes no rows, the code throws before the stamp recheck and
            ' the second update.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08KF721 Where NENDO = ? And TCD = ? And HCD = ? And KBN = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gskbn1, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Reached only after the first update and the stamp recheck have both passed.
            sql = Sql_Update_Set_02()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' As in the standalone save, the session and gupdchk(1) and gupdchk(2) change only
            ' after both updates succeed.
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception

            clientIp = System.Web.HttpContext.Current.Request.UserHostAddress
            clientBrowser = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, clientIp, clientBrowser, guserid, "J070221F画", methodName, ex.Source, ex.Message))
            ' Nothing is undone here. The caller gets the exception with its connection still in
            ' whatever state the statements left.
            Throw ex

        End Try

    End Function
    '-------------------------------------------------------------------------------
    '　処理名：チェック処理（ボタンクリック処理）
    '
    '　機能：入力されたデータのチェックを行う
    '-------------------------------------------------------------------------------
    Private Function Data_Check() As Boolean

        ' The check clears all 72 marker labels and runs the checker. It then marks each of the 36
        ' entries ERR ('×') or CHK ('△'), focuses the first flagged input, and opens the error
        ' print window. It returns True whenever this finishes, even if entries were flagged. Only
        ' an exception leaves False.
        Data_Check = False
        Dim clsChk As ClsCheck = New ClsCheck

        'オープン
        clsChk.Open()

        'クラス変数設定
        clsChk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clsChk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clsChk.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
        clsChk.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
        clsChk.gdiv = Me.gdiv

        Try

            '*************************************************************************************************
            'RDLCレイアウト仮定）
            '2010	3	エラー名称	ERROR1	条件'×'	        LABEL	J1010MK	*1部分が変わる
            '2010	13	任意	        OPTIONAL2	エラー発生時の入力値	TEXTBOX	J0011***	*1部分が変わる　TAG設定
            'タグ　   201001
            'タグ　　 201011
            '*************************************************************************************************

            J1010MK.Text = "" : J1020MK.Text = "" : J1030MK.Text = "" : J1040MK.Text = "" : J1050MK.Text = "" : J1060MK.Text = "" : J1070MK.Text = "" : J1080MK.Text = "" : J1090MK.Text = ""
            J1011MK.Text = "" : J1021MK.Text = "" : J1031MK.Text = "" : J1041MK.Text = "" : J1051MK.Text = "" : J1061MK.Text = "" : J1071MK.Text = "" : J1081MK.Text = "" : J1091MK.Text = ""
            J2010MK.Text = "" : J2020MK.Text = "" : J2030MK.Text = "" : J2040MK.Text = "" : J2050MK.Text = "" : J2060MK.Text = "" : J2070MK.Text = "" : J2080MK.Text = "" : J2090MK.Text = ""
            J2011MK.Text = "" : J2021MK.Text = "" : J2031MK.Text = "" : J2041MK.Text = "" : J2051MK.Text = "" : J2061MK.Text = "" : J2071MK.Text = "" : J2081MK.Text = "" : J2091MK.Text = ""
            J3010MK.Text = "" : J3020MK.Text = "" : J3030MK.Text = "" : J3040MK.Text = "" : J3050MK.Text = "" : J3060MK.Text = "" : J3070MK.Text = "" : J3080MK.Text = "" : J3090MK.Text = ""
            J3011MK.Text = "" : J3021MK.Text = "" : J3031MK.Text = "" : J3041MK.Text = "" : J3051MK.Text = "" : J3061MK.Text = "" : J3071MK.Text = "" : J3081MK.Text = "" : J3091MK.Text = ""
            J4010MK.Text = "" : J4020MK.Text = "" : J4030MK.Text = "" : J4040MK.Text = "" : J4050MK.Text = "" : J4060MK.Text = "" : J4070MK.Text = "" : J4080MK.Text = "" : J4090MK.Text = ""
            J4011MK.Text = "" : J4021MK.Text = "" : J4031MK.Text = "" : J4041MK.Text = "" : J4051MK.Text = "" : J4061MK.Text = "" : J4071MK.Text = "" : J4081MK.Text = "" : J4091MK.Text = ""

            ' Holds the number of the first flagged entry, or 0 when nothing is flagged.
            Dim intTAG As Integer = 0    'タグ番号

            Dim dfDATE As Date
            Dim dtDATE As Date

            intTAG = 0

            '１）入力チェック
            clsChk.HJERR削()
            clsChk.HJERRW削()

            '入力チェック
            clsChk.J070221FCHK(0, gskbn1)

            clsChk.HJERR作(1)    '入力チェック処理へ

            'FROM TO の TO　の月の初日を求める
            dtDATE = gﾈﾝﾄﾞ

            ' Entry i maps to label row (i - 1) \ 9 + 1 and column (i - 1) Mod 9 + 1. For example,
            ' i = 12 gives row 2, column 3, which is J2030MK and J2031MK.
            For i As Integer = 1 To 36
                'FROM TO の　全期間
                dfDATE = DateAdd("d", i, dtDATE)

                ' The date is placed in the filter by the default Date-to-String conversion.
                If clsChk.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & dfDATE & "'") = True Then
                    Select Case i
                        Case 1 : J1010MK.Text = "ERR" : J1011MK.Text = "ERR"
                        Case 2 : J1020MK.Text = "ERR" : J1021MK.Text = "ERR"
                        Case 3 : J1030MK.Text = "ERR" : J1031MK.Text = "ERR"
                        Case 4 : J1040MK.Text = "ERR" : J1041MK.Text = "ERR"
                        Case 5 : J1050MK.Text = "ERR" : J1051MK.Text = "ERR"
                        Case 6 : J1060MK.Text = "ERR" : J1061MK.Text = "ERR"
                        Case 7 : J1070MK.Text = "ERR" : J1071MK.Text = "ERR"
                        Case 8 : J1080MK.Text = "ERR" : J1081MK.Text = "ERR"
                        Case 9 : J1090MK.Text = "ERR" : J1091MK.Text = "ERR"
                        Case 10 : J2010MK.Text = "ERR" : J2011MK.Text = "ERR"
                        Case 11 : J2020MK.Text = "ERR" : J2021MK.Text = "ERR"
                        Case 12 : J2030MK.Text = "ERR" : J2031MK.Text = "ERR"
                        Case 13 : J2040MK.Text = "ERR" : J2041MK.Text = "ERR"
                        Case 14 : J2050MK.Text = "ERR" : J2051MK.Text = "ERR"
                        Case 15 : J2060MK.Text = "ERR" : J2061MK.Text = "ERR"
                        Case 16 : J2070MK.Text = "ERR" : J2071MK.Text = "ERR"
                        Case 17 : J2080MK.Text = "ERR" : J2081MK.Text = "ERR"
                        Case 18 : J2090MK.Text = "ERR" : J2091MK.Text = "ERR"
                        Case 19 : J3010MK.Text = "ERR" : J3011MK.Text = "ERR"
                        Case 20 : J3020MK.Text = "ERR" : J3021MK.Text = "ERR"
                        Case 21 : J3030MK.Text = "ERR" : J3031MK.Text = "ERR"
                        Case 22 : J3040MK.Text = "ERR" : J3041MK.Text = "ERR"
                        Case 23 : J3050MK.Text = "ERR" : J3051MK.Text = "ERR"
                        Case 24 : J3060MK.Text = "ERR" : J3061MK.Text = "ERR"
                        Case 25 : J3070MK.Text = "ERR" : J3071MK.Text = "ERR"
                        Case 26 : J3080MK.Text = "ERR" : J3081MK.Text = "ERR"
                        Case 27 : J3090MK.Text = "ERR" : J3091MK.Text = "ERR"
                        Case 28 : J4010MK.Text = "ERR" : J4011MK.Text = "ERR"
                        Case 29 : J4020MK.Text = "ERR" : J4021MK.Text = "ERR"
                        Case 30 : J4030MK.Text = "ERR" : J4031MK.Text = "ERR"
                        Case 31 : J4040MK.Text = "ERR" : J4041MK.Text = "ERR"
                        Case 32 : J4050MK.Text = "ERR" : J4051MK.Text = "ERR"
                        Case 33 : J4060MK.Text = "ERR" : J4061MK.Text = "ERR"
                        Case 34 : J4070MK.Text = "ERR" : J4071MK.Text = "ERR"
                        Case 35 : J4080MK.Text = "ERR" : J4081MK.Text = "ERR"
                        Case 36 : J4090MK.Text = "ERR" : J4091MK.Text = "ERR"
                    End Select

                    ' Because the error pass runs first, an error takes focus over an earlier
                    ' check-only entry. For example, an error at entry 20 beats a '△' at entry 5.
                    If intTAG = 0 Then intTAG = i
                End If

            Next

            'FROM TO の TO　の月の初日を求める
            dtDATE = gﾈﾝﾄﾞ

            ' This pass runs after the error pass. An entry that also has a '×' row is skipped,
            ' so it keeps showing ERR.
            For i As Integer = 1 To 36
                'FROM TO の　全期間
                dfDATE = DateAdd("d", i, dtDATE)

                If clsChk.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & dfDATE & "'") = True AndAlso Not clsChk.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & dfDATE & "'") Then
                    Select Case i
                        Case 1 : J1010MK.Text = "CHK" : J1011MK.Text = "CHK"
                        Case 2 : J1020MK.Text = "CHK" : J1021MK.Text = "CHK"
                        Case 3 : J1030MK.Text = "CHK" : J1031MK.Text = "CHK"
                        Case 4 : J1040MK.Text = "CHK" : J1041MK.Text = "CHK"
                        Case 5 : J1050MK.Text = "CHK" : J1051MK.Text = "CHK"
                        Case 6 : J1060MK.Text = "CHK" : J1061MK.Text = "CHK"
                        Case 7 : J1070MK.Text = "CHK" : J1071MK.Text = "CHK"
                        Case 8 : J1080MK.Text = "CHK" : J1081MK.Text = "CHK"
                        Case 9 : J1090MK.Text = "CHK" : J1091MK.Text = "CHK"
                        Case 10 : J2010MK.Text = "CHK" : J2011MK.Text = "CHK"
                        Case 11 : J2020MK.Text = "CHK" : J2021MK.Text = "CHK"
                        Case 12 : J2030MK.Text = "CHK" : J2031MK.Text = "CHK"
                        Case 13 : J2040MK.Text = "CHK" : J2041MK.Text = "CHK"
                        Case 14 : J2050MK.Text = "CHK" : J2051MK.Text = "CHK"
                        Case 15 : J2060MK.Text = "CHK" : J2061MK.Text = "CHK"
                        Case 16 : J2070MK.Text = "CHK" : J2071MK.Text = "CHK"
                        Case 17 : J2080MK.Text = "CHK" : J2081MK.Text = "CHK"
                        Case 18 : J2090MK.Text = "CHK" : J2091MK.Text = "CHK"
                        Case 19 : J3010MK.Text = "CHK" : J3011MK.Text = "CHK"
                        Case 20 : J3020MK.Text = "CHK" : J3021MK.Text = "CHK"
                        Case 21 : J3030MK.Text = "CHK" : J3031MK.Text = "CHK"
                        Case 22 : J3040MK.Text = "CHK" : J3041MK.Text = "CHK"
                        Case 23 : J3050MK.Text = "CHK" : J3051MK.Text = "CHK"
                        Case 24 : J3060MK.Text = "CHK" : J3061MK.Text = "CHK"
                        Case 25 : J3070MK.Text = "CHK" : J3071MK.Text = "CHK"
                        Case 26 : J3080MK.Text = "CHK" : J3081MK.Text = "CHK"
                        Case 27 : J3090MK.Text = "CHK" : J3091MK.Text = "CHK"
                        Case 28 : J4010MK.Text = "CHK" : J4011MK.Text = "CHK"
                        Case 29 : J4020MK.Text = "CHK" : J4021MK.Text = "CHK"
                        Case 30 : J4030MK.Text = "CHK" : J4031MK.Text = "CHK"
                        Case 31 : J4040MK.Text = "CHK" : J4041MK.Text = "CHK"
                        Case 32 : J4050MK.Text = "CHK" : J4051MK.Text = "CHK"
                        Case 33 : J4060MK.Text = "CHK" : J4061MK.Text = "CHK"
                        Case 34 : J4070MK.Text = "CHK" : J4071MK.Text = "CHK"
                        Case 35 : J4080MK.Text = "CHK" : J4081MK.Text = "CHK"
                        Case 36 : J4090MK.Text = "CHK" : J4091MK.Text = "CHK"
                    End Select

                    If intTAG = 0 Then intTAG = i
                End If

            Next

            ' The control ID is "J0011" plus the two-digit entry number, so entry 7 gives
            ' "J001107". If no such control exists, Focus is called on Nothing and the catch shows
            ' the resulting message.
            If intTAG <> 0 Then
                CType(Page.FindControl("J0011" & intTAG.ToString("00")), System.Web.UI.WebControls.TextBox).Focus()
            End If

            ' pm is set and stored in the session whether or not any entry was flagged.
            pm.gikbn1 = 2
            Session("Param") = pm

            ' The print window opens after every completed check, including when no entry is
            ' marked.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True
            ' Leaving here still runs the Finally block, so the checker is closed on success as
            ' well.
            Exit Function

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on every exit path after the Try, whether the check succeeds or fails.
            Call clsChk.Close()
        End Try

    End Function
    '-------------------------------------------------------------------------------
    '　処理名：検索条件設定処理
    '
    '　機能：SQL文の検索条件の設定を行う
    '-------------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String

        ' The select reads one joined row set. Each column is aliased with its table prefix, so
        ' columns with the same name in both tables, such as UPDCHK, stay distinct for Gamen_Set.
        Dim sql As String = ""

        '*** SQL文の作成 ***
        sql = "select "      'SQL文の作成 
        sql += " tb1.DIV as tb1_DIV"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0012 as tb1_J0012"
        sql += ",tb1.J0014 as tb1_J0014"
        sql += ",tb1.J0015 as tb1_J0015"
        sql += ",tb1.J0016 as tb1_J0016"
        sql += ",tb1.J0001 as tb1_J0001"
        sql += ",tb1.J0010 as tb1_J0010"
        sql += ",tb1.J0013 as tb1_J0013"
        sql += ",tb1.J0017 as tb1_J0017"
        sql += ",tb1.J0018 as tb1_J0018"
        sql += ",tb1.J0019 as tb1_J0019"
        sql += ",tb2.J0151 as tb2_J0151"
        sql += ",tb2.J1501 as tb2_J1501"
        sql += ",tb2.J1502 as tb2_J1502"
        sql += ",tb2.J1503 as tb2_J1503"
        sql += ",tb2.J1504 as tb2_J1504"
        sql += ",tb2.J1505 as tb2_J1505"
        sql += ",tb2.J1506 as tb2_J1506"
        sql += ",tb2.J1508 as tb2_J1508"
        sql += ",tb2.J1509 as tb2_J1509"
        sql += ",tb2.J2501 as tb2_J2501"
        sql += ",tb2.J2502 as tb2_J2502"
        sql += ",tb2.J2503 as tb2_J2503"
        sql += ",tb2.J2504 as tb2_J2504"
        sql += ",tb2.J2505 as tb2_J2505"
        sql += ",tb2.J2506 as tb2_J2506"
        sql += ",tb2.J2508 as tb2_J2508"
        sql += ",tb2.J2509 as tb2_J2509"
        sql += ",tb2.J3501 as tb2_J3501"
        sql += ",tb2.J3502 as tb2_J3502"
        sql += ",tb2.J3503 as tb2_J3503"
        sql += ",tb2.J3504 as tb2_J3504"
        sql += ",tb2.J3505 as tb2_J3505"
        sql += ",tb2.J3508 as tb2_J3508"
        sql += ",tb2.J3509 as tb2_J3509"
        sql += ",tb2.J4501 as tb2_J4501"
        sql += ",tb2.J4502 as tb2_J4502"
        sql += ",tb2.J4503 as tb2_J4503"
        sql += ",tb2.J4504 as tb2_J4504"
        sql += ",tb2.J4505 as tb2_J4505"
        sql += ",tb2.J4508 as tb2_J4508"
        sql += ",tb2.J4509 as tb2_J4509"
        ' Both tables' stamps are read, as tb1_UPDCHK and tb2_UPDCHK.
        sql += ",tb1.UPDCHK as tb1_UPDCHK"
        sql += ",tb2.UPDCHK as tb2_UPDCHK"

        sql += " from JISY08KF721 as tb1"
        ' With a left join, a JISY08KF721 row that has no match in JISY08KF722 still comes back,
        ' with every tb2 column Null.
        sql += " left join JISY08KF722 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.KBN =  tb2.KBN"

        ' HCD must also fall between 300 and 887. A gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 250 therefore matches no rows,
        ' and Data_Set still returns True without setting anything. gﾈﾝﾄﾞ is compared as quoted
        ' text from the default Date-to-String conversion.
        sql += " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and " & "  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  tb1.HCD between 300 and 887 " & "  and " & "  tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"

        ' The statement ends with a semicolon and nothing follows it.
        sql += ";"

        Sql_Select_Set = sql

    End Function

End Class
