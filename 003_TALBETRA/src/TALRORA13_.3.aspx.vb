' Code-behind for a data-entry page. Every request reads a parameter object from session, copies
' its fields into page-level variables, builds a check key and restores the gupdchk array. On the
' first request only, Page_Load sets up the textboxes, buttons, heading and master-table names,
' then calls Data_Set. Data_Set runs the select built by Sql_Select_Set and hands the first row to
' Gamen_Set. Data_Update stamps gupdchk(0), runs Sql_Update_Set_01, treats zero affected rows as a
' concurrent change and saves gupdchk back to session. Data_Check runs ClsCheck routines, marks
' each group's error label and opens a print window.
Partial Public Class TALRORA13画
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'データ確認
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so on timeout the lines that
            ' read pm below are not reached.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        ' These copies are refreshed on every request, postbacks included, because page-level
        ' variables do not survive between requests.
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
        ' gﾈﾝﾄﾞ gives 4 characters, gﾈﾝｹﾞﾂ gives 6, and the three numbers are zero-padded. With
        ' prefecture 5, insurer 12 and gdiv 3, the tail is "05" & "012" & "03". The key is always
        ' 17 characters while each number fits its width.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
                gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
                gdiv.ToString("d2")
        '更新チェック用配列保守
        If Session("UpdChk") IsNot Nothing Then
            ' With no session entry, gupdchk keeps whatever value its declaration gives it;
            ' otherwise the array saved by the last Data_Update is restored.
            gupdchk = Session("UpdChk")
        End If

        If Not IsPostBack Then
            '更新ボタンメッセージ
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When the record is locked, both submit buttons are hidden and the confirm prompt is
            ' cleared, so the back button leaves without asking.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '読み取り専用属性
            J1041.ReadOnly = True
            ' In each of the seven groups, the fields ending in 041–043 and 081–083 are read-only
            ' and the other rows are for input. A read-only ASP.NET TextBox does not take its
            ' posted value back into Text on postback, so values changed there by client script do
            ' not reach the server.
            J1042.ReadOnly = True
            J1043.ReadOnly = True
            J1081.ReadOnly = True
            J1082.ReadOnly = True
            J1083.ReadOnly = True
            J6041.ReadOnly = True
            J6042.ReadOnly = True
            J6043.ReadOnly = True
            J6081.ReadOnly = True
            J6082.ReadOnly = True
            J6083.ReadOnly = True
            J2041.ReadOnly = True
            J2042.ReadOnly = True
            J2043.ReadOnly = True
            J2081.ReadOnly = True
            J2082.ReadOnly = True
            J2083.ReadOnly = True
            J7041.ReadOnly = True
            J7042.ReadOnly = True
            J7043.ReadOnly = True
            J7081.ReadOnly = True
            J7082.ReadOnly = True
            J7083.ReadOnly = True
            J3041.ReadOnly = True
            J3042.ReadOnly = True
            J3043.ReadOnly = True
            J3081.ReadOnly = True
            J3082.ReadOnly = True
            J3083.ReadOnly = True
            J5041.ReadOnly = True
            J5042.ReadOnly = True
            J5043.ReadOnly = True
            J5081.ReadOnly = True
            J5082.ReadOnly = True
            J5083.ReadOnly = True
            J4041.ReadOnly = True
            J4042.ReadOnly = True
            J4043.ReadOnly = True
            J4081.ReadOnly = True
            J4082.ReadOnly = True
            J4083.ReadOnly = True

            'テキストボックスフォーカス時全選択
            J1011.Attributes.Add("onfocus", "this.select();")
            ' Every textbox in every group, read-only ones included, selects its whole content on
            ' focus so typing replaces the value. The groups run in the order 1, 6, 2, 7, 3, 5, 4,
            ' but the order has no effect.
            J1012.Attributes.Add("onfocus", "this.select();")
            J1013.Attributes.Add("onfocus", "this.select();")
            J1021.Attributes.Add("onfocus", "this.select();")
            J1022.Attributes.Add("onfocus", "this.select();")
            J1023.Attributes.Add("onfocus", "this.select();")
            J1031.Attributes.Add("onfocus", "this.select();")
            J1032.Attributes.Add("onfocus", "this.select();")
            J1033.Attributes.Add("onfocus", "this.select();")
            J1041.Attributes.Add("onfocus", "this.select();")
            J1042.Attributes.Add("onfocus", "this.select();")
            J1043.Attributes.Add("onfocus", "this.select();")
            J1051.Attributes.Add("onfocus", "this.select();")
            J1052.Attributes.Add("onfocus", "this.select();")
            J1053.Attributes.Add("onfocus", "this.select();")
            J1061.Attributes.Add("onfocus", "this.select();")
            J1062.Attributes.Add("onfocus", "this.select();")
            J1063.Attributes.Add("onfocus", "this.select();")
            J1071.Attributes.Add("onfocus", "this.select();")
            J1072.Attributes.Add("onfocus", "this.select();")
            J1073.Attributes.Add("onfocus", "this.select();")
            J1081.Attributes.Add("onfocus", "this.select();")
            J1082.Attributes.Add("onfocus", "this.select();")
            J1083.Attributes.Add("onfocus", "this.select();")

            J6011.Attributes.Add("onfocus", "this.select();")
            J6012.Attributes.Add("onfocus", "this.select();")
            J6013.Attributes.Add("onfocus", "this.select();")
            J6021.Attributes.Add("onfocus", "this.select();")
            J6022.Attributes.Add("onfocus", "this.select();")
            J6023.Attributes.Add("onfocus", "this.select();")
            J6031.Attributes.Add("onfocus", "this.select();")
            J6032.Attributes.Add("onfocus", "this.select();")
            J6033.Attributes.Add("onfocus", "this.select();")
            J6041.Attributes.Add("onfocus", "this.select();")
            J6042.Attributes.Add("onfocus", "this.select();")
            J6043.Attributes.Add("onfocus", "this.select();")
            J6051.Attributes.Add("onfocus", "this.select();")
            J6052.Attributes.Add("onfocus", "this.select();")
            J6053.Attributes.Add("onfocus", "this.select();")
            J6061.Attributes.Add("onfocus", "this.select();")
            J6062.Attributes.Add("onfocus", "this.select();")
            J6063.Attributes.Add("onfocus", "this.select();")
            J6071.Attributes.Add("onfocus", "this.select();")
            J6072.Attributes.Add("onfocus", "this.select();")
            J6073.Attributes.Add("onfocus", "this.select();")
            J6081.Attributes.Add("onfocus", "this.select();")
            J6082.Attributes.Add("onfocus", "this.select();")
            J6083.Attributes.Add("onfocus", "this.select();")

            J2011.Attributes.Add("onfocus", "this.select();")
            J2012.Attributes.Add("onfocus", "this.select();")
            J2013.Attributes.Add("onfocus", "this.select();")
            J2021.Attributes.Add("onfocus", "this.select();")
            J2022.Attributes.Add("onfocus", "this.select();")
            J2023.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")
            J2032.Attributes.Add("onfocus", "this.select();")
            J2033.Attributes.Add("onfocus", "this.select();")
            J2041.Attributes.Add("onfocus", "this.select();")
            J2042.Attributes.Add("onfocus", "this.select();")
            J2043.Attributes.Add("onfocus", "this.select();")
            J2051.Attributes.Add("onfocus", "this.select();")
            J2052.Attributes.Add("onfocus", "this.select();")
            J2053.Attributes.Add("onfocus", "this.select();")
            J2061.Attributes.Add("onfocus", "this.select();")
            J2062.Attributes.Add("onfocus", "this.select();")
            J2063.Attributes.Add("onfocus", "this.select();")
            J2071.Attributes.Add("onfocus", "this.select();")
            J2072.Attributes.Add("onfocus", "this.select();")
            J2073.Attributes.Add("onfocus", "this.select();")
            J2081.Attributes.Add("onfocus", "this.select();")
            J2082.Attributes.Add("onfocus", "this.select();")
            J2083.Attributes.Add("onfocus", "this.select();")

            J7011.Attributes.Add("onfocus", "this.select();")
            J7012.Attributes.Add("onfocus", "this.select();")
            J7013.Attributes.Add("onfocus", "this.select();")
            J7021.Attributes.Add("onfocus", "this.select();")
            J7022.Attributes.Add("onfocus", "this.select();")
            J7023.Attributes.Add("onfocus", "this.select();")
            J7031.Attributes.Add("onfocus", "this.select();")
            J7032.Attributes.Add("onfocus", "this.select();")
            J7033.Attributes.Add("onfocus", "this.select();")
            J7041.Attributes.Add("onfocus", "this.select();")
            J7042.Attributes.Add("onfocus", "this.select();")
            J7043.Attributes.Add("onfocus", "this.select();")
            J7051.Attributes.Add("onfocus", "this.select();")
            J7052.Attributes.Add("onfocus", "this.select();")
            J7053.Attributes.Add("onfocus", "this.select();")
            J7061.Attributes.Add("onfocus", "this.select();")
            J7062.Attributes.Add("onfocus", "this.select();")
            J7063.Attributes.Add("onfocus", "this.select();")
            J7071.Attributes.Add("onfocus", "this.select();")
            J7072.Attributes.Add("onfocus", "this.select();")
            J7073.Attributes.Add("onfocus", "this.select();")
            J7081.Attributes.Add("onfocus", "this.select();")
            J7082.Attributes.Add("onfocus", "this.select();")
            J7083.Attributes.Add("onfocus", "this.select();")

            J3011.Attributes.Add("onfocus", "this.select();")
            J3012.Attributes.Add("onfocus", "this.select();")
            J3013.Attributes.Add("onfocus", "this.select();")
            J3021.Attributes.Add("onfocus", "this.select();")
            J3022.Attributes.Add("onfocus", "this.select();")
            J3023.Attributes.Add("onfocus", "this.select();")
            J3031.Attributes.Add("onfocus", "this.select();")
            J3032.Attributes.Add("onfocus", "this.select();")
            J3033.Attributes.Add("onfocus", "this.select();")
            J3041.Attributes.Add("onfocus", "this.select();")
            J3042.Attributes.Add("onfocus", "this.select();")
            J3043.Attributes.Add("onfocus", "this.select();")
            J3051.Attributes.Add("onfocus", "this.select();")
            J3052.Attributes.Add("onfocus", "this.select();")
            J3053.Attributes.Add("onfocus", "this.select();")
            J3061.Attributes.Add("onfocus", "this.select();")
            J3062.Attributes.Add("onfocus", "this.select();")
            J3063.Attributes.Add("onfocus", "this.select();")
            J3071.Attributes.Add("onfocus", "this.select();")
            J3072.Attributes.Add("onfocus", "this.select();")
            J3073.Attributes.Add("onfocus", "this.select();")
            J3081.Attributes.Add("onfocus", "this.select();")
            J3082.Attributes.Add("onfocus", "this.select();")
            J3083.Attributes.Add("onfocus", "this.select();")

            J5011.Attributes.Add("onfocus", "this.select();")
            J5012.Attributes.Add("onfocus", "this.select();")
            J5013.Attributes.Add("onfocus", "this.select();")
            J5021.Attributes.Add("onfocus", "this.select();")
            J5022.Attributes.Add("onfocus", "this.select();")
            J5023.Attributes.Add("onfocus", "this.select();")
            J5031.Attributes.Add("onfocus", "this.select();")
            J5032.Attributes.Add("onfocus", "this.select();")
            J5033.Attributes.Add("onfocus", "this.select();")
            J5041.Attributes.Add("onfocus", "this.select();")
            J5042.Attributes.Add("onfocus", "this.select();")
            J5043.Attributes.Add("onfocus", "this.select();")
            J5051.Attributes.Add("onfocus", "this.select();")
            J5052.Attributes.Add("onfocus", "this.select();")
            J5053.Attributes.Add("onfocus", "this.select();")
            J5061.Attributes.Add("onfocus", "this.select();")
            J5062.Attributes.Add("onfocus", "this.select();")
            J5063.Attributes.Add("onfocus", "this.select();")
            J5071.Attributes.Add("onfocus", "this.select();")
            J5072.Attributes.Add("onfocus", "this.select();")
            J5073.Attributes.Add("onfocus", "this.select();")
            J5081.Attributes.Add("onfocus", "this.select();")
            J5082.Attributes.Add("onfocus", "this.select();")
            J5083.Attributes.Add("onfocus", "this.select();")

            J4011.Attributes.Add("onfocus", "this.select();")
            J4012.Attributes.Add("onfocus", "this.select();")
            J4013.Attributes.Add("onfocus", "this.select();")
            J4021.Attributes.Add("onfocus", "this.select();")
            J4022.Attributes.Add("onfocus", "this.select();")
            J4023.Attributes.Add("onfocus", "this.select();")
            J4031.Attributes.Add("onfocus", "this.select();")
            J4032.Attributes.Add("onfocus", "this.select();")
            J4033.Attributes.Add("onfocus", "this.select();")
            J4041.Attributes.Add("onfocus", "this.select();")
            J4042.Attributes.Add("onfocus", "this.select();")
            J4043.Attributes.Add("onfocus", "this.select();")
            J4051.Attributes.Add("onfocus", "this.select();")
            J4052.Attributes.Add("onfocus", "this.select();")
            J4053.Attributes.Add("onfocus", "this.select();")
            J4061.Attributes.Add("onfocus", "this.select();")
            J4062.Attributes.Add("onfocus", "this.select();")
            J4063.Attributes.Add("onfocus", "this.select();")
            J4071.Attributes.Add("onfocus", "this.select();")
            J4072.Attributes.Add("onfocus", "this.select();")
            J4073.Attributes.Add("onfocus", "this.select();")
            J4081.Attributes.Add("onfocus", "this.select();")
            J4082.Attributes.Add("onfocus", "this.select();")
            J4083.Attributes.Add("onfocus", "this.select();")

            '年度
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            ' The era-year text is computed and then hidden, so it is not rendered. The visible
            ' heading builds its own era year with GetWarekiR.
            NENDO.Visible = False
            '見出し
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　　国民健康保険事業年報Ｃ表（３）［実績報告用］"

            '都道府県番号
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The filter is built from the padded text, so prefecture 5 gives "TCD = 05". The
            ' value comes from an integer, never from user input.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
            '保険者番号
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name is looked up by insurer and prefecture together, for example "HCD =
            ' 012 and TCD = 05".
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")

            '画面項目設定
            Call Data_Set()

            '最初のフォーカス
            Dim c As Object
            ' The search goes only two levels deep: top-level page controls and their direct
            ' children. Exit For leaves only the inner loop, so the outer loop goes on over the
            ' remaining top-level controls.
            For Each ctl In Me.Page.Controls
                For Each c In ctl.Controls
                    ' The exact type name is compared, so a control that subclasses TextBox does
                    ' not match.
                    If c.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' c is late-bound and And evaluates both sides, so Visible and ReadOnly
                        ' are both read for every TextBox found.
                        If c.Visible = True And c.ReadOnly = False Then
                            c.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If
    End Sub

    ''' <summary>
    ''' 画面項目設定
    ''' </summary>
    Private Function Data_Set() As Boolean

        ' Opens its own connection, reads at most one row and closes everything in Finally. It
        ' returns True on success even when the query finds nothing, and returns False after
        ' showing a message if anything throws.
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Data_Set = False

        'SQL文の設定
        strSQL = Sql_Select_Set()
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            rs = db.ExecuteSql2(strSQL, -1)

            ' Only the first row goes to Gamen_Set. With no rows, the fields keep their markup
            ' values and the method still returns True.
            If rs.HasRows = True Then
                rs.Read()
                Gamen_Set(rs)

            End If

            Data_Set = True

        Catch ex As Exception

            ' The error is shown to the user instead of propagating, so Page_Load carries on to
            ' set focus.
            JMsgBox("Data_Set", ex.Message)

        Finally
            ' The reader is disposed before the disconnect, on both the success path and the
            ' failure path.
            If Not rs Is Nothing Then rs.Dispose()
            db.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' 画面項目設定
    ''' </summary>
    ''' <param name="db">DBクラス</param>
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        ' Runs on a connection the caller already opened and leaves it open. Failures are logged
        ' and rethrown, so the caller decides about any transaction.
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False

        '関数名取得
        Dim thisMethod As System.Reflection.MethodBase = System.Reflection.MethodBase.GetCurrentMethod()
        ' Despite the variable's name, it holds the method name "Data_Set", which goes into the
        ' log line.
        Dim myClassName As String = thisMethod.Name

        'SQL文の設定
        strSQL = Sql_Select_Set()
        Try

            rs = db.ExecuteSql2(strSQL, -1)

            If rs.HasRows = True Then
                rs.Read()
                Gamen_Set(rs)

            End If

            ' The reader is disposed on success so the caller's connection is free for its next
            ' command.
            rs.Dispose()
            Data_Set = True

        Catch ex As Exception
            If rs IsNot Nothing Then rs.Dispose()

            Dim userIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserInfo As String = Request.Browser.Browser + Request.Browser.Version
            ' The log record holds the client IP, browser name plus version, user id, page name,
            ' method name, exception source and message, in the order cm.ErrorLogMessageFormat
            ' expects.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userIP, browserInfo, guserid, "TALRORA13画", myClassName, ex.Source, ex.Message))
            ' Rethrown after logging, so the caller sees the failure and the function result is
            ' never used.
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' データの更新
    ''' </summary>
    Private Function Data_Update() As Boolean

        ' Runs the update in its own connection and transaction. It returns True only after
        ' commit; otherwise it rolls back where a connection was opened and shows a message.
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Data_Update = False
        Dim tran_f As Boolean = False

        '更新キーのセット
        Dim dtNow As DateTime = DateTime.Now
        ' The key is cut to 20 characters: the 19-character timestamp plus only the first digit of
        ' the millisecond padded to 3 digits. A millisecond of 7 and one of 456 add "0" and "4".
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The flag is set before BeginTransaction, so a failure there still leads to a
            ' rollback attempt. If Connect itself throws, the flag stays False and nothing is
            ' rolled back or disconnected.
            tran_f = True
            db.BeginTransaction()

            '加入者テーブルの更新
            strSQL = Sql_Update_Set_01()
            ' A result of zero is treated as another user having already processed the record. The
            ' thrown exception goes to the Catch below, which rolls back.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit comes before the disconnect and before the session is touched, so session
            ' changes happen only for committed updates.
            db.CommitTransaction()

            'データベースを切断する
            db.Disconnect()

            '排他用キーのセット
            gupdchk(1) = gupdchk(0)
            ' Slot 1 takes the new stamp only after a successful commit, and the array goes back
            ' into session for the next request's Page_Load. After a failure, slot 0 already holds
            ' the new stamp while slot 1 keeps the previous one.
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception

            ' Rollback and disconnect are attempted only when a connection was opened.
            If tran_f = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If

            ' Shows the message and returns False. The caller gets no exception.
            JMsgBox("Data_Updatet", ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' データの更新
    ''' </summary>
    ''' <param name="db">DBクラス</param>
    Private Function Data_Update(db As OdbcDbIf) As Boolean

        ' The caller owns the connection and transaction. This overload neither commits nor
        ' disconnects.
        Dim strSQL As String = ""
        Data_Update = False

        '更新キーのセット
        Dim dtNow As DateTime = DateTime.Now
        ' Builds the 20-character stamp the same way as the parameterless overload and writes it
        ' to slot 0 before the update runs.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        '関数名取得
        Dim thisMethod As System.Reflection.MethodBase = System.Reflection.MethodBase.GetCurrentMethod()
        Dim myClassName As String = thisMethod.Name

        Try

            '加入者テーブルの更新
            strSQL = Sql_Update_Set_01()
            ' Zero affected rows throws. The Catch logs the exception and rethrows it, and the
            ' caller must roll back.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '排他用キーのセット
            gupdchk(1) = gupdchk(0)
            ' The session copy is updated here, before the caller commits. If the caller later
            ' rolls back, the session still holds the new stamp.
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception

            Dim userIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserInfo As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userIP, browserInfo, guserid, "TALRORA13画", myClassName, ex.Source, ex.Message))
            ' Rethrown so the caller's transaction handling runs; the result stays False.
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' データのチェック
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Returns True when the check routines ran to the end, whether or not they found errors.
        ' It returns False only when an exception is shown.
        Data_Check = False
        Dim cc As New ClsCheck
        ' cc is opened before its key fields are set and is closed in Finally whatever happens.
        cc.Open()
        cc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cc.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cc.gdiv = gdiv
        Try
            ' All seven marks are cleared first, so a group fixed since the last check no longer
            ' shows ERR.
            J1083MK.Text = ""
            J2083MK.Text = ""
            J3083MK.Text = ""
            J4083MK.Text = ""
            J5083MK.Text = ""
            J6083MK.Text = ""
            J7083MK.Text = ""
            ' Each check runs HJERR削 and HJERRW削, then TALRORA13CHK(0), then HJERR作(7), before any
            ' result is looked up.
            cc.HJERR削()
            cc.HJERRW削()
            'エラーチェック
            cc.TALRORA13CHK(0)
            cc.HJERR作(7)
            ' Codes EJ0C031 to EJ0C037 map one-to-one onto groups 1 to 7. A group is marked when
            ' HJERR has a row with that ERRCD whose 正誤 is '×'.
            If cc.Exist(1, "EJ0C031", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J1083MK.Text = "ERR"
            End If
            If cc.Exist(1, "EJ0C032", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J2083MK.Text = "ERR"
            End If
            If cc.Exist(1, "EJ0C033", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J3083MK.Text = "ERR"
            End If
            If cc.Exist(1, "EJ0C034", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J4083MK.Text = "ERR"
            End If
            If cc.Exist(1, "EJ0C035", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5083MK.Text = "ERR"
            End If
            If cc.Exist(1, "EJ0C036", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J6083MK.Text = "ERR"
            End If
            If cc.Exist(1, "EJ0C037", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J7083MK.Text = "ERR"
            End If
            ' gikbn1 is set to 2 and pm is saved back to session before the print window opens, so
            ' later requests see the new value.
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The error print page opens whether or not any group was marked. An exception earlier
            ' in the Try skips it.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' cc is closed on both success and failure.
            cc.Close()
        End Try
    End Function

End Class
