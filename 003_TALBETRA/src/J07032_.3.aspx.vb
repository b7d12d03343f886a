' Backs an ASP.NET page that shows one record, selected by the prefecture, insurer, fiscal year,
' month and division held in the session parameter object, and writes that record back. Page_Load
' copies the session values into page-level fields and builds a key from them. On the first
' request only, it also locks many input boxes, fills the prefecture and insurer labels and the
' heading, and loads the record through Data_Set. Data_Set and Data_Update each come in two forms:
' one opens and closes its own ODBC connection and shows errors in a message box, while the other
' runs on a connection the caller passes in, logs the error and rethrows it. The update forms
' stamp gupdchk with the current time and save it to the session under UpdChk once the update
' statement affects rows.
Imports TALBETRA.ClsCommon

Partial Public Class J07032画
    Inherits System.Web.UI.Page

    '*** 画面起動時ルーチン ***
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '### パラメタークラスへの設定
        If Session("Param") Is Nothing Then
            'セッションが無ければタイムアウト
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            ' Response.Redirect with a single argument ends the request, so no code below runs
            ' when the session holds no parameter object.
            pm = Session("Param")
        End If

        '### パラメーターからIDを取り出し
        guserid = pm.guserid                    'ログインユーザーＩＤ
        ' These copies run on every request, postbacks included, so the fields hold the session's
        ' values before any button event handler runs later in the page lifecycle.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ             'Paramのﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ               'Paramのﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                     'Paramのﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                       'Paramのﾈﾝﾄﾞ
        gdiv = pm.gdiv                          'Paramのdiv
        gmenu = pm.gmenu                        'Paramのmenu

        gikbn1 = pm.gikbn1                      'ParamのIKBN1
        gikbn2 = pm.gikbn2                      'ParamのIKBN2
        gikbn3 = pm.gikbn3                      'ParamのIKBN3

        gskbn1 = pm.gskbn1                        'Paramのskbn1
        gskbn2 = pm.gskbn2                        'Paramのskbn2
        gskbn3 = pm.gskbn3                        'Paramのskbn3

        ' The key joins the year, the year and month, the two-digit prefecture code, the
        ' three-digit insurer code and the two-digit division. For example, year 2020, month April
        ' 2020, prefecture 13, insurer 5 and division 1 give "2020" & "202004" & "13" & "005" &
        ' "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' gupdchk is replaced only when the session already holds an UpdChk value; otherwise it
        ' keeps whatever it held before.
        If IsNothing(Session("UpdChk")) = False Then
            gupdchk = Session("UpdChk")
        End If

        ' Everything in this block runs only on the first request. On postbacks, view state
        ' carries the read-only flags, focus attributes, labels and loaded values forward.
        If IsPostBack = False Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When the record is locked, the register and check buttons are hidden and the back
            ' button loses its unsaved-data confirmation, because nothing can be saved.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' These boxes cannot be typed into. An ASP.NET TextBox with ReadOnly set also ignores
            ' posted-back values, so their contents come only from the server.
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


            ' Each listed box, read-only or not, selects its whole text when it gets focus, so
            ' typing replaces the old value.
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


            'ラベルに都道府県名と保険者名をセットする
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The codes are zero-padded for display, so insurer 5 becomes "005". The lookup
            ' conditions below are built from these same strings, giving for example "TCD = 13".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' Reads the name column from the prefecture master for the row whose TCD matches the
            ' displayed code.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' The insurer name is looked up by both codes, insurer and prefecture together.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")


            ' The era-year label is filled but hidden, so it is not shown on the page.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False          'ラベル

            ' The heading combines the year from GetWarekiR with this fixed title.
            Const uname As String = "療養給付費負担（補助）金対象給付費算出表"
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　" & uname


            ' The Boolean result is not checked here; on failure, Data_Set has already shown the
            ' error in a message box.
            Call Data_Set()


            ' Walks the page's top-level controls and their direct children only. Exit For leaves
            ' only the inner loop, so each top-level container can give focus to its own first
            ' visible, editable text box.
            For Each item In Me.Page.Controls
                For Each itm2 In item.Controls
                    ' The type name is compared exactly, so controls derived from TextBox do not
                    ' match.
                    If itm2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If itm2.Visible = True And itm2.ReadOnly = False Then
                            itm2.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If

    End Sub

    '*** 画面表示データセット ***
    Private Function Data_Set() As Boolean
        ' Opens its own connection, reads the record for this screen and always disconnects. It
        ' returns False only when an exception occurs, after showing the message.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db As New OdbcDbIf
        Dim fn_rtn As Boolean

        fn_rtn = False

        sql = Sql_Select_Set()

        Try
            db.Connect("kokuho", "kokuho", "<password>", -1)
            dr = db.ExecuteSql2(sql, -1)

            ' Only the first row of the result is shown. With no rows, the controls keep their
            ' markup values.
            If dr.HasRows Then
                dr.Read()
                'データをセットする
                Call Gamen_Set(dr)
            End If
            ' Reached with or without a row, so True means the query ran, not that data was found.
            fn_rtn = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' Runs on success and on error, so the reader is released and the connection closed
            ' either way.
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try
        Return fn_rtn
    End Function

    '*** 画面表示データセット ***
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        ' Does the same read on a connection the caller has opened. The caller keeps ownership of
        ' that connection, so it is neither opened nor closed here.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim fn_rtn As Boolean = False
        ' The method's own name is recorded so the error log shows which routine failed.
        Dim fn_name As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        sql = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(sql, -1)
            If dr.HasRows Then
                dr.Read()

                'データをセットする
                Call Gamen_Set(dr)
            End If
            ' The reader is disposed before returning, so the caller can issue further commands on
            ' the same connection.
            dr.Dispose()
            fn_rtn = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            Dim host_address = Web.HttpContext.Current.Request.UserHostAddress
            Dim user_agent = Request.Browser.Browser + Request.Browser.Version
            ' The log entry records the client address, the browser name and version, the user ID,
            ' the page name, the method name and the exception's source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host_address, user_agent, guserid, "J07032画", fn_name, ex.Source, ex.Message))
            ' The exception is passed on so the caller, which owns the connection and any
            ' transaction, decides how to recover.
            Throw ex

        End Try
        Return fn_rtn
    End Function
    '*** 画面表示データ更新 ***
    Private Function Data_Update() As Boolean
        ' Runs the update in its own connection and transaction. On any error it rolls back,
        ' disconnects and shows the message, then returns False.
        Dim sql As String = ""
        Dim db As New OdbcDbIf
        Dim trflg As Boolean = False
        Dim fn_rtn As Boolean = False

        Dim dtToday2 As DateTime = DateTime.Now
        ' In .NET format strings, "/" and ":" are the culture's date and time separators. With
        ' one-character separators, "yyyy/MM/dd HH:mm:ss" is 19 characters. Millisecond is
        ' appended padded to 3 digits, and Substring(0, 20) keeps only its first digit: 123 ms gives
        ' "1", and both 7 ms and 70 ms give "0". The string is never shorter than 20 characters,
        ' so the Substring call cannot run past the end.
        gupdchk(0) = dtToday2.ToString("yyyy/MM/dd HH:mm:ss") & dtToday2.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            db.Connect("kokuho", "kokuho", "<password>", -1)         'DB接続
            ' The flag is raised before the transaction starts, so the catch block knows the
            ' connection was opened and must be rolled back and closed.
            trflg = True                                     'トランザクションフラグをON
            db.BeginTransaction()                            'トランザクション開始

            '### ３−１）更新処理
            sql = Sql_Update_Set_01()                                 '共通部
            ' An update that affects no rows is treated as a failure. The message tells the user
            ' another user has already processed the data and asks them to return to the menu.
            If db.ExecuteSql5(sql, -1) = 0 Then Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            '### ４）コミット・切断
            db.CommitTransaction()                                  'コミット
            db.Disconnect()                                         'DB切断

            ' gupdchk(1) takes the new stamp only after a successful commit, and the pair is then
            ' stored in the session for later requests.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            fn_rtn = True
        Catch ex As Exception
            ' When the flag is off, the connection was never opened, so there is nothing to roll
            ' back or close.
            If trflg = True Then
                db.RollbackTransaction()                            'ロールバック
                db.Disconnect()                                     'DB切断
            End If
            ' The error is shown to the user instead of being rethrown, so callers see only the
            ' False result.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return fn_rtn
    End Function
    '*** 画面表示データ更新 ***
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        ' Performs the same update on the caller's connection without starting, committing or
        ' rolling back a transaction; that is left to the caller.
        Dim sql As String = ""
        Dim fn_rtn As Boolean = False
        Dim fn_name As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim dtToday2 As DateTime = DateTime.Now
        ' Builds the same 20-character stamp as the self-connecting form.
        gupdchk(0) = dtToday2.ToString("yyyy/MM/dd HH:mm:ss") & dtToday2.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try

            '### ３−１）更新処理
            sql = Sql_Update_Set_01()                                 '共通部
            ' A result of zero affected rows raises the same error as in the self-connecting form.
            If db.ExecuteSql5(sql, -1) = 0 Then Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            ' The session is updated as soon as rows are affected, before the caller commits.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            fn_rtn = True
        Catch ex As Exception
            Dim host_address = Web.HttpContext.Current.Request.UserHostAddress
            Dim user_agent = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host_address, user_agent, guserid, "J07032画", fn_name, ex.Source, ex.Message))
            ' After logging, the exception goes back to the caller so it can roll back its
            ' transaction.
            Throw ex

        End Try
        Return fn_rtn
    End Function

End Class
