' Shows and saves one set of benefit-calculation figures for the prefecture, insurer, year and
' division held in the session parameters. On the first request, Page_Load copies those parameters
' into fields and sets up the text boxes and header labels. It then calls Data_Set, which builds
' its query with Sql_Select_Set and passes the first row to Gamen_Set to fill the screen.
' Data_Update writes the screen with Sql_Update_Set_01 and treats zero affected rows as a clash
' with another user. On success it records a timestamp in gupdchk and in Session("UpdChk"), which
' the next Page_Load reads back. The overloads that take an OdbcDbIf run on the caller's
' connection, log errors and rethrow them instead of showing a message.
Partial Public Class J07036画
    Inherits System.Web.UI.Page

    '変数定義

    ''' <summary>
    ''' Page_Load
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without the parameter structure nothing on the page can be keyed. A missing one is
        ' treated as a session timeout.
        If Session("Param") Is Nothing Then
            ' This single-argument Redirect ends the response, so the field copies below never run
            ' with an empty pm.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Copies the session parameters into page fields so the other methods can read them
        ' without touching the session again.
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
        ' Builds a key from a four-digit year, a six-digit year-month, a two-digit prefecture
        ' number, a three-digit insurer number and a two-digit division. For example, prefecture
        ' 7, insurer 12 and division 3 give "07", "012" and "03" after the year parts, for 17
        ' characters in all.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' gupdchk is replaced only when the session already holds an array. Otherwise the field
        ' keeps whatever value it had.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' All setup below runs only on the first request. Postbacks rely on the controls keeping
        ' these settings and values between requests.
        If IsPostBack = False Then
            ' The browser asks for confirmation before leaving. Returning false from confirm
            ' cancels the back button's postback.
            Me.戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When the parameters mark processing as locked, the save and check buttons are
            ' hidden. The prompt is cleared because nothing can be saved.
            If pm.gLock = 1 Then                    '処理ロック中
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                Me.戻るボタン.OnClientClick = ""
            End If

            '起動時実行処理
            'テキストボックス初期化
            J0001.ReadOnly = True
            ' These boxes are display-only. Any change made on the client to a read-only TextBox
            ' is not taken into its Text on postback.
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

            ' On focus, the box's existing text is selected, so typing replaces the value instead
            ' of adding to it.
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

            ' The header code and name boxes get the same select-on-focus behaviour as the data
            ' boxes.
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")

            ' The numeric code is padded with zeros to a fixed width before the lookup, so
            ' prefecture 7 shows as "07".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The insurer code is padded to three digits, so 12 becomes "012".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            'TCDからTNM取得

            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            'HCDからHNM取得
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            '西暦→和暦
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' The fiscal-year label is hidden; the year appears instead in the heading text set on
            ' the next line.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象給付費算出表"

            'テキストデータセット
            Call Data_Set()

            ' Searches two levels only: the page's direct controls and their children. The type is
            ' compared by its full name, so subclasses of TextBox are not matched. The code uses
            ' late binding on Object, so Visible, ReadOnly and Focus are resolved at run time.
            For Each ctlctl As Object In Page.Controls
                For Each ctl As Object In ctlctl.Controls
                    If ctl.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If ctl.Visible = True And ctl.ReadOnly = False Then
                            ctl.Focus()
                            ' Exit For leaves only the inner loop; the outer loop goes on to the
                            ' next container.
                            Exit For
                        End If
                    End If
                Next
            Next

        Else
        End If

    End Sub

    ''' <summary>
    '''データセット処理
    ''' </summary>
    Private Function Data_Set() As Boolean
        ' Opens and closes its own connection, so it suits a standalone read outside any
        ' transaction.
        Dim Jdr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim Db As New OdbcDbIf
        Data_Set = False

        'SELECT文の編集
        strSQL = Sql_Select_Set()

        Try

            'DB接続オープン
            Db.Connect("kokuho", "kokuho", "<db-password>", -1)

            ' The reader comes back from the query built by Sql_Select_Set.
            Jdr = Db.ExecuteSql2(strSQL, -1)     ' SQL実行

            ' Only the first row is used. With no rows, the controls keep their current values and
            ' the function still returns True.
            If Jdr.HasRows = True Then
                Jdr.Read()
                Gamen_Set(Jdr)

            End If

            ' True is set only after the read and the screen fill have both succeeded.
            Data_Set = True
        Catch ex As Exception
            ' Failures are shown to the user and the function returns False instead of throwing.
            JMsgBox("Data_Set", ex.Message)
            Exit Function
        Finally
            ' Finally runs even after Exit Function in the Catch block, so the reader and the
            ' connection are released on every path.
            If Not Jdr Is Nothing Then Jdr.Dispose()
            Db.Disconnect()
        End Try

    End Function


    ''' <summary>
    '''データセット処理
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Uses the caller's connection and leaves it open, so it can take part in a larger unit of
        ' work.
        Dim Jdr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False

        '~~~関数名(変更不可)~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        Dim clsFnc As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        'SELECT文の編集
        strSQL = Sql_Select_Set()

        Try

            ' Runs on the connection passed in. Opening and closing it is the caller's job.
            Jdr = db.ExecuteSql2(strSQL, -1)     ' SQL実行

            If Jdr.HasRows = True Then
                Jdr.Read()
                Gamen_Set(Jdr)
            End If

            ' On success the reader is disposed here. The Catch block disposes it only if the
            ' failure happened before this line.
            Jdr.Dispose()           'DataReader開放
            Data_Set = True
        Catch ex As Exception
            If Jdr IsNot Nothing Then Jdr.Dispose()
            ' Records the client address, browser, user, page and method name in the error log
            ' before rethrowing. The caller is left to decide how to report the error and whether
            ' to roll back.
            Dim userIP As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim userBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite((String.Format(cm.ErrorLogMessageFormat, userIP, userBrowser, guserid, "J07036画", clsFnc, ex.Source, ex.Message)))
            Throw ex

        End Try

    End Function

    ''' <summary>
    '''データ更新処理
    ''' </summary>
    Private Function Data_Update() As Boolean
        ' Runs a single update inside its own transaction. It returns True after commit and False
        ' after any error, which has already been shown to the user.
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim Err_sw As Boolean = False
        Data_Update = False

        '更新前処理
        Dim YYYYMMDDHHMISS As Date = DateTime.Now
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters, and Millisecond is added padded to 3 digits.
        ' Substring(0, 20) keeps the first millisecond digit only: 345 ms adds "3" and 7 ms adds
        ' "0". The string always has at least 20 characters, so Substring cannot run short. This
        ' assignment runs before Try, so a missing gupdchk array fails outside the error handling.
        gupdchk(0) = YYYYMMDDHHMISS.ToString("yyyy/MM/dd HH:mm:ss") & YYYYMMDDHHMISS.Millisecond.ToString("000")
        ' The timestamp is put in slot 0 before the update statement is built.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' Connect sits inside the Try, so a failed connection is caught like any other error.
        Try
            'DB接続オープン
            db.Connect("kokuho", "kokuho", "<db-password>", -1)

            ' Err_sw is still False if Connect fails, so the Catch block then skips the rollback
            ' and the disconnect.
            Err_sw = True                           'エラー時ROLLBACK用

            'BEGIN Transaction
            db.BeginTransaction()

            'テーブルを更新
            strSQL = Sql_Update_Set_01()
            ' A result of zero means no row matched the update's conditions. It is reported as
            ' another user having processed the data first.
            If db.ExecuteSql5(strSQL, -1) = 0 Then     ' SQL実行
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'COMMIT
            db.CommitTransaction()

            ' The connection is closed only after the commit has succeeded.
            db.Disconnect()

            ' Slot 1 takes the new stamp only after the commit. Saving the array to the session
            ' lets the next Page_Load restore it.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            'ROLLBACK
            If Err_sw = True Then
                ' The transaction is undone before the connection is closed.
                db.RollbackTransaction()

                db.Disconnect()
            End If
            ' The message is labelled with the text "Data_Updatet" as it stands.
            JMsgBox("Data_Updatet", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    '''データ更新処理
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Runs on the caller's connection and transaction. It never commits, rolls back or
        ' disconnects; the caller does those.
        Dim strSQL As String = ""
        Data_Update = False

        '~~~関数名(変更不可)~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        Dim clsFnc As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

        '更新前処理
        Dim YYYYMMDDHHMISS As Date = DateTime.Now
        ' Slot 0 gets the same 20-character stamp as in the overload above, before the update
        ' statement is built.
        gupdchk(0) = YYYYMMDDHHMISS.ToString("yyyy/MM/dd HH:mm:ss") & YYYYMMDDHHMISS.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        ' The stamp is written outside the Try, so an error there is not logged by this method.
        Try

            'テーブルを更新
            strSQL = Sql_Update_Set_01()
            ' Zero affected rows is turned into an exception. This lets the caller roll back its
            ' whole transaction.
            If db.ExecuteSql5(strSQL, -1) = 0 Then     ' SQL実行
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The session copy is updated before the caller commits. If the caller later rolls
            ' back, the session still holds this stamp.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            ' Logs the same fields as the Data_Set overload, then rethrows so the caller's
            ' transaction handling runs.
            Dim userIP As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim userBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite((String.Format(cm.ErrorLogMessageFormat, userIP, userBrowser, guserid, "J07036画", clsFnc, ex.Source, ex.Message)))
            Throw ex

        End Try
    End Function

End Class
