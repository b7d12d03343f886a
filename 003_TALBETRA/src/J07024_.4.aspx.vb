' Code-behind for a page that shows one record of figures for a prefecture, insurer and fiscal
' year, and can write an update for it. Page_Load reads the parameters saved in the session, or
' sends the user to the login page when they are gone. On the first request it then sets up the
' text boxes and heading, fills them through Data_Set and puts focus on an editable box. Data_Set
' and Data_Update each come in two forms: one opens its own connection and shows errors as a
' message; the other uses the caller's OdbcDbIf and logs and rethrows errors. Data_Update stamps
' the current time into gupdchk before building its SQL, and writes the array back to
' Session("UpdChk") only after the update has affected a row.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc

Partial Public Class J07024画
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Response.Redirect with only a URL ends the response, so the rest of this method never
        ' runs with pm left as Nothing.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        ' The session parameters are copied into page fields so the later methods read them
        ' without going back to the session.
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

        ' The key joins the fiscal year, the year and month, the prefecture code padded to 2
        ' digits, the insurer code padded to 3 and the division padded to 2. For example, year
        ' 2015, month 2015-05, prefecture 13, insurer 7 and division 1 give "2015" + "201505" +
        ' "13" + "007" + "01" = "20152015051300701".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        ' The stamp pair saved by an earlier update is restored only when the session holds one.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' All setup below runs only on the first request; on postbacks the controls keep these
        ' settings through view state.
        If Not IsPostBack Then
            ' 確認メッセージ
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' In view mode the register and check buttons are hidden, and the back button loses
            ' its confirm prompt so it leaves without asking.
            If pm.gLock = 1 Then      ' モード＝参照（Lock=1）の場合
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '--------------------------------------------------
            'ReadOnly
            '--------------------------------------------------
            J0001.ReadOnly = True
            ' Boxes made read-only here still get select-on-focus below, but the start-up focus
            ' loop skips them.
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
            '--------------------------------------------------

            '--------------------------------------------------
            'フォーカス時全選択
            '--------------------------------------------------
            J0001.Attributes.Add("onfocus", "this.select();")
            ' Selecting the whole text on focus lets typing replace a value instead of adding to
            ' it.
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

            '-- 20150105 見出表示処理 ここから --↓
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The codes are padded to 2 and 3 digits, so insurer 7 shows as "007". The same padded
            ' text goes unquoted into the lookup conditions below.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' cm.Refer looks up the display name for the given condition, passing "" as its last
            ' argument.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' NENDO is filled and then hidden; the visible heading is built separately from
            ' GetWarekiR.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            Me.見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象給付費算出表"

            '-- 20150105 見出表示処理 ここまで --↑

            Call Data_Set()

            ' 起動時のフォーカスセット
            For Each c As Object In Me.Page.Controls
                ' Only two levels of controls are searched: the page's children and their
                ' children. Exit For leaves just the inner loop, so each top-level container can
                ' call Focus again, and a later call replaces an earlier one.
                For Each fc As Object In c.Controls
                    ' The type test comes first, and AndAlso stops there, so the late-bound
                    ' ReadOnly is read only on TextBox objects.
                    If fc.GetType.ToString = "System.Web.UI.WebControls.TextBox" AndAlso fc.Visible = True AndAlso fc.ReadOnly = False Then
                        fc.Focus()
                        Exit For
                    End If
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' 画面項目にデータをセットする
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim odr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db_main As New OdbcDbIf
        Dim ret As Boolean = False

        ' The SQL is built before connecting, so an error in Sql_Select_Set is thrown outside the
        ' Try.
        strSQL = Sql_Select_Set()

        Try
            db_main.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)

            odr = db_main.ExecuteSql2(strSQL, -1)

            ' Only the first row is shown; when there are no rows the controls keep their current
            ' values and the result is still True.
            If odr.HasRows Then
                odr.Read()
                Gamen_Set(odr)
            End If

            Data_Set = True

        Catch ex As Exception
            ' Leaving here returns the default False; the Finally block still runs.
            JMsgBox("Data_Set", ex.Message)
            Exit Function

        Finally
            ' The reader and the connection are released on both the success and the failure path.
            If Not odr Is Nothing Then odr.Dispose()
            db_main.Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' 画面項目にデータをセットする
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' This form works on a connection opened by the caller and never disconnects it.
        Dim odr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim ret As Boolean = Nothing

        Dim HttpUserHostAddress As String = Nothing
        Dim RequestUserAgent As String = Nothing
        ' The method name is captured up front for the error log line.
        Dim currentMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        strSQL = Sql_Select_Set()

        Try
            '-- SELECT 
            odr = db.ExecuteSql2(strSQL, -1)

            ' データがなくてもよい
            If odr.HasRows Then
                ' Only the first row is read; when there are no rows the screen is left unchanged.
                odr.Read()

                '-- 画面表示
                Call Gamen_Set(odr)
            End If
            ' The reader is disposed inside the Try on success, and in the Catch on failure,
            ' because there is no Finally.
            odr.Dispose()

            Data_Set = True

        Catch ex As Exception
            If odr IsNot Nothing Then odr.Dispose()
            ' The client address and browser name plus version go into the error log together with
            ' the user id and page name.
            HttpUserHostAddress = System.Web.HttpContext.Current.Request.UserHostAddress
            RequestUserAgent = Request.Browser.Browser & Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, HttpUserHostAddress, RequestUserAgent, guserid, "J07024画", currentMethod, ex.Source, ex.Message))

            ' The error is rethrown after logging, so the caller handles it.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' 集計情報を更新
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim db_main As New OdbcDbIf
        Dim Conect As Boolean = False
        Dim ret As Boolean = False

        ' The stamp is made before Sql_Update_Set_01 is called, so anything that builder reads
        ' from gupdchk(0) sees the new value.
        Dim updtime As DateTime = DateTime.Now
        ' The stamp is the time to the second followed by the milliseconds zero-padded to 3 digits,
        ' cut to 20 characters, so only the first millisecond digit is kept. A time of
        ' 12:34:56.789 gives "...12:34:56789", which is cut to "...12:34:567". 5 ms ends in 0 and 500 ms
        ' in 5. The "/" and ":" in the format are the current culture's date and time
        ' separators.
        gupdchk(0) = updtime.ToString("yyyy/MM/dd HH:mm:ss") & updtime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            ' Conect is set only after Connect returns, so the Catch rolls back and disconnects
            ' only when a connection was opened.
            db_main.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            Conect = True
            db_main.BeginTransaction()

            strSQL = Sql_Update_Set_01()

            ' A result of 0 from ExecuteSql5 is treated as no row updated. The thrown message says
            ' another user has already processed the data, and the Catch rolls back.
            If db_main.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit and disconnect come before the session is touched, so a failure here
            ' leaves Session("UpdChk") as it was.
            db_main.CommitTransaction()
            db_main.Disconnect()

            ' Only after a successful commit does gupdchk(1) take the new stamp and the pair get
            ' saved to the session.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            ' RollbackTransaction is called only when the connection was opened.
            If Conect = True Then
                db_main.RollbackTransaction()
                db_main.Disconnect()
            End If

            ' The error is shown as a message and the function returns False.
            JMsgBox("Data_Updatet", ex.Message)
            Exit Function

        End Try
    End Function

    ''' <summary>
    ''' 集計情報を更新
    ''' </summary>
    ''' <param name="db">DB処理クラスオブジェクト</param>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' This form runs inside the caller's connection and transaction; it never commits, rolls
        ' back or disconnects.
        Dim strSQL As String = ""
        Dim ret As Boolean = Nothing

        Dim HttpUserHostAddress As String = Nothing
        Dim RequestUserAgent As String = Nothing
        Dim currentMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' 処理時間チェック用
        Dim updtime As DateTime = DateTime.Now
        ' The stamp is built the same way as in the other overload: time to the second, then
        ' milliseconds, cut to 20 characters.
        gupdchk(0) = updtime.ToString("yyyy/MM/dd HH:mm:ss") & updtime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            strSQL = Sql_Update_Set_01()
            ' Zero rows updated raises the same "another user" error, which the Catch logs and
            ' rethrows to the caller.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The session copy is updated as soon as the statement succeeds, even though the
            ' caller may still roll back its transaction.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            HttpUserHostAddress = System.Web.HttpContext.Current.Request.UserHostAddress
            RequestUserAgent = Request.Browser.Browser & Request.Browser.Version

            ' The log line has the same fields as Data_Set's log: client address, browser, user
            ' id, page name, method, source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, HttpUserHostAddress, RequestUserAgent, guserid, "J07024画", currentMethod, ex.Source, ex.Message))

            ' Rethrowing lets the caller roll back its own transaction.
            Throw ex
        End Try
    End Function

End Class
