' Drives a data-entry page for one form of the national health insurance subsidy calculation
' table, whose form number and subtitle are chosen from the gskbn1 code. Page_Load copies the
' session parameter object into page fields. On the first request it also prepares the controls,
' resolves the prefecture and insurer names, and calls Data_Set to fill the screen from the first
' row that Sql_Select_Set's query returns. Data_Update writes the screen back through
' Sql_Update_Set_01 and, once that succeeds, stores a fresh timestamp token in Session("UpdChk").
' Each has an overload that opens and closes its own connection and shows errors in a message box,
' and one that runs on a caller's OdbcDbIf, logs the error and rethrows it.
Imports System.Data.Odbc
Imports System.Reflection

Partial Public Class J070221画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request. The session check and field copies happen each time, while control
    ''' setup and the database read happen only on the first GET, so a postback keeps what the user
    ''' typed instead of reloading it.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing Param object is treated as a session timeout; Response.Redirect with its
        ' default arguments ends the request, so the code below does not run with a Nothing pm.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        ' Copies the parameter values into page fields so the rest of the class reads them from
        ' fields rather than from the session.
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

        ' Composite key made of the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, the prefecture
        ' padded to 2 digits, the insurer padded to 3 and gdiv padded to 2. For example, a fiscal
        ' year in 2024, May 2024, prefecture 13, insurer 5 and gdiv 1 give "2024" & "202405" &
        ' "13" & "005" & "01" = "20242024051300501". The fixed widths keep the parts from running
        ' together.
        gchkkey = Me.gﾈﾝﾄﾞ.ToString("yyyy") + Me.gﾈﾝｹﾞﾂ.ToString("yyyyMM") + Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + Me.gdiv.ToString("d2")
        ' gupdchk keeps its initial value unless a successful Data_Update has already stored a
        ' token pair in the session.
        If Not Session("UpdChk") Is Nothing Then
            Me.gupdchk = Session("UpdChk")
        End If

        ' First-load setup. When pm.gLock is 1 the page is opened for viewing only, so the
        ' register and check buttons are hidden and the back button loses its unsaved-data
        ' confirmation, because nothing can be saved.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            '参照のみで遷移してきた時は、更新ボタンを表示しない。
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' NENDO gets its text further down but stays hidden; the era year reaches the user
            ' through 見出し instead.
            NENDO.Visible = False
            KBN.ReadOnly = True
            KBN.Visible = False

            ' These boxes are set read-only on the server, so the user cannot type into them, but
            ' code can still set their values.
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

            ' Selecting the whole content on focus lets a typed value replace the old one instead
            ' of being added to it; the read-only boxes get the handler too, where it only
            ' highlights their text.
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
            ' Both headings pass the gﾈﾝﾄﾞ date to cm as yyyyMMdd text to get a Japanese era year;
            ' the NENDO copy is hidden again on the next line.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　国民健康保険組合療養給付費補助金対象給付費算出表"

            ' gskbn1 selects the form variant. Codes 7221 to 7229 and 722A map to sub-forms 2-1
            ' through 2-10, and each subtitle names the fiscal year that the variant restates.
            Select Case gskbn1
                Case "7221"
                    様式名.Text = "様式第７－２（その２－１）"
                    見出し２.Text = "（国保組合従来分（平成27年度以前分再掲）／70歳以上一般の９割給付分）"
                Case "7222"
                    様式名.Text = "様式第７－２（その２－２）"
                    見出し２.Text = "（国保組合従来分（平成28年度分再掲）／70歳以上一般の９割給付分）"
                Case "7223"
                    様式名.Text = "様式第７－２（その２－３）"
                    見出し２.Text = "（国保組合従来分（平成29年度分再掲）／70歳以上一般の９割給付分）"
                Case "7224"
                    様式名.Text = "様式第７－２（その２－４）"
                    見出し２.Text = "（国保組合従来分（平成30年度分再掲）／70歳以上一般の９割給付分）"
                Case "7225"
                    様式名.Text = "様式第７－２（その２－５）"
                    見出し２.Text = "（国保組合従来分（令和１年度分再掲）／70歳以上一般の９割給付分）"
                Case "7226"
                    様式名.Text = "様式第７－２（その２－６）"
                    見出し２.Text = "（国保組合従来分（令和２年度分再掲）／70歳以上一般の９割給付分）"
                Case "7227"
                    様式名.Text = "様式第７－２（その２－７）"
                    見出し２.Text = "（国保組合従来分（令和３年度分再掲）／70歳以上一般の９割給付分）"
                Case "7228"
                    様式名.Text = "様式第７－２（その２－８）"
                    見出し２.Text = "（国保組合従来分（令和４年度分再掲）／70歳以上一般の９割給付分）"
                Case "7229"
                    様式名.Text = "様式第７－２（その２－９）"
                    見出し２.Text = "（国保組合従来分（令和５年度分再掲）／70歳以上一般の９割給付分）"
                ' The tenth variant uses the letter A as its last character, which keeps the code
                ' at four characters.
                Case "722A"
                    様式名.Text = "様式第７－２（その２－１０）"
                    見出し２.Text = "（国保組合従来分（令和６年度分再掲）／70歳以上一般の９割給付分）"
                ' Any other code blanks the form name and subtitle instead of failing, so the page
                ' still loads when gskbn1 is unknown.
                Case Else
                    様式名.Text = ""
                    見出し２.Text = ""
            End Select

            ' TCD and HCD are shown zero-padded (13 as "13", 5 as "005"), and the same text is
            ' reused in the lookup filters below.
            TCD.Text = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' cm.Refer reads one column from the prefecture master, with the condition passed as a
            ' text fragment built from the code.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
            HCD.Text = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name needs both codes, because the filter matches HCD and TCD together.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")

            ' Data_Set runs after the headings and name lookups are in place and before the focus
            ' search, so the screen is filled before a box is chosen.
            Data_Set()

            ' Looks two levels into the control tree, at the page's children and their children,
            ' for a visible and editable TextBox and gives it focus. Exit For leaves only the
            ' inner loop, so each top-level container can still make its own Focus call.
            For Each ctl As Object In Page.Controls
                For Each ct2 As Object In ctl.Controls
                    ' The type name is compared as text, so subclasses of TextBox are skipped. The
                    ' objects are late-bound, which lets ReadOnly be read from an Object variable.
                    If ct2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' And evaluates both properties, which works here because only TextBox
                        ' instances reach this test.
                        If ct2.Visible = True And ct2.ReadOnly = False Then
                            ct2.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If

    End Sub

