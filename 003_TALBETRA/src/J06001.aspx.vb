' Loads one record into the screen, saves two updates stamped with the current time, and runs a
' check that marks screen fields with "ERR" or "CHK". Data_Set and Data_Update each come in two
' forms. The parameterless form opens its own connection, shows failures with JMsgBox and returns
' False. The form that takes an OdbcDbIf uses the caller's connection, writes an error log and
' rethrows, so connection and transaction handling stay with the caller. State shared across calls
' lives in gupdchk, Session("UpdChk") and Session("Param"). Data_Check must clear its markers,
' rebuild the HJERR error list and only then look up error codes in it.
Imports System.Reflection
Imports System.Web.UI.WebControls

Partial Public Class J06001画
    Inherits System.Web.UI.Page

#Region "Data_Set"
    '------------------------------------------------------------------------------------------------------------------------
    '   データセットメソッド
    '
    '   <<< 引数 >>>  
    '
    '　 <<< 戻り値 >>>
    '　     フラグ	            BOOL	    TRUE=正常,FALSE=エラー
    '
    '------------------------------------------------------------------------------------------------------------------------
    Private Function Data_Set() As Boolean
        ' Assigning to the function name sets the value returned if the Catch runs. JMsgBox does
        ' not rethrow, so control falls through to End Function and the caller receives False.
        Data_Set = False

        Dim odr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sSql As String = ""
        ' A new connection object is made on each call. It is opened inside the Try and released
        ' in the Finally, so nothing stays open after the method returns.
        Dim cn As New OdbcDbIf

        ' The SQL is built before the Try, so an exception from Sql_Select_Set is not shown by
        ' JMsgBox and goes straight to the caller.
        sSql = Sql_Select_Set()    'sql文セット

        Try

            ' Connect is inside the Try, so a failed connection is reported through JMsgBox and
            ' the Finally still calls Disconnect.
            cn.Connect("kokuho", "kokuho", "kokuho", -1)    'DBとの接続

            'SELECT
            odr = cn.ExecuteSql2(sSql, -1)

            'データ存在する時
            If (odr.HasRows) Then
                ' Only the first row is read and passed to Gamen_Set, and any further rows are
                ' ignored. When there are no rows, Gamen_Set is skipped, the controls keep
                ' whatever they already show, and the method still returns True.
                odr.Read()

                'データセット
                Call Gamen_Set(odr)
            End If

            ' True means the query ran without an exception. It does not mean that a row was
            ' found.
            Data_Set = True

        Catch ex As Exception
            ' The error is shown to the user and not rethrown, so the caller only sees the False
            ' set at the start.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' odr is still Nothing if the failure happened before ExecuteSql2 returned, which is
            ' why it is checked before Dispose.
            If Not odr Is Nothing Then odr.Dispose()
            ' Disconnect runs on both the success path and the error path.
            cn.Disconnect()
        End Try

    End Function
    ''' <summary>
    ''' Same read as above, run on a connection the caller already opened. Nothing here connects or
    ''' disconnects. An error is logged and rethrown instead of shown, so the caller can roll back
    ''' or report it as part of a larger operation.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Data_Set = False

        Dim odr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sSql As String = ""
        ' GetCurrentMethod gives this method's own name, "Data_Set", which goes into the error log
        ' line.
        Dim PrcNm As String = MethodBase.GetCurrentMethod.Name

        'SQL文取得
        sSql = Sql_Select_Set()

        ' With no Finally block here, the reader is disposed in two places: once after a
        ' successful read and once in the Catch.
        Try

            'SELECT
            odr = db.ExecuteSql2(sSql, -1)

            'データが存在する場合
            If (odr.HasRows) Then
                ' Same single-row rule as the parameterless form: only the first row reaches
                ' Gamen_Set, and an empty result still counts as success.
                odr.Read()

                'データセット
                Call Gamen_Set(odr)
            End If

            ' The reader is released before returning. This frees the caller's connection for its
            ' next command.
            odr.Dispose()   'データリーダー解放

            Return True     '正常

        Catch ex As Exception
            ' odr can still be Nothing if ExecuteSql2 threw before assigning it.
            If odr IsNot Nothing Then odr.Dispose()
            ' The client address and the browser name plus version are gathered only for the log
            ' line below.
            Dim pHost As String = System.Web.HttpContext.Current.Request.UserHostAddress       'IPアドレス
            Dim pBrowser As String = Request.Browser.Browser + Request.Browser.Version         'ブラウザ種類
            ' The log fields go into cm.ErrorLogMessageFormat in this order: host, browser,
            ' guserid, page name, method name, exception source, exception message.
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, pHost, pBrowser, guserid, "J06001画", PrcNm, ex.Source, ex.Message))
            ' The exception goes back to the caller, so this form never returns False. A failure
            ' always arrives as an exception.
            Throw ex
        End Try

    End Function
