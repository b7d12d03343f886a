' Backs an ASP.NET page that shows and saves one row from each of JISY07021 and JISY07022, joined
' on NENDO, TCD, HCD and DIV and selected by the gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values
' held in the session's Param structure. Page_Load copies those session values into fields. On the
' first request it builds the SELECT with Sql_Select_Set and fills the text boxes through Data_Set
' and Gamen_Set. The register button validates with Gamen_Check, then runs both UPDATEs, the
' ClsKousin steps and a reload inside one transaction. Each UPDATE carries an UPDCHK stamp kept in
' gupdchk and Session("UpdChk"), so a row changed since it was read matches nothing and the whole
' save rolls back. The back button either keeps the registered data or, when nothing was
' registered, may delete this key's rows.
Imports System.Data.Odbc

Public Class J06022画
    Inherits System.Web.UI.Page
    '共通クラス呼び出し
    Dim cm As New ClsCommon

    'グローバル変数
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    ''' <summary>
    ''' Optimistic-lock stamps. Index 0 holds the new stamp that the UPDATEs write, index 1 the
    ''' UPDCHK last read from JISY07021 and index 2 the one read from JISY07022; only these three
    ''' slots are used in this page. Page fields are rebuilt on each request, so the array travels
    ''' between requests in Session("UpdChk").
    ''' </summary>
    Private gupdchk(8) As String
    ''' <summary>
    ''' Session parameter structure loaded in Page_Load; Data_Check changes gikbn1 on it and stores
    ''' it back into Session("Param").
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs on every request: it copies the session parameters into fields and restores the UPDCHK
    ''' stamps, then, only on the first request, sets up the controls and loads the data. Postbacks
    ''' skip the load, so values typed by the user and values kept in view state reach the button
    ''' handlers unchanged.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'セッション情報確認
        If Session("Param") Is Nothing Then
            ' Without Session("Param") there is no key to select rows by, so the user goes back to
            ' login; Response.Redirect ends the response here, so pm is not read afterwards.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If
        '初期処理
        guserid = pm.guserid                        'ユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    '都道府県①
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ            '保険者①
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ               '当月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                 '当年度
        gdiv = pm.gdiv
        gmenu = pm.gmenu                  'MENU
        gikbn1 = pm.gikbn1                '依頼区分(1)
        gikbn2 = pm.gikbn2                '依頼区分(2)
        gikbn3 = pm.gikbn3                '依頼区分(3)
        gskbn1 = pm.gskbn1                '種別区分分(1)
        gskbn2 = pm.gskbn2                '種別区分分(2)
        gskbn3 = pm.gskbn3                '種別区分分(3)
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' Restores the stamps saved by Gamen_Set or by an earlier update; when the session holds
        ' none, the array keeps its empty slots.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' The back button asks for confirmation while nothing has been registered. 戻るボタン_Click
        ' later treats an empty OnClientClick as meaning the data was registered or the screen is
        ' locked, and the property keeps its value across postbacks through view state.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A locked screen (gLock = 1) is view-only: there are no register or check buttons and
            ' no confirmation on leaving.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            'UPDCHK
            Text006.Visible = False
            Text008.Visible = False
            Text009.Visible = False
            NENDO.Visible = False
            ' The computed boxes are made read-only here; J2191 and J3191 are not in this list,
            ' which is why Gamen_Check validates only those two. ASP.NET does not apply posted
            ' changes to a read-only TextBox, so these boxes come back from view state with the
            ' text Gamen_Set formatted, and the UPDATE builders parse that text.
            J2021.ReadOnly = True
            J2031.ReadOnly = True
            J204001.ReadOnly = True
            J204101.ReadOnly = True
            J204401.ReadOnly = True
            J204501.ReadOnly = True
            J204002.ReadOnly = True
            J204102.ReadOnly = True
            J204402.ReadOnly = True
            J204502.ReadOnly = True
            J204003.ReadOnly = True
            J204103.ReadOnly = True
            J204403.ReadOnly = True
            J204503.ReadOnly = True
            J204004.ReadOnly = True
            J204104.ReadOnly = True
            J204404.ReadOnly = True
            J204504.ReadOnly = True
            J204005.ReadOnly = True
            J204105.ReadOnly = True
            J204405.ReadOnly = True
            J204505.ReadOnly = True
            J204006.ReadOnly = True
            J204106.ReadOnly = True
            J204406.ReadOnly = True
            J204506.ReadOnly = True
            J204007.ReadOnly = True
            J204107.ReadOnly = True
            J204407.ReadOnly = True
            J204507.ReadOnly = True
            J2201.ReadOnly = True
            J2205.ReadOnly = True
            J2211.ReadOnly = True
            J2215.ReadOnly = True
            J3021.ReadOnly = True
            J3031.ReadOnly = True
            J304001.ReadOnly = True
            J304101.ReadOnly = True
            J304401.ReadOnly = True
            J304501.ReadOnly = True
            J304002.ReadOnly = True
            J304102.ReadOnly = True
            J304402.ReadOnly = True
            J304502.ReadOnly = True
            J304003.ReadOnly = True
            J304103.ReadOnly = True
            J304403.ReadOnly = True
            J304503.ReadOnly = True
            J304004.ReadOnly = True
            J304104.ReadOnly = True
            J304404.ReadOnly = True
            J304504.ReadOnly = True
            J304005.ReadOnly = True
            J304105.ReadOnly = True
            J304405.ReadOnly = True
            J304505.ReadOnly = True
            J304006.ReadOnly = True
            J304106.ReadOnly = True
            J304406.ReadOnly = True
            J304506.ReadOnly = True
            J304007.ReadOnly = True
            J304107.ReadOnly = True
            J304407.ReadOnly = True
            J304507.ReadOnly = True
            J3201.ReadOnly = True
            J3205.ReadOnly = True
            J3211.ReadOnly = True
            J3215.ReadOnly = True
            J5211.ReadOnly = True
            J5215.ReadOnly = True
            J5191.ReadOnly = True
            ' Selecting the whole content on focus lets the user replace a value by typing
            ' straight over it.
            Text006.Attributes.Add("onfocus", "this.select();")
            J2021.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")
            J204002.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")
            J204003.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")
            J204004.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")
            J204005.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")
            J204006.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")
            J204007.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")
            J2201.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")
            J2211.Attributes.Add("onfocus", "this.select();")
            J2215.Attributes.Add("onfocus", "this.select();")
            Text008.Attributes.Add("onfocus", "this.select();")
            J3021.Attributes.Add("onfocus", "this.select();")
            J3031.Attributes.Add("onfocus", "this.select();")
            J304001.Attributes.Add("onfocus", "this.select();")
            J304101.Attributes.Add("onfocus", "this.select();")
            J304401.Attributes.Add("onfocus", "this.select();")
            J304501.Attributes.Add("onfocus", "this.select();")
            J304002.Attributes.Add("onfocus", "this.select();")
            J304102.Attributes.Add("onfocus", "this.select();")
            J304402.Attributes.Add("onfocus", "this.select();")
            J304502.Attributes.Add("onfocus", "this.select();")
            J304003.Attributes.Add("onfocus", "this.select();")
            J304103.Attributes.Add("onfocus", "this.select();")
            J304403.Attributes.Add("onfocus", "this.select();")
            J304503.Attributes.Add("onfocus", "this.select();")
            J304004.Attributes.Add("onfocus", "this.select();")
            J304104.Attributes.Add("onfocus", "this.select();")
            J304404.Attributes.Add("onfocus", "this.select();")
            J304504.Attributes.Add("onfocus", "this.select();")
            J304005.Attributes.Add("onfocus", "this.select();")
            J304105.Attributes.Add("onfocus", "this.select();")
            J304405.Attributes.Add("onfocus", "this.select();")
            J304505.Attributes.Add("onfocus", "this.select();")
            J304006.Attributes.Add("onfocus", "this.select();")
            J304106.Attributes.Add("onfocus", "this.select();")
            J304406.Attributes.Add("onfocus", "this.select();")
            J304506.Attributes.Add("onfocus", "this.select();")
            J304007.Attributes.Add("onfocus", "this.select();")
            J304107.Attributes.Add("onfocus", "this.select();")
            J304407.Attributes.Add("onfocus", "this.select();")
            J304507.Attributes.Add("onfocus", "this.select();")
            J3201.Attributes.Add("onfocus", "this.select();")
            J3205.Attributes.Add("onfocus", "this.select();")
            J3211.Attributes.Add("onfocus", "this.select();")
            J3215.Attributes.Add("onfocus", "this.select();")
            J5211.Attributes.Add("onfocus", "this.select();")
            J5215.Attributes.Add("onfocus", "this.select();")
            J2191.Attributes.Add("onfocus", "this.select();")
            J3191.Attributes.Add("onfocus", "this.select();")
            J5191.Attributes.Add("onfocus", "this.select();")
            Text009.Attributes.Add("onfocus", "this.select();")

            ' cm.GetWareki turns the yyyyMMdd form of gﾈﾝﾄﾞ into the year text used in labels;
            ' NENDO is filled but stays hidden.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（新規分）"
            '都道府県
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The name is looked up by the zero-padded code. For example, a gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ of 5
            ' gives TCD "05" and the condition "TCD = 05".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            '保険者
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The name lookup needs both codes, because HNM is selected by HCD together with TCD.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' Loads the joined row and the UPDCHK stamps. When no joined row matches, the boxes
            ' keep their markup values and gupdchk keeps whatever Session held.
            Data_Set()
            ' Walks the page's controls two levels deep and calls Focus on a visible, editable
            ' TextBox. Visible and ReadOnly are read through late binding, because the loop
            ' variables are plain objects.
            For Each MyCtrls In Me.Page.Controls
                For Each MyCtrl In MyCtrls.Controls
                    If MyCtrl.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If MyCtrl.Visible = True And MyCtrl.ReadOnly = False Then
                            MyCtrl.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Load used on first display. It opens its own connection, reads the first row of
    ''' Sql_Select_Set's result and passes it to Gamen_Set. Failures are shown as a browser alert
    ''' and return False instead of propagating, and the reader and connection are released in
    ''' Finally either way.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim Rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf               'DBインタフェースクラスのインスタンス生成
        Dim blnReturn As Boolean = False

        'SELECT文取得
        strSQL = Sql_Select_Set()

        Try
            'データベース接続
            db.Connect("kokuho", "kokuho", "<ODBC_PASSWORD>", -1)
            'SELECT文実行
            Rd = db.ExecuteSql2(strSQL, -1)
            ' An empty result is not an error: the method still returns True and the screen keeps
            ' its existing values.
            If Rd.HasRows Then
                Rd.Read()
                '画面セット
                Gamen_Set(Rd)
            End If
            blnReturn = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            'インスタンス開放
            If Rd IsNot Nothing Then Rd.Dispose()
            '切断
            db.Disconnect()
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Reload variant for a caller that already holds a connection with an open transaction. It
    ''' never disconnects. On failure it logs the request details and rethrows, so the caller's
    ''' Catch can roll back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim Rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim blnReturn As Boolean = False
        Dim strFullMetodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        'SELECT文取得
        strSQL = Sql_Select_Set()

        Try
            'SELECT文実行
            Rd = db.ExecuteSql2(strSQL, -1)
            If Rd.HasRows Then
                Rd.Read()
                '画面セット
                Gamen_Set(Rd)
            End If
            'インスタンス開放
            Rd.Dispose()

            blnReturn = True

        Catch ex As Exception
            ' The reader is disposed here as well as on success, because this Try has no Finally
            ' block.
            If Rd IsNot Nothing Then Rd.Dispose()

            ' The log line combines the client address, the browser name plus version, the user
            ' id, the page name, this method's name and the exception's source and message, using
            ' cm.ErrorLogMessageFormat.
            Dim tempIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim tempBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                                      tempIP, _
                                      tempBrowser, _
                                      guserid, _
                                      "J06022画", _
                                      strFullMetodName, _
                                      ex.Source, _
                                      ex.Message))
            ' Rethrowing hands the failure to the caller; 登録ボタン_Click then rolls back and shows
            ' the alert.
            Throw ex
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Update that manages its own connection and transaction. It stamps gupdchk(0), then runs both
    ''' guarded UPDATEs. A zero row count from either statement means the stored UPDCHK no longer
    ''' equals the stamp read earlier, so it throws, rolls back and shows the message. On success
    ''' the new stamp becomes the expected value for both tables.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim blnTran As Boolean = False
        Dim blnReturn As Boolean = False

        Dim dtmTime As DateTime = DateTime.Now
        '更新キー１設定
        gupdchk(0) = dtmTime.ToString("yyyy/MM/dd HH:mm:ss") & dtmTime.Millisecond.ToString("000")
        ' The formatted time is 19 characters plus 3 millisecond digits, 22 in all. Keeping 20
        ' characters leaves only the first millisecond digit, so a millisecond value of 457
        ' contributes just "4".
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'データベース接続
            db.Connect("kokuho", "kokuho", "<ODBC_PASSWORD>", -1)
            'トランザクション開始
            blnTran = True
            db.BeginTransaction()
            'SQL文取得
            strSQL = Sql_Update_Set_01()
            'SQL文実行
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                ' Sql_Update_Set_01 matches only while UPDCHK still equals gupdchk(1). Zero
                ' affected rows means another save changed or removed the row, and throwing sends
                ' control to the rollback.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'SQL文取得
            strSQL = Sql_Update_Set_02()
            'SQL文実行
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'コミット
            db.CommitTransaction()

            '切断
            db.Disconnect()

            '更新キー設定
            gupdchk(1) = gupdchk(0)
            ' Both rows now carry gupdchk(0), so the next save must compare against that value;
            ' storing the array in Session carries it to the next postback.
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            blnReturn = True

        Catch ex As Exception
            ' Rollback and disconnect happen only once the transaction flag has been set.
            If blnTran = True Then
                'ロールバック
                db.RollbackTransaction()
                '切断
                db.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Runs the same two guarded UPDATEs as Data_Update(), but on the caller's connection and
    ''' inside the caller's transaction. It neither commits nor disconnects. On failure it logs and
    ''' rethrows, so 登録ボタン_Click decides on the rollback.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Dim blnReturn As Boolean = False
        Dim strFullMetodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim dtmTime As DateTime = DateTime.Now
        '更新キー１設定
        gupdchk(0) = dtmTime.ToString("yyyy/MM/dd HH:mm:ss") & dtmTime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'SQL文取得
            strSQL = Sql_Update_Set_01()
            'SQL文実行
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'SQL文取得
            strSQL = Sql_Update_Set_02()
            'SQL文実行
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新キー設定
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' The stamps change here, before the caller commits. If a later step fails,
            ' 登録ボタン_Click restores the values it saved beforehand.
            Session("UpdChk") = gupdchk

            blnReturn = True

        Catch ex As Exception

            Dim tempIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim tempBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                                      tempIP, _
                                      tempBrowser, _
                                      guserid, _
                                      "J06022画", _
                                      strFullMetodName, _
                                      ex.Source, _
                                      ex.Message))
            ' Rethrowing lets 登録ボタン_Click roll back the UPDATE that may already have succeeded.
            Throw ex

        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Runs the checks through ClsCheck. It clears the two mark boxes, then calls HJERR削, HJERRW削,
    ''' J06022CHK(0) and HJERR作(3) in that order. It then turns selected ERRCD entries of HJERR into
    ''' marks next to J5211 and J5191. When no exception occurs, it ends by setting gikbn1 to 2 and
    ''' opening the error print page, whether or not a mark was set. Failures show an alert, and the
    ''' check object is closed in Finally.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim blnReturn As Boolean = False
        Dim db As New ClsCheck
        Dim objFocus As System.Web.UI.WebControls.TextBox    'フォーカスセットオブジェクト

        ' The check object gets the same key values that the page selects rows by.
        db.Open()
        db.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    '都道府県
        db.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ            '保険者番号
        db.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ               '年月
        db.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ                 '年度
        db.gdiv = gdiv

        Try
            ' The marks are cleared first, so a mark from an earlier check disappears once its
            ' error no longer exists.
            J5211MK.Text = ""
            J5191MK.Text = ""
            objFocus = Nothing
            db.HJERR削()
            db.HJERRW削()
            'チェック実行
            db.J06022CHK(0)
            'ワークテーブル更新
            db.HJERR作(3)

            ' Exist is asked whether HJERR holds the given ERRCD with the given 正誤 value.
            If db.Exist(1, "EJ62201", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J5211MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ62202", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J5191MK.Text = "CHK"
            End If
            ' This test runs after the EJ62202 test, so "ERR" replaces a "CHK" set just above.
            If db.Exist(1, "EJ62203", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5191MK.Text = "ERR"
            End If
            If objFocus IsNot Nothing Then objFocus.Focus()
            ' pm is stored back into Session("Param") so that later requests read the changed
            ' gikbn1.
            pm.gikbn1 = 2    'エラー有りにセット
            Session("Param") = pm
            ' Window_Open only registers a startup script, so the print window opens in the
            ' browser after this postback's response has loaded.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            blnReturn = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            db.Close()
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Builds one SELECT that joins JISY07021 (tb1) and JISY07022 (tb2) on NENDO, TCD, HCD and DIV.
    ''' Every column is aliased with its table prefix because Gamen_Set reads the reader by those
    ''' aliases, so a column added here needs the matching alias there.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"          '都道府県符 
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"          '保険者符 
        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J2021 as tb1_J2021"
        strSQL = strSQL & ",tb1.J2031 as tb1_J2031"
        strSQL = strSQL & ",tb1.J2201 as tb1_J2201"
        strSQL = strSQL & ",tb1.J2205 as tb1_J2205"
        strSQL = strSQL & ",tb1.J2211 as tb1_J2211"
        strSQL = strSQL & ",tb1.J2215 as tb1_J2215"
        strSQL = strSQL & ",tb2.J3191 as tb2_J3191"
        strSQL = strSQL & ",tb2.J304001 as tb2_J304001"
        strSQL = strSQL & ",tb2.J304002 as tb2_J304002"
        strSQL = strSQL & ",tb2.J304003 as tb2_J304003"
        strSQL = strSQL & ",tb2.J304004 as tb2_J304004"
        strSQL = strSQL & ",tb2.J304005 as tb2_J304005"
        strSQL = strSQL & ",tb2.J304006 as tb2_J304006"
        strSQL = strSQL & ",tb2.J304007 as tb2_J304007"
        strSQL = strSQL & ",tb2.J304101 as tb2_J304101"
        strSQL = strSQL & ",tb2.J304102 as tb2_J304102"
        strSQL = strSQL & ",tb2.J304103 as tb2_J304103"
        strSQL = strSQL & ",tb2.J304104 as tb2_J304104"
        strSQL = strSQL & ",tb2.J304105 as tb2_J304105"
        strSQL = strSQL & ",tb2.J304106 as tb2_J304106"
        strSQL = strSQL & ",tb2.J304107 as tb2_J304107"
        strSQL = strSQL & ",tb2.J304401 as tb2_J304401"
        strSQL = strSQL & ",tb2.J304402 as tb2_J304402"
        strSQL = strSQL & ",tb2.J304403 as tb2_J304403"
        strSQL = strSQL & ",tb2.J304404 as tb2_J304404"
        strSQL = strSQL & ",tb2.J304405 as tb2_J304405"
        strSQL = strSQL & ",tb2.J304406 as tb2_J304406"
        strSQL = strSQL & ",tb2.J304407 as tb2_J304407"
        strSQL = strSQL & ",tb2.J304501 as tb2_J304501"
        strSQL = strSQL & ",tb2.J304502 as tb2_J304502"
        strSQL = strSQL & ",tb2.J304503 as tb2_J304503"
        strSQL = strSQL & ",tb2.J304504 as tb2_J304504"
        strSQL = strSQL & ",tb2.J304505 as tb2_J304505"
        strSQL = strSQL & ",tb2.J304506 as tb2_J304506"
        strSQL = strSQL & ",tb2.J304507 as tb2_J304507"
        strSQL = strSQL & ",tb2.J2191 as tb2_J2191"
        strSQL = strSQL & ",tb2.J3021 as tb2_J3021"
        strSQL = strSQL & ",tb2.J3031 as tb2_J3031"
        strSQL = strSQL & ",tb2.J3201 as tb2_J3201"
        strSQL = strSQL & ",tb2.J3205 as tb2_J3205"
        strSQL = strSQL & ",tb2.J3211 as tb2_J3211"
        strSQL = strSQL & ",tb2.J3215 as tb2_J3215"
        strSQL = strSQL & ",tb2.J5211 as tb2_J5211"
        strSQL = strSQL & ",tb2.J5215 as tb2_J5215"
        strSQL = strSQL & ",tb2.J5191 as tb2_J5191"
        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"        '更新キー 
        strSQL = strSQL & ",tb2.UPDCHK as tb2_UPDCHK"        '更新キー 
        strSQL = strSQL & " from JISY07021 as tb1"
        strSQL = strSQL & " inner join JISY07022 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        ' gﾈﾝﾄﾞ is concatenated as a Date, so NENDO is compared with that Date's default string
        ' form. The UPDATE and DELETE statements build the key the same way and must stay in step
        ' with this one.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        strSQL = strSQL & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' Beyond the key, the row must have an HCD from 300 to 887 and DIV 01. For an insurer code
        ' outside that range nothing is selected, and a save then updates zero rows and fails with
        ' the other-user message.
        strSQL = strSQL & "  and   tb1.HCD between 300 and 887"
        strSQL = strSQL & "   and   tb1.DIV = 01"

        strSQL = strSQL & ";"

        Sql_Select_Set = strSQL

    End Function

    ''' <summary>
    ''' Copies one reader row into the boxes and captures both UPDCHK stamps. Numeric columns are
    ''' shown with group separators (1234567 as "1,234,567"), except the J2044xx and J3044xx
    ''' columns, which get four decimals (0.5 as "0.5000"). NULL numbers show as "0". The UPDATE
    ''' builders later run this text through Decimal.Parse, which accepts the group separators.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As System.Data.Odbc.OdbcDataReader) As Boolean

        J2021.Text = IIf(Not IsDBNull(Rd("tb1_J2021")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")
        J2031.Text = IIf(Not IsDBNull(Rd("tb1_J2031")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")
        ' The J2040xx and J3040xx columns are copied unformatted, show an empty string for NULL
        ' and are written back quoted in the UPDATEs.
        J204001.Text = IIf(Not IsDBNull(Rd("tb1_J204001")) = True, Rd("tb1_J204001"), "")
        J204101.Text = IIf(Not IsDBNull(Rd("tb1_J204101")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        J204401.Text = IIf(Not IsDBNull(Rd("tb1_J204401")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        J204501.Text = IIf(Not IsDBNull(Rd("tb1_J204501")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")
        J204002.Text = IIf(Not IsDBNull(Rd("tb1_J204002")) = True, Rd("tb1_J204002"), "")
        J204102.Text = IIf(Not IsDBNull(Rd("tb1_J204102")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J204402.Text = IIf(Not IsDBNull(Rd("tb1_J204402")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204502.Text = IIf(Not IsDBNull(Rd("tb1_J204502")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")
        J204003.Text = IIf(Not IsDBNull(Rd("tb1_J204003")) = True, Rd("tb1_J204003"), "")
        J204103.Text = IIf(Not IsDBNull(Rd("tb1_J204103")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J204403.Text = IIf(Not IsDBNull(Rd("tb1_J204403")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204503.Text = IIf(Not IsDBNull(Rd("tb1_J204503")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")
        J204004.Text = IIf(Not IsDBNull(Rd("tb1_J204004")) = True, Rd("tb1_J204004"), "")
        J204104.Text = IIf(Not IsDBNull(Rd("tb1_J204104")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J204404.Text = IIf(Not IsDBNull(Rd("tb1_J204404")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204504.Text = IIf(Not IsDBNull(Rd("tb1_J204504")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")
        J204005.Text = IIf(Not IsDBNull(Rd("tb1_J204005")) = True, Rd("tb1_J204005"), "")
        J204105.Text = IIf(Not IsDBNull(Rd("tb1_J204105")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J204405.Text = IIf(Not IsDBNull(Rd("tb1_J204405")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204505.Text = IIf(Not IsDBNull(Rd("tb1_J204505")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")
        J204006.Text = IIf(Not IsDBNull(Rd("tb1_J204006")) = True, Rd("tb1_J204006"), "")
        J204106.Text = IIf(Not IsDBNull(Rd("tb1_J204106")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J204406.Text = IIf(Not IsDBNull(Rd("tb1_J204406")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204506.Text = IIf(Not IsDBNull(Rd("tb1_J204506")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")
        J204007.Text = IIf(Not IsDBNull(Rd("tb1_J204007")) = True, Rd("tb1_J204007"), "")
        J204107.Text = IIf(Not IsDBNull(Rd("tb1_J204107")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J204407.Text = IIf(Not IsDBNull(Rd("tb1_J204407")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204507.Text = IIf(Not IsDBNull(Rd("tb1_J204507")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")
        J2201.Text = IIf(Not IsDBNull(Rd("tb1_J2201")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        J2205.Text = IIf(Not IsDBNull(Rd("tb1_J2205")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        J2211.Text = IIf(Not IsDBNull(Rd("tb1_J2211")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0")
        J2215.Text = IIf(Not IsDBNull(Rd("tb1_J2215")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0")
        J3021.Text = IIf(Not IsDBNull(Rd("tb2_J3021")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0")
        J3031.Text = IIf(Not IsDBNull(Rd("tb2_J3031")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0")
        J304001.Text = IIf(Not IsDBNull(Rd("tb2_J304001")) = True, Rd("tb2_J304001"), "")
        J304101.Text = IIf(Not IsDBNull(Rd("tb2_J304101")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0")
        J304401.Text = IIf(Not IsDBNull(Rd("tb2_J304401")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0")
        J304501.Text = IIf(Not IsDBNull(Rd("tb2_J304501")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0")
        J304002.Text = IIf(Not IsDBNull(Rd("tb2_J304002")) = True, Rd("tb2_J304002"), "")
        J304102.Text = IIf(Not IsDBNull(Rd("tb2_J304102")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0")
        J304402.Text = IIf(Not IsDBNull(Rd("tb2_J304402")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0")
        J304502.Text = IIf(Not IsDBNull(Rd("tb2_J304502")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0")
        J304003.Text = IIf(Not IsDBNull(Rd("tb2_J304003")) = True, Rd("tb2_J304003"), "")
        J304103.Text = IIf(Not IsDBNull(Rd("tb2_J304103")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0")
        J304403.Text = IIf(Not IsDBNull(Rd("tb2_J304403")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0")
        J304503.Text = IIf(Not IsDBNull(Rd("tb2_J304503")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0")
        J304004.Text = IIf(Not IsDBNull(Rd("tb2_J304004")) = True, Rd("tb2_J304004"), "")
        J304104.Text = IIf(Not IsDBNull(Rd("tb2_J304104")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0")
        J304404.Text = IIf(Not IsDBNull(Rd("tb2_J304404")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0")
        J304504.Text = IIf(Not IsDBNull(Rd("tb2_J304504")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0")
        J304005.Text = IIf(Not IsDBNull(Rd("tb2_J304005")) = True, Rd("tb2_J304005"), "")
        J304105.Text = IIf(Not IsDBNull(Rd("tb2_J304105")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0")
        J304405.Text = IIf(Not IsDBNull(Rd("tb2_J304405")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0")
        J304505.Text = IIf(Not IsDBNull(Rd("tb2_J304505")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0")
        J304006.Text = IIf(Not IsDBNull(Rd("tb2_J304006")) = True, Rd("tb2_J304006"), "")
        J304106.Text = IIf(Not IsDBNull(Rd("tb2_J304106")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0")
        J304406.Text = IIf(Not IsDBNull(Rd("tb2_J304406")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0")
        J304506.Text = IIf(Not IsDBNull(Rd("tb2_J304506")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0")
        J304007.Text = IIf(Not IsDBNull(Rd("tb2_J304007")) = True, Rd("tb2_J304007"), "")
        J304107.Text = IIf(Not IsDBNull(Rd("tb2_J304107")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0")
        J304407.Text = IIf(Not IsDBNull(Rd("tb2_J304407")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0")
        J304507.Text = IIf(Not IsDBNull(Rd("tb2_J304507")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0")
        J3201.Text = IIf(Not IsDBNull(Rd("tb2_J3201")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0")
        J3205.Text = IIf(Not IsDBNull(Rd("tb2_J3205")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0")
        J3211.Text = IIf(Not IsDBNull(Rd("tb2_J3211")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0")
        J3215.Text = IIf(Not IsDBNull(Rd("tb2_J3215")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0")
        J5211.Text = IIf(Not IsDBNull(Rd("tb2_J5211")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0")
        J5215.Text = IIf(Not IsDBNull(Rd("tb2_J5215")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0")
        J2191.Text = IIf(Not IsDBNull(Rd("tb2_J2191")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")
        J3191.Text = IIf(Not IsDBNull(Rd("tb2_J3191")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")
        J5191.Text = IIf(Not IsDBNull(Rd("tb2_J5191")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")
        ' The period labels run from month 3 of the gﾈﾝﾄﾞ year to month 2 of the following year;
        ' DateAdd adds one calendar year before GetWareki converts the date.
        Text002.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        Text003.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 4月 1日"
        Text004.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"
        Text001.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        Text007.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"
        Text005.Text = "　年　月　日"

        '更新キー１設定
        gupdchk(0) = ""
        '更新キー設定
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' gupdchk(0) is emptied because no save has happened yet. Indexes 1 and 2 receive the
        ' stamps that the two UPDATEs must match.
        gupdchk(2) = Rd("tb2_UPDCHK")
        ' Session keeps these stamps for the register postback, where Page_Load restores them into
        ' gupdchk before the UPDATEs compare against them.
        Session("UpdChk") = gupdchk

        Return True
    End Function

    ''' <summary>
    ''' Normalises the two editable boxes, J2191 and J3191, and reports whether both held a number.
    ''' Full-width characters are narrowed first, so "１２３４" becomes "1234" and is shown back as
    ''' "1,234". Text that does not parse, including an empty box, is replaced by 0; the first such
    ''' box gets focus and one alert is raised. The caller then stops before any database work.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim blnReturn As Boolean
        Dim blnErrFlg As Boolean = False
        Dim objFocus As System.Web.UI.WebControls.TextBox    'フォーカスセットオブジェクト

        '数値変換
        J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow)    '全角⇒半角変換
        If Not Decimal.TryParse(J2191.Text, Nothing) Then
            J2191.Text = 0  '未入力は０セット
            ' Only the first failing box is remembered, so focus lands on J2191 when both are bad.
            If blnErrFlg = False Then blnErrFlg = True : objFocus = J2191
        Else
            J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
        End If
        '数値変換
        J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow)    '全角⇒半角変換
        If Not Decimal.TryParse(J3191.Text, Nothing) Then
            J3191.Text = 0  '未入力は０セット
            If blnErrFlg = False Then blnErrFlg = True : objFocus = J3191
        Else
            J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
        End If

        If blnErrFlg = True Then

            JMsgBox("データチェック", "入力内容を確認して下さい。")
            objFocus.Focus()
            blnReturn = False
        Else
            blnReturn = True
        End If

        Return blnReturn

    End Function

    ''' <summary>
    ''' Builds the UPDATE for JISY07021 from the box texts. Numeric boxes are parsed back to
    ''' Decimal, so "1,234" is written as 1234, and text columns pass through cm.SanitizeSQL inside
    ''' quotes. The WHERE clause repeats the select key and adds UPDCHK = gupdchk(1), while SET
    ''' writes gupdchk(0), so the statement both checks and replaces the stamp.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim strSQL As String = ""
        strSQL = "UPDATE JISY07021 SET "
        strSQL = strSQL & " J2021 =  " & decimal.Parse(J2021.Text).ToString
        strSQL = strSQL & ",J2031 =  " & decimal.Parse(J2031.Text).ToString
        strSQL = strSQL & ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        strSQL = strSQL & ",J204101 =  " & decimal.Parse(J204101.Text).ToString
        strSQL = strSQL & ",J204401 =  " & decimal.Parse(J204401.Text).ToString
        strSQL = strSQL & ",J204501 =  " & decimal.Parse(J204501.Text).ToString
        strSQL = strSQL & ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        strSQL = strSQL & ",J204102 =  " & decimal.Parse(J204102.Text).ToString
        strSQL = strSQL & ",J204402 =  " & decimal.Parse(J204402.Text).ToString
        strSQL = strSQL & ",J204502 =  " & decimal.Parse(J204502.Text).ToString
        strSQL = strSQL & ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        strSQL = strSQL & ",J204103 =  " & decimal.Parse(J204103.Text).ToString
        strSQL = strSQL & ",J204403 =  " & decimal.Parse(J204403.Text).ToString
        strSQL = strSQL & ",J204503 =  " & decimal.Parse(J204503.Text).ToString
        strSQL = strSQL & ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        strSQL = strSQL & ",J204104 =  " & decimal.Parse(J204104.Text).ToString
        strSQL = strSQL & ",J204404 =  " & decimal.Parse(J204404.Text).ToString
        strSQL = strSQL & ",J204504 =  " & decimal.Parse(J204504.Text).ToString
        strSQL = strSQL & ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        strSQL = strSQL & ",J204105 =  " & decimal.Parse(J204105.Text).ToString
        strSQL = strSQL & ",J204405 =  " & decimal.Parse(J204405.Text).ToString
        strSQL = strSQL & ",J204505 =  " & decimal.Parse(J204505.Text).ToString
        strSQL = strSQL & ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        strSQL = strSQL & ",J204106 =  " & decimal.Parse(J204106.Text).ToString
        strSQL = strSQL & ",J204406 =  " & decimal.Parse(J204406.Text).ToString
        strSQL = strSQL & ",J204506 =  " & decimal.Parse(J204506.Text).ToString
        strSQL = strSQL & ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        strSQL = strSQL & ",J204107 =  " & decimal.Parse(J204107.Text).ToString
        strSQL = strSQL & ",J204407 =  " & decimal.Parse(J204407.Text).ToString
        strSQL = strSQL & ",J204507 =  " & decimal.Parse(J204507.Text).ToString
        strSQL = strSQL & ",J2201 =  " & decimal.Parse(J2201.Text).ToString
        strSQL = strSQL & ",J2205 =  " & decimal.Parse(J2205.Text).ToString
        strSQL = strSQL & ",J2211 =  " & decimal.Parse(J2211.Text).ToString
        strSQL = strSQL & ",J2215 =  " & decimal.Parse(J2215.Text).ToString
        strSQL = strSQL & ",UPDCHK = '" & gupdchk(0) & "'"
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        strSQL = strSQL & "  and   HCD between 300 and 887"
        strSQL = strSQL & "   and   DIV = 01"

        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(1) & "'"

        strSQL = strSQL & ";"

        Return strSQL

    End Function

    ''' <summary>
    ''' Same pattern for JISY07022, including the J2191 and J3191 values entered on this screen,
    ''' with the stamp checked against gupdchk(2).
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim strSQL As String = ""
        strSQL = "UPDATE JISY07022 SET "
        strSQL = strSQL & " J3021 =  " & decimal.Parse(J3021.Text).ToString
        strSQL = strSQL & ",J3031 =  " & decimal.Parse(J3031.Text).ToString
        strSQL = strSQL & ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        strSQL = strSQL & ",J304101 =  " & decimal.Parse(J304101.Text).ToString
        strSQL = strSQL & ",J304401 =  " & decimal.Parse(J304401.Text).ToString
        strSQL = strSQL & ",J304501 =  " & decimal.Parse(J304501.Text).ToString
        strSQL = strSQL & ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        strSQL = strSQL & ",J304102 =  " & decimal.Parse(J304102.Text).ToString
        strSQL = strSQL & ",J304402 =  " & decimal.Parse(J304402.Text).ToString
        strSQL = strSQL & ",J304502 =  " & decimal.Parse(J304502.Text).ToString
        strSQL = strSQL & ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        strSQL = strSQL & ",J304103 =  " & decimal.Parse(J304103.Text).ToString
        strSQL = strSQL & ",J304403 =  " & decimal.Parse(J304403.Text).ToString
        strSQL = strSQL & ",J304503 =  " & decimal.Parse(J304503.Text).ToString
        strSQL = strSQL & ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        strSQL = strSQL & ",J304104 =  " & decimal.Parse(J304104.Text).ToString
        strSQL = strSQL & ",J304404 =  " & decimal.Parse(J304404.Text).ToString
        strSQL = strSQL & ",J304504 =  " & decimal.Parse(J304504.Text).ToString
        strSQL = strSQL & ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        strSQL = strSQL & ",J304105 =  " & decimal.Parse(J304105.Text).ToString
        strSQL = strSQL & ",J304405 =  " & decimal.Parse(J304405.Text).ToString
        strSQL = strSQL & ",J304505 =  " & decimal.Parse(J304505.Text).ToString
        strSQL = strSQL & ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        strSQL = strSQL & ",J304106 =  " & decimal.Parse(J304106.Text).ToString
        strSQL = strSQL & ",J304406 =  " & decimal.Parse(J304406.Text).ToString
        strSQL = strSQL & ",J304506 =  " & decimal.Parse(J304506.Text).ToString
        strSQL = strSQL & ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        strSQL = strSQL & ",J304107 =  " & decimal.Parse(J304107.Text).ToString
        strSQL = strSQL & ",J304407 =  " & decimal.Parse(J304407.Text).ToString
        strSQL = strSQL & ",J304507 =  " & decimal.Parse(J304507.Text).ToString
        strSQL = strSQL & ",J3201 =  " & decimal.Parse(J3201.Text).ToString
        strSQL = strSQL & ",J3205 =  " & decimal.Parse(J3205.Text).ToString
        strSQL = strSQL & ",J3211 =  " & decimal.Parse(J3211.Text).ToString
        strSQL = strSQL & ",J3215 =  " & decimal.Parse(J3215.Text).ToString
        strSQL = strSQL & ",J5211 =  " & decimal.Parse(J5211.Text).ToString
        strSQL = strSQL & ",J5215 =  " & decimal.Parse(J5215.Text).ToString
        strSQL = strSQL & ",J2191 =  " & decimal.Parse(J2191.Text).ToString
        strSQL = strSQL & ",J3191 =  " & decimal.Parse(J3191.Text).ToString
        strSQL = strSQL & ",J5191 =  " & decimal.Parse(J5191.Text).ToString
        strSQL = strSQL & ",UPDCHK = '" & gupdchk(0) & "'"
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        strSQL = strSQL & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        strSQL = strSQL & "  and   HCD between 300 and 887"
        strSQL = strSQL & "   and   DIV = 01"

        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(2) & "'"

        strSQL = strSQL & ";"

        Return strSQL

    End Function

    ''' <summary>
    ''' Runs Data_Check only; its result is not used, and its errors appear as an alert.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        'データチェック
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' Saves the screen as one transaction. The steps are the input check, both guarded UPDATEs
    ''' through Data_Update(db), the ClsKousin steps J06022更51(0) and J06022更52(0), and a reload
    ''' through Data_Set(db) before the commit. Any exception rolls everything back and restores the
    ''' earlier stamps, so the user can retry against the same rows. The connection is released in
    ''' Finally.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        Dim db As OdbcDbIf = New OdbcDbIf                   'DBインタフェースクラスのインスタンス生成
        Dim ClsKsn As ClsKousin                              'DB更新用クラスのインスタンス生成
        Dim SaveUpd() As String = {String.Empty, String.Empty, String.Empty}
        Dim strFullMetodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        '入力チェック
        If Gamen_Check() = False Then Exit Sub

        ' The stamps are copied before Data_Update(db) overwrites them; after a rollback gupdchk
        ' must again hold the values that the restored rows carry.
        SaveUpd(0) = gupdchk(0)
        SaveUpd(1) = gupdchk(1)
        SaveUpd(2) = gupdchk(2)
        Try
            'データベース接続
            db.Connect("kokuho", "kokuho", "<ODBC_PASSWORD>", -1)
            'トランザクション開始
            db.BeginTransaction()
            'Data_Updateの戻りは見ない。
            Call Data_Update(db)
            ' ClsKousin is handed the connection that holds the open transaction.
            ClsKsn = New ClsKousin(db)
            ClsKsn.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ                       '年度
            ClsKsn.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    '都道府県符 
            ClsKsn.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ            '保険者符 
            ClsKsn.J06022更51(0)
            ClsKsn.J06022更52(0)
            ' Reloading before the commit refreshes the boxes and sets gupdchk(1) and (2) to the
            ' UPDCHK values now read from the rows, which a further save must match.
            Data_Set(db)
            'コミット
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""
            ' The confirmation prompt was cleared just above, which tells 戻るボタン_Click that this
            ' screen's data has been registered.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            '戻るボタンにフォーカス
            戻るボタン.Focus()

        Catch ex As Exception
            '排他制御用フィールド戻し
            gupdchk(0) = String.Empty
            ' gupdchk(0) is cleared, and indexes 1 and 2 go back to the values read before the
            ' attempt, so they match the rows the rollback restores.
            gupdchk(1) = SaveUpd(1)
            gupdchk(2) = SaveUpd(2)
            Session("UpdChk") = gupdchk
            'ロールバック
            db.RollbackTransaction()

            Dim tempIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim tempBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                                      tempIP, _
                                      tempBrowser, _
                                      guserid, _
                                      "J06022画", _
                                      strFullMetodName, _
                                      ex.Source, _
                                      ex.Message))

            JMsgBox(strFullMetodName, ex.Message)
        Finally
            '切断
            db.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the calculation PDF whose name carries the four-digit year of gﾈﾝﾄﾞ: PDF/J060202_,
    ''' then that year, then .pdf.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        'PDFオープン
        Window_Open("PDF/J060202_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the screen. A locked screen redirects at once. A registered screen runs ClsJan.JS画
    ''' and logs. An unregistered one may delete this key's rows from both tables and then logs a
    ''' cancellation. Each completed path redirects to gmenu, or to JMENU1.aspx when gmenu is empty.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        '登録されていない場合、実績有無表をリセットする。
        If pm.gLock = 1 Then
            ' Response.Redirect ends the request, so the code below does not run for a locked
            ' screen.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty OnClientClick here means a registration succeeded earlier on this page, because
        ' a locked screen has already redirected.
        If 戻るボタン.OnClientClick = "" Then
            Dim clskflg As New ClsJan
            '（5）実績合計表
            clskflg.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－２（２）", "")
        Else
            Dim db As OdbcDbIf = New OdbcDbIf
            Dim strSQL As String
            ' The two DELETE statements for the same key are joined into one string and sent in a
            ' single ExecuteSql5 call; no BeginTransaction is called for them.
            strSQL = "Delete From JISY07021 "
            strSQL &= "Where NENDO ='" & gﾈﾝﾄﾞ & "'"
            strSQL &= " And DIV = 01 "
            strSQL &= " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            strSQL &= " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            strSQL &= "Delete From JISY07022 "
            strSQL &= "Where NENDO ='" & gﾈﾝﾄﾞ & "'"
            strSQL &= " And DIV = 01 "
            strSQL &= " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            strSQL &= " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The rows are removed only when cm.Refer2 returns 0 for FLG79 of this key in 実績有無表;
            ' any other value keeps them.
            If cm.Refer2("実績有無表", "FLG79", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                db.Connect("kokuho", "kokuho", "<ODBC_PASSWORD>", -1)
                Try
                    ' Finally releases the connection even when the DELETE fails; the exception
                    ' itself still leaves the handler.
                    db.ExecuteSql5(strSQL, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－２（２）（キャンセル）", "")
        End If
        ' Shared exit for both the registered and the cancelled path.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a new browser window named pTitle. The key
    ''' gets a random five-digit suffix, so 42 becomes "Key00042". ASP.NET ignores a second startup
    ''' script registered under the same type and key, so two opens in one response would otherwise
    ''' collapse into one.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim rndm As New Random

        'ウィンドウオープン
        ClientScript.RegisterStartupScript(Page.GetType, "Key" & rndm.Next(99999).ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 as one browser alert by registering a script block. Carriage returns,
    ''' line feeds and both quote characters are removed from pMsg2 so that it stays inside the
    ''' single-quoted JavaScript string. A two-line message containing an apostrophe therefore
    ''' arrives as one line without the apostrophe.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'メッセージボックス（引数１：タイトル、引数２：メッセージ）
        '削除文字を追加する場合、\rや\nはスラッシュ(\)を付けてください
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' Because the key "Mess1" is fixed, only the first alert registered during a request is
        ' sent; later calls in the same response are ignored.
        ClientScript.RegisterClientScriptBlock(Page.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
