' Shows one record of the fiscal-year 療養給付費負担（補助）金対象給付費算出表 for the prefecture and insurer held in
' the session parameters, and saves it back. Page_Load copies the session parameters into page
' fields. On the first request it also sets up the buttons, read-only boxes and names, then calls
' Data_Set, which runs the select SQL and hands the first row to Gamen_Set. Data_Update stamps
' gupdchk(0) with the current time and runs the update SQL. When ExecuteSql5 does not return 0, it
' copies the stamp to gupdchk(1) and stores the array in the session. Data_Set and Data_Update
' each have two overloads: one opens and closes its own connection and reports errors in a message
' box, returning False; the other uses the caller's OdbcDbIf, logs the error and rethrows it.
Option Explicit On
Imports System.Web
Imports System.Data.Odbc

Partial Public Class J07021画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request. The parameter copies below happen on postbacks too, so code later in
    ''' the same request sees them, while the control setup inside Not IsPostBack runs only once.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッション情報を取得
        If Session("Param") Is Nothing Then
            ' With no parameters in the session the user is sent to the login page with
            ' mode=timeout. Redirect with only a URL ends the response, so the pm reads below are
            ' not reached.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), TALBETRA.ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu

        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Builds a key from fixed-width parts: year, year-month, 2-digit prefecture, 3-digit
        ' insurer, 2-digit gdiv. Example: fiscal date 2015-04-01, month 2016-03, prefecture 5,
        ' insurer 12, gdiv 1 gives "2015"+"201603"+"05"+"012"+"01" = "20152016030501201", 17
        ' characters.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' gupdchk is replaced only when the session holds an array. Data_Update writes slots 0 and
        ' 1 of it and puts it back in the session.
        If Not (Session("UpdChk") Is Nothing) Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' Besides hiding the two buttons, clearing OnClientClick lets the back button leave
            ' without the unsaved-data confirm, since nothing can be saved in this mode.
            If pm.gLock = 1 Then
                '参照時は保存ボタンを無効にする
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            'ReadOnly設定
            J0001.ReadOnly = True
            J0013.ReadOnly = True
            J0018.ReadOnly = True
            J0019.ReadOnly = True
            J0021.ReadOnly = True
            J0022.ReadOnly = True
            J0023.ReadOnly = True
            J0025.ReadOnly = True
            J0026.ReadOnly = True
            J0027.ReadOnly = True
            J0028.ReadOnly = True
            J0029.ReadOnly = True
            J0033.ReadOnly = True
            J0038.ReadOnly = True
            J0039.ReadOnly = True
            J0041.ReadOnly = True
            J0042.ReadOnly = True
            J0043.ReadOnly = True
            J0045.ReadOnly = True
            J0046.ReadOnly = True
            J0047.ReadOnly = True
            J0048.ReadOnly = True
            J0049.ReadOnly = True
            J0053.ReadOnly = True
            J0058.ReadOnly = True
            J0059.ReadOnly = True
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0063.ReadOnly = True
            J0073.ReadOnly = True
            J0078.ReadOnly = True
            J0079.ReadOnly = True
            J0081.ReadOnly = True
            J0082.ReadOnly = True
            J0083.ReadOnly = True
            J0085.ReadOnly = True
            J0086.ReadOnly = True
            J0088.ReadOnly = True
            J0089.ReadOnly = True
            J0093.ReadOnly = True
            J0098.ReadOnly = True
            J0099.ReadOnly = True
            J0101.ReadOnly = True
            J0102.ReadOnly = True
            J0103.ReadOnly = True
            J0105.ReadOnly = True
            J0106.ReadOnly = True
            J0108.ReadOnly = True
            J0109.ReadOnly = True
            J0113.ReadOnly = True
            J0118.ReadOnly = True
            J0119.ReadOnly = True
            J0121.ReadOnly = True
            J0122.ReadOnly = True
            J0123.ReadOnly = True
            J0133.ReadOnly = True
            J0138.ReadOnly = True
            J0139.ReadOnly = True
            J0143.ReadOnly = True
            J0148.ReadOnly = True
            J0149.ReadOnly = True
            J0151.ReadOnly = True
            J0152.ReadOnly = True
            J0163.ReadOnly = True
            J0168.ReadOnly = True
            J0169.ReadOnly = True
            J0173.ReadOnly = True
            J0178.ReadOnly = True
            J0179.ReadOnly = True
            J0181.ReadOnly = True
            J0182.ReadOnly = True
            J0191.ReadOnly = True
            J0192.ReadOnly = True
            J0193.ReadOnly = True
            ' Every listed box, read-only ones included, selects its whole text on focus, so
            ' typing replaces a value instead of adding to it.
            J0001.Attributes.Add("onfocus", "this.select();")
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0016.Attributes.Add("onfocus", "this.select();")
            J0017.Attributes.Add("onfocus", "this.select();")
            J0018.Attributes.Add("onfocus", "this.select();")
            J0019.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0025.Attributes.Add("onfocus", "this.select();")
            J0026.Attributes.Add("onfocus", "this.select();")
            J0027.Attributes.Add("onfocus", "this.select();")
            J0028.Attributes.Add("onfocus", "this.select();")
            J0029.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0033.Attributes.Add("onfocus", "this.select();")
            J0035.Attributes.Add("onfocus", "this.select();")
            J0036.Attributes.Add("onfocus", "this.select();")
            J0037.Attributes.Add("onfocus", "this.select();")
            J0038.Attributes.Add("onfocus", "this.select();")
            J0039.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0043.Attributes.Add("onfocus", "this.select();")
            J0045.Attributes.Add("onfocus", "this.select();")
            J0046.Attributes.Add("onfocus", "this.select();")
            J0047.Attributes.Add("onfocus", "this.select();")
            J0048.Attributes.Add("onfocus", "this.select();")
            J0049.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0055.Attributes.Add("onfocus", "this.select();")
            J0056.Attributes.Add("onfocus", "this.select();")
            J0057.Attributes.Add("onfocus", "this.select();")
            J0058.Attributes.Add("onfocus", "this.select();")
            J0059.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0063.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0075.Attributes.Add("onfocus", "this.select();")
            J0076.Attributes.Add("onfocus", "this.select();")
            J0078.Attributes.Add("onfocus", "this.select();")
            J0079.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0085.Attributes.Add("onfocus", "this.select();")
            J0086.Attributes.Add("onfocus", "this.select();")
            J0088.Attributes.Add("onfocus", "this.select();")
            J0089.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0095.Attributes.Add("onfocus", "this.select();")
            J0096.Attributes.Add("onfocus", "this.select();")
            J0098.Attributes.Add("onfocus", "this.select();")
            J0099.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0103.Attributes.Add("onfocus", "this.select();")
            J0105.Attributes.Add("onfocus", "this.select();")
            J0106.Attributes.Add("onfocus", "this.select();")
            J0108.Attributes.Add("onfocus", "this.select();")
            J0109.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0113.Attributes.Add("onfocus", "this.select();")
            J0115.Attributes.Add("onfocus", "this.select();")
            J0116.Attributes.Add("onfocus", "this.select();")
            J0118.Attributes.Add("onfocus", "this.select();")
            J0119.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0123.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0135.Attributes.Add("onfocus", "this.select();")
            J0136.Attributes.Add("onfocus", "this.select();")
            J0137.Attributes.Add("onfocus", "this.select();")
            J0138.Attributes.Add("onfocus", "this.select();")
            J0139.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0143.Attributes.Add("onfocus", "this.select();")
            J0145.Attributes.Add("onfocus", "this.select();")
            J0146.Attributes.Add("onfocus", "this.select();")
            J0147.Attributes.Add("onfocus", "this.select();")
            J0148.Attributes.Add("onfocus", "this.select();")
            J0149.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")
            J0161.Attributes.Add("onfocus", "this.select();")
            J0162.Attributes.Add("onfocus", "this.select();")
            J0163.Attributes.Add("onfocus", "this.select();")
            J0165.Attributes.Add("onfocus", "this.select();")
            J0166.Attributes.Add("onfocus", "this.select();")
            J0167.Attributes.Add("onfocus", "this.select();")
            J0168.Attributes.Add("onfocus", "this.select();")
            J0169.Attributes.Add("onfocus", "this.select();")
            J0171.Attributes.Add("onfocus", "this.select();")
            J0172.Attributes.Add("onfocus", "this.select();")
            J0173.Attributes.Add("onfocus", "this.select();")
            J0175.Attributes.Add("onfocus", "this.select();")
            J0176.Attributes.Add("onfocus", "this.select();")
            J0177.Attributes.Add("onfocus", "this.select();")
            J0178.Attributes.Add("onfocus", "this.select();")
            J0179.Attributes.Add("onfocus", "this.select();")
            J0181.Attributes.Add("onfocus", "this.select();")
            J0182.Attributes.Add("onfocus", "this.select();")
            J0191.Attributes.Add("onfocus", "this.select();")
            J0192.Attributes.Add("onfocus", "this.select();")
            J0193.Attributes.Add("onfocus", "this.select();")
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")

            '都道府県名取得
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The conditions are built from the padded codes just written to TCD and HCD, put in
            ' as bare numbers. HNM is matched on both codes, so it is looked up after both boxes
            ' are set.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            '年度①(2015年度)　計算用ラベルは非表示
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' NENDO keeps the era-style fiscal year text for calculation but is not rendered. The
            ' heading below formats the same date through GetWarekiR instead.
            NENDO.Visible = False

            '見出し設定　
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　" &
                                "療養給付費負担（補助）金対象給付費算出表"

            'データ取得
            Call Data_Set()

            '初期表示時 入力可能な最初のテキストボックスにフォーカス設定
            Dim ctl As Object
            ' Searches only two levels: each top-level page control and its direct children. A
            ' text box nested deeper is never checked.
            For Each ctl In Page.Controls
                Dim ctl1 As Object
                For Each ctl1 In ctl.Controls
                    ' The type name is compared as text, so only exact TextBox instances match,
                    ' not subclasses. ctl1 is typed Object, so ReadOnly and Focus are resolved at
                    ' run time.
                    If ctl1.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If (ctl1.Visible = True And ctl1.ReadOnly = False) Then
                            ctl1.Focus()
                            ' Exit For leaves only the inner loop. The outer loop then moves to
                            ' the next container, where another qualifying box can be focused too.
                            Exit For
                        End If
                    End If

                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Own-connection overload used by Page_Load. It returns True when the query ran, whether or
    ''' not a row was found. With no row the screen keeps its current values. On any error it
    ''' returns False after showing the message.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim Odr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim CnDB As New OdbcDbIf         'ＤＢ操作用クラスのインスタンス作成
        Dim Flg_Open As Boolean = False
        Data_Set = False


        'SQL文の設定
        strSQL = Sql_Select_Set()

        Try
            ' Flg_Open is set only after Connect returns, so the Catch disconnects only a
            ' connection that was actually opened.
            CnDB.Connect("kokuho", "kokuho", "kokuho", -1)
            Flg_Open = True
            Odr = CnDB.ExecuteSql2(strSQL, -1)

            'データ取得
            If Odr.HasRows Then
                ' Only the first row is read; any further rows from the select are ignored.
                Odr.Read()

                '画面項目に取得データを設定
                Call Gamen_Set(Odr)

            End If
            ' Disconnect and Dispose are reached only when the read succeeds; on an error the
            ' Catch releases the reader and connection.
            CnDB.Disconnect()
            Odr.Dispose()

            Data_Set = True

        Catch ex As Exception
            If Odr IsNot Nothing Then
                Odr.Dispose()
            End If
            If Flg_Open Then
                CnDB.Disconnect()
            End If
            ' The error is shown to the user rather than rethrown, so Page_Load continues to the
            ' focus loop even after a failed read.
            JMsgBox("Data_Set", ex.Message)        'メッセージ出力

            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Overload for a caller that already holds an open OdbcDbIf. It neither connects nor
    ''' disconnects, and leaves the connection to the caller even on error. strFun gets the method
    ''' name "Data_Set" for the log entry.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim Odr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strFun As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Data_Set = False

        'SQL文の設定
        strSQL = Sql_Select_Set()

        Try
            ' Same select and first-row handling as the other overload, run on the caller's
            ' connection.
            Odr = db.ExecuteSql2(strSQL, -1)


            'データ取得
            If Odr.HasRows Then
                Odr.Read()

                '画面項目に取得データを設定
                Call Gamen_Set(Odr)

            End If
            Odr.Dispose()

            Data_Set = True

        Catch ex As Exception
            ' Only the reader is released here. The error is logged with client address, browser,
            ' user, page name, method name, source and message, then rethrown. The caller sees the
            ' exception, not a False result.
            If Odr IsNot Nothing Then Odr.Dispose()
            Dim userHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim browserVersion As String = Request.Browser.Browser() & Request.Browser.Version()
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHostAddress, browserVersion, guserid, "J07021画", strFun, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Own-connection overload. The update runs in its own transaction, which is committed or
    ''' rolled back before the connection is closed. It returns True only after the commit, and
    ''' False after the rollback and message.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim strSQL As String = ""
        Dim CnDB As New OdbcDbIf         'ＤＢ操作用クラスのインスタンス作成
        Dim Flg_Open As Boolean = False
        Data_Update = False

        '更新チェック処理
        Dim dte As DateTime = DateTime.Now
        ' "yyyy/MM/dd HH:mm:ss" is always 19 characters and the millisecond count is padded to 3
        ' digits, so the text is at least 20 long and the cut keeps only the first millisecond
        ' digit: 123 ms adds "1", 7 ms adds "0". The stamp is set before the Try, so gupdchk(0)
        ' changes even when the save then fails.
        gupdchk(0) = dte.ToString("yyyy/MM/dd HH:mm:ss") & dte.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        'トランザクション開始

        Try
            CnDB.Connect("kokuho", "kokuho", "kokuho", -1)
            Flg_Open = True

            CnDB.BeginTransaction()

            strSQL = Sql_Update_Set_01()
            ' ExecuteSql5 returning 0 is taken to mean another user already processed the record.
            ' Throwing sends control to the Catch, which rolls back and shows the message.
            If CnDB.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Commit and disconnect come before gupdchk(1) is updated. The session copy therefore
            ' moves to the new stamp only after the change is stored, and a failed save leaves
            ' gupdchk(1) and the session as they were.
            CnDB.CommitTransaction()
            CnDB.Disconnect()
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception

            ' Rollback and disconnect run only when Connect succeeded. A failure inside Connect
            ' skips both and goes straight to the message.
            If Flg_Open Then
                CnDB.RollbackTransaction()
                CnDB.Disconnect()
            End If

            JMsgBox("Data_Updatet", ex.Message)    'メッセージ出力
            Exit Function
        End Try

    End Function
    ''' <summary>
    ''' Overload for a caller that owns the connection and any transaction. It neither begins,
    ''' commits nor rolls back anything, so a thrown error leaves the outcome to the caller.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Dim strFun As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Data_Update = False

        '更新チェック処理
        Dim dte As DateTime = DateTime.Now
        gupdchk(0) = dte.ToString("yyyy/MM/dd HH:mm:ss") & dte.Millisecond.ToString("000")
        ' Same 20-character stamp as the other overload. It is also set before the Try, so
        ' gupdchk(0) changes even when the update then fails.
        gupdchk(0) = gupdchk(0).Substring(0, 20)


        Try

            strSQL = Sql_Update_Set_01()
            ' A 0 result is treated as another user having processed the record. The exception is
            ' logged below and rethrown to the caller.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' gupdchk(1) takes the stamp and the array goes back into the session only when the
            ' update matched.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            Dim userHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim browserVersion As String = Request.Browser.Browser() & Request.Browser.Version()
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHostAddress, browserVersion, guserid, "J07021画", strFun, ex.Source, ex.Message))
            ' The log line uses the same format and fields as the Data_Set overload. The caller
            ' must handle the rethrown exception.
            Throw ex
        End Try

    End Function

End Class
