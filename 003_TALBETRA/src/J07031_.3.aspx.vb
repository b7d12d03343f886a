' Loads one record into an ASP.NET form page and writes it back, using session state both for the
' caller's parameters and for an update-check stamp. Page_Load restores the parameters from
' Session("Param") and builds gchkkey. On the first request it also locks the display-only boxes,
' fills the header fields and calls Data_Set, which runs the query from Sql_Select_Set and hands
' the first row to Gamen_Set. Data_Set and Data_Update each come in two overloads. The
' parameterless ones open and close their own OdbcDbIf connection and pass errors to JMsgBox,
' while the ones taking an OdbcDbIf use the caller's connection, write a log line and rethrow.
' Data_Update stamps gupdchk(0) before writing and copies it to gupdchk(1) and Session("UpdChk")
' only after a non-zero result.
Imports System.Data.Odbc
Imports System.Reflection

Partial Public Class J07031画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ページロード
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' A missing Session("Param") is treated as a timeout. Response.Redirect with no second
        ' argument ends the response, so nothing below runs for that request.
        If IsNothing(Session("Param")) Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Each parameter is copied into its own page field on every request, postbacks included,
        ' so these fields always reflect the current session value.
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
        ' Builds a key from five parts: a 4-digit year, a 6-digit year and month, then three
        ' numbers padded with "d2", "d3" and "d2". Example: gﾈﾝﾄﾞ in 2023, gﾈﾝｹﾞﾂ in May 2023,
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 7, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 12 and gdiv 3 give "2023" & "202305" & "07" & "012" &
        ' "03" = "20232023050701203", which is 17 characters. Padding only widens a number, so a
        ' value wider than its pad makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' When Session("UpdChk") is absent, gupdchk keeps whatever value it already had.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Everything below runs only on the first request. On postbacks the controls keep the
        ' state ASP.NET restores, and Data_Set is not called from here, so values typed by the
        ' user are not reloaded over.
        If Not IsPostBack Then
            '保存されていない場合の注意メッセージ
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            '年度ロック時は更新ボタン使用不可
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                '戻るボタンメッセージ非表示
                戻るボタン.OnClientClick = ""
            End If

            ' These boxes cannot be typed into. An ASP.NET TextBox with ReadOnly set also ignores
            ' its posted-back value, so the text the server last set is what it keeps.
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

            ' Selecting the whole text on focus lets a typed entry replace the old value at once.
            ' The read-only boxes get this too, which makes their values easy to select.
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
            TCD.Attributes.Add("onfocus", "this.select();")    'コード
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")    'コード
            HNM.Attributes.Add("onfocus", "this.select();")

            ' ToString("00") and ToString("000") pad the codes, so 7 becomes "07" and 12 becomes
            ' "012". The padded text is then placed unquoted into the filters on the next two
            ' lines, for example "TCD = 07".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' NENDO gets its text and is hidden straight away, so that text is not rendered unless
            ' Visible is set back to True later.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担（補助）金対象給付費算出表"


            'データセット
            Data_Set()

            ' Both loop variables are Object, so the property calls below are late-bound and need
            ' Option Strict Off.
            Dim Obj As Object
            Dim ChildObj As Object

            '一番最初にフォーカスを当てる
            '入力可能なテキストを捜して、最初のものにFocus
            For Each Obj In Page.Controls
                ' Only the direct children of each top-level page control are searched. A TextBox
                ' nested deeper is never found.
                For Each ChildObj In Obj.Controls
                    ' The exact type name is compared, so a class derived from TextBox does not
                    ' match. ReadOnly is read only after this check has shown the object is a
                    ' TextBox.
                    If ChildObj.GetType().ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ChildObj.Visible = True And ChildObj.ReadOnly = False Then
                            ChildObj.Focus()
                            ' Exit For leaves only the inner loop. The outer loop goes on, so each
                            ' other top-level control can also call Focus on its own first match.
                            Exit For
                        End If
                    End If
                Next
            Next

        End If

    End Sub


    '------------------------------------------------------------------------------
    '   Private Function Data_Set()
    '   処理：データ取得
    '------------------------------------------------------------------------------
    Private Function Data_Set() As Boolean

        ' Returns True once the query has run, whether or not it found a row. With no row,
        ' Gamen_Set is skipped and the controls keep the values they already hold. Any exception
        ' goes to JMsgBox, and the result stays False.
        Dim objReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db As New OdbcDbIf
        Data_Set = False

        sql = Sql_Select_Set()

        Try

            'DB接続
            db.Connect("kokuho", "kokuho", "kokuho")

            ' Only the first row is read, and any further rows are ignored.
            objReader = db.ExecuteSql2(sql)     'オープン時、カレントレコードが先頭行の前にある
            If objReader.HasRows Then           '空のテーブルをチェックするには、HasRows を使用
                objReader.Read()
                '画面にセット
                Gamen_Set(objReader)
            End If

            Data_Set = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' Finally runs on both the success and the failure path, so the reader is disposed and
            ' Disconnect is called either way.
            If Not objReader Is Nothing Then objReader.Dispose()
            db.Disconnect()
        End Try

    End Function

    '同時更新排他制御のため追加
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        ' Works on the caller's already-connected OdbcDbIf and neither connects nor disconnects,
        ' so it can run inside the caller's own transaction. Errors are logged and rethrown for
        ' the caller to handle.
        Dim objReader As OdbcDataReader = Nothing
        Dim sql As String = ""

        Data_Set = False

        ' The method name is read at run time so that the log line names this overload's method.
        Dim strModuleName As String = MethodBase.GetCurrentMethod().Name 'モジュール名（関数名）取得

        sql = Sql_Select_Set()

        Try

            objReader = db.ExecuteSql2(sql)     'オープン時、カレントレコードが先頭行の前にある
            If objReader.HasRows Then           '空のテーブルをチェックするには、HasRows を使用
                objReader.Read()
                '画面にセット
                Gamen_Set(objReader)
            End If

            ' There is no Finally block, so the reader is disposed here on success and in the
            ' Catch on failure.
            objReader.Dispose()

            Data_Set = True

        Catch ex As Exception
            If objReader IsNot Nothing Then objReader.Dispose()

            ' The log line is built from the client IP, the browser name joined to its version,
            ' guserid, the class name, the method name, and the exception's source and message, in
            ' that order.
            Dim sIpadd As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sAgent As String = Request.Browser.Browser & Request.Browser.Version()  'IP、ブラウザー情報取得
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sIpadd, sAgent, guserid, NameOf(J07031画), strModuleName, ex.Source, ex.Message))
            Throw ex

        End Try

    End Function

    '------------------------------------------------------------------------------
    '   データ更新処理
    '------------------------------------------------------------------------------
    Private Function Data_Update() As Boolean

        ' Opens its own connection and transaction and runs one update statement. On any failure
        ' after connecting, it rolls back, disconnects and passes the message to JMsgBox,
        ' returning False.
        Dim sSql As String = ""
        Dim db As New OdbcDbIf
        Dim trbd As Boolean = False
        Dim msg As String
        Data_Update = False

        'ＤＢ更新時の排他の為、Data_Update()開始時に更新チェック用フィールドに
        '現在日時を設定する
        Dim dtToday As DateTime = DateTime.Now()
        ' gupdchk must already hold at least two elements from Session("UpdChk"). This line is
        ' outside the Try, so a missing array throws here and no message box is shown. The stamp
        ' is 19 characters of date and time followed by the millisecond count padded to 3 digits. It
        ' is therefore always at least 20 characters long, so the cut below cannot fail. Example:
        ' 2024/03/15 10:20:30 with 45 ms gives "2024/03/15 10:20:30045", cut to "2024/03/15
        ' 10:20:300".
        gupdchk(0) = dtToday.ToString("yyyy/MM/dd HH:mm:ss") & dtToday.Millisecond.ToString("000")
        ' The 20th character is the first digit of the millisecond count padded to 3 digits, so 7 ms
        ' ends in 0 and 700 ms in 7. It is the tenths of a second.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        'UPDATE
        Try

            'DB接続
            db.Connect("kokuho", "kokuho", "kokuho")
            ' trbd becomes True only after Connect returns, so if Connect throws, the Catch skips
            ' the rollback and the disconnect.
            trbd = True

            'トランザクション開始
            db.BeginTransaction()

            sSql = Sql_Update_Set_01()      'SQL文作成

            ' A result of 0 from ExecuteSql5 is turned into an exception carrying the "another
            ' user has processed this" message. The Catch then rolls back and shows that text.
            If db.ExecuteSql5(sSql) = 0 Then
                msg = "他のユーザが処理しました。メニューに戻ってください。"
                Throw New System.Exception(msg)
            End If

            'トランザクションコミット
            db.CommitTransaction()

            db.Disconnect()

            ' gupdchk(1) and the session take the new stamp only after the commit. A failed update
            ' leaves gupdchk(1) at its earlier value, even though gupdchk(0) has already changed.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            If trbd = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function

    '同時更新排他制御のため追加
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        ' Runs the update on the caller's OdbcDbIf without beginning, committing or rolling back a
        ' transaction. Those steps, and disconnecting, belong to the caller. Errors are logged and
        ' rethrown.
        Dim sSql As String = ""
        Dim msg As String
        Data_Update = False

        Dim strModuleName As String = MethodBase.GetCurrentMethod().Name 'モジュール名（関数名）取得

        'ＤＢ更新時の排他の為、Data_Update()開始時に更新チェック用フィールドに
        '現在日時を設定する
        Dim dtToday As DateTime = DateTime.Now()
        ' This is the same 20-character stamp as in the other overload, including the padded
        ' millisecond digit. If the format changes, keep both overloads in step.
        gupdchk(0) = dtToday.ToString("yyyy/MM/dd HH:mm:ss") & dtToday.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        'UPDATE
        Try

            sSql = Sql_Update_Set_01()      'SQL文作成
            ' A result of 0 throws the "another user" message. The Catch below logs it and
            ' rethrows it, so the caller decides whether to roll back.
            If db.ExecuteSql5(sSql) = 0 Then
                msg = "他のユーザが処理しました。メニューに戻ってください。"
                Throw New System.Exception(msg)
            End If

            ' Session("UpdChk") takes the new stamp as soon as the statement returns a non-zero
            ' result, before any commit the caller makes.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            ' Writes the same log line as the Data_Set overload that takes an OdbcDbIf, but with
            ' this method's name.
            Dim sIpadd As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sAgent As String = Request.Browser.Browser & Request.Browser.Version()  'IP、ブラウザー情報取得
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sIpadd, sAgent, guserid, NameOf(J07031画), strModuleName, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function


End Class