#End Region

#Region "Data_Update"
    '------------------------------------------------------------------------------------------------------------------------
    '   データアップデートメソッド
    '
    '   <<< 引数 >>>  
    '
    '　 <<< 戻り値 >>>
    '　     フラグ	            BOOL	    TRUE=正常,FALSE=エラー
    '
    '------------------------------------------------------------------------------------------------------------------------
    Private Function Data_Update() As Boolean
        ' Remains the result if the Catch runs, because JMsgBox does not rethrow.
        Data_Update = False

        Dim sSql As String = ""
        ' Each call opens and closes its own connection and transaction.
        Dim cn As New OdbcDbIf          'DBアクセスクラス
        '   更新前チェック
        Dim blnTran As Boolean = False
        Dim blnUpdate As Boolean = False
        ' The time is read once, so the seconds part and the milliseconds part of the stamp come
        ' from the same instant.
        Dim oDate As New System.DateTime

        'HJTBL.更新チェック（３カ所）にセット
        oDate = System.DateTime.Now
        ' The stamp is the time down to the second, 19 characters, followed by the millisecond
        ' count padded to 3 digits. It is written to the row so that another user's later save
        ' can tell the record was changed.
        gupdchk(0) = oDate.ToString("yyyy/MM/dd HH:mm:ss") & oDate.Millisecond.ToString("000")
        ' The cut keeps only the first digit of the padded count. For example, 57 ms and 7 ms both
        ' end in "0", and 500 ms ends in "5". The string always has at least 20 characters,
        ' so this cut cannot fail.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' Both updates share one transaction. Either both are committed, or the Catch rolls both
        ' back.
        Try

            'トランザクション開始
            Call cn.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The flag is set only after Connect succeeds. If Connect itself throws, the Catch
            ' skips RollbackTransaction and Disconnect. Once the flag is set, every later failure,
            ' including BeginTransaction, leads to a rollback and a disconnect.
            blnTran = True

            ' The transaction starts before the first update, so a zero result from the second
            ' update can still undo the first.
            cn.BeginTransaction()

            ''取得月処理年入力（１カ所）
            sSql = Sql_Update_Set_01()
            'Update処理
            If cn.ExecuteSql5(sSql, -1) = 0 Then
                ' A result of zero from ExecuteSql5 is turned into an exception whose message says
                ' another user has processed the record and asks the user to return to the menu.
                ' The exception moves control to the Catch, which rolls back.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            End If
            '送信日時入力（１５カ所）
            sSql = Sql_Update_Set_02()
            'Update処理
            If cn.ExecuteSql5(sSql, -1) = 0 Then
                ' The same zero check applies to the second update. Throwing here rolls back the
                ' first update, which has already run inside the transaction.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit runs only after both updates returned nonzero.
            cn.CommitTransaction()

            ' On the success path the connection is closed here inside the Try. On the error path
            ' it is closed in the Catch.
            cn.Disconnect()

            'hjtbl.更新チェック（3カ所）読込
            gupdchk(1) = gupdchk(0)
            ' All three slots end up holding the same new stamp. The array is stored in session
            ' only after the commit, so this assignment is skipped when the save fails.
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            ' True is returned only when both updates were committed.
            Data_Update = True
        Catch ex As Exception
            ' Rollback and Disconnect are tied to the flag because neither applies when Connect
            ' never succeeded.
            If blnTran = True Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If
            ' The message box label is passed as the text "Data_Updatet". The error is not
            ' rethrown, so the caller receives False.
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' The same two updates run on the caller's connection. There is no Begin, Commit or Rollback
    ''' here, so the caller owns the transaction. On a zero result or any other failure the error is
    ''' logged and rethrown, leaving the rollback to the caller.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Data_Update = False

        Dim sSql As String = ""
        '   更新前チェック
        Dim oDate As New System.DateTime

        'HJTBL.更新チェック（３カ所）にセット
        oDate = System.DateTime.Now
        ' Same 20-character stamp as above. For example, 57 ms keeps "0".
        gupdchk(0) = oDate.ToString("yyyy/MM/dd HH:mm:ss") & oDate.Millisecond.ToString("000")
        ' Keeps the first 20 characters, the same cut as in the parameterless form.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        ' Holds "Data_Update" for the error log line.
        Dim PrcNm As String = MethodBase.GetCurrentMethod.Name

        Try

            '取得月処理年入力（１カ所）
            sSql = Sql_Update_Set_01()
            'Update処理
            If db.ExecuteSql5(sSql, -1) = 0 Then
                ' A zero result from the first update raises the "another user" exception. The
                ' Catch logs it and passes it on to the caller.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '送信日時入力（１５カ所）
            sSql = Sql_Update_Set_02()
            'Update処理
            If db.ExecuteSql5(sSql, -1) = 0 Then
                ' A zero result from the second update also throws. The first update has already
                ' run on the caller's connection, and undoing it is up to the caller.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'hjtbl.更新チェック（3カ所）読込
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' The session copy is refreshed only after both updates returned nonzero. It is
            ' refreshed before the caller commits.
            Session("UpdChk") = gupdchk

            '戻り値：成功
            Return True

        Catch ex As Exception
            ' The client address and browser details are collected only for the log entry.
            Dim pHost As String = System.Web.HttpContext.Current.Request.UserHostAddress       'IPアドレス
            Dim pBrowser As String = Request.Browser.Browser + Request.Browser.Version         'ブラウザ種類
            ' Same log format and field order as in the Data_Set overload.
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, pHost, pBrowser, guserid, "J06001画", PrcNm, ex.Source, ex.Message))
            ' The caller always receives an exception, never False.
            Throw ex
        End Try

    End Function
