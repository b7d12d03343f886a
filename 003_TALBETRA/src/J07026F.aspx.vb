' Code-behind for a page that loads one insurer's yearly record into the form, saves it with a
' timestamp check against other users' changes, and marks each of 36 items as having errors or
' warnings. Data_Set runs the SELECT built by Sql_Select_Set and passes each row to Gamen_Set. The
' parameterless Data_Set and Data_Update open and close their own connection and show failures in
' a message box. The overloads that take an open OdbcDbIf leave the connection and transaction to
' the caller, log the failure and rethrow it. Data_Update writes two tables and, on success,
' copies the new stamp into gupdchk slots 1 and 2 and stores the array in Session("UpdChk"). Every
' step filters on gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these fields must hold the key before
' any method runs.
Imports System.Math
Imports System.Web
Imports System.Web.UI
Partial Public Class J07026F画
    Inherits System.Web.UI.Page

    Private guserid As String           ' ログインユーザーＩＤ
    ''' <summary>
    ''' Goes into the SQL as an unquoted number and filters column TCD in both the SELECT and the
    ''' stamp check.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer    ' 都道府県番号
    ''' <summary>
    ''' Goes into the SQL as an unquoted number and filters column HCD. The SELECT also requires HCD
    ''' between 1 and 299, so a number outside that range loads no rows.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer        ' 保険者番号
    Private gﾈﾝｹﾞﾂ As DateTime          ' 処理年月
    ''' <summary>
    ''' Base date for Data_Check: item n (1 to 36) is looked up under this date plus n days. The
    ''' SELECT and the stamp check filter NENDO on it.
    ''' </summary>
    Private gﾈﾝﾄﾞ As DateTime            ' 年度
    ''' <summary>
    ''' Copied to the ClsCheck instance in Data_Check and not read anywhere else here.
    ''' </summary>
    Private gdiv As Integer             ' データ作成区分
    Private gikbn1 As Integer           ' 一括作成区分

    '------------------------------------------------------------------------------------------------------
    '　機能：データセット処理（コネクションオープン後に行う）
    '  返値：True：データセットOK、False：データセットNG
    '------------------------------------------------------------------------------------------------------
    Private Function Data_Set() As Boolean
        ' Opens and closes its own connection. It returns True whenever no exception occurs, even
        ' when no row matches, because HasRows only skips the loop. It returns False only after a
        ' caught exception has been shown in a message box.
        Dim dbReader As Odbc.OdbcDataReader = Nothing           'データリーダークラス
        Dim selSQL As String = ""                               'SELECT分格納用
        Dim db_riyou As OdbcDbIf = New OdbcDbIf                 'ＤＢクラスのインスタンス作成
        Dim Data_Set_flg As Boolean = False                    'Data_Set terminates normally

        ' ＳＱＬ文字列取得
        selSQL = Sql_Select_Set()  'SQL文取得

        Try

            ' データベースオープン
            db_riyou.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD")

            ' SQL実行（利用者情報取得）
            dbReader = db_riyou.ExecuteSql2(selSQL)

            ' 取得データがある場合、画面に表示
            If dbReader.HasRows Then
                ' The left join yields a row for each matching row of the first table. Where no
                ' second-table row exists, the tb2_ columns are null when Gamen_Set reads them.
                ' Because DIV is not filtered, every DIV row of the key reaches Gamen_Set in turn.
                Do Until dbReader.Read = False
                    Call Gamen_Set(dbReader)                  '画面セット処理
                Loop
            End If

            Data_Set_flg = True     ' Data_Set terminates normally

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' Finally runs on both paths, so the reader and the connection are released even after
            ' the error message.
            If Not dbReader Is Nothing Then dbReader.Dispose()
            'データベースクローズ
            db_riyou.Disconnect()
        End Try
        Return Data_Set_flg
    End Function

    ''' <summary>
    ''' Variant for a connection the caller already opened. It neither connects nor disconnects, and
    ''' on failure it logs and rethrows instead of showing a message.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim dbReader As Odbc.OdbcDataReader = Nothing           'データリーダークラス
        Dim selSQL As String = ""                               'SELECT分格納用
        Dim Data_Set_flg As Boolean = False                    'Data_Set terminates normally
        ' The method name is read at run time so that the log line names this overload.
        Dim sFncNam As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' ＳＱＬ文字列取得
        selSQL = Sql_Select_Set()  'SQL文取得

        Try
            ' SQL実行（利用者情報取得）
            dbReader = db.ExecuteSql2(selSQL)

            ' 取得データがある場合、画面に表示
            If dbReader.HasRows Then
                Do Until dbReader.Read = False
                    Call Gamen_Set(dbReader)                  '画面セット処理
                Loop
            End If

            ' The reader is closed before returning, so the caller's still-open connection does
            ' not keep an open reader into its next command.
            dbReader.Dispose()
            Data_Set_flg = True     ' Data_Set terminates normally

        Catch ex As Exception
            ' There is no Finally here, so the reader must also be released on the failure path
            ' before the rethrow.
            If dbReader IsNot Nothing Then dbReader.Dispose()

            Dim uid As String = HttpContext.Current.Request.UserHostAddress
            Dim br = Request.Browser.Browser + Request.Browser.Version

            ' The arguments are the client address, the browser name and version, the login user,
            ' the page name, the method name, the exception source and its message, in the order
            ' the format string expects.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, uid, br, guserid, "J07026F画", sFncNam, ex.Source, ex.Message))
            ' Rethrowing lets the caller, which owns the connection, decide on rollback. This
            ' overload therefore never returns False.
            Throw ex

        End Try
        Return Data_Set_flg
    End Function

    '------------------------------------------------------------------------------------------------------
    '　機能：データ更新処理
    '  返値：True：更新OK、False：更新NG
    '------------------------------------------------------------------------------------------------------
    Private Function Data_Update() As Boolean
        ' Runs both updates in one transaction on a connection of its own. The first update sets
        ' the stamp that both tables receive.
        Dim updtSQL As String = ""                              'Update文格納用
        Dim db_riyou As OdbcDbIf = New OdbcDbIf                 'ＤＢクラスのインスタンス作成
        Dim DbCloseFlg As Boolean = False                       'False：Close前 True:Close後
        Dim Data_Update_flg As Boolean = False                  'Data_Update terminates normally
        Dim upddate As Date = Date.Now                          ' 更新年月日退避
        ' gupdchk(0) is overwritten before any SQL runs, so it holds the new stamp even when the
        ' save later fails. Slots 1 and 2 change only after a commit.
        gupdchk(0) = upddate.ToString("yyyy/MM/dd HH:mm:ss") & upddate.Millisecond.ToString("000")  ' 退避データセット

        ' "yyyy/MM/dd HH:mm:ss" is 19 characters and the millisecond is appended with zero
        ' padding to 3 digits, so cutting at 20 keeps its first digit. For example, 789 ms ends
        ' in "7", 7 ms in "0". Substring cannot fail, because at least one digit is always appended.
        gupdchk(0) = gupdchk(0).Substring(0, 20)  'ミリ秒管理追加

        Try

            ' データベースオープン
            db_riyou.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD")
            ' Set only after Connect succeeds. A failed connect therefore skips the rollback and
            ' disconnect in the Catch block.
            DbCloseFlg = True

            'トランザクション開始宣言
            db_riyou.BeginTransaction()

            '更新用SQL文取得（保険者管理テーブル更新用）
            updtSQL = Sql_Update_Set_01()

            ' 保険者管理テーブル更新 SQL実行
            If db_riyou.ExecuteSql5(updtSQL) = 0 Then
                ' Zero affected rows means the row no longer matches what this screen loaded.
                ' Throwing sends control to the Catch block, which rolls back the whole
                ' transaction.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新用SQL文取得（保険者管理状況テーブル更新用）
            updtSQL = Sql_Update_Set_02()

            ' 保険者管理状況テーブル更新 SQL実行
            If db_riyou.ExecuteSql5(updtSQL) = 0 Then
                ' The same rule holds for the second table: a zero count undoes the first table's
                ' update as well.
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")

            End If

            'コミット
            db_riyou.CommitTransaction()
            ' The connection is closed right after the commit. The stamp copies and the session
            ' update below then need no database.
            db_riyou.Disconnect()
            ' 排他用タイムスタンプ設定
            gupdchk(1) = gupdchk(0)
            ' 排他用タイムスタンプ設定
            gupdchk(2) = gupdchk(0)
            ' 画面保持項目更新
            Session("UpdChk") = gupdchk
            ' Slots 1 and 2 now equal the new stamp, so the next save from this screen compares
            ' against what was just written.
            Data_Update_flg = True      ' Data_Updatet terminates normally

        Catch ex As Exception
            ' Rollback and disconnect happen only when Connect succeeded, keyed on DbCloseFlg.
            If DbCloseFlg = True Then
                'ロールバック
                db_riyou.RollbackTransaction()
                db_riyou.Disconnect()
            End If
            ' The message box receives the exception text, such as the other-user message thrown
            ' above.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return Data_Update_flg

    End Function

    ''' <summary>
    ''' Variant inside a transaction the caller opened. It does not commit or roll back; it leaves
    ''' both to the caller through the rethrow.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim updtSQL As String = ""                              'Update文格納用
        Dim Data_Update_flg As Boolean = False                  'Data_Update terminates normally
        Dim sFncNam As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' Taken once per call, so both tables and the DIV 1 check below compare the same value.
        Dim upddate As Date = Date.Now                          ' 更新年月日退避
        gupdchk(0) = upddate.ToString("yyyy/MM/dd HH:mm:ss") & upddate.Millisecond.ToString("000")  ' 退避データセット
        ' The same 20-character rule as the other overload applies: the 19-character date and time
        ' plus the first digit of the millisecond padded to 3 digits.
        gupdchk(0) = gupdchk(0).Substring(0, 20)  'ミリ秒管理追加

        Try

            '更新用SQL文取得（保険者管理テーブル更新用）
            updtSQL = Sql_Update_Set_01()

            ' 保険者管理テーブル更新 SQL実行
            If db.ExecuteSql5(updtSQL) = 0 Then
                ' A zero count aborts before the second table is touched. The rethrow in Catch
                ' lets the caller roll back.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F21B Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新用SQL文取得（保険者管理状況テーブル更新用）
            updtSQL = Sql_Update_Set_02()

            ' 保険者管理状況テーブル更新 SQL実行
            If db.ExecuteSql5(updtSQL) = 0 Then
                ' Raised after the first table was already changed inside the caller's
                ' transaction, so only a rollback by the caller undoes that change.
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")

            End If

            ' 排他用タイムスタンプ設定
            gupdchk(1) = gupdchk(0)
            ' 排他用タイムスタンプ設定
            gupdchk(2) = gupdchk(0)
            ' 画面保持項目更新
            Session("UpdChk") = gupdchk

            ' The session copy is updated here before the caller commits. It already holds the new
            ' stamp if the caller's commit later fails.
            Data_Update_flg = True      ' Data_Updatet terminates normally

        Catch ex As Exception

            Dim uid As String = HttpContext.Current.Request.UserHostAddress
            Dim br = Request.Browser.Browser + Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, uid, br, guserid, "J07026F画", sFncNam, ex.Source, ex.Message))
            ' The failure is rethrown after logging, so the caller sees it. A True result means
            ' both updates and the stamp check passed.
            Throw ex

        End Try
        Return Data_Update_flg

    End Function
    ''' <summary>
    ''' Clears all item markers, rebuilds the error data through ClsCheck, marks each of the 36
    ''' items ERR or CHK, focuses the first flagged item and opens the error print page. The local
    ''' cm hides any other cm in scope for the whole method.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim Data_Check_flg As Boolean = False  'Data_Check terminates normally
        Dim cm As New ClsCheck                 ' 共通クラスのインスタンス作成
        Dim cnt As Integer
        Dim sDate As DateTime
        Dim mDate As DateTime
        Dim mErrCount As Integer = 0

        'DB Open
        cm.Open()
        '格納
        cm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' Only these five values are handed to the checker, which opens its connection first.
        ' gikbn1 is not passed.
        cm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cm.gdiv = gdiv
        ' The markers are cleared first, so a result from an earlier check cannot remain on an
        ' item that now passes. Each item has two labels: J, a group digit 1 to 4, 0, a position
        ' digit 1 to 9, then 0 or 1, then MK.
        Try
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
            'エラーデータカウント
            mErrCount = 0

            'HJERR削除（画面チェック）
            cm.HJERR削()
            'HJERRW削除（画面チェック）
            cm.HJERRW削()

            'チェック用WORK作成（保険科目明細書）
            cm.J07026FCHK(0)
            'HJERR 作成（画面チェック）
            cm.HJERR作(1)
            ' Both loops derive each item's date from this base date instead of storing the dates.
            sDate = gﾈﾝﾄﾞ
            For cnt = 1 To 36
                ' mDate is joined into the condition by default date-to-text conversion, so the
                ' TUKI values in HJERR must be stored in that same text form to match.
                mDate = DateAdd("d", cnt, sDate)       '次の日付を取得
                'エラーデータの有無チェック
                If cm.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & mDate & "'") = True Then
                    'エラーデータがあれば該当箇所にエラー表示
                    Select Case cnt
                        ' Item n sits in group (n-1)\9+1 at position (n-1) Mod 9+1. For example, n
                        ' = 20 gives group 3, position 2, so J3020MK and J3021MK are marked.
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
                    ' Because the loop counts upward and the value is set only while it is still
                    ' zero, it keeps the lowest item number with an error.
                    If mErrCount = 0 Then '最初のエラー位置を退避
                        mErrCount = cnt     'フォーカス設定箇所のカウント数
                    End If
                End If
            Next

            ' Second pass for warnings. An item with a '△' row is marked CHK only if it has no '×'
            ' row, so an ERR mark is never replaced by CHK.
            sDate = gﾈﾝﾄﾞ
            For cnt = 1 To 36
                mDate = DateAdd("d", cnt, sDate)       '次の日付を取得
                'エラーデータの有無チェック
                If cm.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & mDate & "'") = True AndAlso Not cm.Exist(1, "EJ72F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & mDate & "'") Then
                    'チェックデータがあれば該当箇所にチェック表示
                    Select Case cnt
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
                    '最低一つでもチェックがあればカウント
                    If mErrCount = 0 Then
                        ' Reached only when the first loop found no error. For example, with an
                        ' error on item 5 and a warning on item 2, the focus goes to item 5, not
                        ' 2.
                        mErrCount = cnt     'フォーカス設定箇所のカウント数
                    End If
                End If
            Next
            ' Zero means no item was flagged, so the focus is left where it was.
            If mErrCount <> 0 Then
                ' The ID is built from the item number padded to two digits. For example, item 7
                ' looks up J001107, so every item needs a text box with that ID on the page.
                CType(Page.FindControl("J0011" & mErrCount.ToString("00")), WebControls.TextBox).Focus()
            End If

            ' The session value is stored before Window_Open, so the print page can read it when
            ' it loads.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")     'エラー印刷呼び出し 2016.10
            ' True means the check ran, not that the data is free of errors. ERR and CHK marks
            ' still return True.
            Data_Check_flg = True       ' Data_Check terminates normally

        Catch ex As Exception
            ' Any failure, including a missing focus text box, ends here. cm.Close in Finally
            ' still runs.
            JMsgBox("Data_Check", ex.Message)
        Finally
            'DB Close
            cm.Close()
        End Try
        Return Data_Check_flg

    End Function

    '------------------------------------------------------------------------------------------------------
    '　機能：Select用ＳＱＬ文作成
    '  引数：なし
    '  返値：生成したＳＱＬ文
    '------------------------------------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String
        ' Builds the SELECT that joins the first table (tb1) to the second (tb2) on NENDO, TCD and
        ' HCD. Every column gets a tb1_ or tb2_ alias, so Gamen_Set can tell apart names both
        ' tables share, such as UPDCHK.
        Dim selSQL As String = ""

        selSQL = "select "
        selSQL = selSQL & " tb1.DIV as tb1_DIV"
        selSQL = selSQL & ",tb1.NENDO as tb1_NENDO"
        selSQL = selSQL & ",tb1.TCD as tb1_TCD"
        selSQL = selSQL & ",tb1.HCD as tb1_HCD"
        selSQL = selSQL & ",tb1.J0011 as tb1_J0011"
        selSQL = selSQL & ",tb1.J0012 as tb1_J0012"
        selSQL = selSQL & ",tb1.J0014 as tb1_J0014"
        selSQL = selSQL & ",tb1.J0015 as tb1_J0015"
        selSQL = selSQL & ",tb1.J0016 as tb1_J0016"
        selSQL = selSQL & ",tb1.J0001 as tb1_J0001"
        selSQL = selSQL & ",tb1.J0010 as tb1_J0010"
        selSQL = selSQL & ",tb1.J0013 as tb1_J0013"
        selSQL = selSQL & ",tb1.J0017 as tb1_J0017"
        selSQL = selSQL & ",tb1.J0018 as tb1_J0018"
        selSQL = selSQL & ",tb1.J0019 as tb1_J0019"
        selSQL = selSQL & ",tb2.J0151 as tb2_J0151"
        selSQL = selSQL & ",tb2.J1501 as tb2_J1501"
        selSQL = selSQL & ",tb2.J1502 as tb2_J1502"
        selSQL = selSQL & ",tb2.J1503 as tb2_J1503"
        selSQL = selSQL & ",tb2.J1504 as tb2_J1504"
        selSQL = selSQL & ",tb2.J1505 as tb2_J1505"
        selSQL = selSQL & ",tb2.J1506 as tb2_J1506"
        selSQL = selSQL & ",tb2.J1508 as tb2_J1508"
        selSQL = selSQL & ",tb2.J1509 as tb2_J1509"
        selSQL = selSQL & ",tb2.J2501 as tb2_J2501"
        selSQL = selSQL & ",tb2.J2502 as tb2_J2502"
        selSQL = selSQL & ",tb2.J2503 as tb2_J2503"
        selSQL = selSQL & ",tb2.J2504 as tb2_J2504"
        selSQL = selSQL & ",tb2.J2505 as tb2_J2505"
        selSQL = selSQL & ",tb2.J2506 as tb2_J2506"
        selSQL = selSQL & ",tb2.J2508 as tb2_J2508"
        selSQL = selSQL & ",tb2.J2509 as tb2_J2509"
        selSQL = selSQL & ",tb2.J3501 as tb2_J3501"
        selSQL = selSQL & ",tb2.J3502 as tb2_J3502"
        selSQL = selSQL & ",tb2.J3503 as tb2_J3503"
        selSQL = selSQL & ",tb2.J3504 as tb2_J3504"
        selSQL = selSQL & ",tb2.J3505 as tb2_J3505"
        selSQL = selSQL & ",tb2.J3508 as tb2_J3508"
        selSQL = selSQL & ",tb2.J3509 as tb2_J3509"
        selSQL = selSQL & ",tb2.J4501 as tb2_J4501"
        selSQL = selSQL & ",tb2.J4502 as tb2_J4502"
        selSQL = selSQL & ",tb2.J4503 as tb2_J4503"
        selSQL = selSQL & ",tb2.J4504 as tb2_J4504"
        selSQL = selSQL & ",tb2.J4505 as tb2_J4505"
        selSQL = selSQL & ",tb2.J4508 as tb2_J4508"
        selSQL = selSQL & ",tb2.J4509 as tb2_J4509"
        selSQL = selSQL & ",tb1.UPDCHK as tb1_UPDCHK"
        selSQL = selSQL & ",tb2.UPDCHK as tb2_UPDCHK"
        selSQL = selSQL & " from JISY08F21B as tb1"
        selSQL = selSQL & " left join JISY08F22B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' NENDO is compared as quoted text from the default DateTime conversion, while TCD and HCD
        ' go in as bare integers. The literals 001 and 299 are read as the numbers 1 and 299.
        selSQL = selSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" & _
                                             "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & _
                                             "  and   tb1.HCD between 001 and 299"
        selSQL = selSQL & ";"

        Return selSQL
    End Function


End Class