#Region "★データ表示★(Data_Set)"
    ''' <summary>
    ''' Overload that owns its connection: it opens the connection, reads, and closes it. It returns
    ''' True when the query ran, whether or not a row was found; on any error it shows the message
    ''' and returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db0 As New OdbcDbIf
        ' Connect_Flg is set only after Connect succeeds, so the error path disconnects only a
        ' connection that was actually opened.
        Dim Connect_Flg As Boolean = False
        Dim result As Boolean = False

        ' The SQL is built before the Try, so an exception raised while building it is not handled
        ' by this method.
        sql = Sql_Select_Set()

        Try
            db0.Connect("kokuho", "kokuho", "DB_PASSWORD")
            Connect_Flg = True
            dr = db0.ExecuteSql2(sql)

            ' Only the first row is read. With no row the controls keep their initial values and
            ' the method still reports success.
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            Else
            End If

            ' The connection is closed before the reader is disposed.
            db0.Disconnect()
            dr.Dispose()

            result = True

        Catch ex As Exception
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
            If Connect_Flg = True Then
                db0.Disconnect()
            End If
            ' The error is shown to the user through JMsgBox and is not rethrown.
            JMsgBox("Data_Set", ex.Message)
        End Try

        Return result

    End Function
    ''' <summary>
    ''' Overload for a caller that already holds an open OdbcDbIf, for example inside a transaction;
    ''' it neither connects nor disconnects. It either returns True or throws, because every caught
    ''' exception is logged and rethrown.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim result As Boolean = False
        ' The method name is read at runtime for the error log entry.
        Dim methodNM As String = MethodBase.GetCurrentMethod().Name

        sql = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(sql)

            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If

            dr.Dispose()
            result = True

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The log entry holds the client address, browser name and version, user id, page
            ' name, method name, and the exception's source and message, filled into
            ' cm.ErrorLogMessageFormat.
            Dim userHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim userAgent As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHostAddress, userAgent, guserid, "J070221画", methodNM, ex.Source, ex.Message))
            ' Rethrowing passes the failure to the caller, which owns the connection and decides
            ' whether to roll back.
            Throw ex
        End Try

        Return result

    End Function
