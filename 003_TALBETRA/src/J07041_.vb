' A page that loads a single record into a grid of numbered text boxes and writes it back with a
' check that no other user changed it in between. On the first request Page_Load copies the shared
' parameters from the session, locks the unused boxes, fills the prefecture and insurer header
' fields, then calls Data_Set, which runs Sql_Select_Set and passes the first row to Gamen_Set.
' Data_Set and Data_Update each have two overloads: one opens and closes its own ODBC connection
' and reports errors with JMsgBox, and the other works on a connection supplied by the caller,
' logs the error and rethrows it. An update stamps gupdchk(0) with the current time before
' Sql_Update_Set_01 builds the SQL. Only when the update succeeds is that stamp copied into
' gupdchk(1) and stored in session "UpdChk".
Partial Public Class J07041画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are copied from the session parameter block on every request, because ASP.NET
    ''' builds a new page instance for each request and they do not survive a postback by
    ''' themselves.
    ''' </summary>
    Private guserid As String                       'ﾕｰｻﾞID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As DateTime
    Private gﾈﾝﾄﾞ As DateTime
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String

    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' With no parameter block in the session, the user is sent to the login page in timeout
        ' mode. Response.Redirect(url) ends the response by default, so the field copies below do
        ' not run on a null block.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ''---共有引数チェック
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

        ' Five parts are concatenated: the fiscal-year year, then the year and month, then the two
        ' codes and the division zero-padded. For example, fiscal year 2023, month 2023-05,
        ' prefecture 1, insurer 7 and division 3 give "2023"+"202305"+"01"+"007"+"03" =
        ' "20232023050100703". "d2" and "d3" only set a minimum width, so a value of 100 or more
        ' would lengthen its part and shift every later part.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' The stored stamp pair is reloaded on every request so that the Data_Update overloads
        ' work from the last committed value. Without a session entry, gupdchk keeps whatever it
        ' already holds.
        If Session("UpdChk") Is Nothing = False Then
            gupdchk = Session("UpdChk")
        End If

        ' All of this setup runs only on the first request. Postbacks skip it and depend on the
        ' controls' state being kept between requests.
        If IsPostBack = False Then
            ''初期表示
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A gLock value of 1 opens the page for viewing only: the register and check buttons
            ' are hidden and leaving needs no confirmation.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '使用しない項目を入力不可とする
            J0001.ReadOnly = True
            ' These boxes stay visible but cannot be edited. Their values are still set by
            ' Gamen_Set, and the loop below skips them when it chooses the first box to focus.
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

            ' Select-on-focus is added to every numbered box, read-only ones included, and to the
            ' four header boxes. Tabbing into a field therefore highlights its whole content, so
            ' typing replaces it.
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

            ' Codes are zero-padded to the same widths as in the check key, so 7 becomes "07" for
            ' the prefecture and "007" for the insurer.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The lookup condition is built by plain concatenation with the padded code unquoted,
            ' so the insurer lookup for prefecture 7 and insurer 7 reads "HCD = 007 and TCD = 07".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            '年度
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' The fiscal-year label is filled in but hidden. The visible heading gets the year
            ' from GetWarekiR instead.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担（補助）金対象給付費算出表"

            ' The record is loaded only after the header fields are set. Any failure is shown
            ' inside Data_Set through JMsgBox, and the page still renders.
            Data_Set()

            ''TABキー移動初期設定
            For Each ctl As Object In Page.Controls
                For Each ctlChild As Object In ctl.Controls
                    ' The type is matched by its exact full name, so a class derived from TextBox
                    ' is not chosen. The late-bound ReadOnly read below is only reached for real
                    ' TextBox objects.
                    If ctlChild.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctlChild.Visible = True And ctlChild.ReadOnly = False Then
                            ctlChild.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If


    End Sub


    ''' <summary>
    ''' Opens its own connection and reads at most the first row. When the query returns no rows,
    ''' the form is left as it is and True is still returned. Any exception is shown with JMsgBox
    ''' and gives False, and the reader and connection are always released in Finally.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim rd As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim cn As OdbcDbIf = New OdbcDbIf
        Dim strRet As Boolean = False

        strSQL = Sql_Select_Set()

        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            rd = cn.ExecuteSql2(strSQL, -1)

            If rd.HasRows Then
                rd.Read()
                Gamen_Set(rd)
            End If

            strRet = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' rd is still Nothing when Connect or ExecuteSql2 threw, so it is only disposed when
            ' it was assigned.
            If Not rd Is Nothing Then rd.Dispose()
            cn.Disconnect()
        End Try

        Return strRet

    End Function
    ''' <summary>
    ''' Runs on a connection owned by the caller and never connects or disconnects it. On failure
    ''' the reader is disposed, a log line with the client address, browser, user id, page name and
    ''' method name is written, and the exception goes back to the caller instead of a message box.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim rd As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strRet As Boolean = False
        ' The method name is taken by reflection so that the log line names the running method,
        ' here "Data_Set".
        Dim b As System.Reflection.MethodBase = System.Reflection.MethodBase.GetCurrentMethod()
        Dim methodName As String = b.Name

        strSQL = Sql_Select_Set()

        Try
            rd = db.ExecuteSql2(strSQL, -1)

            If rd.HasRows Then
                rd.Read()
                Gamen_Set(rd)
            End If

            rd.Dispose()
            strRet = True

        Catch ex As Exception
            If rd IsNot Nothing Then rd.Dispose()
            Dim ipaddes As String = System.Web.HttpContext.Current.Request.UserHostAddress   'ユーザーのIPアドレス（できるなら）
            Dim brows As String = Request.Browser.Browser + Request.Browser.Version         'ユーザーのブラウザとバージョン（できるなら）
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipaddes, brows, guserid, "J07041画", methodName, ex.Source, ex.Message))
            Throw ex
        End Try

        Return strRet

    End Function

    ''' <summary>
    ''' Runs the update in its own transaction on a fresh connection. A zero result from ExecuteSql5
    ''' is turned into an exception whose message says another user has already processed the data,
    ''' so that case is rolled back like any other error. It returns True only after a commit.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim strSQL As String = ""
        Dim cn As OdbcDbIf = New OdbcDbIf
        Dim TransFlg As Boolean = False
        Dim strRet As Boolean = False

        Dim systime As DateTime

        systime = System.DateTime.Now
        ' The date and time part is 19 characters when the current culture's separators are single
        ' characters. The milliseconds are padded to 3 digits, and cutting to 20 keeps only
        ' their first digit, so 734 ms ends in "7" and 7 ms in "0". At least one digit is always
        ' appended, so Substring never runs short.
        gupdchk(0) = systime.ToString("yyyy/MM/dd HH:mm:ss") & systime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The flag is set before BeginTransaction. If Connect fails, the flag stays False and
            ' no rollback or disconnect is attempted. If BeginTransaction itself fails, a rollback
            ' is still attempted.
            TransFlg = True
            cn.BeginTransaction()

            strSQL = Sql_Update_Set_01()
            If cn.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            cn.CommitTransaction()
            cn.Disconnect()
            ' The new stamp becomes the stored value only after the commit. A failed update leaves
            ' gupdchk(1) and the session entry as they were, although gupdchk(0) has already been
            ' overwritten.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            strRet = True

        Catch ex As Exception
            If TransFlg = True Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If
            ' "Data_Updatet" is passed as the title exactly as written.
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return strRet

    End Function
    ''' <summary>
    ''' Leaves connection and transaction control to the caller. A zero result is treated as a
    ''' change by another user, in the same way as in the self-connecting overload, but the error is
    ''' logged and rethrown. The session stamp is updated as soon as the statement succeeds, before
    ''' the caller commits, so a later rollback by the caller leaves the session ahead of the
    ''' database.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim strSQL As String = ""
        Dim strRet As Boolean = False
        Dim b As System.Reflection.MethodBase = System.Reflection.MethodBase.GetCurrentMethod()
        Dim methodName As String = b.Name

        Dim systime As DateTime

        systime = System.DateTime.Now
        ' The stamp is built and cut to 20 characters in the same way as in the self-connecting
        ' overload, and it must be set before Sql_Update_Set_01 is called.
        gupdchk(0) = systime.ToString("yyyy/MM/dd HH:mm:ss") & systime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            strSQL = Sql_Update_Set_01()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' Stamp and session are only updated on the success path. Every failure goes through
            ' the Catch, which logs and rethrows without touching them.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            strRet = True
        Catch ex As Exception
            Dim ipaddes As String = System.Web.HttpContext.Current.Request.UserHostAddress   'ユーザーのIPアドレス（できるなら）
            Dim brows As String = Request.Browser.Browser + Request.Browser.Version         'ユーザーのブラウザとバージョン（できるなら）
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipaddes, brows, guserid, "J07041画", methodName, ex.Source, ex.Message))
            Throw ex
        End Try

        Return strRet

    End Function

End Class
