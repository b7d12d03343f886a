' Code-behind for one page that loads a single record onto the screen, checks it through an error
' list and writes updates back. Data_Set runs the query built by Sql_Select_Set on a connection
' supplied by the caller and hands the first row to Gamen_Set. The two Data_Update overloads stamp
' gupdchk(0) with the current time, then run two update statements, each of which must affect a
' row. On success they copy the stamp into the other gupdchk slots and into Session("UpdChk"). One
' overload opens and commits its own transaction, while the other works inside the caller's
' connection and rethrows failures. Data_Check rebuilds the HJERR error list through ClsCheck,
' sets ERR or CHK marks beside the fields that have matching error codes, focuses the first
' flagged textbox and opens the error print window.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Drawing

Imports TALBETRA.cm
Imports TALBETRA.ClsKANA
Imports TALBETRA.ClsCheckError
Imports TALBETRA.KanaCheck
Imports TALBETRA.ClsFBIKN
Imports TALBETRA.FBIKN
Imports TALBETRA.ClsFHMKN
Imports TALBETRA.FHMKN
Imports TALBETRA.KANABUNCLS
Imports TALBETRA.KANABUNGET

Imports System.Data.Odbc

Partial Public Class J06031画
    Inherits System.Web.UI.Page

#Region "データセット"
    ''' <summary>
    ''' Runs the query from Sql_Select_Set on the caller's open connection. It reads at most one row
    ''' into the screen through Gamen_Set. The result is True both when a row was shown and when
    ''' there was none. Any failure is logged and rethrown, so this function never returns False,
    ''' and the caller stays responsible for the connection.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim Sql As String = ""
        Dim bRtn As Boolean = False
        ' The running method's name is taken by reflection so the error log entry names this
        ' function without a hard-coded string.
        Dim msName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Sql = Sql_Select_Set()

        '取得処理実行
        Try
            '存在チェック
            dr = db.ExecuteSql2(Sql, -1)

            ' With no rows, Gamen_Set is skipped and the screen keeps whatever it held before, yet
            ' the function still reports success.
            If dr.HasRows = True Then
                ' Only the first row is read, so any further rows the query returns are ignored.
                dr.Read()
                Gamen_Set(dr)
            End If

            bRtn = True
        Catch ex As Exception
            'エラーログ
            Dim ipaddress As String = HttpContext.Current.Request.UserHostAddress
            ' Browser name and version are joined with no separator before they go into the log
            ' line.
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            ' The values are passed to cm.ErrorLogMessageFormat in this order: client address,
            ' browser, user id, page name, method name, exception source and message. The format's
            ' placeholders must match this order.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                        ipaddress,
                        browser,
                        guserid,
                        "J06031画",
                        msName,
                        ex.Source,
                        ex.Message))
            ' The exception is logged here and then rethrown, so the caller decides how to report
            ' it. The Finally block still disposes the reader first.
            Throw ex
        Finally
            ' dr is still Nothing when ExecuteSql2 itself threw, so the check avoids calling
            ' Dispose on nothing.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so the value here is always True.
        Return bRtn
    End Function

#End Region

#Region "更新処理"
    ''########################################################################################
    '' <summary>
    '' Data_Update
    '' </summary>
    '' <returns></returns>
    Private Function Data_Update() As Boolean
        '========================================================================================
        Dim Sql As String = ""
        ' This overload owns its connection. It opens, commits or rolls back, and disconnects it
        ' itself, unlike the overload that takes a db argument.
        Dim db As New OdbcDbIf
        ' transFlg is only set after Connect returns. If Connect throws, the Catch skips the
        ' rollback and disconnect, because there is nothing to undo.
        Dim transFlg As Boolean = False
        Dim bRtn As Boolean = False

        '更新日付保存
        Dim dt As DateTime = DateTime.Now
        ' The stamp is 19 characters from the format plus Millisecond padded to 3 digits, so
        ' Substring(0, 20) keeps only the first digit of it: 457 ms ends in "4", and 45 ms and
        ' 7 ms end in "0".
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' The stamp is written into gupdchk(0) before the Try. So if an update then fails,
        ' gupdchk(0) keeps the new stamp, while slots 1 and 2 and Session("UpdChk") keep their old
        ' values.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        '更新処理実行
        Try
            '接続オープン
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' transFlg is set before BeginTransaction runs. A failure inside BeginTransaction
            ' therefore still leads to a RollbackTransaction call in the Catch.
            transFlg = True
            '更新ロック
            db.BeginTransaction()

            '========================================================================================
            Sql = Sql_Update_Set_01()
            ' A zero result from ExecuteSql5 is treated as "another user has already processed
            ' this". The message tells the user to return to the menu. The exception is caught
            ' below, so the transaction is rolled back.
            If db.ExecuteSql5(Sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The second statement must also touch at least one row. Both statements share one
            ' transaction, so a zero here also undoes the first update.
            Sql = Sql_Update_Set_02()
            If db.ExecuteSql5(Sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '========================================================================================

            '更新ロック解除
            db.CommitTransaction()

            '接続クローズ
            db.Disconnect()

            '現在の更新チェックコードを次の画面に渡す前の画面に戻す
            gupdchk(1) = gupdchk(0)
            ' After a commit, all three slots of gupdchk hold the same new stamp.
            gupdchk(2) = gupdchk(0)
            ' Storing the array in Session makes the new stamp available to later requests.
            ' Nothing is written to Session when the update fails.
            Session("UpdChk") = gupdchk

            ' Only reached after both statements affected rows and the commit and disconnect
            ' succeeded.
            bRtn = True

        Catch ex As Exception
            ' When connecting failed, transFlg is still False and nothing is rolled back or
            ' disconnected.
            If transFlg = True Then
                'ロールバック
                db.RollbackTransaction()
                '接続クローズ
                db.Disconnect()
            End If
            ' The failure is shown to the user through JMsgBox instead of being rethrown, so
            ' callers see only the False return value.
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

        ' True only when both updates, the commit and the Session update all completed.
        Return bRtn
    End Function
    ''########################################################################################
    '' <summary>
    '' Data_Update
    '' </summary>
    '' <returns></returns>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        '========================================================================================
        Dim Sql As String = ""
        ' This overload runs both updates on a connection and transaction owned by the caller. It
        ' neither commits nor rolls back, so the caller must finish the transaction and handle the
        ' rethrown exception.
        Dim bRtn As Boolean = False
        ' The method name is read by reflection for the error log, as in Data_Set.
        Dim msName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新日付保存
        Dim dt As DateTime = DateTime.Now
        ' Same 20-character stamp as the other overload: 19 characters of date and time, then the
        ' first digit of Millisecond padded to 3 digits.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' As in the other overload, gupdchk(0) is changed before any SQL runs, even if the updates
        ' later fail.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        '更新処理実行
        Try
            '========================================================================================
            Sql = Sql_Update_Set_01()
            ' A zero row count raises the "another user has processed this" exception. Here that
            ' exception is logged by the Catch below and rethrown to the caller instead of being
            ' shown in a message box.
            If db.ExecuteSql5(Sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The second statement is checked the same way. Whether the first update is undone is
            ' left to the caller's transaction handling.
            Sql = Sql_Update_Set_02()
            If db.ExecuteSql5(Sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '========================================================================================

            '現在の更新チェックコードを次の画面に渡す前の画面に戻す
            gupdchk(1) = gupdchk(0)
            ' gupdchk slots 1 and 2 and Session("UpdChk") are only updated once both statements
            ' have affected rows.
            gupdchk(2) = gupdchk(0)
            ' The stamp reaches Session even though the caller has not committed yet. A later
            ' rollback by the caller does not undo this assignment.
            Session("UpdChk") = gupdchk

            ' True here means both statements affected rows. It does not mean the data has been
            ' committed.
            bRtn = True

        Catch ex As Exception
            'エラーログ
            Dim ipaddress As String = HttpContext.Current.Request.UserHostAddress
            ' Client address and browser are gathered only for the log line written below.
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            ' The log line uses the same field order as in Data_Set, so entries from both methods
            ' share one layout.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                        ipaddress,
                        browser,
                        guserid,
                        "J06031画",
                        msName,
                        ex.Source,
                        ex.Message))
            ' The exception is rethrown after logging so the caller can roll back its transaction.
            ' This function therefore returns False only if no exception was raised.
            Throw ex
        End Try

        ' The value is always True when control reaches here, because every failure path throws.
        Return bRtn
    End Function

#End Region

#Region "エラーチェック"
    '########################################################################################
    ' <summary>
    ' Data_Check 追加データに対するエラーチェック
    ' </summary>
    ' <returns></returns>
    Private Function Data_Check() As Boolean
        '========================================================================================
        Dim bRtn As Boolean = False

        ' ClsCheck is opened outside the Try. If Open throws, the Finally that calls Close is
        ' never entered and the exception goes straight to the caller.
        Dim clsCheck As New ClsCheck
        clsCheck.Open()
        ' These five page fields are copied onto the checker before any check runs. The HJERR
        ' rebuild and the Exist lookups below depend on them being set first.
        clsCheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clsCheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clsCheck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clsCheck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        clsCheck.gdiv = gdiv

        ' tBox remembers the first flagged field in check order. Each check only assigns it while
        ' it is still Nothing, so earlier checks win the focus.
        Dim tBox As System.Web.UI.WebControls.TextBox = Nothing

        ' Every failure inside the Try, including a failed error-list rebuild, is shown by JMsgBox
        ' and makes the function return False.
        Try

            '### マーク初期化
            J0011MK.Text = ""
            J0015MK.Text = ""
            J0019MK.Text = ""
            J0020MK.Text = ""
            J0024MK.Text = ""
            J1021MK.Text = ""
            J1031MK.Text = ""
            J1042MK.Text = ""
            J1047MK.Text = ""
            J1048MK.Text = ""
            J1052MK.Text = ""
            J1057MK.Text = ""
            J1058MK.Text = ""
            J1062MK.Text = ""
            J1067MK.Text = ""
            J1068MK.Text = ""
            J1072MK.Text = ""
            J1077MK.Text = ""
            J1078MK.Text = ""
            J1082MK.Text = ""
            J1087MK.Text = ""
            J1088MK.Text = ""
            J1092MK.Text = ""
            J1097MK.Text = ""
            J1098MK.Text = ""
            J1102MK.Text = ""
            J1107MK.Text = ""
            J1108MK.Text = ""
            J1112MK.Text = ""
            J1117MK.Text = ""
            J1118MK.Text = ""
            J1122MK.Text = ""
            J1127MK.Text = ""
            J1128MK.Text = ""
            J1202MK.Text = ""
            J1207MK.Text = ""
            J1208MK.Text = ""
            J1211MK.Text = ""
            J1212MK.Text = ""
            J1217MK.Text = ""
            J1218MK.Text = ""
            J2021MK.Text = ""
            J2031MK.Text = ""
            J2042MK.Text = ""
            J2047MK.Text = ""
            J2048MK.Text = ""
            J2052MK.Text = ""
            J2057MK.Text = ""
            J2058MK.Text = ""
            J2062MK.Text = ""
            J2067MK.Text = ""
            J2068MK.Text = ""
            J2072MK.Text = ""
            J2077MK.Text = ""
            J2078MK.Text = ""
            J2082MK.Text = ""
            J2087MK.Text = ""
            J2088MK.Text = ""
            J2092MK.Text = ""
            J2097MK.Text = ""
            J2098MK.Text = ""
            J2102MK.Text = ""
            J2107MK.Text = ""
            J2108MK.Text = ""
            J2112MK.Text = ""
            J2117MK.Text = ""
            J2118MK.Text = ""
            J2122MK.Text = ""
            J2127MK.Text = ""
            J2128MK.Text = ""
            J2202MK.Text = ""
            J2207MK.Text = ""
            J2208MK.Text = ""
            J2211MK.Text = ""
            J2212MK.Text = ""
            J2217MK.Text = ""
            J2218MK.Text = ""
            J3021MK.Text = ""
            J3031MK.Text = ""
            J3042MK.Text = ""
            J3047MK.Text = ""
            J3048MK.Text = ""
            J3052MK.Text = ""
            J3057MK.Text = ""
            J3058MK.Text = ""
            J3062MK.Text = ""
            J3067MK.Text = ""
            J3068MK.Text = ""
            J3072MK.Text = ""
            J3077MK.Text = ""
            J3078MK.Text = ""
            J3082MK.Text = ""
            J3087MK.Text = ""
            J3088MK.Text = ""
            J3092MK.Text = ""
            J3097MK.Text = ""
            J3098MK.Text = ""
            J3102MK.Text = ""
            J3107MK.Text = ""
            J3108MK.Text = ""
            J3202MK.Text = ""
            J3207MK.Text = ""
            J3208MK.Text = ""
            J3211MK.Text = ""
            J3212MK.Text = ""
            J3217MK.Text = ""
            J3218MK.Text = ""
            J4021MK.Text = ""
            J4031MK.Text = ""
            J4042MK.Text = ""
            J4047MK.Text = ""
            J4048MK.Text = ""
            J4052MK.Text = ""
            J4057MK.Text = ""
            J4058MK.Text = ""
            J4062MK.Text = ""
            J4067MK.Text = ""
            J4068MK.Text = ""
            J4072MK.Text = ""
            J4077MK.Text = ""
            J4078MK.Text = ""
            J4082MK.Text = ""
            J4087MK.Text = ""
            J4088MK.Text = ""
            J4092MK.Text = ""
            J4097MK.Text = ""
            J4098MK.Text = ""
            J4102MK.Text = ""
            J4107MK.Text = ""
            J4108MK.Text = ""
            J4202MK.Text = ""
            J4207MK.Text = ""
            J4208MK.Text = ""
            J4211MK.Text = ""
            J4212MK.Text = ""
            J4217MK.Text = ""
            J4218MK.Text = ""
            ' J5212MK, J5217MK and J5219MK are second marks that are set together with J0011MK,
            ' J0015MK and J0024MK.
            J5212MK.Text = ""
            J5217MK.Text = ""
            J5219MK.Text = ""
            J5191MK.Text = ""

            tBox = Nothing
            '========================================================================================
            ' 賦課エラーリスト(HJERR)のクリア
            ' エラー情報の作成
            ' 　★追加項目を反映させるため、処理を実行する
            clsCheck.HJERR削()
            ' The old error rows are deleted before J06031CHK regenerates them. If the order were
            ' changed, the Exist lookups below could see stale rows.
            clsCheck.HJERRW削()
            ' J06031CHK(0) runs after the deletes and before HJERR作(64). The lookups that follow
            ' only query HJERR for the codes this sequence produced.
            clsCheck.J06031CHK(0)
            ' Every check below queries HJERR only after this call. Rows whose 正誤 is '×' become
            ' ERR marks, and rows whose 正誤 is '△' become CHK marks.
            clsCheck.HJERR作(64)
            '========================================================================================
            ' 必須項目のエラーチェック
            '========================================================================================
            ' 年度
            If clsCheck.Exist(1, "EJ63137", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' A '×' row for this code marks both J0011MK and J5212MK. J0011 gets the focus
                ' because it is the first check in the sequence.
                J0011MK.Text = "ERR"
                J5212MK.Text = "ERR"
                ' When several errors are found, only the first check that matches sets tBox.
                If tBox Is Nothing Then
                    tBox = J0011
                End If
            End If

            ' 期別
            If clsCheck.Exist(1, "EJ63138", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0015MK.Text = "ERR"
                J5217MK.Text = "ERR"
                If tBox Is Nothing Then
                    tBox = J0015
                End If
            End If

            ' 事業所掲載
            If clsCheck.Exist(1, "EJ63158", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0024MK.Text = "ERR"
                J5219MK.Text = "ERR"
                If tBox Is Nothing Then
                    tBox = J0024
                End If
            End If
            '*************************************************************************************
            ' 計算時　試算
            '*************************************************************************************
            ' 計算月/計算時
            ' 計算時
            If clsCheck.Exist(1, "EJ63148", "HJERR", "ERRCD", "正誤 = '×' ") Or
             clsCheck.Exist(1, "EJ63150", "HJERR", "ERRCD", "正誤 = '×' ") Or
             clsCheck.Exist(1, "EJ63151", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' The three codes are joined with Or rather than OrElse, so all three Exist
                ' queries run even after the first one is true. Any one of them marks J0019MK.
                J0019MK.Text = "ERR"
                If tBox Is Nothing Then
                    tBox = J0019
                End If
            End If

            '*************************************************************************************
            ' 試算
            '*************************************************************************************
            If clsCheck.Exist(1, "EJ63149", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0020MK.Text = "ERR"
                If tBox Is Nothing Then
                    tBox = J0020
                End If
            End If

            '四捨五入入力チェック機能追加　2017/06/27
            ' 介護分_介護納付金額
            If clsCheck.Exist(1, "EJ63101", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' A '△' hit marks three fields together, but the focus goes to the J104201
                ' textbox. The same pattern repeats with the J1042 through J4108 groups below.
                J1042MK.Text = "CHK"
                J1047MK.Text = "CHK"
                J1048MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J104201
                End If
            End If

            ' 所得金額（事業主　年度）
            If clsCheck.Exist(1, "EJ63102", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' This block and the ones that follow differ only in the error code, the three
                ' marks and the focus target. A new check must be placed in order if it should
                ' take the focus ahead of later ones.
                J1052MK.Text = "CHK"
                J1057MK.Text = "CHK"
                J1058MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J104202
                End If
            End If

            ' 所得金額（事業経理　年度）
            If clsCheck.Exist(1, "EJ63103", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1062MK.Text = "CHK"
                J1067MK.Text = "CHK"
                J1068MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J104203
                End If
            End If

            ' 所得金額（加入者　年度）
            If clsCheck.Exist(1, "EJ63104", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1072MK.Text = "CHK"
                J1077MK.Text = "CHK"
                J1078MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J104204
                End If
            End If

            ' 所得金額計（基礎年金　年度）
            If clsCheck.Exist(1, "EJ63105", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1082MK.Text = "CHK"
                J1087MK.Text = "CHK"
                J1088MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J104205
                End If
            End If

            ' 所得金額計（確定所得　年度）
            If clsCheck.Exist(1, "EJ63106", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1092MK.Text = "CHK"
                J1097MK.Text = "CHK"
                J1098MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J104206
                End If
            End If

            ' 所得金額計（被扶養者・家計　年度）
            If clsCheck.Exist(1, "EJ63107", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1102MK.Text = "CHK"
                J1107MK.Text = "CHK"
                J1108MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J104207
                End If
            End If

            ' 個数合計　年度
            If clsCheck.Exist(1, "EJ63108", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1112MK.Text = "CHK"
                J1117MK.Text = "CHK"
                J1118MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J104208
                End If
            End If

            ' 被保険者負担額　年度
            If clsCheck.Exist(1, "EJ63109", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1122MK.Text = "CHK"
                J1127MK.Text = "CHK"
                J1128MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J104209
                End If
            End If

            ' 事業主　年度
            If clsCheck.Exist(1, "EJ63140", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' The blocks for 事業主, 加入者 and 計 each set only two marks, and the focus goes to the
                ' field named by the second mark.
                J1202MK.Text = "CHK"
                J1212MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J1212
                End If
            End If

            ' 加入者　年度
            If clsCheck.Exist(1, "EJ63141", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1207MK.Text = "CHK"
                J1217MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J1217
                End If
            End If

            ' 計　年度
            If clsCheck.Exist(1, "EJ63159", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1208MK.Text = "CHK"
                J1218MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J1218
                End If
            End If

            ' 介護分_介護納付金額
            If clsCheck.Exist(1, "EJ63110", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' The 基金 group repeats the pattern of the 年度 group with its own codes: EJ63110 to
                ' EJ63113, EJ63114, EJ63152, EJ63153, EJ63163, EJ63164, EJ63142, EJ63143 and
                ' EJ63160.
                J2042MK.Text = "CHK"
                J2047MK.Text = "CHK"
                J2048MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J204201
                End If
            End If

            ' 所得金額（事業主　基金）
            If clsCheck.Exist(1, "EJ63111", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2052MK.Text = "CHK"
                J2057MK.Text = "CHK"
                J2058MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J204202
                End If
            End If

            ' 所得金額（事業経理　基金）
            If clsCheck.Exist(1, "EJ63112", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2062MK.Text = "CHK"
                J2067MK.Text = "CHK"
                J2068MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J204203
                End If
            End If

            ' 所得金額（加入者　基金）
            If clsCheck.Exist(1, "EJ63113", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2072MK.Text = "CHK"
                J2077MK.Text = "CHK"
                J2078MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J204204
                End If
            End If

            ' 所得金額計（基礎年金　基金）
            If clsCheck.Exist(1, "EJ63114", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2082MK.Text = "CHK"
                J2087MK.Text = "CHK"
                J2088MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J204205
                End If
            End If

            ' 所得金額計（確定所得　基金）
            If clsCheck.Exist(1, "EJ63152", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2092MK.Text = "CHK"
                J2097MK.Text = "CHK"
                J2098MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J204206
                End If
            End If

            ' 所得金額計（被扶養者・家計　基金）
            If clsCheck.Exist(1, "EJ63153", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2102MK.Text = "CHK"
                J2107MK.Text = "CHK"
                J2108MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J204207
                End If
            End If

            ' 個数　合計　基金
            If clsCheck.Exist(1, "EJ63163", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2112MK.Text = "CHK"
                J2117MK.Text = "CHK"
                J2118MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J204208
                End If
            End If

            ' 被保険者負担額　基金
            If clsCheck.Exist(1, "EJ63164", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2122MK.Text = "CHK"
                J2127MK.Text = "CHK"
                J2128MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J204209
                End If
            End If

            ' 事業主　基金
            If clsCheck.Exist(1, "EJ63142", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2202MK.Text = "CHK"
                J2212MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J2212
                End If
            End If

            ' 加入者　基金
            If clsCheck.Exist(1, "EJ63143", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2207MK.Text = "CHK"
                J2217MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J2217
                End If
            End If

            ' 計　基金
            If clsCheck.Exist(1, "EJ63160", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2208MK.Text = "CHK"
                J2218MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J2218
                End If
            End If

            ' 医療分_事業主　被保険者数（退職未満）
            If clsCheck.Exist(1, "EJ63115", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' The 医療 group follows the same pattern, with the codes in this block and the
                ' following ones mapped to the J30xx and J32xx marks.
                J3042MK.Text = "CHK"
                J3047MK.Text = "CHK"
                J3048MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J304201
                End If
            End If

            ' 所得金額（事業主　医療）
            If clsCheck.Exist(1, "EJ63116", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3052MK.Text = "CHK"
                J3057MK.Text = "CHK"
                J3058MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J304202
                End If
            End If

            ' 所得金額（事業経理　医療）
            If clsCheck.Exist(1, "EJ63117", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3062MK.Text = "CHK"
                J3067MK.Text = "CHK"
                J3068MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J304203
                End If
            End If

            ' 所得金額（加入者　医療）
            If clsCheck.Exist(1, "EJ63118", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3072MK.Text = "CHK"
                J3077MK.Text = "CHK"
                J3078MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J304204
                End If
            End If

            ' 所得金額計（基礎年金　医療）
            If clsCheck.Exist(1, "EJ63119", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3082MK.Text = "CHK"
                J3087MK.Text = "CHK"
                J3088MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J304205
                End If
            End If

            ' 所得金額計（確定所得　医療）
            If clsCheck.Exist(1, "EJ63154", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3092MK.Text = "CHK"
                J3097MK.Text = "CHK"
                J3098MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J304206
                End If
            End If

            ' 所得金額計（被扶養者・家計　医療）
            If clsCheck.Exist(1, "EJ63155", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3102MK.Text = "CHK"
                J3107MK.Text = "CHK"
                J3108MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J304207
                End If
            End If

            ' 事業主　医療
            If clsCheck.Exist(1, "EJ63144", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3202MK.Text = "CHK"
                J3212MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J3212
                End If
            End If

            ' 加入者　医療
            If clsCheck.Exist(1, "EJ63145", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3207MK.Text = "CHK"
                J3217MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J3217
                End If
            End If

            ' 計　医療
            If clsCheck.Exist(1, "EJ63161", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3208MK.Text = "CHK"
                J3218MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J3218
                End If
            End If

            ' 年金分_事業主　被保険者数（退職未満）
            If clsCheck.Exist(1, "EJ63120", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' The 年金 group is the last group of '△' checks. After it, no check changes tBox
                ' any more.
                J4042MK.Text = "CHK"
                J4047MK.Text = "CHK"
                J4048MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J404201
                End If
            End If

            ' 所得金額（事業主　年金）
            If clsCheck.Exist(1, "EJ63121", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4052MK.Text = "CHK"
                J4057MK.Text = "CHK"
                J4058MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J404202
                End If
            End If

            ' 所得金額（事業経理　年金）
            If clsCheck.Exist(1, "EJ63122", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4062MK.Text = "CHK"
                J4067MK.Text = "CHK"
                J4068MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J404203
                End If
            End If

            ' 所得金額（加入者　年金）
            If clsCheck.Exist(1, "EJ63123", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4072MK.Text = "CHK"
                J4077MK.Text = "CHK"
                J4078MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J404204
                End If
            End If

            ' 所得金額計（基礎年金　年金）
            If clsCheck.Exist(1, "EJ63124", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4082MK.Text = "CHK"
                J4087MK.Text = "CHK"
                J4088MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J404205
                End If
            End If

            ' 所得金額計（確定所得　年金）
            If clsCheck.Exist(1, "EJ63156", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4092MK.Text = "CHK"
                J4097MK.Text = "CHK"
                J4098MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J404206
                End If
            End If

            ' 所得金額計（被扶養者・家計　年金）
            If clsCheck.Exist(1, "EJ63157", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4102MK.Text = "CHK"
                J4107MK.Text = "CHK"
                J4108MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J404207
                End If
            End If

            ' 事業主　年金
            If clsCheck.Exist(1, "EJ63146", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4202MK.Text = "CHK"
                J4212MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J4212
                End If
            End If

            ' 加入者　年金
            If clsCheck.Exist(1, "EJ63147", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4207MK.Text = "CHK"
                J4217MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J4217
                End If
            End If

            ' 計　年金
            If clsCheck.Exist(1, "EJ63162", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4208MK.Text = "CHK"
                J4218MK.Text = "CHK"
                If tBox Is Nothing Then
                    tBox = J4218
                End If
            End If

            ' 平均標準報酬月額（全体）
            If clsCheck.Exist(1, "EJ63125", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' From here on, the '×' checks only set a mark and never assign tBox. An error
                ' found only by these checks shows ERR but moves the focus nowhere.
                J1021MK.Text = "ERR"
            End If

            ' 平均標準報酬月額（一般被保険者）
            If clsCheck.Exist(1, "EJ63126", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J1031MK.Text = "ERR"
            End If

            ' 事業主　年度
            If clsCheck.Exist(1, "EJ63127", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J1211MK.Text = "ERR"
            End If

            ' 平均標準報酬月額（全体）基金
            If clsCheck.Exist(1, "EJ63128", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2021MK.Text = "ERR"
            End If

            ' 平均標準報酬月額（一般被保険者）基金
            If clsCheck.Exist(1, "EJ63129", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2031MK.Text = "ERR"
            End If

            ' 事業主　基金
            If clsCheck.Exist(1, "EJ63130", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2211MK.Text = "ERR"
            End If

            ' 平均標準報酬月額（全体）
            If clsCheck.Exist(1, "EJ63131", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3021MK.Text = "ERR"
            End If

            ' 平均標準報酬月額（一般被保険者）
            If clsCheck.Exist(1, "EJ63132", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3031MK.Text = "ERR"
            End If

            ' 事業主　医療
            If clsCheck.Exist(1, "EJ63133", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3211MK.Text = "ERR"
            End If

            ' 平均標準報酬月額（全体）
            If clsCheck.Exist(1, "EJ63134", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J4021MK.Text = "ERR"
            End If

            ' 平均標準報酬月額（一般被保険者）
            If clsCheck.Exist(1, "EJ63135", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J4031MK.Text = "ERR"
            End If

            ' 事業主　年金
            If clsCheck.Exist(1, "EJ63136", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J4211MK.Text = "ERR"
            End If

            ' 全角チェック 2017/05/22
            ' 事業所情報_代表者氏名（漢字）
            If clsCheck.Exist(1, "EJ63139", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' EJ63139 is the last check, and it only marks J5191MK.
                J5191MK.Text = "ERR"
            End If

            ' Example: if both EJ63138 and EJ63101 are found, tBox was set to J0015 first, so
            ' J0015 receives the focus and J104201 does not. If no check matched, no focus is set.
            If tBox IsNot Nothing Then
                tBox.Focus()
            End If
            '========================================================================================

            pm.gikbn1 = 2
            ' pm is stored in Session("Param") before the print window opens, so the printing page
            ' can read it.
            Session("Param") = pm
            ' The error print window opens on every successful pass, whether or not any mark was
            ' set.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            '========================================================================================
            bRtn = True
        Catch ex As Exception
            ' Errors are reported to the user and not rethrown. Marks set before the failure stay
            ' on screen, and the function returns False.
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on both the success path and the error path, because it sits in the
            ' Finally after a successful Open.
            clsCheck.Close()
        End Try

        ' True once the rebuild, the lookups and the print window call have all completed. It does
        ' not mean that no errors were found.
        Return bRtn

    End Function
#End Region


End Class
