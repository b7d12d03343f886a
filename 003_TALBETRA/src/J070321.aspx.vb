' Loads one screen of a calculation sheet (国民健康保険組合療養給付費補助金対象給付費算出表, 様式第７－３ その２ series) for the
' prefecture, insurer, fiscal year and month held in the session parameter object, and saves it
' back. Page_Load copies the session parameters into page fields, builds gchkkey and restores the
' update stamp pair from Session("UpdChk"). On first display it then sets up controls, headings
' and master names before calling Data_Set to fill the form. Data_Set and Data_Update each come in
' two forms: one opens and closes its own ODBC connection and shows errors on screen, and the
' other works on a connection the caller passes in, logging and rethrowing errors. Data_Update
' writes a new 20-character stamp into gupdchk(0) before the update and copies it to gupdchk(1)
' and the session only after the update succeeds.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Public Class J070321画
    Inherits System.Web.UI.Page

    '変数名は基本的にフィールド名と合わせる事

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without a session parameter object the user is sent to the login page in timeout mode.
        ' Response.Redirect with one argument ends the response, so the code below runs only when
        ' Session("Param") exists.
        If Session("Param") Is Nothing Then                         'Session切れ
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm is the session's parameter object. The page fields below are copied from it on
            ' every request, postbacks included, so later handlers read the values as of this
            ' request.
            Me.pm = Session("Param")
        End If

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
        ' gchkkey joins five fixed-width parts, 17 characters in all: the 4-digit year of gﾈﾝﾄﾞ,
        ' gﾈﾝｹﾞﾂ as yyyyMM, the prefecture number padded to 2, the insurer number padded to 3 and
        ' gdiv padded to 2. For example, prefecture 7, insurer 12 and gdiv 3 end the key with
        ' "07", "012" and "03".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' The stamp pair from the last successful save is restored from the session so the update
        ' path sees the value written by an earlier request. When the session holds none, gupdchk
        ' is left unchanged.
        If Not (Session("UpdChk")) Is Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Control setup, headings and the database read happen only on the first display. On
        ' postbacks the controls keep the state carried in view state.
        If Not IsPostBack Then
            '排他の場合初期表示でchkボタンから処理
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When pm.gLock equals 1 the screen is view-only: the register and check buttons are
            ' hidden, and the back button loses its unsaved-data confirmation because nothing can
            ' be saved.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            NENDO.Visible = False

            ' KBN is kept read-only and hidden, but it still receives the select-on-focus handler
            ' below.
            KBN.ReadOnly = True
            KBN.Visible = False
            J0001.ReadOnly = True

            ' The listed J boxes are made read-only, while the numbers left out of this list (such
            ' as J0011, J0012 and J0015) stay editable. A box added to the form must be placed in
            ' the right group here.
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

            ' Every input box, read-only ones included, selects its whole text on focus, so typing
            ' replaces the value instead of appending to it.
            KBN.Attributes.Add("onfocus", "this.select();")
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
            Text001.Attributes.Add("onfocus", "this.select();")

            ' NENDO is filled from gﾈﾝﾄﾞ formatted as yyyyMMdd but stays hidden. The visible
            ' heading is built from cm.GetWarekiR on the same string.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象給付費算出表"

            ' gskbn1 picks the sheet variant: 7321 to 7329 map to その２－１ to その２－９, and 732A maps to
            ' その２－１０, each with its own 再掲 subtitle. Any other code leaves both labels blank.
            Select Case gskbn1
                Case "7321"
                    様式名.Text = "様式第７－３（その２－１）"
                    見出し２.Text = "（国保組合従来分（平成27年度以前分再掲）／70歳以上現役並み所得者の８割給付分）"
                Case "7322"
                    様式名.Text = "様式第７－３（その２－２）"
                    見出し２.Text = "（国保組合従来分（平成28年度分再掲）／70歳以上現役並み所得者の８割給付分）"
                Case "7323"
                    様式名.Text = "様式第７－３（その２－３）"
                    見出し２.Text = "（国保組合従来分（平成29年度分再掲）／70歳以上現役並み所得者の８割給付分）"
                Case "7324"
                    様式名.Text = "様式第７－３（その２－４）"
                    見出し２.Text = "（国保組合従来分（平成30年度分再掲）／70歳以上現役並み所得者の８割給付分）"
                Case "7325"
                    様式名.Text = "様式第７－３（その２－５）"
                    見出し２.Text = "（国保組合従来分（令和１年度分再掲）／70歳以上現役並み所得者の８割給付分）"
                Case "7326"
                    様式名.Text = "様式第７－３（その２－６）"
                    見出し２.Text = "（国保組合従来分（令和２年度分再掲）／70歳以上現役並み所得者の８割給付分）"
                Case "7327"
                    様式名.Text = "様式第７－３（その２－７）"
                    見出し２.Text = "（国保組合従来分（令和３年度分再掲）／70歳以上現役並み所得者の８割給付分）"
                Case "7328"
                    様式名.Text = "様式第７－３（その２－８）"
                    見出し２.Text = "（国保組合従来分（令和４年度分再掲）／70歳以上現役並み所得者の８割給付分）"
                Case "7329"
                    様式名.Text = "様式第７－３（その２－９）"
                    見出し２.Text = "（国保組合従来分（令和５年度分再掲）／70歳以上現役並み所得者の８割給付分）"
                Case "732A"
                    様式名.Text = "様式第７－３（その２－１０）"
                    見出し２.Text = "（国保組合従来分（令和６年度分再掲）／70歳以上現役並み所得者の８割給付分）"
                Case Else
                    様式名.Text = ""
                    見出し２.Text = ""
            End Select

            ' The prefecture and insurer numbers are shown zero-padded to 2 and 3 digits. The same
            ' padded text goes unquoted into the lookup filters, giving "HCD = 005 and TCD = 07"
            ' for insurer 5 in prefecture 7.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Data_Set runs after the labels are set, so values read from the database land in the
            ' prepared controls. Its return value is ignored here: a failure has already been
            ' shown through JMsgBox, and the page still renders.
            Data_Set()                'データセット

            ' To set the initial focus, the loop walks two levels of the control tree and, within
            ' each top-level container, focuses the first TextBox that is visible and editable,
            ' skipping read-only or hidden boxes. Exit For ends only the inner loop, so the outer
            ' loop goes on to later containers.
            For Each c In Page.Controls
                For Each c2 In c.Controls
                    ' c and c2 are untyped, so Visible, ReadOnly and Focus are bound at run time.
                    ' The exact type-name comparison does not match subclasses of TextBox.
                    If c2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If c2.Visible = True And c2.ReadOnly = False Then
                            c2.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If
    End Sub

    ''' <summary>
    ''' Opens its own connection, runs the SELECT from Sql_Select_Set and fills the screen through
    ''' Gamen_Set. With no rows the controls keep their initial contents. Any exception is shown
    ''' through JMsgBox and yields False. The Finally block disposes the reader and disconnects
    ''' whether or not the read succeeded.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dr As OdbcDataReader = Nothing                  'DBﾃﾞｰﾀﾘｰﾀﾞ
        Dim sql As String = ""
        Dim odbp As New OdbcDbIf
        Dim r As Boolean = False
        sql = Sql_Select_Set()

        Try
            odbp.Connect("kokuho", "kokuho", "kokuho", -1)      'KOKUHODB接続
            dr = odbp.ExecuteSql2(sql, -1)                      'SQL実行（select文)

            ' Only one row is read; any further rows returned by the query are ignored.
            If dr.HasRows Then                                  'データあり
                dr.Read()                                       'データポイントを先頭へ移動
                Gamen_Set(dr)                                   '画面セット
            Else
                'Nothingデータ
            End If

            ' r becomes True even when no row was found, so True means the query ran, not that
            ' data exists.
            r = True
        Catch oExcept As Exception
            JMsgBox("Data_Set", oExcept.Message)
        Finally
            If Not dr Is Nothing Then dr.Dispose()
            odbp.Disconnect()
        End Try

        Return r                                            '終了
    End Function

    ''' <summary>
    ''' Runs the same read as the parameterless Data_Set, but on a connection owned by the caller,
    ''' which must already be connected and is left open. The reader is disposed on both the success
    ''' and the error path. On error the details are logged and the exception is passed back to the
    ''' caller instead of being shown.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim dr As OdbcDataReader = Nothing                  'DBﾃﾞｰﾀﾘｰﾀﾞ
        Dim sql As String = ""
        Dim r As Boolean = False

        ' mn holds the running method's name, used only in the error log line.
        Dim mn As String = System.Reflection.MethodBase.GetCurrentMethod().Name 'メソッド名を取得

        sql = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(sql, -1)                    'SQL実行（select文)

            If dr.HasRows Then                              'データあり
                dr.Read()                                   'データポイントを先頭へ移動
                Gamen_Set(dr)                               '画面セット
            Else
                'Nothingデータ
            End If

            dr.Dispose()
            r = True
        Catch oExcept As Exception
            If dr IsNot Nothing Then dr.Dispose()
            'メソッド名をエラーログに追加
            Dim uid As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sbr As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, uid, sbr, guserid, "J070321画", mn, oExcept.Source, oExcept.Message))
            Throw oExcept   'Exceptionをスロー
        End Try

        ' This line is reached only on success, so the value returned is always True; failures
        ' leave through the rethrow.
        Return r                                            '終了
    End Function

    ''' <summary>
    ''' Stamps gupdchk(0), then runs the single statement from Sql_Update_Set_01 inside its own
    ''' transaction. The commit happens only when ExecuteSql5 returns non-zero; a zero is thrown as
    ''' the other-user message and so ends in rollback like any other error. Returns True only after
    ''' the commit and disconnect.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim sql As String = ""
        Dim odbp As New OdbcDbIf
        ' OdbF is set once Connect has returned, so the Catch block rolls back and disconnects
        ' only when a connection was made. If Connect itself throws, only the message is shown.
        Dim OdbF As Boolean = False
        Dim r As Boolean = False
        Dim updti As DateTime = DateTime.Now

        ' The new stamp is the 19-character date-time plus the first digit of the millisecond
        ' count padded to 3 digits. For example, 5 ms ends in "0" and 523 ms in "5".
        gupdchk(0) = updti.ToString("yyyy/MM/dd HH:mm:ss") & updti.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            odbp.Connect("kokuho", "kokuho", "kokuho", -1)      'KOKUHODB接続
            OdbF = True
            odbp.BeginTransaction()                             'トランザクション開始（※１）

            sql = Sql_Update_Set_01()                           '実行するSQLの編集

            ' A zero result from ExecuteSql5 is treated as another user having processed the data
            ' first, and the save is abandoned.
            If odbp.ExecuteSql5(sql, -1) = 0 Then                   'SQL実行（Update文)
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '--------主処理節ここまで------------------------------------------------------

            odbp.CommitTransaction()                            'コミット
            odbp.Disconnect()                                   'コネクション切断

            ' gupdchk(1) and the session copy change only after the commit, so a failed save
            ' leaves gupdchk(1) as it was.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            r = True
        Catch oExcept As Exception
            If OdbF = True Then
                odbp.RollbackTransaction()                          'ロールバック
                odbp.Disconnect()                                   'コネクション切断
            End If

            JMsgBox("Data_Updatet", oExcept.Message)
        End Try

        Return r
    End Function

    ''' <summary>
    ''' Runs the same update as the parameterless Data_Update, but with no Connect, transaction or
    ''' Disconnect of its own. The caller owns the connection and any transaction, and must commit
    ''' or roll back after this returns or throws. Errors are logged and rethrown rather than shown.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim sql As String = ""
        Dim r As Boolean = False

        Dim mn As String = System.Reflection.MethodBase.GetCurrentMethod().Name 'メソッド名を取得

        Dim updti As DateTime = DateTime.Now

        ' Same stamp rule as the single-connection save: 19 characters plus the first millisecond
        ' digit of the 3-digit padded value.
        gupdchk(0) = updti.ToString("yyyy/MM/dd HH:mm:ss") & updti.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)


        Try
            sql = Sql_Update_Set_01()                           '実行するSQLの編集
            ' As in the standalone save, zero counts as a conflict. Here the thrown exception is
            ' logged and reaches the caller, which decides what to roll back.
            If db.ExecuteSql5(sql, -1) = 0 Then                     'SQL実行（Update文)
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '--------主処理節ここまで------------------------------------------------------

            gupdchk(1) = gupdchk(0)
            ' The new stamp is copied into gupdchk(1) and the session here, before the caller's
            ' commit.
            Session("UpdChk") = gupdchk

            r = True
        Catch oExcept As Exception
            'メソッド名をエラーログに追加
            Dim uid As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sbr As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, uid, sbr, guserid, "J070321画", mn, oExcept.Source, oExcept.Message))
            Throw oExcept   'Exceptionをスロー
        End Try

        ' This line is reached only on success, so r is always True here; conflicts and other
        ' errors leave through the rethrow after logging.
        Return r
    End Function

End Class
