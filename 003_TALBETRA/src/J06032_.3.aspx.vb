' Code-behind for an ASP.NET page that shows one stored record in many text boxes and writes edits
' back over ODBC. Page_Load needs the Session("Param") object. It copies that object's values into
' page fields, builds gchkkey and restores the gupdchk stamp array from Session("UpdChk"). Then,
' on the first request only, it locks fields, fills the heading and names, and loads the record
' through Data_Set. Data_Set and Data_Update each come in two forms: one opens its own connection
' and reports errors with JMsgBox, the other runs on a caller's OdbcDbIf, logs through cm.LogWrite
' and rethrows. Data_Update runs two update statements that must each change at least one row,
' then puts the new stamp in all three gupdchk slots and stores the array in the session.
Partial Public Class J06032画
    Inherits System.Web.UI.Page

    '*******************
    '   コントロールの設定
    '*******************
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Without Session("Param") the user is sent to the login page in timeout mode.
        ' Response.Redirect with only a URL ends the response, so the field copies below do not
        ' run in that case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        ' Every later step reads these page fields rather than pm, except the gLock check on the
        ' first request.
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
        ' The "d" formats pad but never cut. For example, gﾈﾝﾄﾞ in 2020, gﾈﾝｹﾞﾂ in March 2021,
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 13, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 5 and gdiv 1 give "2020"+"202103"+"13"+"005"+"01" =
        ' "20202021031300501". A gdiv of 100 would make the key one character longer. The "d"
        ' formats need integer values.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '排他ｷｰを復元
        If Session("UpdChk") IsNot Nothing Then
            ' The stamp array is restored on every request, postbacks included, so Data_Update
            ' works on the stamps from the last successful save in this session. When the session
            ' holds none, gupdchk keeps the value it had when the page object was created.
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' The setup below runs only on the first request. Postbacks go straight to the button
        ' handlers with the controls as they were rendered.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            転記.OnClientClick = "return confirm('「様式第６-３（その１）」より転記を行いますか？');"

            ' When gLock is 1 the page cannot save or copy data. The unsaved-data confirmation on
            ' the return button is cleared because there is nothing to register.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                転記.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            NENDO.Visible = False
            ' These boxes are made read-only. They still get the select-on-focus handler below,
            ' but the focus search at the end of Page_Load skips them.
            J2021.ReadOnly = True 'グレーアウト
            J2031.ReadOnly = True 'グレーアウト
            J204401.ReadOnly = True 'グレーアウト
            J204501.ReadOnly = True 'グレーアウト
            J204001.ReadOnly = True 'グレーアウト
            J204101.ReadOnly = True 'グレーアウト
            J204402.ReadOnly = True 'グレーアウト
            J204502.ReadOnly = True 'グレーアウト
            J204002.ReadOnly = True 'グレーアウト
            J204102.ReadOnly = True 'グレーアウト
            J204403.ReadOnly = True 'グレーアウト
            J204503.ReadOnly = True 'グレーアウト
            J204003.ReadOnly = True 'グレーアウト
            J204103.ReadOnly = True 'グレーアウト
            J204404.ReadOnly = True 'グレーアウト
            J204504.ReadOnly = True 'グレーアウト
            J204004.ReadOnly = True 'グレーアウト
            J204104.ReadOnly = True 'グレーアウト
            J204405.ReadOnly = True 'グレーアウト
            J204505.ReadOnly = True 'グレーアウト
            J204005.ReadOnly = True 'グレーアウト
            J204105.ReadOnly = True 'グレーアウト
            J204406.ReadOnly = True 'グレーアウト
            J204506.ReadOnly = True 'グレーアウト
            J204006.ReadOnly = True 'グレーアウト
            J204106.ReadOnly = True 'グレーアウト
            J204407.ReadOnly = True 'グレーアウト
            J204507.ReadOnly = True 'グレーアウト
            J204007.ReadOnly = True 'グレーアウト
            J204107.ReadOnly = True 'グレーアウト
            J2201.ReadOnly = True 'グレーアウト
            J2202.ReadOnly = True 'グレーアウト
            J2207.ReadOnly = True 'グレーアウト
            J2208.ReadOnly = True 'グレーアウト
            J2205.ReadOnly = True 'グレーアウト
            J2215.ReadOnly = True 'グレーアウト
            J2211.ReadOnly = True 'グレーアウト
            J3021.ReadOnly = True 'グレーアウト
            J3031.ReadOnly = True 'グレーアウト
            J304001.ReadOnly = True 'グレーアウト
            J304101.ReadOnly = True 'グレーアウト
            J304401.ReadOnly = True 'グレーアウト
            J304501.ReadOnly = True 'グレーアウト
            J304002.ReadOnly = True 'グレーアウト
            J304102.ReadOnly = True 'グレーアウト
            J304402.ReadOnly = True 'グレーアウト
            J304502.ReadOnly = True 'グレーアウト
            J304003.ReadOnly = True 'グレーアウト
            J304103.ReadOnly = True 'グレーアウト
            J304403.ReadOnly = True 'グレーアウト
            J304503.ReadOnly = True 'グレーアウト
            J304004.ReadOnly = True 'グレーアウト
            J304104.ReadOnly = True 'グレーアウト
            J304404.ReadOnly = True 'グレーアウト
            J304504.ReadOnly = True 'グレーアウト
            J304005.ReadOnly = True 'グレーアウト
            J304105.ReadOnly = True 'グレーアウト
            J304405.ReadOnly = True 'グレーアウト
            J304505.ReadOnly = True 'グレーアウト
            J304006.ReadOnly = True 'グレーアウト
            J304106.ReadOnly = True 'グレーアウト
            J304406.ReadOnly = True 'グレーアウト
            J304506.ReadOnly = True 'グレーアウト
            J304007.ReadOnly = True 'グレーアウト
            J304107.ReadOnly = True 'グレーアウト
            J304407.ReadOnly = True 'グレーアウト
            J304507.ReadOnly = True 'グレーアウト
            J3201.ReadOnly = True 'グレーアウト
            J3202.ReadOnly = True 'グレーアウト
            J3207.ReadOnly = True 'グレーアウト
            J3208.ReadOnly = True 'グレーアウト
            J3205.ReadOnly = True 'グレーアウト
            J3211.ReadOnly = True 'グレーアウト
            J3215.ReadOnly = True 'グレーアウト
            J5211.ReadOnly = True 'グレーアウト
            J5212.ReadOnly = True 'グレーアウト
            J5217.ReadOnly = True 'グレーアウト
            J5219.ReadOnly = True 'グレーアウト
            J5215.ReadOnly = True 'グレーアウト
            J5213.ReadOnly = True 'グレーアウト
            J5218.ReadOnly = True 'グレーアウト
            J5220.ReadOnly = True 'グレーアウト
            J2191.ReadOnly = True 'グレーアウト
            J3191.ReadOnly = True 'グレーアウト
            J5191.ReadOnly = True 'グレーアウト

            ' Selecting all the text when a box gets focus means typing replaces the whole value
            ' instead of adding to it.
            J0011.Attributes.Add("onfocus", "this.select();")
            J0019.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0020.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0024.Attributes.Add("onfocus", "this.select();")
            J1212.Attributes.Add("onfocus", "this.select();")
            J1217.Attributes.Add("onfocus", "this.select();")
            J1218.Attributes.Add("onfocus", "this.select();")
            J2021.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J204201.Attributes.Add("onfocus", "this.select();")
            J204701.Attributes.Add("onfocus", "this.select();")
            J204801.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")
            J204002.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J204202.Attributes.Add("onfocus", "this.select();")
            J204702.Attributes.Add("onfocus", "this.select();")
            J204802.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")
            J204003.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J204203.Attributes.Add("onfocus", "this.select();")
            J204703.Attributes.Add("onfocus", "this.select();")
            J204803.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")
            J204004.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J204204.Attributes.Add("onfocus", "this.select();")
            J204704.Attributes.Add("onfocus", "this.select();")
            J204804.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")
            J204005.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J204205.Attributes.Add("onfocus", "this.select();")
            J204705.Attributes.Add("onfocus", "this.select();")
            J204805.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")
            J204006.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J204206.Attributes.Add("onfocus", "this.select();")
            J204706.Attributes.Add("onfocus", "this.select();")
            J204806.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")
            J204007.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J204207.Attributes.Add("onfocus", "this.select();")
            J204707.Attributes.Add("onfocus", "this.select();")
            J204807.Attributes.Add("onfocus", "this.select();")
            J2201.Attributes.Add("onfocus", "this.select();")
            J2202.Attributes.Add("onfocus", "this.select();")
            J2207.Attributes.Add("onfocus", "this.select();")
            J2208.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")
            J2215.Attributes.Add("onfocus", "this.select();")
            J2211.Attributes.Add("onfocus", "this.select();")
            J2212.Attributes.Add("onfocus", "this.select();")
            J2217.Attributes.Add("onfocus", "this.select();")
            J2218.Attributes.Add("onfocus", "this.select();")
            J3021.Attributes.Add("onfocus", "this.select();")
            J3031.Attributes.Add("onfocus", "this.select();")
            J304001.Attributes.Add("onfocus", "this.select();")
            J304101.Attributes.Add("onfocus", "this.select();")
            J304201.Attributes.Add("onfocus", "this.select();")
            J304701.Attributes.Add("onfocus", "this.select();")
            J304801.Attributes.Add("onfocus", "this.select();")
            J304401.Attributes.Add("onfocus", "this.select();")
            J304501.Attributes.Add("onfocus", "this.select();")
            J304002.Attributes.Add("onfocus", "this.select();")
            J304102.Attributes.Add("onfocus", "this.select();")
            J304202.Attributes.Add("onfocus", "this.select();")
            J304702.Attributes.Add("onfocus", "this.select();")
            J304802.Attributes.Add("onfocus", "this.select();")
            J304402.Attributes.Add("onfocus", "this.select();")
            J304502.Attributes.Add("onfocus", "this.select();")
            J304003.Attributes.Add("onfocus", "this.select();")
            J304103.Attributes.Add("onfocus", "this.select();")
            J304203.Attributes.Add("onfocus", "this.select();")
            J304703.Attributes.Add("onfocus", "this.select();")
            J304803.Attributes.Add("onfocus", "this.select();")
            J304403.Attributes.Add("onfocus", "this.select();")
            J304503.Attributes.Add("onfocus", "this.select();")
            J304004.Attributes.Add("onfocus", "this.select();")
            J304104.Attributes.Add("onfocus", "this.select();")
            J304204.Attributes.Add("onfocus", "this.select();")
            J304704.Attributes.Add("onfocus", "this.select();")
            J304804.Attributes.Add("onfocus", "this.select();")
            J304404.Attributes.Add("onfocus", "this.select();")
            J304504.Attributes.Add("onfocus", "this.select();")
            J304005.Attributes.Add("onfocus", "this.select();")
            J304105.Attributes.Add("onfocus", "this.select();")
            J304205.Attributes.Add("onfocus", "this.select();")
            J304705.Attributes.Add("onfocus", "this.select();")
            J304805.Attributes.Add("onfocus", "this.select();")
            J304405.Attributes.Add("onfocus", "this.select();")
            J304505.Attributes.Add("onfocus", "this.select();")
            J304006.Attributes.Add("onfocus", "this.select();")
            J304106.Attributes.Add("onfocus", "this.select();")
            J304206.Attributes.Add("onfocus", "this.select();")
            J304706.Attributes.Add("onfocus", "this.select();")
            J304806.Attributes.Add("onfocus", "this.select();")
            J304406.Attributes.Add("onfocus", "this.select();")
            J304506.Attributes.Add("onfocus", "this.select();")
            J304007.Attributes.Add("onfocus", "this.select();")
            J304107.Attributes.Add("onfocus", "this.select();")
            J304207.Attributes.Add("onfocus", "this.select();")
            J304707.Attributes.Add("onfocus", "this.select();")
            J304807.Attributes.Add("onfocus", "this.select();")
            J304407.Attributes.Add("onfocus", "this.select();")
            J304507.Attributes.Add("onfocus", "this.select();")
            J3201.Attributes.Add("onfocus", "this.select();")
            J3202.Attributes.Add("onfocus", "this.select();")
            J3207.Attributes.Add("onfocus", "this.select();")
            J3208.Attributes.Add("onfocus", "this.select();")
            J3205.Attributes.Add("onfocus", "this.select();")
            J3211.Attributes.Add("onfocus", "this.select();")
            J3212.Attributes.Add("onfocus", "this.select();")
            J3217.Attributes.Add("onfocus", "this.select();")
            J3218.Attributes.Add("onfocus", "this.select();")
            J3215.Attributes.Add("onfocus", "this.select();")
            J4212.Attributes.Add("onfocus", "this.select();")
            J4217.Attributes.Add("onfocus", "this.select();")
            J4218.Attributes.Add("onfocus", "this.select();")
            J5211.Attributes.Add("onfocus", "this.select();")
            J5212.Attributes.Add("onfocus", "this.select();")
            J5217.Attributes.Add("onfocus", "this.select();")
            J5219.Attributes.Add("onfocus", "this.select();")
            J5215.Attributes.Add("onfocus", "this.select();")
            J5213.Attributes.Add("onfocus", "this.select();")
            J5218.Attributes.Add("onfocus", "this.select();")
            J5220.Attributes.Add("onfocus", "this.select();")
            J2191.Attributes.Add("onfocus", "this.select();")
            J3191.Attributes.Add("onfocus", "this.select();")
            J5191.Attributes.Add("onfocus", "this.select();")
            Text009.Attributes.Add("onfocus", "this.select();")
            ' GetWareki is given gﾈﾝﾄﾞ as an eight-digit yyyyMMdd string, and 年度 is appended to
            ' its result.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            '見えないカラム
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & ChrW(12288) & "国民健康保険組合療養給付費補助金対象費用額内訳表（合計）"

            ' The "00" format pads to two digits, so 7 shows as "07" and 12 as "12".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' TCD.Text goes into the condition without quotes, for example "TCD = 07". The
            ' condition therefore relies on the digits alone.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            ' The "000" format pads to three digits, so 5 shows as "005".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The name is looked up by both codes, for example "HCD = 005 and TCD = 07". The same
            ' HCD under another TCD is not matched.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            '更新時に画面クリアー
            Data_Set()

            ' Only the page's direct children and their children are searched, and the type name
            ' must match TextBox exactly. AndAlso stops ReadOnly from being read on other control
            ' types. Exit For leaves only the inner loop, so each top-level container can call
            ' Focus on its first match.
            For Each ctl As Object In Page.Controls
                For Each cc As Object In ctl.Controls
                    If cc.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (cc.Visible = True And cc.ReadOnly = False) Then
                        cc.Focus()
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Loads the record with a connection of its own. Only the first row returned by Sql_Select_Set
    ''' is passed to Gamen_Set. With no rows the controls keep their values and the method still
    ''' returns True.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim cn As OdbcDbIf = New OdbcDbIf()
        Dim ret As Boolean = False
        ' The connected flag lets the Catch block disconnect only when Connect succeeded.
        Dim connected As Boolean = False
        sql = Sql_Select_Set()
        Try
            cn.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            connected = True
            dr = cn.ExecuteSql2(sql, -1)
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If
            ' The connection is closed before the reader is disposed. The reader is not read after
            ' this point.
            cn.Disconnect()
            connected = False
            dr.Dispose()
            ret = True
        Catch ex As Exception
            ' On any failure the reader and connection are released, the message is shown under
            ' the label "Data_Set", and False is returned.
            If dr IsNot Nothing Then dr.Dispose()
            If connected Then cn.Disconnect()
            JMsgBox("Data_Set", ex.Message)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Same load as Data_Set(), but it runs on a connection the caller owns and neither opens nor
    ''' closes it. On failure it logs and rethrows, so it never returns False and the caller decides
    ''' what to do with the connection.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim ret As Boolean = False
        ' The name is read by reflection, so the log shows "Data_Set" for this overload.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        sql = Sql_Select_Set()
        Try
            dr = db.ExecuteSql2(sql, -1)
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If
            dr.Dispose()
            ret = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The log entry records the client address, browser name plus version, guserid, the
            ' page name, the method name, and the exception source and message. The entry is
            ' written through cm.ErrorLogMessageFormat.
            Dim ipAddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim ua As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAddress, ua, guserid, "J06032画", methodName, ex.Source, ex.Message))
            ' The exception is rethrown after logging, so the caller sees the same failure.
            Throw ex
        End Try
        Return ret
    End Function


    '*******************************
    '   データを更新する処理（排他制御あり）
    '*******************************
    Private Function Data_Update() As Boolean
        ' Saves the page with a connection and transaction of its own. It returns True only after
        ' both statements commit; otherwise it shows the error and returns False.
        Dim sql As String = ""
        Dim cn As OdbcDbIf = New OdbcDbIf()
        Dim transFlg As Boolean = False
        Dim ret As Boolean = False

        '排他制御
        Dim updtime As Date = Date.Now
        ' The stamp is the date and time in 19 characters plus the millisecond count with zero
        ' padding to 3 digits, cut to 20 characters, so only the tenths digit survives. For
        ' example, 457 ms keeps "4" and 7 ms keeps "0". It is taken before connecting, so a failed
        ' save still changes slot 0 but never slots 1 and 2 or the session.
        gupdchk(0) = updtime.ToString("yyyy/MM/dd HH:mm:ss") & updtime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            '接続
            cn.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            ' transFlg is set only after Connect succeeds. A failed connection therefore skips the
            ' rollback and disconnect in the Catch block.
            transFlg = True
            'トランザクション開始
            cn.BeginTransaction()

            'SqlStringで表を作る
            sql = Sql_Update_Set_01()
            ' A zero row count is treated as a change by another user. The exception goes to the
            ' Catch block, which rolls back the transaction.
            If cn.ExecuteSql5(sql, -1) = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            'SqlStringで表を作る
            sql = Sql_Update_Set_02()
            ' Both statements share one transaction, so a zero count here also undoes the first
            ' statement's update.
            If cn.ExecuteSql5(sql, -1) = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit comes before the stamp is copied into slots 1 and 2, so a failed save
            ' leaves those slots and the session unchanged.
            cn.CommitTransaction()
            cn.Disconnect()

            '排他制御
            gupdchk(1) = gupdchk(0)
            ' All three slots now hold the new stamp. Storing the array in the session lets
            ' Page_Load restore it on the next postback.
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            ret = True
        Catch ex As Exception
            ' The transaction is rolled back before the connection is closed, so neither update is
            ' kept.
            If transFlg Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If
            ' The error text, including the concurrency message, is shown to the user, and the
            ' method returns False.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Same two updates as Data_Update(), run on the caller's connection. It begins, commits and
    ''' rolls back nothing, so after an exception the caller must undo its own transaction.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim sql As String = ""
        Dim ret As Boolean = False
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '排他制御
        Dim updtime As Date = Date.Now
        ' The stamp is built as in Data_Update() and is cut to 20 characters on the next line.
        ' Slot 0 changes even when a later statement fails.
        gupdchk(0) = updtime.ToString("yyyy/MM/dd HH:mm:ss") & updtime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'SqlStringで表を作る
            sql = Sql_Update_Set_01()
            ' A zero row count is reported as another user's change. After logging, the exception
            ' reaches the caller.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            'SqlStringで表を作る
            sql = Sql_Update_Set_02()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '排他制御
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' The session is updated only after both statements succeed here. If the caller's
            ' transaction is later rolled back, the session still holds the new stamp.
            Session("UpdChk") = gupdchk

            ret = True
        Catch ex As Exception
            Dim ipAddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim ua As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipAddress, ua, guserid, "J06032画", methodName, ex.Source, ex.Message))
            ' The exception is rethrown after logging, so the False initial value of ret is never
            ' returned.
            Throw ex
        End Try
        Return ret
    End Function

End Class
