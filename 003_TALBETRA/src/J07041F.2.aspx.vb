' Backs a web page that loads, saves and checks one set of records in JISY08F41 and JISY08F42,
' keyed by year (NENDO), TCD and HCD, over ODBC. Data_Set runs the query from Sql_Select_Set and
' passes each returned row to Gamen_Set. Data_Update runs two update statements and treats zero
' affected rows as a change by another user, then copies the new UPDCHK stamp into all three
' gupdchk slots and the session. Data_Check clears 72 marker text boxes and has ClsCheck rebuild
' the HJERR error rows. It then marks each of 36 day slots ERR or CHK, focuses the first flagged
' slot and opens an error print page. The key and date fields must be set before any of these run,
' because the select, the stamp check and the checker all read them.
Imports System.Data.Odbc
Partial Public Class J07041F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Used here only in error log lines, as the user column of cm.ErrorLogMessageFormat.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer    'かな漢字検索子画面より受取
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer      'かな漢字検索子画面より受取
    Dim gﾈﾝｹﾞﾂ As Date      'みなし変更判定年月用
    Dim gﾈﾝﾄﾞ As Date      'みなし変更判定年度用
    ''' <summary>
    ''' Only handed to the checker in this code.
    ''' </summary>
    Dim gdiv As Integer     '事業所区分
    Dim gikbn1 As Integer   '異動区分(資格関連)
    ''' <summary>
    ''' Data_Check sets gikbn1 to 2 and stores the whole structure under Session("Param") before
    ''' opening the print page.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

    ''' <summary>
    ''' データ設定
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf

        ' Stays False if anything in the Try throws, because the Catch only shows a message and
        ' the function then falls through.
        Data_Set = False
        'SQL作成
        strSQL = Sql_Select_Set()
        Try
            ' Opens its own connection, which the Finally closes whether or not the read succeeds;
            ' the overload taking db leaves connection lifetime to the caller.
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            dr = db.ExecuteSql2(strSQL, -1)
            '1行目の読み込み
            If dr.HasRows Then
                ' Each row goes to Gamen_Set in read order; when the query matches nothing, no
                ' control is set and the method still returns True.
                While dr.Read()
                    '該当1レコード・・・画面セット
                    Call Gamen_Set(dr)
                End While
            End If
            ' Returning inside the Try still runs the Finally, so the reader and connection are
            ' released on the success path too.
            Return True

        Catch ex As Exception
            ' Errors are shown to the user rather than thrown, and the caller gets False.
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Same read as above, but on a connection the caller opened and will close; errors are logged
    ''' and rethrown instead of shown, so the caller decides how to report them.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim blnRet As Boolean = False
        Dim Message As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        'SQL作成
        strSQL = Sql_Select_Set()
        Try

            dr = db.ExecuteSql2(strSQL, -1)
            '1行目の読み込み
            If dr.HasRows Then
                While dr.Read()
                    '該当1レコード・・・画面セット
                    Gamen_Set(dr)
                End While
            End If
            ' There is no Finally, so the reader is disposed here on success and in the Catch on
            ' failure.
            dr.Dispose()
            Data_Set = True

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            'ログ記録
            Dim UserIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserBrowserInfo As String = Request.Browser.Browser + Request.Browser.Version
            ' Logs the client address, browser name plus version, user id, page name and this
            ' method's name with the exception source and message, then rethrows the same
            ' exception.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIpAddress, UserBrowserInfo, guserid, "J07041F画", Message, ex.Source, ex.Message))

            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Self-contained save that opens its own connection, runs both updates in one transaction,
    ''' commits and disconnects. On any error it rolls back, shows a message and returns False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim updsql As String = ""
        Dim USql As New OdbcDbIf
        Dim blnTrans As Boolean = False
        Dim blnRet As Boolean = False
        ' The stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text followed directly by the
        ' 3-digit millisecond with no dot, cut to 20 characters; at 678 ms only the 6 is kept, so
        ' gupdchk(0) records tenths of a second.
        Dim dtDate As DateTime = DateTime.Now
        'UPDCHK保存
        gupdchk(0) = dtDate.ToString("yyyy/MM/dd HH:mm:ss") & dtDate.Millisecond.ToString("000")
        'yyyy/MM/dd HH:mm:ss.ms -> yyyy/MM/dd HH:mm:ss.m で保存
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            USql.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' Reached only after Connect has succeeded, so the Catch rolls back and disconnects
            ' only when a connection is open.
            blnTrans = True
            USql.BeginTransaction()

            '本人継続Fからupd予定
            updsql = Sql_Update_Set_01()
            ' Zero affected rows is treated as another user's change; the exception jumps to the
            ' Catch, whose rollback leaves no partial save.
            If USql.ExecuteSql5(updsql, -1) = 0 Then
                'デッドロック？？
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '本人限度額実績情報からupd予定
            updsql = Sql_Update_Set_02()
            ' Both statements share the transaction, so a zero count here also undoes the first
            ' update.
            If USql.ExecuteSql5(updsql, -1) = 0 Then
                'デッドロック？？
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit comes before the gupdchk slots are copied, so the session stamps change
            ' only once the save is permanent.
            USql.CommitTransaction()
            USql.Disconnect()

            'version 制御の為にすべてにセット
            gupdchk(1) = gupdchk(0)
            ' All three slots now hold the new stamp and go back into the session, so the next
            ' save on this page starts from the stamp just written.
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            blnRet = True

        Catch ex As Exception
            If blnTrans = True Then
                USql.RollbackTransaction()
                USql.Disconnect()
            End If
            ' The message is shown instead of thrown, and blnRet stays False.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Data_Update = blnRet

    End Function

    ''' <summary>
    ''' Variant for a caller that already holds the connection and any transaction. Nothing here
    ''' begins, commits, rolls back or disconnects. Failures are logged and rethrown so the caller
    ''' can roll back.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim updsql As String = ""
        Dim blnRet As Boolean = False
        Dim Message As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim dtDate As DateTime = DateTime.Now
        'UPDCHK保存
        gupdchk(0) = dtDate.ToString("yyyy/MM/dd HH:mm:ss") & dtDate.Millisecond.ToString("000")
        'yyyy/MM/dd HH:mm:ss.ms -> yyyy/MM/dd HH:mm:ss.m で保存
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            '本人継続Fからupd予定
            updsql = Sql_Update_Set_01()
            ' Same zero-row rule as the self-contained save.
            If db.ExecuteSql5(updsql, -1) = 0 Then
                'デッドロック？？
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The count sums all 36 statements and only DIV 1 tests the stamp, so the DIV 1 row must now hold this save's stamp.
            If db.ExecuteParam("Select DIV From JISY08F41 Where NENDO = ? And TCD = ? And HCD = ? And DIV = 1 And UPDCHK = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(0)).Rows.Count = 0 Then
                ' If no DIV 1 row carries this save's stamp, the first update did not land where
                ' expected, so this is handled exactly like a zero count.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '本人限度額実績情報からupd予定
            updsql = Sql_Update_Set_02()
            ' Reached only after the stamp check passes, so the second table is updated only once
            ' the first is confirmed.
            If db.ExecuteSql5(updsql, -1) = 0 Then
                'デッドロック？？
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'version 制御の為にすべてにセット
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            blnRet = True

        Catch ex As Exception
            'ログ記録
            Dim UserIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserBrowserInfo As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIpAddress, UserBrowserInfo, guserid, "J07041F画", Message, ex.Source, ex.Message))
            ' Because the exception is rethrown, this method never returns False: callers get
            ' either True or the exception.
            Throw ex
        End Try
        Return blnRet

    End Function

    ''' <summary>
    ''' Runs the checker for the current key, marks day slots with ERR or CHK, sets focus and opens
    ''' the error print. Returns True when every step finishes, or False after showing a message.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim blnRet As Boolean = False
        Dim Chk As New ClsCheck
        ' Open sits outside the Try; the Close in the Finally pairs with it once the Try is
        ' entered.
        Chk.Open()
        ' The checker gets copies of the page's key, dates and gdiv before it runs.
        Chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Chk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        Chk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        Chk.gdiv = gdiv

        Try
            'Up ダウン よりフォーカス移動されなかった場合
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
            '失格日チェック
            Dim wstartday As Date
            Dim wday As Date
            Dim wretday As Integer = 0
            Dim I As Integer
            'エラーメッセージ用に削除
            Chk.HJERR削()
            '作業用ファイルを削除
            Chk.HJERRW削()

            ' Order matters: both error tables are cleared, the check runs, and HJERR is rebuilt
            ' before the Exist lookups below read it.
            Chk.J07041FCHK(0)
            Chk.HJERR作(1)
            wstartday = gﾈﾝﾄﾞ
            '日付のクリア
            For I = 1 To 36
                wday = DateAdd("d", I, wstartday)
                ' A slot is ERR when any HJERR row has 正誤 '×' and TUKI equal to that date; the
                ' date is joined into the filter as text.
                If Chk.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & wday & "'") Then
                    Select Case I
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
                    If wretday = 0 Then
                        wretday = I
                    End If
                End If
            Next
            wstartday = gﾈﾝﾄﾞ
            '日付のクリア
            For I = 1 To 36
                wday = DateAdd("d", I, wstartday)
                ' A slot is CHK only if it has a '△' row and no '×' row, so this pass never
                ' overwrites an ERR mark from the first pass.
                If Chk.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '△' And TUKI ='" & wday & "'") AndAlso Not Chk.Exist(1, "EJ74F01", "HJERR", "ERRCD", "正誤 = '×' And TUKI ='" & wday & "'") Then
                    Select Case I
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
                    ' Set only when the first pass found no ERR, so focus goes to the earliest ERR
                    ' slot ahead of any CHK slot.
                    If wretday = 0 Then
                        wretday = I
                    End If
                End If
            Next
            If wretday <> 0 Then
                ' The focus target is J0011 followed by the two-digit slot number; slot 7 gives
                ' J001107.
                CType(Me.Page.FindControl("J0011" & wretday.ToString("00")), TextBox).Focus()
            End If
            '共通パラメータに戻り先を設定
            pm.gikbn1 = 2
            Session("Param") = pm
            'エラーをプリントにて表示
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            blnRet = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs on both success and failure once the Try is entered.
            Chk.Close()
        End Try
        Return blnRet
    End Function

    ''' <summary>
    ''' Builds the read for Data_Set: the JISY08F41 row for the key, left-joined to JISY08F42. The
    ''' tb1 columns come back even without a matching tb2 row, and in that case the tb2 columns are
    ''' null.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        'SQL文の設定
        Dim wSQL As String = ""

        'SQL文の設定
        wSQL = "select "
        ' Each column gets a tb1_ or tb2_ prefix, so same-named columns such as UPDCHK from both
        ' tables stay distinct for Gamen_Set.
        wSQL = wSQL & " tb1.DIV as tb1_DIV"
        wSQL = wSQL & ",tb1.NENDO as tb1_NENDO"
        wSQL = wSQL & ",tb1.TCD as tb1_TCD"
        wSQL = wSQL & ",tb1.HCD as tb1_HCD"
        wSQL = wSQL & ",tb1.J0011 as tb1_J0011"
        wSQL = wSQL & ",tb1.J0012 as tb1_J0012"
        wSQL = wSQL & ",tb1.J0014 as tb1_J0014"
        wSQL = wSQL & ",tb1.J0015 as tb1_J0015"
        wSQL = wSQL & ",tb1.J0016 as tb1_J0016"
        wSQL = wSQL & ",tb1.J0001 as tb1_J0001"
        wSQL = wSQL & ",tb1.J0010 as tb1_J0010"
        wSQL = wSQL & ",tb1.J0013 as tb1_J0013"
        wSQL = wSQL & ",tb1.J0017 as tb1_J0017"
        wSQL = wSQL & ",tb1.J0018 as tb1_J0018"
        wSQL = wSQL & ",tb1.J0019 as tb1_J0019"
        wSQL = wSQL & ",tb2.J0151 as tb2_J0151"
        wSQL = wSQL & ",tb2.J1501 as tb2_J1501"
        wSQL = wSQL & ",tb2.J1502 as tb2_J1502"
        wSQL = wSQL & ",tb2.J1503 as tb2_J1503"
        wSQL = wSQL & ",tb2.J1504 as tb2_J1504"
        wSQL = wSQL & ",tb2.J1505 as tb2_J1505"
        wSQL = wSQL & ",tb2.J1506 as tb2_J1506"
        wSQL = wSQL & ",tb2.J1508 as tb2_J1508"
        wSQL = wSQL & ",tb2.J1509 as tb2_J1509"
        wSQL = wSQL & ",tb2.J2501 as tb2_J2501"
        wSQL = wSQL & ",tb2.J2502 as tb2_J2502"
        wSQL = wSQL & ",tb2.J2503 as tb2_J2503"
        wSQL = wSQL & ",tb2.J2504 as tb2_J2504"
        wSQL = wSQL & ",tb2.J2505 as tb2_J2505"
        wSQL = wSQL & ",tb2.J2506 as tb2_J2506"
        wSQL = wSQL & ",tb2.J2508 as tb2_J2508"
        wSQL = wSQL & ",tb2.J2509 as tb2_J2509"
        wSQL = wSQL & ",tb2.J3501 as tb2_J3501"
        wSQL = wSQL & ",tb2.J3502 as tb2_J3502"
        wSQL = wSQL & ",tb2.J3503 as tb2_J3503"
        wSQL = wSQL & ",tb2.J3504 as tb2_J3504"
        wSQL = wSQL & ",tb2.J3505 as tb2_J3505"
        wSQL = wSQL & ",tb2.J3508 as tb2_J3508"
        wSQL = wSQL & ",tb2.J3509 as tb2_J3509"
        wSQL = wSQL & ",tb2.J4501 as tb2_J4501"
        wSQL = wSQL & ",tb2.J4502 as tb2_J4502"
        wSQL = wSQL & ",tb2.J4503 as tb2_J4503"
        wSQL = wSQL & ",tb2.J4504 as tb2_J4504"
        wSQL = wSQL & ",tb2.J4505 as tb2_J4505"
        wSQL = wSQL & ",tb2.J4508 as tb2_J4508"
        wSQL = wSQL & ",tb2.J4509 as tb2_J4509"
        wSQL = wSQL & ",tb1.UPDCHK as tb1_UPDCHK"
        wSQL = wSQL & ",tb2.UPDCHK as tb2_UPDCHK"
        wSQL = wSQL & " from JISY08F41 as tb1"
        wSQL = wSQL & " left join JISY08F42 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' gﾈﾝﾄﾞ is quoted as the Date's string form, while TCD and HCD go in as bare numbers. An
        ' HCD outside 1 to 887 matches no rows, so Data_Set changes nothing on screen.
        wSQL = wSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
             "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
             "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
             "  and   tb1.HCD between 001 and 887"

        wSQL = wSQL & ";"

        '作成したSQL文をreturn
        Return wSQL

    End Function

End Class
