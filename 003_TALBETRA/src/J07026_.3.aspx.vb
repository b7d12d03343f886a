' Code-behind for an ASP.NET form page. On first load it reads the session parameter block, copies
' its values into page fields, locks or unlocks the buttons, fills the header and body text boxes
' from one database row, and puts focus on the first editable TextBox. Data_Set and Data_Update
' each come in two overloads. The parameterless ones open and close their own connection and
' report errors through JMsgBox. The ones taking an OdbcDbIf use the caller's connection, log the
' error and rethrow. Data_Update records a time stamp in gupdchk and stores it back in
' Session("UpdChk").
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Reflection
Imports System.Data.Odbc
Imports System.Math
Imports System.Threading
Imports System.Data
Partial Public Class J07026画
    Inherits System.Web.UI.Page

    '変数宣言

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'パラメータチェック
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response by throwing, so nothing below
            ' runs for a timed-out session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout") '自分のページのURLを入れる
        Else
            ' DirectCast throws if the session holds any type other than Param_Struct.
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If

        'パラメータ取得
        guserid = pm.guserid
        ' The key built just below joins fixed minimum-width parts of 4, 6, 2, 3 and 2 characters,
        ' 17 in all. For example, prefecture 7 gives "07", insurer 12 gives "012" and gdiv 3 gives
        ' "03". The "d2" and "d3" formats pad but never truncate, so larger numbers make the key
        ' longer.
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

        'キー作成
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'セッションから追加情報を取得
        If Session("UpdChk") IsNot Nothing Then
            ' When the session has no UpdChk entry, gupdchk keeps whatever value it already had.
            ' Data_Update writes into it.
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' All setup runs only on the first request. On postbacks the controls keep their state
        ' through view state, so Data_Set does not overwrite what the user typed.
        If Not IsPostBack Then
            '初期フォーカス・セレクト処理
            'カーソル位置設定
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When gLock is 1, nothing can be registered, so the unsaved-data confirmation on the
            ' back button is cleared along with hiding the two buttons.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '入力不可フィールドは、初期フォーカスから外す
            J0001.ReadOnly = True
            ' These ReadOnly flags are set before the focus search at the end of Page_Load, which
            ' skips read-only boxes. A field added to this list also drops out of the initial
            ' focus.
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

            ' onfocus select is attached to editable and read-only boxes alike. Entering any box
            ' highlights its whole text, so typing replaces the value instead of appending to it.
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

            ' The header boxes get the same select-on-focus behaviour as the body fields.
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")

            'パラメータ登録
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' TCD and HCD are zero-padded the same way as in the key, and their text goes straight
            ' into the lookup conditions. For example, prefecture 7 yields the condition "TCD =
            ' 07".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' The era-year label is built from the fiscal date formatted as yyyyMMdd. It is then
            ' hidden, but the value stays on the control server-side.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象給付費算出表"

            '画面初期値セット
            Data_Set()
            'フォーカスを移動させる
            Dim elementsa As IEnumerator = Page.Controls.GetEnumerator()
            ' The search walks two levels: each top-level page control, then its direct children.
            ' Deeper TextBoxes are never reached. The type test compares the exact type name, so
            ' subclasses of TextBox do not match. Exit While leaves only the inner loop, so each
            ' top-level container can focus its own first match.
            Dim contr As Object
            While elementsa.MoveNext
                contr = elementsa.Current
                Dim elements As IEnumerator = contr.Controls.GetEnumerator
                While elements.MoveNext
                    Dim obj As Object
                    obj = elements.Current
                    If obj.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' A box counts only if it is visible and not read-only, which excludes the
                        ' fields locked earlier in this method.
                        If obj.Visible = True And obj.ReadOnly = False Then
                            obj.Focus()
                            Exit While
                        End If
                    End If
                End While
            End While
        End If

    End Sub

    ''' <summary>
    ''' Runs the select from Sql_Select_Set on its own connection and loads only the first row. With
    ''' no rows the controls keep their current values and the result is still True. Any exception
    ''' is shown through JMsgBox and the result stays False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSql As String = ""
        Dim db As New OdbcDbIf
        Data_Set = False

        'SQL文取得
        strSql = Sql_Select_Set()

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            dbReader = db.ExecuteSql2(strSql, -1)

            ' Only the first row is read. Further rows returned by the query are ignored.
            If dbReader.HasRows Then
                dbReader.Read()
                'データを画面にセット
                Gamen_Set(dbReader)
            End If

            ' Return inside Try still passes through Finally, so the reader is disposed and the
            ' connection closed on success too.
            Return True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is Nothing if Connect or ExecuteSql2 threw, hence the check before
            ' Dispose.
            If Not dbReader Is Nothing Then dbReader.Dispose()
            db.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Same load as the parameterless overload, but for callers that already hold a connection. The
    ''' connection is neither opened nor closed here, and errors are logged and rethrown instead of
    ''' shown.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSql As String = ""
        Data_Set = False
        ' Reflection yields "Data_Set", which the error log records as the method name.
        Dim strButtonName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'SQL文取得
        strSql = Sql_Select_Set()

        Try
            '他テーブル参照時は引数でコネクション情報を受け取る
            dbReader = db.ExecuteSql2(strSql, -1)

            If dbReader.HasRows Then
                dbReader.Read()
                'データを画面にセット
                Gamen_Set(dbReader)
            End If

            ' The reader is disposed on both paths, but the connection is left to the caller.
            dbReader.Dispose()
            Return True
        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()
            ' The client address and browser string are gathered only for the error log line.
            Dim UserHOSTADDRESS As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserBROWSER As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHOSTADDRESS, UserBROWSER, guserid, "J07026画", strButtonName, ex.Source, ex.Message))
            ' Rethrowing lets the caller roll back or disconnect its shared connection.
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Updates the record inside its own transaction using the SQL from Sql_Update_Set_01. A return
    ''' of 0 from ExecuteSql5 is treated as another user having processed the data first, and the
    ''' work is rolled back. Returns True only after commit. On failure the message goes to JMsgBox
    ''' and the result is False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSql As String = ""
        Dim db As New OdbcDbIf
        ' IsConnect tells the catch block whether there is a transaction to roll back and a
        ' connection to close.
        Dim IsConnect As Boolean = False

        Data_Update = False

        '更新チェック用キーセット
        Dim dtNow As Date = Date.Now
        ' The "yyyy/MM/dd HH:mm:ss" part is 19 characters and Millisecond is padded to 3
        ' digits, so cutting to 20 keeps the tenths digit. 7 ms ends in 0, 700 ms ends in 7, and
        ' 456 ms ends in 4. This length holds only while the culture's date and time separators
        ' are one character each. The stamp is set before the SQL text is built.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)   '少し手抜き


        Try
            '接続
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            IsConnect = True
            ' The transaction starts before the SQL is built, so the update and commit form one
            ' unit.
            db.BeginTransaction()

            'SQL文取得
            strSql = Sql_Update_Set_01()

            'レコード更新
            If db.ExecuteSql5(strSql, -1) = 0 Then
                ' Throwing here sends control to the rollback path, so nothing from this attempt
                ' is committed.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If


            db.CommitTransaction()

            '切断
            db.Disconnect()

            '更新チェック用キーセット
            gupdchk(1) = gupdchk(0)
            ' gupdchk(1) takes the new stamp only after a successful commit. On any failure it
            ' keeps its earlier value and the session entry is not rewritten here.
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            ' If Connect itself failed, IsConnect is still False and no rollback or disconnect is
            ' attempted.
            If IsConnect = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' The label "Data_Updatet" is what the user-facing message carries.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Exit Function
    End Function
    ''' <summary>
    ''' The same update, run on the caller's connection and within any transaction the caller
    ''' opened. It neither commits nor disconnects. Errors are logged under the method name and
    ''' rethrown for the caller to roll back.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSql As String = ""
        Data_Update = False
        Dim strButtonName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新チェック用キーセット
        Dim dtNow As Date = Date.Now
        ' The stamp is formed exactly as in the parameterless overload, 20 characters cut from the
        ' date, time and padded milliseconds.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)   '少し手抜き

        Try
            'SQL文取得
            strSql = Sql_Update_Set_01()

            'レコード更新
            If db.ExecuteSql5(strSql, -1) = 0 Then
                ' The thrown message reaches the log below and is then rethrown to the caller.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新チェック用キーセット
            gupdchk(1) = gupdchk(0)
            ' The session copy is updated here, before any commit the caller makes afterwards.
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            Dim UserHOSTADDRESS As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserBROWSER As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHOSTADDRESS, UserBROWSER, guserid, "J07026画", strButtonName, ex.Source, ex.Message))
            ' Rethrowing leaves rollback and disconnection of the shared connection to the caller.
            Throw ex
        End Try
        Exit Function
    End Function

End Class
