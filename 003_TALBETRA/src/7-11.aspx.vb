' Code-behind for a data-entry page that loads one row of figures into its text boxes and writes
' it back with a time stamp. Page_Load takes the parameter block from the session, or sends the
' user to the login page if it is missing. It copies the block's values into page fields. On the
' first request only, it sets up the boxes, labels and heading, then calls Data_Set. Data_Set and
' Data_Update each have two forms: one opens and closes its own "kokuho" ODBC connection and shows
' errors in a message box, and the other works on a connection the caller passes in, logs the
' error and rethrows it. The update stamps gupdchk with the current time, runs the update SQL,
' treats a zero result as a change made by another user, and puts the array back into
' Session("UpdChk").
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Public Class J07011画
    Inherits System.Web.UI.Page

    Protected WithEvents Label541 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label542 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label543 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label544 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0191MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0192MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label547 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label548 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label549 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' J0191 to J0193 are made read-only on the first load, so on this page they only display
    ''' values.
    ''' </summary>
    Protected WithEvents J0191 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0192 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0193 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label553 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label554 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label555 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' On the first load, the register and check buttons are hidden when the parameter block's
    ''' gLock is 1.
    ''' </summary>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label374 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label375 As Global.System.Web.UI.WebControls.Label

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'ｾｯｼｮﾝ情報の格納
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response, so when the session has expired
            ' none of the code below runs.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            ' The session value is cast straight to Param_Struct; an object of any other type in
            ' "Param" makes this line throw.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These page fields are what the other methods read; for example, guserid goes into every
        ' error log line.
        guserid = pm.guserid                     'USERID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ   '都道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ         '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                       '利用年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                           '利用年度 
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1                            '一覧区分1
        gikbn2 = pm.gikbn2                            '一覧区分2
        gikbn3 = pm.gikbn3                            '一覧区分3
        gskbn1 = pm.gskbn1                            '集計区分1
        gskbn2 = pm.gskbn2                            '集計区分2
        gskbn3 = pm.gskbn3                            '集計区分3
        ' Builds a fixed-width key from the year (yyyy), year-month (yyyyMM), prefecture (2
        ' digits), insurer (3 digits) and gdiv (2 digits). For example, year 2020, month May 2020,
        ' prefecture 1, insurer 23 and gdiv 4 give "2020" & "202005" & "01" & "023" & "04" =
        ' "20202020050102304", which is 17 characters. The "d" formats pad numbers but never
        ' shorten them, so a value wider than its field makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' gupdchk is replaced only when the session holds an array; otherwise it keeps whatever
        ' value it already had.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If
        'ボタンのアクションを設定
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When the data is locked, nothing can be saved, so the save buttons are hidden and
            ' the back button's unsaved-data prompt is cleared.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' Everything in this block runs only on the first request, not on postbacks.
            J0001.ReadOnly = True
            J0013.ReadOnly = True
            J0018.ReadOnly = True
            J0019.ReadOnly = True
            J0021.ReadOnly = True
            J0022.ReadOnly = True
            J0023.ReadOnly = True
            J0024.ReadOnly = True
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
            J0044.ReadOnly = True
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

            ' Every box, including the read-only ones, selects its whole content when it gets
            ' focus.
            J0001.Attributes.Add("onfocus", "this.select();")
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0014.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0016.Attributes.Add("onfocus", "this.select();")
            J0017.Attributes.Add("onfocus", "this.select();")
            J0018.Attributes.Add("onfocus", "this.select();")
            J0019.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0024.Attributes.Add("onfocus", "this.select();")
            J0025.Attributes.Add("onfocus", "this.select();")
            J0026.Attributes.Add("onfocus", "this.select();")
            J0027.Attributes.Add("onfocus", "this.select();")
            J0028.Attributes.Add("onfocus", "this.select();")
            J0029.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0033.Attributes.Add("onfocus", "this.select();")
            J0034.Attributes.Add("onfocus", "this.select();")
            J0035.Attributes.Add("onfocus", "this.select();")
            J0036.Attributes.Add("onfocus", "this.select();")
            J0037.Attributes.Add("onfocus", "this.select();")
            J0038.Attributes.Add("onfocus", "this.select();")
            J0039.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0043.Attributes.Add("onfocus", "this.select();")
            J0044.Attributes.Add("onfocus", "this.select();")
            J0045.Attributes.Add("onfocus", "this.select();")
            J0046.Attributes.Add("onfocus", "this.select();")
            J0047.Attributes.Add("onfocus", "this.select();")
            J0048.Attributes.Add("onfocus", "this.select();")
            J0049.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0054.Attributes.Add("onfocus", "this.select();")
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
            J0134.Attributes.Add("onfocus", "this.select();")
            J0135.Attributes.Add("onfocus", "this.select();")
            J0136.Attributes.Add("onfocus", "this.select();")
            J0137.Attributes.Add("onfocus", "this.select();")
            J0138.Attributes.Add("onfocus", "this.select();")
            J0139.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0143.Attributes.Add("onfocus", "this.select();")
            J0144.Attributes.Add("onfocus", "this.select();")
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

            ' Codes are padded to 2 and 3 digits. They are written to the labels first because the
            ' two lookups below build their conditions from TCD.Text and HCD.Text.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' Each name lookup filters by the numeric code text, and the insurer lookup also
            ' filters by prefecture, since an insurer code alone is matched together with TCD.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' The era-year label is built but then hidden; only the heading below shows the year
            ' to the user.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担（補助）金対象給付費算出表"

            ' Runs only after the labels are set. Its Boolean result is ignored here, because
            ' failures are already shown to the user inside Data_Set.
            Call Data_Set()
            '入力可能な最初のテキストボックスにフォーカスを設定
            For Each ctl As Object In Me.Page.Controls
                ' Only direct children of each top-level page control are searched. Exit For
                ' leaves just this inner loop, so Focus is called on the first editable visible
                ' TextBox inside each top-level control that has one.
                For Each x As Object In ctl.Controls
                    ' The exact type-name match skips classes derived from TextBox. Because the
                    ' test uses And, both Visible and ReadOnly are read, but only after the type
                    ' check has passed.
                    If x.GetType.ToString = "System.Web.UI.WebControls.TextBox" AndAlso (x.Visible = True And x.ReadOnly = False) Then
                        x.Focus()
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Self-contained load that opens its own connection and always disconnects in Finally. Only
    ''' the first row of the select result is read, and Gamen_Set copies it onto the page.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim db As New OdbcDbIf
        Dim blnResult As Boolean = False

        sSql = Sql_Select_Set()

        Try
            ' The same fixed connection arguments are used by the self-contained Data_Update.
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            dr = db.ExecuteSql2(sSql, -1)
            ' When there are no rows, the controls keep their current values and the method still
            ' returns True.
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If

            blnResult = True

        Catch ex As Exception
            ' Errors end here and are shown to the user, not rethrown, and the method returns
            ' False.
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Form for callers that already hold a connection. It never disconnects, so the caller keeps
    ''' ownership of db and of any transaction on it.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim sSql As String = ""
        Dim blnResult As Boolean = False
        ' Gives "Data_Set" through reflection; this is used as the method name in the log line.
        Dim msgHd As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        sSql = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(sSql, -1)
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If

            ' The reader is closed on the success path here. The catch closes it on failure, so
            ' the caller's connection is never left with an open reader.
            dr.Dispose()

            blnResult = True

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            Dim IPaddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim BW As String = Request.Browser.Browser & Request.Browser.Version
            ' The log line holds the client IP, browser name and version, user id, page name,
            ' method name, and the exception source and message, in that order of arguments.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                                      {IPaddress, BW, guserid, "J07011画", msgHd, ex.Source, ex.Message}))
            ' After logging, the error is rethrown so the caller can roll back its own work.
            Throw ex
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Self-contained save. It opens its own connection, runs the update in a transaction and
    ''' reports errors in a message box.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim sSql As String = ""
        Dim ODBC As New OdbcDbIf
        Dim blnTran As Boolean = False
        Dim blnResult As Boolean = False
        Dim NOW As DateTime = DateTime.Now

        gupdchk(0) = NOW.ToString("yyyy/MM/dd HH:mm:ss") & NOW.Millisecond.ToString("000")
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters and the millisecond count is padded to three
        ' digits, so cutting to 20 keeps only the leading digit of that count, the tenths: 7 ms gives
        ' "...:ss0" and 123 ms gives "...:ss1". The string is never shorter than 20, so Substring
        ' cannot throw.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            '更新系処理の場合
            ODBC.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The flag is set before BeginTransaction; the catch uses it to decide whether to roll
            ' back and disconnect.
            blnTran = True
            ODBC.BeginTransaction()

            sSql = Sql_Update_Set_01()
            ' A zero result from ExecuteSql5 is taken to mean another user changed the row. The
            ' thrown message goes to the catch, which rolls back and shows that message.
            If ODBC.ExecuteSql5(sSql, -1) = 0 Then Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")


            ODBC.CommitTransaction()
            ODBC.Disconnect()

            ' Slot 1 takes the new stamp only after the commit has succeeded; when the update
            ' fails, slot 1 keeps its earlier value.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            blnResult = True

        Catch ex As Exception
            If blnTran = True Then
                ODBC.RollbackTransaction()
                ODBC.Disconnect()
            End If
            ' Rollback and disconnect run only when the transaction flag was set, and after that
            ' the message is shown with the header "Data_Updatet".
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Form for callers that manage their own connection and transaction. It neither commits nor
    ''' rolls back; it only updates the row, logs on failure and rethrows.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim sSql As String = ""
        Dim blnResult As Boolean = False
        Dim msgHd As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim NOW As DateTime = DateTime.Now

        gupdchk(0) = NOW.ToString("yyyy/MM/dd HH:mm:ss") & NOW.Millisecond.ToString("000")
        ' The stamp is cut to 20 characters in the same way as in the self-contained Data_Update.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            sSql = Sql_Update_Set_01()
            ' A zero result is turned into the same "another user" exception, which the catch logs
            ' and rethrows to the caller.
            If db.ExecuteSql5(sSql, -1) = 0 Then Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            ' On success, both slots hold the new stamp and the array is stored back under
            ' "UpdChk".
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            blnResult = True

        Catch ex As Exception
            Dim IPaddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim BW As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                                      {IPaddress, BW, guserid, "J07011画", msgHd, ex.Source, ex.Message}))
            ' Rethrowing lets the caller that owns db undo its transaction.
            Throw ex
        End Try

        Return blnResult

    End Function


End Class
