' An ASP.NET page that loads one record for the selection held in Session("Param"), shows it in
' J-numbered text boxes and writes it back with a change stamp. Page_Load requires that session
' object, copies its fields into page fields, builds gchkkey and restores gupdchk from
' Session("UpdChk"). On the first request it also sets up the controls, fills the header, and
' calls Data_Set, which runs Sql_Select_Set and passes the first row to Gamen_Set. Data_Update
' stamps gupdchk(0), runs Sql_Update_Set_01, and only on success copies the stamp into gupdchk(1)
' and back into the session. Each method has two overloads: the parameterless one opens its own
' connection and reports errors with JMsgBox, and the one taking db uses the caller's connection,
' logs the error and rethrows it.
Partial Public Class J07022画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The session check and field copies run on every request, postbacks included, so members used
    ''' after load find the fields set each time. The control setup further down runs only on the
    ''' first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' Response.Redirect ends the response by default, so the copies below are not reached
            ' when the session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The session value is cast to ClsCommon.Param_Struct, so any other object stored
            ' under "Param" makes this line throw.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' Each selection value is copied into a page field, so the rest of the page reads these
        ' fields instead of going back to the session.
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
        ' The key joins fixed-width parts. For example, fiscal year 2020, month 2020/04, codes 5
        ' and 12, and gdiv 3 give "2020" & "202004" & "05" & "012" & "03". The padding only sets a
        ' minimum width, so a wider number keeps all of its digits and the key gets longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & _
                  gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & _
                  gdiv.ToString("d2")
        ' gupdchk is replaced only when the session holds a value. That way a stamp saved by an
        ' earlier Data_Update in this session carries into this request.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Until the user registers, leaving with the back button first asks for confirmation in
        ' the browser.
        If IsPostBack = False Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A gLock of 1 hides the register and check buttons and clears the prompt, so a locked
            ' record opens for viewing only and can be left without a warning.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            '金額項目
            J0001.ReadOnly = True
            ' These amount boxes, together with J0001, are locked. In ASP.NET a read-only TextBox
            ' does not take its posted value back on postback, so client-side edits to these boxes
            ' are not read by the server.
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

            ' Focusing a box selects its whole text, so typing replaces the value. This applies to
            ' the locked amount boxes as well as to the editable ones.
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

            ' The codes are zero-padded for display and for the lookups below. For example, 5
            ' becomes "05" and 12 becomes "012".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The filter is built from TCD.Text, which was just formatted from a number and so
            ' holds only digits. The name text returned is shown as it is.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' The insurer name lookup filters on both codes, the insurer code and the prefecture
            ' code.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' NENDO receives the year text but stays hidden. Only the heading below, built from
            ' the GetWarekiR form of the same date, is shown.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担（補助）金対象給付費算出表"

            ' The return value is ignored. If loading fails, JMsgBox has already reported it and
            ' the page still renders with the header values set above.
            Call Data_Set()

            ' The scan covers only two levels of the control tree. The late-bound checks need the
            ' control to be a TextBox before ReadOnly is read.
            For Each ctlPage As Object In Page.Controls
                For Each ctl As Object In ctlPage.Controls
                    If ctl.GetType.ToString = "System.Web.UI.WebControls.TextBox" AndAlso _
                        (ctl.Visible = True And ctl.ReadOnly = False) Then
                        ctl.Focus()
                        ' Exit For leaves only the inner loop, so each top-level container can
                        ' make one Focus call, and the page keeps the last call made.
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Opens its own connection, reads the record and shows it. It returns False after reporting an
    ''' error, and True otherwise, including when no row matches.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim con As Boolean = False
        Data_Set = False

        sql = Sql_Select_Set()
#If debug = 0 Then
        Try
#End If

        ' con turns True only after Connect returns, so the catch disconnects only a connection
        ' that was actually opened.
        db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
        con = True
        dr = db.ExecuteSql2(sql, -1)
        If dr.HasRows Then
            ' Only the first row is read; any further rows are ignored. With no rows, Gamen_Set is
            ' not called and the controls keep their current values.
            dr.Read()
            Call Gamen_Set(dr)
        End If
        db.Disconnect()
        dr.Dispose()
        Data_Set = True
#If debug = 0 Then
        Catch ex As Exception
            ' The reader is disposed only if ExecuteSql2 had already returned one.
            If Not dr Is Nothing Then dr.Dispose()
            If con Then db.Disconnect()
            ' The user sees the method name and the exception text, and the function returns
            ' False.
            Call JMsgBox("Data_Set", ex.Message)
            Exit Function
        End Try
#End If
        Exit Function
    End Function
    ''' <summary>
    ''' Uses a connection the caller already opened, so it neither connects nor disconnects. Errors
    ''' are logged and passed back to the caller.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Data_Set = False

        Dim procName As String
        ' The name comes from reflection, so the log entry names this method, "Data_Set".
        procName = System.Reflection.MethodBase.GetCurrentMethod.Name

        sql = Sql_Select_Set()
        Try
            dr = db.ExecuteSql2(sql, -1)
            If dr.HasRows Then
                dr.Read()
                Call Gamen_Set(dr)
            End If
            dr.Dispose()
            Data_Set = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The client address and browser name and version are gathered only for the log entry.
            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserName As String = Request.Browser.Browser + Request.Browser.Version
            ' The entry records address, browser, user, page name, method, exception source and
            ' message, in that order, as cm.ErrorLogMessageFormat arranges them.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, browserName, _
                guserid, "J07022画", procName, ex.Source, ex.Message))
            ' Rethrowing leaves it to the caller to decide what happens to its connection after
            ' the failure.
            Throw ex
        End Try
        Exit Function
    End Function
    ''' <summary>
    ''' Writes the record inside its own transaction, using a new stamp held in gupdchk(0). It
    ''' returns False after a rollback and a message, and True once the update is committed.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim sql As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim tran As Boolean = False
        Data_Update = False

        Dim dt As DateTime = DateTime.Now
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters, and the millisecond is padded to 3 digits.
        ' The text is therefore always at least 20 long, so this cut cannot throw. Only the
        ' leading millisecond digit survives: 345 ms gives "...:ss3", and 7 ms gives "...:ss0".
        gupdchk(0) = gupdchk(0).Substring(0, 20)
#If debug = 0 Then
        Try
#End If
        db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
        ' tran is set before BeginTransaction, so once Connect has succeeded, any later failure
        ' leads to a rollback and disconnect in the catch.
        tran = True
        db.BeginTransaction()
        sql = Sql_Update_Set_01()
        ' A result of 0 from ExecuteSql5 is treated as a conflict. The thrown message tells the
        ' user that another user has already processed the data and asks them to return to the
        ' menu, and the catch rolls back.
        If db.ExecuteSql5(sql, -1) = 0 Then
            Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
        End If
        db.CommitTransaction()
        db.Disconnect()
        ' gupdchk(1) takes the new stamp only after the commit. On failure, gupdchk(0) holds the
        ' unused stamp while gupdchk(1) and the session keep the previous one.
        gupdchk(1) = gupdchk(0)
        ' The stored array is what Page_Load restores into gupdchk on the next request.
        Session("UpdChk") = gupdchk
        Data_Update = True
#If debug = 0 Then
        Catch ex As Exception
            If tran Then
                ' The rollback and disconnect depend only on tran, so they also run when the
                ' failure came from ExecuteSql5 or CommitTransaction.
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' After the message the function returns False, and gupdchk(1) and the session are
            ' left unchanged.
            Call JMsgBox("Data_Updatet", ex.Message)
            Exit Function
        End Try
#End If
        Exit Function
    End Function
    ''' <summary>
    ''' Runs the update on the caller's connection without starting, committing or rolling back a
    ''' transaction, so the caller decides whether the change is kept.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim sql As String = ""
        Data_Update = False

        Dim procName As String
        procName = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim dt As DateTime = DateTime.Now
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' Same 20-character stamp as in the overload that opens its own connection.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            sql = Sql_Update_Set_01()
            ' A result of 0 throws the same conflict message. The caller then receives the
            ' exception after it has been logged.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            gupdchk(1) = gupdchk(0)
            ' The session gets the new stamp as soon as the statement succeeds, inside the
            ' caller's unit of work, not after any commit the caller makes.
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            Dim ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim browserName As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ip, browserName, _
                guserid, "J07022画", procName, ex.Source, ex.Message))
            ' Rethrowing hands the failure to the caller, which owns any rollback on the shared
            ' connection.
            Throw ex
        End Try
        Exit Function
    End Function

End Class