#End Region

#Region "★データ更新★(Data_Update)"
    ''' <summary>
    ''' Self-contained update: it opens a connection, runs one update statement inside its own
    ''' transaction, and commits. It returns True after the commit. Any failure, including the
    ''' zero-result case, is rolled back, shown in a message box and returned as False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim sql As String = ""
        Dim db1 As New OdbcDbIf
        Dim Transaction_Flg As Boolean = False
        Dim result As Boolean = False
        ' The new update token goes into gupdchk(0) before Sql_Update_Set_01 runs, so the
        ' statement builder can read the new value from the field.
        Dim dtNOW As DateTime = DateTime.Now
        ' The format gives 19 characters plus the millisecond count padded to 3 digits. Cutting to 20 keeps
        ' only its first digit, so 7 ms adds "0", 700 ms adds "7", and 345 ms adds "3".
        gupdchk(0) = dtNOW.ToString("yyyy/MM/dd HH:mm:ss") & dtNOW.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db1.Connect("kokuho", "kokuho", "DB_PASSWORD")
            ' Transaction_Flg is raised right after Connect, so the catch block rolls back and
            ' disconnects for failures that occur once the connection is open.
            Transaction_Flg = True

            'トランザクション開始
            db1.BeginTransaction()
            sql = Sql_Update_Set_01()
            Dim ret = db1.ExecuteSql5(sql)
            ' A result of zero from ExecuteSql5 is treated as a lost update, and the message tells
            ' the user that another user has already processed the data and to return to the menu.
            ' Throwing sends this case through the same rollback path as a database error.
            If ret = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            'コミットする
            db1.CommitTransaction()
            db1.Disconnect()

            ' Both token slots are made equal, and the array is stored in the session, only after
            ' the commit. A failed update therefore leaves Session("UpdChk") untouched, although
            ' gupdchk(0) has already changed.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            result = True

        Catch ex As Exception
            If Transaction_Flg = True Then
                'ロールバック
                db1.RollbackTransaction()
                db1.Disconnect()
            End If
            ' As in Data_Set, the error is reported to the user and False is returned instead of
            ' throwing.
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return result

    End Function
    ''' <summary>
    ''' Counterpart for a caller's connection. It does not begin, commit or roll back, so the caller
    ''' controls the transaction. The token is built the same way and cut to 20 characters.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim sql As String = ""
        Dim result As Boolean = False
        Dim methodNM As String = MethodBase.GetCurrentMethod().Name
        Dim dtNOW As DateTime = DateTime.Now
        gupdchk(0) = dtNOW.ToString("yyyy/MM/dd HH:mm:ss") & dtNOW.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            sql = Sql_Update_Set_01()
            ' Same zero-result check as the self-contained overload, but here the exception goes
            ' to the logging catch and then on to the caller.
            Dim ret = db.ExecuteSql5(sql)
            If ret = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The session token is updated as soon as the statement succeeds, before the caller
            ' commits.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            result = True

        Catch ex As Exception
            Dim userHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim userAgent As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userHostAddress, userAgent, guserid, "J070221画", methodNM, ex.Source, ex.Message))
            ' Rethrown after logging, so the initial False value of result is never returned.
            Throw ex
        End Try

        Return result

    End Function
#End Region

End Class