#End Region

#Region "Data_Check"
    '------------------------------------------------------------------------------------------------------------------------
    '   データチェックメソッド
    '
    '   <<< 引数 >>>  
    '
    '　 <<< 戻り値 >>>
    '　     フラグ	            BOOL	    TRUE=正常,FALSE=エラー
    '
    '------------------------------------------------------------------------------------------------------------------------
    Private Function Data_Check() As Boolean
        ' The result is True once the whole check has run, even if fields were marked. It is False
        ' only when an exception is caught.
        Data_Check = False

        ' A new check object is made on each call. It is opened here and closed in the Finally.
        Dim cls_Check As New ClsCheck       'チェッククラス

        ''チェッククラスに年月セット
        cls_Check.Open()
        ' These values are copied into the check object before any check runs. Open and these
        ' assignments sit before the Try, so a failure here goes straight to the caller and the
        ' Finally does not run.
        cls_Check.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cls_Check.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cls_Check.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cls_Check.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cls_Check.gdiv = gdiv
        ' ctlFocus is set only while it is still Nothing, so the first flagged block in the order
        ' below wins. For example, if both EJ06104 and EJ06119 are present, focus goes to J104204
        ' because the EJ06104 block runs first.
        Dim ctlFocus As TextBox = Nothing

        Try

            ' Every marker label is blanked before the checks, so a mark from an earlier run
            ' cannot remain when the error is gone. A label added to the checks below needs a
            ' matching clear here.
            J0011MK.Text = ""
            J0015MK.Text = ""
            J0022MK.Text = ""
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
            J1132MK.Text = ""
            J1137MK.Text = ""
            J1138MK.Text = ""
            J1142MK.Text = ""
            J1147MK.Text = ""
            J1148MK.Text = ""
            J1152MK.Text = ""
            J1157MK.Text = ""
            J1158MK.Text = ""
            J1162MK.Text = ""
            J1167MK.Text = ""
            J1168MK.Text = ""
            J1172MK.Text = ""
            J1177MK.Text = ""
            J1178MK.Text = ""
            J1182MK.Text = ""
            J1187MK.Text = ""
            J1188MK.Text = ""
            J1202MK.Text = ""
            J1212MK.Text = ""
            J1207MK.Text = ""
            J1217MK.Text = ""
            J1208MK.Text = ""
            J1218MK.Text = ""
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
            J2132MK.Text = ""
            J2137MK.Text = ""
            J2138MK.Text = ""
            J2142MK.Text = ""
            J2147MK.Text = ""
            J2148MK.Text = ""
            J2152MK.Text = ""
            J2157MK.Text = ""
            J2158MK.Text = ""
            J2162MK.Text = ""
            J2167MK.Text = ""
            J2168MK.Text = ""
            J2172MK.Text = ""
            J2177MK.Text = ""
            J2178MK.Text = ""
            J2182MK.Text = ""
            J2187MK.Text = ""
            J2188MK.Text = ""
            J2202MK.Text = ""
            J2212MK.Text = ""
            J2207MK.Text = ""
            J2217MK.Text = ""
            J2208MK.Text = ""
            J2218MK.Text = ""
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
            J3112MK.Text = ""
            J3117MK.Text = ""
            J3118MK.Text = ""
            J3122MK.Text = ""
            J3127MK.Text = ""
            J3128MK.Text = ""
            J3202MK.Text = ""
            J3212MK.Text = ""
            J3207MK.Text = ""
            J3217MK.Text = ""
            J3208MK.Text = ""
            J3218MK.Text = ""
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
            J4112MK.Text = ""
            J4117MK.Text = ""
            J4118MK.Text = ""
            J4122MK.Text = ""
            J4127MK.Text = ""
            J4128MK.Text = ""
            J4202MK.Text = ""
            J4212MK.Text = ""
            J4207MK.Text = ""
            J4217MK.Text = ""
            J4208MK.Text = ""
            J4218MK.Text = ""
            J5211MK.Text = ""
            J5212MK.Text = ""
            J5217MK.Text = ""
            J5219MK.Text = ""
            J5191MK.Text = ""


            'foucus用初期設定
            ctlFocus = Nothing
            ''ワーク削除
            cls_Check.HJERR削()
            ' Both deletes run before the rebuild, so the lookups below see only the rows produced
            ' by this run.
            cls_Check.HJERRW削()
            ''団体名マスタ、特定共通識別コードマスタ読込・条件チェック用ワーク作成
            cls_Check.J06001CHK(0)

            '' エラーリスト作成
            cls_Check.HJERR作(66)

            '   団体通番（発行番号）	    EJ06137	  メインエラーであることの識別子
            If cls_Check.Exist(1, "EJ06137", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' The three header codes are matched against rows whose 正誤 column is '×'. Each one
                ' marks both its own label and a matching label in the 5xxx group with "ERR".
                J0011MK.Text = "ERR"
                J5212MK.Text = "ERR"
                If ctlFocus Is Nothing Then
                    ctlFocus = J0011
                End If
            End If
            '   団体名（発行元名　漢字）	EJ06138	  必ずセットで出力される
            If cls_Check.Exist(1, "EJ06138", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0015MK.Text = "ERR"
                J5217MK.Text = "ERR"
                If ctlFocus Is Nothing Then
                    ctlFocus = J0015
                End If
            End If
            '   団体名（発行元名　カナ）	    EJ06156	  必ずセットで出力される
            If cls_Check.Exist(1, "EJ06156", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' This is the last of the '×' header checks. From here on, each check looks for
                ' '△' rows and writes "CHK" instead.
                J0022MK.Text = "ERR"
                J5219MK.Text = "ERR"
                If ctlFocus Is Nothing Then
                    ctlFocus = J0022
                End If
            End If
            '-----　推定所得額　年金収入（推定所得額Ａ　事前通知分）-----
            '   転出月	        EJ06101	  点検項目
            If cls_Check.Exist(1, "EJ06101", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' Each '△' check in this section marks the three labels of one row. Focus goes to
                ' the matching J1042nn text box, where nn runs from 01 to 15 in check order.
                J1042MK.Text = "CHK"
                J1047MK.Text = "CHK"
                J1048MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104201
                End If
            End If
            '   転出月以外（その他月(事前通知分の内数))	EJ06102	  点検項目
            If cls_Check.Exist(1, "EJ06102", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1052MK.Text = "CHK"
                J1057MK.Text = "CHK"
                J1058MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104202
                End If
            End If
            '   計	                EJ06103	  点検項目
            If cls_Check.Exist(1, "EJ06103", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1062MK.Text = "CHK"
                J1067MK.Text = "CHK"
                J1068MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104203
                End If
            End If
            '   年金所得税額　税額	    EJ06104	  点検項目
            If cls_Check.Exist(1, "EJ06104", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1072MK.Text = "CHK"
                J1077MK.Text = "CHK"
                J1078MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104204
                End If
            End If
            '   控除額（計）	    EJ06105	  点検項目
            If cls_Check.Exist(1, "EJ06105", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1082MK.Text = "CHK"
                J1087MK.Text = "CHK"
                J1088MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104205
                End If
            End If
            '   新高齢者等対象者数	    EJ06106	  点検項目
            If cls_Check.Exist(1, "EJ06106", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1092MK.Text = "CHK"
                J1097MK.Text = "CHK"
                J1098MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104206
                End If
            End If
            '   新高齢者等対象者控除額	EJ06107	  点検項目
            If cls_Check.Exist(1, "EJ06107", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1102MK.Text = "CHK"
                J1107MK.Text = "CHK"
                J1108MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104207
                End If
            End If
            '   ５０万超	            EJ06108	　点検項目
            If cls_Check.Exist(1, "EJ06108", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1112MK.Text = "CHK"
                J1117MK.Text = "CHK"
                J1118MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104208
                End If
            End If
            '   ２０万超	            EJ06109	　点検項目
            If cls_Check.Exist(1, "EJ06109", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1122MK.Text = "CHK"
                J1127MK.Text = "CHK"
                J1128MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104209
                End If
            End If
            '   65歳未満	            EJ06110	　点検項目
            If cls_Check.Exist(1, "EJ06110", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1132MK.Text = "CHK"
                J1137MK.Text = "CHK"
                J1138MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104210
                End If
            End If
            '   65才以上	            EJ06111	　点検項目
            If cls_Check.Exist(1, "EJ06111", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1142MK.Text = "CHK"
                J1147MK.Text = "CHK"
                J1148MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104211
                End If
            End If
            '   75才以上	            EJ06112	　点検項目
            If cls_Check.Exist(1, "EJ06112", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1152MK.Text = "CHK"
                J1157MK.Text = "CHK"
                J1158MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104212
                End If
            End If
            '   老年者控除額の人数	    EJ06113	　点検項目
            If cls_Check.Exist(1, "EJ06113", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1162MK.Text = "CHK"
                J1167MK.Text = "CHK"
                J1168MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104213
                End If
            End If
            '   老年者控除額	        EJ06114	　点検項目
            If cls_Check.Exist(1, "EJ06114", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1172MK.Text = "CHK"
                J1177MK.Text = "CHK"
                J1178MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104214
                End If
            End If
            '   配偶者控除額	        EJ06115	　点検項目
            If cls_Check.Exist(1, "EJ06115", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1182MK.Text = "CHK"
                J1187MK.Text = "CHK"
                J1188MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J104215
                End If
            End If
            '   フロー控除ー転出月	    EJ06142	　点検項目
            If cls_Check.Exist(1, "EJ06142", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' The flow-deduction checks mark two labels, not three, and move focus to their
                ' own text box: J1212, J1217 or J1218.
                J1202MK.Text = "CHK"
                J1212MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J1212
                End If
            End If
            '   フロー控除ー転出月以外	EJ06143	　点検項目
            If cls_Check.Exist(1, "EJ06143", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1207MK.Text = "CHK"
                J1217MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J1217
                End If
            End If
            '   フロー控除合計	        EJ06157	　点検項目
            If cls_Check.Exist(1, "EJ06157", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J1208MK.Text = "CHK"
                J1218MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J1218
                End If
            End If
            '-----　推定所得額　年金収入（推定所得額Ａ　昭和36年分以後）-----
            '   転出月	        EJ06116	  点検項目
            If cls_Check.Exist(1, "EJ06116", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' This section follows the same pattern for the J2xxx rows. It has its own error
                ' codes, and focus goes to the matching J2042nn text box.
                J2042MK.Text = "CHK"
                J2047MK.Text = "CHK"
                J2048MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204201
                End If
            End If
            '   転出月以外（その他） EJ06117	  点検項目
            If cls_Check.Exist(1, "EJ06117", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2052MK.Text = "CHK"
                J2057MK.Text = "CHK"
                J2058MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204202
                End If
            End If
            '   計	                EJ06118	  点検項目
            If cls_Check.Exist(1, "EJ06118", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2062MK.Text = "CHK"
                J2067MK.Text = "CHK"
                J2068MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204203
                End If
            End If
            '   年金所得税額　税額	    EJ06119	  点検項目
            If cls_Check.Exist(1, "EJ06119", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2072MK.Text = "CHK"
                J2077MK.Text = "CHK"
                J2078MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204204
                End If
            End If
            '   控除額（計）	        EJ06120	  点検項目
            If cls_Check.Exist(1, "EJ06120", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2082MK.Text = "CHK"
                J2087MK.Text = "CHK"
                J2088MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204205
                End If
            End If
            '   新高齢者等対象者数	    EJ06121	  点検項目
            If cls_Check.Exist(1, "EJ06121", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2092MK.Text = "CHK"
                J2097MK.Text = "CHK"
                J2098MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204206
                End If
            End If
            '   新高齢者等対象者控除額	EJ06122	　点検項目
            If cls_Check.Exist(1, "EJ06122", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2102MK.Text = "CHK"
                J2107MK.Text = "CHK"
                J2108MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204207
                End If
            End If
            '   ５０万超	            EJ06150	　点検項目
            If cls_Check.Exist(1, "EJ06150", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2112MK.Text = "CHK"
                J2117MK.Text = "CHK"
                J2118MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204208
                End If
            End If
            '   ２０万超	            EJ06151	　点検項目
            If cls_Check.Exist(1, "EJ06151", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2122MK.Text = "CHK"
                J2127MK.Text = "CHK"
                J2128MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204209
                End If
            End If
            '   65歳未満	            EJ06161	　点検項目
            If cls_Check.Exist(1, "EJ06161", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2132MK.Text = "CHK"
                J2137MK.Text = "CHK"
                J2138MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204210
                End If
            End If
            '   65才以上	            EJ06162	　点検項目
            If cls_Check.Exist(1, "EJ06162", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2142MK.Text = "CHK"
                J2147MK.Text = "CHK"
                J2148MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204211
                End If
            End If
            '   75才以上	            EJ06163	　点検項目
            If cls_Check.Exist(1, "EJ06163", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2152MK.Text = "CHK"
                J2157MK.Text = "CHK"
                J2158MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204212
                End If
            End If
            '   老年者控除額の人数	    EJ06164	　点検項目
            If cls_Check.Exist(1, "EJ06164", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2162MK.Text = "CHK"
                J2167MK.Text = "CHK"
                J2168MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204213
                End If
            End If
            '   老年者控除額	        EJ06165	　点検項目
            If cls_Check.Exist(1, "EJ06165", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2172MK.Text = "CHK"
                J2177MK.Text = "CHK"
                J2178MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204214
                End If
            End If
            '   配偶者控除額	        EJ06166	　点検項目
            If cls_Check.Exist(1, "EJ06166", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2182MK.Text = "CHK"
                J2187MK.Text = "CHK"
                J2188MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J204215
                End If
            End If

            '   フロー控除ー転出月	    EJ06144	　点検項目
            If cls_Check.Exist(1, "EJ06144", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2202MK.Text = "CHK"
                J2212MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J2212
                End If
            End If
            '   フロー控除ー転出月以外	EJ06145	　点検項目
            If cls_Check.Exist(1, "EJ06145", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2207MK.Text = "CHK"
                J2217MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J2217
                End If
            End If
            '   フロー控除合計	        EJ06158	　点検項目
            If cls_Check.Exist(1, "EJ06158", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J2208MK.Text = "CHK"
                J2218MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J2218
                End If
            End If
            '-----　推定所得額　年金収入（推定所得額Ｂ）-----
            '   転出月	        EJ06123	  点検項目
            If cls_Check.Exist(1, "EJ06123", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' The J3xxx section has only nine row checks before its flow-deduction checks, so
                ' there are no 13x to 18x labels to mark here.
                J3042MK.Text = "CHK"
                J3047MK.Text = "CHK"
                J3048MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J304201
                End If
            End If
            '   転出月以外（その他） EJ06124	  点検項目
            If cls_Check.Exist(1, "EJ06124", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3052MK.Text = "CHK"
                J3057MK.Text = "CHK"
                J3058MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J304202
                End If
            End If
            '   計	                EJ06125	  点検項目
            If cls_Check.Exist(1, "EJ06125", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3062MK.Text = "CHK"
                J3067MK.Text = "CHK"
                J3068MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J304203
                End If
            End If
            '   年金所得税額　税額	    EJ06126	  点検項目
            If cls_Check.Exist(1, "EJ06126", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3072MK.Text = "CHK"
                J3077MK.Text = "CHK"
                J3078MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J304204
                End If
            End If
            '   控除額（計）	        EJ06127	  点検項目
            If cls_Check.Exist(1, "EJ06127", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3082MK.Text = "CHK"
                J3087MK.Text = "CHK"
                J3088MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J304205
                End If
            End If
            '   新高齢者等対象者数	    EJ06128	  点検項目
            If cls_Check.Exist(1, "EJ06128", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3092MK.Text = "CHK"
                J3097MK.Text = "CHK"
                J3098MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J304206
                End If
            End If
            '   新高齢者等対象者控除額	EJ06129	　点検項目
            If cls_Check.Exist(1, "EJ06129", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3102MK.Text = "CHK"
                J3107MK.Text = "CHK"
                J3108MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J304207
                End If
            End If
            '   ５０万超	            EJ06152	　点検項目
            If cls_Check.Exist(1, "EJ06152", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3112MK.Text = "CHK"
                J3117MK.Text = "CHK"
                J3118MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J304208
                End If
            End If
            '   ２０万超	            EJ06153	　点検項目
            If cls_Check.Exist(1, "EJ06153", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3122MK.Text = "CHK"
                J3127MK.Text = "CHK"
                J3128MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J304209
                End If
            End If


            '   フロー控除ー転出月	    EJ06146	　点検項目
            If cls_Check.Exist(1, "EJ06146", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3202MK.Text = "CHK"
                J3212MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J3212
                End If
            End If
            '   フロー控除ー転出月以外	EJ06147	　点検項目
            If cls_Check.Exist(1, "EJ06147", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3207MK.Text = "CHK"
                J3217MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J3217
                End If
            End If
            '   フロー控除合計	        EJ06159	　点検項目
            If cls_Check.Exist(1, "EJ06159", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J3208MK.Text = "CHK"
                J3218MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J3218
                End If
            End If
            '-----　本人の所得額　年金収入（雇用保険等）-----
            '   転出月	        EJ06130	  点検項目
            If cls_Check.Exist(1, "EJ06130", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' The J4xxx section repeats the J3xxx layout, with nine row checks followed by
                ' three flow-deduction checks.
                J4042MK.Text = "CHK"
                J4047MK.Text = "CHK"
                J4048MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J404201
                End If
            End If
            '   転出月以外（その他） EJ06131	  点検項目
            If cls_Check.Exist(1, "EJ06131", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4052MK.Text = "CHK"
                J4057MK.Text = "CHK"
                J4058MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J404202
                End If
            End If
            '   計	                EJ06132	  点検項目
            If cls_Check.Exist(1, "EJ06132", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4062MK.Text = "CHK"
                J4067MK.Text = "CHK"
                J4068MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J404203
                End If
            End If
            '   年金所得税額　税額	    EJ06133	  点検項目
            If cls_Check.Exist(1, "EJ06133", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4072MK.Text = "CHK"
                J4077MK.Text = "CHK"
                J4078MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J404204
                End If
            End If
            '   控除額（計）	        EJ06134	  点検項目
            If cls_Check.Exist(1, "EJ06134", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4082MK.Text = "CHK"
                J4087MK.Text = "CHK"
                J4088MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J404205
                End If
            End If
            '   新高齢者等対象者数	    EJ06135	  点検項目
            If cls_Check.Exist(1, "EJ06135", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4092MK.Text = "CHK"
                J4097MK.Text = "CHK"
                J4098MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J404206
                End If
            End If
            '   新高齢者等対象者控除額	EJ06136	　点検項目
            If cls_Check.Exist(1, "EJ06136", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4102MK.Text = "CHK"
                J4107MK.Text = "CHK"
                J4108MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J404207
                End If
            End If
            '   ５０万超	            EJ06154	　点検項目
            If cls_Check.Exist(1, "EJ06154", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4112MK.Text = "CHK"
                J4117MK.Text = "CHK"
                J4118MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J404208
                End If
            End If
            '   ２０万超	            EJ06155	　点検項目
            If cls_Check.Exist(1, "EJ06155", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4122MK.Text = "CHK"
                J4127MK.Text = "CHK"
                J4128MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J404209
                End If
            End If

            '   フロー控除ー転出月	    EJ06148	　点検項目
            If cls_Check.Exist(1, "EJ06148", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4202MK.Text = "CHK"
                J4212MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J4212
                End If
            End If
            '   フロー控除ー転出月以外	EJ06149	　点検項目
            If cls_Check.Exist(1, "EJ06149", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4207MK.Text = "CHK"
                J4217MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J4217
                End If
            End If
            '   フロー控除合計	        EJ06160	　点検項目
            If cls_Check.Exist(1, "EJ06160", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J4208MK.Text = "CHK"
                J4218MK.Text = "CHK"
                If ctlFocus Is Nothing Then
                    ctlFocus = J4218
                End If
            End If
            'その他の所得（収入額)　Ａ　事前通知
            '   所得額が算定できでき・・	EJ06139	　点検項目
            If cls_Check.Exist(1, "EJ06139", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' This check and the two after it never set ctlFocus. On their own they mark a
                ' label but move no focus.
                J5211MK.Text = "CHK"
            End If
            'その他の所得（収入額)　Ａ　事前通知
            '   「国民健康保険料を算定・・	EJ06140	　点検項目
            If cls_Check.Exist(1, "EJ06140", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' If only this '△' code is present, J5191MK shows "CHK".
                J5191MK.Text = "CHK"
            End If
            'その他の所得（収入額)　Ａ　事前通知
            '   「国民健康保険料を算定・・	EJ06141	　点検項目
            If cls_Check.Exist(1, "EJ06141", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' This check looks for '×' and runs after the EJ06140 check. When both codes are
                ' present, "ERR" replaces "CHK" on J5191MK.
                J5191MK.Text = "ERR"

            End If


            ' Focus is set only if at least one focus-setting check matched. Otherwise the page
            ' keeps its current focus.
            If ctlFocus IsNot Nothing Then
                ctlFocus.Focus()
            End If

            ' データチェック後、エラーリスト作成
            pm.gikbn1 = 2
            ' pm is stored in session before Window_Open, so the value set just above is in
            ' session when JPRINT.aspx is requested.
            Session("Param") = pm
            ' The print window opens after every check and every focus move, including when no
            ' field was marked.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            '戻り値：成功
            Data_Check = True

        Catch ex As Exception
            ' An exception from any step in the Try is shown here. If it happens before
            ' Window_Open, no print window opens and the method returns False.
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on every path that reached the Try, whether the checks finished or threw.
            cls_Check.Close()
        End Try

    End Function
#End Region

End Class
