' Loads the parameters carried in the session into fields on each request, and sends the user to
' the login page when they are gone. On the first request only, it locks a fixed set of text
' boxes, fills in the prefecture and insurer codes and the headline, and shows the single row that
' Data_Set reads. Data_Set and Data_Update each have two forms. The parameterless form opens and
' closes its own ODBC connection and reports errors in a message box. The other form works on a
' connection the caller passes in, logs the error and rethrows it. Both update paths stamp
' gupdchk(0) with the current time, and on success copy it to gupdchk(1) and store the array back
' in Session("UpdChk").
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07015画
    Inherits System.Web.UI.Page

    '変数の定義
    Dim guserid As String
    ''' <summary>
    ''' ASP.NET builds a new page instance for every request, so these fields hold nothing until
    ''' Page_Load copies them from the session parameter again.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Holds the concatenated key built in Page_Load from the year, year-month, prefecture code,
    ''' insurer code and division.
    ''' </summary>
    Dim gchkkey As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        '遷移元画面のパラメータを変数に返して、取得出来なかった場合ログイン画面に遷移
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so none of the lines below
            ' run when the session parameter is gone.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")    'タイムアウト
        Else
            ' The cast throws if the session holds any type other than ClsCommon.Param_Struct.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '持ち回るパラメータを変数に設定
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
        ' Each part has a fixed minimum width. For example, gﾈﾝﾄﾞ in 2020, gﾈﾝｹﾞﾂ in March 2021,
        ' prefecture 5, insurer 12 and division 1 give "2020" & "202103" & "05" & "012" & "01" =
        ' "20202021030501201". A number wider than its format simply prints more digits, so the
        ' key then grows longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '更新チェック用に追加
        If Session("UpdChk") IsNot Nothing Then
            ' gupdchk is only replaced when the session has an array. Both Data_Update forms write
            ' to elements 0 and 1, so they depend on this array having been set earlier.
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Everything in this block runs only on the first request. Postbacks skip the setup and go
        ' straight to the event handlers.
        If Not IsPostBack Then

            'メッセージを設定
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            '参照モードの場合
            If pm.gLock = 1 Then
                '各種ボタンを非表示にする
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False

                'メッセージをクリア
                戻るボタン.OnClientClick = ""
            End If

            'テキストボックスの入力制御（初期表示）
            J0001.ReadOnly = True
            ' Only the listed boxes are locked. The unlisted J codes between them, such as J0011
            ' and J0015, stay editable.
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

            'テキストボックスに入力した際に入力されている値をすべて選択
            J0001.Attributes.Add("onfocus", "this.select();")
            ' Read-only boxes also get the select-on-focus handler, so their text can still be
            ' highlighted and copied.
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

            '都道府県コード＆名称をセット
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")             '都道府県番号
            ' The codes are zero-padded, so prefecture 5 shows as "05" and insurer 7 as "007". The
            ' two condition strings on the next lines are built from these texts, which is why
            ' they must be set first.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")             '保険者番号
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            '年度
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' The fiscal year is formatted as "yyyyMMdd" (for example "20200401") before it is
            ' converted. NENDO gets its text but is hidden, so only the headline shows the year on
            ' screen.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象給付費算出表"

            'データ表示
            Call Data_Set()

            'タブキーで遷移して来た時に入力可能な最後のデータ項目にカーソルを置く
            Dim con1 As Object
            ' Only the page's top-level controls and their direct children are searched, so text
            ' boxes nested deeper are never found.
            Dim con2 As Object
            For Each con1 In Me.Page.Controls
                For Each con2 In con1.Controls
                    ' The type name must match exactly, so classes derived from TextBox are
                    ' skipped. The Visible and ReadOnly checks depend on late binding through
                    ' Object.
                    If con2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If con2.Visible = True And con2.ReadOnly = False Then
                            con2.Focus()
                            ' Exit For leaves only the inner loop. The outer loop moves on to the
                            ' next container, and each later Focus call replaces the earlier one.
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only the first row is read into the screen. With no rows, the controls keep their markup
    ''' values and the function still returns True. On an exception, the reader is disposed, the
    ''' connection is closed, the message is shown and the function returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean

        ' Starts as Nothing so the Catch can tell whether a reader was ever created before
        ' disposing it.
        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim sql As String = ""
        Dim cn As New OdbcDbIf
        ' Tells the Catch whether Disconnect is still owed. It is cleared right after the normal
        ' Disconnect, so a failure while disposing the reader does not disconnect a second time.
        Dim connected As Boolean = False
        Data_Set = False

        ' The SQL is built outside the Try, so any exception from building it is not caught or
        ' shown by this method.
        sql = Sql_Select_Set()

        Try
            cn.Connect("kokuho", "kokuho", "<PASSWORD>", -1)
            connected = True
            dr = cn.ExecuteSql2(sql, -1)
            ' Read is called once at most, so any rows after the first are ignored.
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If
            cn.Disconnect()
            connected = False
            dr.Dispose()
            dr = Nothing

            Data_Set = True

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            If connected Then cn.Disconnect()
            Call JMsgBox("Data_Set", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' This form uses the caller's open connection and never connects or disconnects. Unlike the
    ''' other form, it logs failures and rethrows them instead of showing a message box.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim sql As String = ""

        Data_Set = False

        '関数名、(行数)を取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        sql = Sql_Select_Set()

        Try

            dr = db.ExecuteSql2(sql, -1)
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If
            ' Only the reader is disposed here. The connection stays open for the caller.
            dr.Dispose()

            Data_Set = True

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()

            'エラー内容をログファイルに出力
            Dim UserIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim BrowserVer As String = Request.Browser.Browser & Request.Browser.Version
            ' The log line takes its arguments in this order: client address, browser name and
            ' version, user id, screen name, method name, exception source, and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIPAddress, BrowserVer, guserid, "J07015画", methodName, ex.Source, ex.Message))
            'エラーページにリダイレクトさせる
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Runs the single update inside its own transaction. If the update affects no rows, the code
    ''' treats it as someone else having changed the record, rolls back and shows the message. The
    ''' method returns True only after a commit.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim sql As String = ""
        Dim cn As New OdbcDbIf

        Dim tran As Boolean = False
        Data_Update = False

        '更新チェック用に追加
        Dim dt As DateTime
        dt = DateTime.Now
        ' The stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text followed by the
        ' 3-digit padded millisecond count, and Substring(0, 20) keeps only its first digit. For
        ' example, 745 ms and 789 ms end in "7", while 7 ms and 45 ms end in "0". The string is
        ' never shorter than 20 characters, so the Substring cannot fail. This runs before the
        ' Try, so gupdchk must already hold at least two elements from Session("UpdChk").
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'データベースに接続
            cn.Connect("kokuho", "kokuho", "<PASSWORD>", -1)
            ' The flag is set once the connection is open, so any failure after this point rolls
            ' back and disconnects in the Catch. A failure inside Connect leaves nothing to undo.
            tran = True
            cn.BeginTransaction()

            sql = Sql_Update_Set_01()
            ' A result of 0 is turned into an exception, so the no-row case follows the same
            ' rollback path as a database error.
            If cn.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            cn.CommitTransaction()
            cn.Disconnect()

            ' Copying happens only after the commit. On failure, Session("UpdChk") keeps its
            ' previous pair, and only the in-memory gupdchk(0) carries the new stamp.
            gupdchk(1) = gupdchk(0) 'DB登録時のケース　更新後のtime＝登録時のtime
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception

            If tran Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Runs the update on the caller's connection without starting or ending a transaction, so
    ''' committing or rolling back is left to the caller. Failures are logged and rethrown.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim sql As String = ""

        Data_Update = False

        '関数名、(行数)を取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新チェック用に追加
        Dim dt As DateTime
        dt = DateTime.Now
        ' Builds the same 20-character truncated stamp as the parameterless form, and this also
        ' runs before the Try.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            sql = Sql_Update_Set_01()
            ' When no row is affected, the exception thrown here is caught by the Catch below,
            ' which logs it and rethrows it to the caller.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            gupdchk(1) = gupdchk(0) 'DB登録時のケース　更新後のtime＝登録時のtime
            ' The session is updated before the caller commits. If the caller later rolls back,
            ' Session("UpdChk") still holds the new stamp.
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception

            'エラー内容をログファイルに出力
            Dim UserIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim BrowserVer As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIPAddress, BrowserVer, guserid, "J07015画", methodName, ex.Source, ex.Message))
            'エラーページにリダイレクトさせる
            Throw ex

        End Try

    End Function

End Class
