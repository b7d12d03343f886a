' Shows a single record as an input form, and records each update with a timestamp so that changes
' made by another user can be detected. Page_Load reads its working values from the "Param"
' session object and the update-check array from the "UpdChk" session entry, then builds a
' composite key. On the first request only, it makes every input box read-only and adds
' select-on-focus, fills the headings and codes, loads the row through Data_Set, and focuses a
' box. Data_Update expects that array to have at least two elements. It stamps element 0, runs the
' update, and then copies the stamp to element 1 and stores the array back in the session.
Partial Public Class J090122画
    Inherits System.Web.UI.Page

    'gmenu:メニューALL
    'gikbn1:医科区分 (1:医科)
    'gikbn2:歯科区分 (3:歯科)
    'gikbn3:調剤区分 (5:調剤)
    'gskbn1:食事生活療養
    'gskbn2:生活療養
    'gskbn3:看護介護療養

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then

            ' Response.Redirect with only a URL ends the response, so the code below never runs
            ' with a missing parameter object.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")

        Else
            Me.pm = Session("Param")

        End If

        'ﾊﾟﾗﾒｰﾀの値を取得
        Me.guserid = Me.pm.guserid  'ログインID
        ' Each value is copied into a page field so the rest of the page reads it from the page
        ' and not from the session object.
        Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Me.gﾈﾝｹﾞﾂ = Me.pm.gﾈﾝｹﾞﾂ
        Me.gﾈﾝﾄﾞ = Me.pm.gﾈﾝﾄﾞ
        Me.gdiv = Me.pm.gdiv
        Me.gmenu = Me.pm.gmenu
        Me.gikbn1 = Me.pm.gikbn1
        Me.gikbn2 = Me.pm.gikbn2
        Me.gikbn3 = Me.pm.gikbn3
        Me.gskbn1 = Me.pm.gskbn1
        Me.gskbn2 = Me.pm.gskbn2
        Me.gskbn3 = Me.pm.gskbn3

        ' The key is 4 + 6 + 2 + 3 + 2 = 17 characters: the year of gﾈﾝﾄﾞ, the year and month of
        ' gﾈﾝｹﾞﾂ, then the zero-padded codes. For example, prefecture 7, insurer 5 and gdiv 1 add
        ' "07", "005" and "01".
        Me.gchkkey = Me.gﾈﾝﾄﾞ.ToString("yyyy") & Me.gﾈﾝｹﾞﾂ.ToString("yyyyMM") & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & Me.gdiv.ToString("d2")

        '更新チェック用
        If Session("UpdChk") IsNot Nothing Then
            ' If the session has no entry, gupdchk is left unchanged. Data_Update writes to its
            ' elements 0 and 1, so that entry must exist before an update is run.
            Me.gupdchk = CType(Session("UpdChk"), String())
        End If


        ' Setup, headings and the data load run only on the first request, not on postbacks.
        If Page.IsPostBack = False Then
            '初期処理
            Me.戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            'ロックの時は更新にしない
            If pm.gLock = 1 Then
                ' A locked record cannot be registered or checked, and the back button leaves
                ' without the unsaved-data confirmation.
                Me.登録ボタン.Visible = False
                Me.ﾁｪｯｸボタン.Visible = False
                Me.戻るボタン.OnClientClick = ""
            End If

            ' The year label is hidden here and again after its text is set, so it never shows.
            NENDO.Visible = False

            '全項目使用不能にする(初期)
            '行1
            Me.J0211.ReadOnly = True
            Me.J0212.ReadOnly = True
            Me.J0213.ReadOnly = True
            Me.J0214.ReadOnly = True
            Me.J0221.ReadOnly = True
            Me.J0222.ReadOnly = True
            Me.J0223.ReadOnly = True
            Me.J0224.ReadOnly = True
            Me.J0231.ReadOnly = True
            Me.J0232.ReadOnly = True
            Me.J0233.ReadOnly = True
            Me.J0234.ReadOnly = True
            Me.J0241.ReadOnly = True
            Me.J0242.ReadOnly = True
            Me.J0243.ReadOnly = True
            Me.J0244.ReadOnly = True
            Me.J0251.ReadOnly = True
            Me.J0252.ReadOnly = True
            Me.J0253.ReadOnly = True
            Me.J0254.ReadOnly = True
            '行2
            Me.J0311.ReadOnly = True
            Me.J0312.ReadOnly = True
            Me.J0313.ReadOnly = True
            Me.J0314.ReadOnly = True
            Me.J0321.ReadOnly = True
            Me.J0322.ReadOnly = True
            Me.J0323.ReadOnly = True
            Me.J0324.ReadOnly = True
            Me.J0331.ReadOnly = True
            Me.J0332.ReadOnly = True
            Me.J0333.ReadOnly = True
            Me.J0334.ReadOnly = True
            Me.J0341.ReadOnly = True
            Me.J0342.ReadOnly = True
            Me.J0343.ReadOnly = True
            Me.J0344.ReadOnly = True
            Me.J0351.ReadOnly = True
            Me.J0352.ReadOnly = True
            Me.J0353.ReadOnly = True
            Me.J0354.ReadOnly = True
            '行3
            Me.J0511.ReadOnly = True
            Me.J0512.ReadOnly = True
            Me.J0513.ReadOnly = True
            Me.J0514.ReadOnly = True
            Me.J0521.ReadOnly = True
            Me.J0522.ReadOnly = True
            Me.J0523.ReadOnly = True
            Me.J0524.ReadOnly = True
            Me.J0531.ReadOnly = True
            Me.J0532.ReadOnly = True
            Me.J0533.ReadOnly = True
            Me.J0534.ReadOnly = True
            Me.J0541.ReadOnly = True
            Me.J0542.ReadOnly = True
            Me.J0543.ReadOnly = True
            Me.J0544.ReadOnly = True
            '行4
            Me.J0551.ReadOnly = True
            Me.J0552.ReadOnly = True
            Me.J0553.ReadOnly = True
            Me.J0554.ReadOnly = True

            ''フォーカス取得・解除時
            '行1
            Me.J0211.Attributes.Add("onfocus", "this.select();")
            Me.J0212.Attributes.Add("onfocus", "this.select();")
            Me.J0213.Attributes.Add("onfocus", "this.select();")
            Me.J0214.Attributes.Add("onfocus", "this.select();")
            Me.J0221.Attributes.Add("onfocus", "this.select();")
            Me.J0222.Attributes.Add("onfocus", "this.select();")
            Me.J0223.Attributes.Add("onfocus", "this.select();")
            Me.J0224.Attributes.Add("onfocus", "this.select();")
            Me.J0231.Attributes.Add("onfocus", "this.select();")
            Me.J0232.Attributes.Add("onfocus", "this.select();")
            Me.J0233.Attributes.Add("onfocus", "this.select();")
            Me.J0234.Attributes.Add("onfocus", "this.select();")
            Me.J0241.Attributes.Add("onfocus", "this.select();")
            Me.J0242.Attributes.Add("onfocus", "this.select();")
            Me.J0243.Attributes.Add("onfocus", "this.select();")
            Me.J0244.Attributes.Add("onfocus", "this.select();")
            Me.J0251.Attributes.Add("onfocus", "this.select();")
            Me.J0252.Attributes.Add("onfocus", "this.select();")
            Me.J0253.Attributes.Add("onfocus", "this.select();")
            Me.J0254.Attributes.Add("onfocus", "this.select();")
            '行2
            Me.J0311.Attributes.Add("onfocus", "this.select();")
            Me.J0312.Attributes.Add("onfocus", "this.select();")
            Me.J0313.Attributes.Add("onfocus", "this.select();")
            Me.J0314.Attributes.Add("onfocus", "this.select();")
            Me.J0321.Attributes.Add("onfocus", "this.select();")
            Me.J0322.Attributes.Add("onfocus", "this.select();")
            Me.J0323.Attributes.Add("onfocus", "this.select();")
            Me.J0324.Attributes.Add("onfocus", "this.select();")
            Me.J0331.Attributes.Add("onfocus", "this.select();")
            Me.J0332.Attributes.Add("onfocus", "this.select();")
            Me.J0333.Attributes.Add("onfocus", "this.select();")
            Me.J0334.Attributes.Add("onfocus", "this.select();")
            Me.J0341.Attributes.Add("onfocus", "this.select();")
            Me.J0342.Attributes.Add("onfocus", "this.select();")
            Me.J0343.Attributes.Add("onfocus", "this.select();")
            Me.J0344.Attributes.Add("onfocus", "this.select();")
            Me.J0351.Attributes.Add("onfocus", "this.select();")
            Me.J0352.Attributes.Add("onfocus", "this.select();")
            Me.J0353.Attributes.Add("onfocus", "this.select();")
            Me.J0354.Attributes.Add("onfocus", "this.select();")
            '行3
            Me.J0511.Attributes.Add("onfocus", "this.select();")
            Me.J0512.Attributes.Add("onfocus", "this.select();")
            Me.J0513.Attributes.Add("onfocus", "this.select();")
            Me.J0514.Attributes.Add("onfocus", "this.select();")
            Me.J0521.Attributes.Add("onfocus", "this.select();")
            Me.J0522.Attributes.Add("onfocus", "this.select();")
            Me.J0523.Attributes.Add("onfocus", "this.select();")
            Me.J0524.Attributes.Add("onfocus", "this.select();")
            Me.J0531.Attributes.Add("onfocus", "this.select();")
            Me.J0532.Attributes.Add("onfocus", "this.select();")
            Me.J0533.Attributes.Add("onfocus", "this.select();")
            Me.J0534.Attributes.Add("onfocus", "this.select();")
            Me.J0541.Attributes.Add("onfocus", "this.select();")
            Me.J0542.Attributes.Add("onfocus", "this.select();")
            Me.J0543.Attributes.Add("onfocus", "this.select();")
            Me.J0544.Attributes.Add("onfocus", "this.select();")
            '行4
            Me.J0551.Attributes.Add("onfocus", "this.select();")
            Me.J0552.Attributes.Add("onfocus", "this.select();")
            Me.J0553.Attributes.Add("onfocus", "this.select();")
            Me.J0554.Attributes.Add("onfocus", "this.select();")

            Me.NENDO.Text = cm.GetWareki(Me.gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False

            Me.見出し.Text = cm.GetWarekiR(Me.gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額算出表（従来分）"

            ' The codes are zero-padded ("00", "000") and put unquoted into the lookup conditions,
            ' so the conditions match the way they were shown on screen.
            Me.TCD.Text = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            Me.TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & Me.TCD.Text, "")
            Me.HCD.Text = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            Me.HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & Me.HCD.Text & " and TCD = " & Me.TCD.Text, "")

            ' This overload opens and closes its own connection. Any error is shown as a message,
            ' and the page still renders.
            Me.Data_Set()

            ' Only the page's direct children and their children are searched. Exit For leaves
            ' only the inner loop, so each top-level container may set focus again.
            For Each ctls In Me.Page.Controls
                For Each ctl In ctls.Controls
                    ' The type name is compared as a string, so subclasses of TextBox are not
                    ' matched. ReadOnly is read late-bound and only after the type check.
                    If ctl.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctl.Visible = True And ctl.ReadOnly = False Then
                            ctl.Focus()
                            Exit For
                        End If
                    End If
                Next ctl
            Next ctls

        End If

    End Sub

    ''' <summary>
    ''' 入力項目にデータ項目をセットする処理(db)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean
        Dim dRead As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        ' Stays False only when an exception is caught. An empty result still returns True and
        ' leaves the form fields unset.
        Data_Set = False
        sql = Sql_Select_Set()
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            dRead = db.ExecuteSql2(sql, -1)
            ' Only the first row is used; any further rows are ignored.
            If dRead.HasRows = True Then
                dRead.Read()
                Gamen_Set(dRead)
            End If
            Data_Set = True
        Catch ex As Exception
            ' Exit Function still runs the Finally block, so the reader is disposed and the
            ' connection is closed on failure too.
            JMsgBox("Data_Set", ex.Message)
            Exit Function
        Finally
            If Not dRead Is Nothing Then dRead.Dispose()
            db.Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' 入力項目にデータ項目をセットする処理(dbあり)
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' The caller owns the connection: this overload never connects or disconnects. It only
        ' reads.
        Dim dRead As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""

        Data_Set = False
        Dim strFunc As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        sql = Sql_Select_Set()
        Try
            dRead = db.ExecuteSql2(sql, -1)
            If dRead.HasRows = True Then
                dRead.Read()
                Gamen_Set(dRead)
            End If
            ' Because no Finally block is used here, the reader is disposed on both paths by hand:
            ' here on success, and in Catch on failure.
            dRead.Dispose()
            Data_Set = True
        Catch ex As Exception
            If dRead IsNot Nothing Then dRead.Dispose()
            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim borowser As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            ' The error is logged with client address, browser, user and method name, then
            ' rethrown so the caller can stop its own work on the shared connection.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, borowser, guserid, "J090122画", strFunc, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' 一括データ更新（共同処理あり）
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim sql As String = ""
        Data_Update = False

        ' Holds the method name for the error log.
        Dim strFunc As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' The time is read once, so the seconds and milliseconds in the stamp come from the same
        ' moment.
        Dim dtnow As Date = Date.Now
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters. Milliseconds are padded to 3 digits and the
        ' string is cut to 20, so only the first millisecond digit is kept. For example, 7 ms adds
        ' "0" and 123 ms adds "1".
        Me.gupdchk(0) = dtnow.ToString("yyyy/MM/dd HH:mm:ss") & dtnow.Millisecond.ToString("000")
        ' The stamp is written before the update runs, so element 0 changes even when the update
        ' then fails. Element 1 and the session entry are updated only after a successful update.
        Me.gupdchk(0) = Me.gupdchk(0).Substring(0, 20)
        Try
            '請求ヘッダデータ更新
            sql = Sql_Update_Set_01()
            ' A result of 0 is treated as the row having already been changed by another user. The
            ' thrown message goes through the Catch below and reaches the caller.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'セッションの更新チェックデータを更新・・・PageLoad時とチェックが異なる場合は他のユーザが処理と判断
            Me.gupdchk(1) = Me.gupdchk(0)
            ' Storing the array makes the new stamp the value later requests read in Page_Load, so
            ' this user's next update compares against it.
            Session("UpdChk") = Me.gupdchk


            ' The function either returns True here or throws, so a caller never receives False
            ' from it.
            Data_Update = True
        Catch ex As Exception
            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim borowser As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, borowser, guserid, "J090122画", strFunc, ex.Source, ex.Message))
            Throw ex
        End Try


    End Function

End Class
