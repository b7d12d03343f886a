' Shows and saves one row of table JISY061, picked by NENDO, TCD and HCD values that come from the
' session's Param structure. Page_Load copies those keys into page fields, builds gchkkey and
' restores the update-check stamps from Session("UpdChk"). On the first request only, it sets up
' the text boxes, heading and names, then calls Data_Set, which reads the row through
' Sql_Select_Set and hands it to Gamen_Set. Data_Update runs Sql_Update_Set_01 as an
' exclusive-lock check and refreshes the session stamps on success. Data_Check runs the ClsCheck
' routines, marks failing field groups with "ERR" and opens the error print page. The overloads
' taking an OdbcDbIf reuse the caller's connection, log errors and rethrow them, while the
' parameterless ones open their own connection and report errors through JMsgBox.
Imports System.Data.Odbc

Partial Public Class J0501H画
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' If the session has lost its Param structure, the user is sent to the login page in
        ' timeout mode; every field copied below comes from pm, so the page cannot work without
        ' it.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            Me.pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' The keys are copied into page fields so the SQL builders, the check routine and the
        ' error logging can use them without reading the session again.
        Me.guserid = pm.guserid
        Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Me.gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        Me.gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        Me.gdiv = pm.gdiv
        Me.gmenu = pm.gmenu
        Me.gikbn1 = pm.gikbn1
        Me.gikbn2 = pm.gikbn2
        Me.gikbn3 = pm.gikbn3
        Me.gskbn1 = pm.gskbn1
        Me.gskbn2 = pm.gskbn2
        Me.gskbn3 = pm.gskbn3

        ' Joins the keys into one string: four year digits from gﾈﾝﾄﾞ and six year-and-month
        ' digits from gﾈﾝｹﾞﾂ, then TCD padded to 2, HCD to 3 and gdiv to 2 digits. For TCD 5, HCD
        ' 12 and gdiv 1 the tail is "05" + "012" + "01", which gives 17 characters in all. A
        ' number wider than its pad width makes the key longer; it is not cut.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' gupdchk carries the update-check stamps between requests; when the session has no entry,
        ' the field keeps its declared value.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' The screen is filled from the database only on the first request, so values the user
        ' typed are not overwritten by Data_Set on postbacks.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When pm.gLock is 1 the form is view-only. The save and check buttons are hidden, and
            ' because nothing can be saved, the back button no longer asks for confirmation.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' NENDO is hidden here and again after its text is filled below, so it stays hidden on
            ' the first request.
            NENDO.Visible = False
            ' These boxes are read-only, so the user cannot type into them; Sql_Select_Set still
            ' selects their columns.
            J0011.ReadOnly = True
            J0013.ReadOnly = True
            J0016.ReadOnly = True
            J0021.ReadOnly = True
            J0023.ReadOnly = True
            J0026.ReadOnly = True
            J0051.ReadOnly = True
            J0052.ReadOnly = True
            J0053.ReadOnly = True
            J0056.ReadOnly = True
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0063.ReadOnly = True
            J0066.ReadOnly = True
            J0073.ReadOnly = True
            J0083.ReadOnly = True
            J0093.ReadOnly = True
            J0103.ReadOnly = True
            J0151.ReadOnly = True
            J0152.ReadOnly = True
            J0153.ReadOnly = True
            J0154.ReadOnly = True
            J0155.ReadOnly = True
            J0161.ReadOnly = True
            J0162.ReadOnly = True
            J0163.ReadOnly = True
            J0164.ReadOnly = True
            J0165.ReadOnly = True
            J0173.ReadOnly = True
            J0183.ReadOnly = True
            J0193.ReadOnly = True
            J0203.ReadOnly = True
            ' Every box, read-only ones included, selects its whole text on focus, so typing
            ' replaces the value instead of inserting into it.
            Text001.Attributes.Add("onfocus", "this.select();")
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0016.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0026.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0056.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0063.Attributes.Add("onfocus", "this.select();")
            J0066.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0076.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0086.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0096.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0103.Attributes.Add("onfocus", "this.select();")
            J0106.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0113.Attributes.Add("onfocus", "this.select();")
            J0114.Attributes.Add("onfocus", "this.select();")
            J0115.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0123.Attributes.Add("onfocus", "this.select();")
            J0124.Attributes.Add("onfocus", "this.select();")
            J0125.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")
            J0153.Attributes.Add("onfocus", "this.select();")
            J0154.Attributes.Add("onfocus", "this.select();")
            J0155.Attributes.Add("onfocus", "this.select();")
            J0161.Attributes.Add("onfocus", "this.select();")
            J0162.Attributes.Add("onfocus", "this.select();")
            J0163.Attributes.Add("onfocus", "this.select();")
            J0164.Attributes.Add("onfocus", "this.select();")
            J0165.Attributes.Add("onfocus", "this.select();")
            J0171.Attributes.Add("onfocus", "this.select();")
            J0172.Attributes.Add("onfocus", "this.select();")
            J0173.Attributes.Add("onfocus", "this.select();")
            J0174.Attributes.Add("onfocus", "this.select();")
            J0175.Attributes.Add("onfocus", "this.select();")
            J0181.Attributes.Add("onfocus", "this.select();")
            J0182.Attributes.Add("onfocus", "this.select();")
            J0183.Attributes.Add("onfocus", "this.select();")
            J0184.Attributes.Add("onfocus", "this.select();")
            J0185.Attributes.Add("onfocus", "this.select();")
            J0191.Attributes.Add("onfocus", "this.select();")
            J0192.Attributes.Add("onfocus", "this.select();")
            J0193.Attributes.Add("onfocus", "this.select();")
            J0194.Attributes.Add("onfocus", "this.select();")
            J0195.Attributes.Add("onfocus", "this.select();")
            J0201.Attributes.Add("onfocus", "this.select();")
            J0202.Attributes.Add("onfocus", "this.select();")
            J0203.Attributes.Add("onfocus", "this.select();")
            J0204.Attributes.Add("onfocus", "this.select();")
            J0205.Attributes.Add("onfocus", "this.select();")
            Text002.Attributes.Add("onfocus", "this.select();")

            ' The fiscal-year date is passed as an eight-digit yyyyMMdd string, and "年度" is
            ' appended to the returned text.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額算出表（補助表）"

            ' TCD and HCD are zero-padded for display, e.g. 5 becomes "05" and 12 becomes "012".
            ' The same text is then placed unquoted in the lookup conditions, e.g. "TCD = 05".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' HNM is looked up with HCD and TCD together, not with HCD alone.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' The Boolean result is ignored here; on a database error Data_Set has already shown
            ' the message itself.
            Call Data_Set()

            ' Sets the initial focus by walking page controls two levels deep and taking a
            ' visible, editable TextBox. The type is compared by its full name, so controls
            ' derived from TextBox are skipped. Exit For leaves only the inner loop, so the scan
            ' continues into the next top-level control.
            For Each ctl In Me.Page.Controls
                For Each ctl1 In ctl.Controls
                    If ctl1.GetType().ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctl1.Visible = True And ctl1.ReadOnly = False Then
                            ctl1.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    '************************************************************************************
    '*　機能：初期データ取得
    '*  引数：なし
    '*   戻値：True 正常終了
    '************************************************************************************
    Private Function Data_Set() As Boolean
        ' Opens its own connection, runs the select from Sql_Select_Set and passes the current row
        ' to Gamen_Set. It returns True even when no row matches, which leaves the controls as
        ' they were. On any error it shows the message through JMsgBox and returns False, because
        ' the result was set to False first.
        Dim dr As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim db_odbc As New OdbcDbIf

        '表示処理--------------------------------------------------------------
        strsql = Sql_Select_Set()
        Data_Set = False
        Try
            db_odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            dr = db_odbc.ExecuteSql2(strsql, -1)

            ' Only one row is read; any further rows matching the NENDO, TCD, HCD and DIV
            ' conditions are ignored.
            If dr.HasRows Then
                dr.Read()
                Call Gamen_Set(dr)
            End If
            Data_Set = True

        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' The Finally runs after both success and failure, so the reader is disposed and the
            ' connection is released either way.
            If Not dr Is Nothing Then dr.Dispose()
            db_odbc.Disconnect()
        End Try

    End Function

    '20170918 add start
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        ' Does the same read as the parameterless Data_Set, but on a connection the caller has
        ' opened; it neither connects nor disconnects. Errors are logged and rethrown instead of
        ' being shown to the user.
        Dim dr As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        '表示処理--------------------------------------------------------------
        strsql = Sql_Select_Set()
        Data_Set = False
        Try
            dr = db.ExecuteSql2(strsql, -1)

            If dr.HasRows Then
                dr.Read()
                Call Gamen_Set(dr)
            End If

            ' This method has no Finally, so the reader is disposed separately on the success path
            ' and in the Catch.
            dr.Dispose()
            Data_Set = True

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The log line records the client address, browser name and version, user id, page
            ' name, method name, and the exception's source and message.
            Dim sIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sIPAddress, sBrowser, guserid, "J0501H画", MethodName, ex.Source, ex.Message))
            ' The exception is rethrown after logging, so the caller decides what happens to its
            ' connection and transaction.
            Throw (ex)

        End Try

    End Function

    ''' <summary>
    ''' Runs Sql_Update_Set_01 inside a transaction on its own connection. The result becomes True
    ''' only after the commit; any failure is rolled back, shown through JMsgBox and returns False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strsql As String = ""
        Dim db_odbc As New OdbcDbIf
        Dim bolConnect As Boolean = False

        Data_Update = False

        ' A fresh stamp is made for every save attempt before the Try, so gupdchk(0) changes even
        ' when the update then fails.
        Dim DT As DateTime = Date.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the millisecond, which is
        ' zero-padded to 3 digits. The cut to 20 keeps only its first digit, so 5 ms ends in "0" and 523 ms
        ' in "5". The result is always at least 20 characters long, so Substring cannot throw.
        gupdchk(0) = DT.ToString("yyyy/MM/dd HH:mm:ss") & DT.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db_odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            ' bolConnect records that Connect succeeded, so the Catch rolls back and disconnects
            ' only a connection that was actually opened.
            bolConnect = True
            '排他ロックのため、ＤＢの最終更新時刻を確認
            db_odbc.BeginTransaction()
            strsql = Sql_Update_Set_01()
            '20171101 update start
            If db_odbc.ExecuteSql5(strsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '20171101 update end
            db_odbc.CommitTransaction()
            db_odbc.Disconnect()
            ' These two steps run only after a successful commit, so the session's gupdchk(1)
            ' takes the new stamp; a failed save skips them.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Return True
        Catch ex As Exception
            If bolConnect Then
                db_odbc.RollbackTransaction()
                db_odbc.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Does the same check-and-update as Data_Update, but on the caller's connection. It begins and
    ''' commits no transaction, so the caller's transaction decides whether the change stays. A 0
    ''' result or any error is logged and rethrown.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim strsql As String = ""
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Data_Update = False

        Dim DT As DateTime = Date.Now
        gupdchk(0) = DT.ToString("yyyy/MM/dd HH:mm:ss") & DT.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            '排他ロックのため、ＤＢの最終更新時刻を確認
            strsql = Sql_Update_Set_01()
            If db.ExecuteSql5(strsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The stamps in the session are updated within this call, before the caller's
            ' transaction is ended.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Return True
        Catch ex As Exception
            Dim sIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sIPAddress, sBrowser, guserid, "J0501H画", MethodName, ex.Source, ex.Message))
            Throw (ex)
        End Try

    End Function
    '20170918 add end

    Private Function Data_Check() As Boolean

        ' Returns True when the checks ran and the print page was requested, whether or not any
        ' error was found. It returns False only when an exception occurred.
        Data_Check = False

        ' ClsCheck gets the same keys as this page, so its routines work on the same record.
        Dim cl As New ClsCheck
        Call cl.Open()
        cl.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cl.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cl.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cl.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cl.gdiv = gdiv

        Try
            ' All markers are cleared first, so an "ERR" left from an earlier check disappears
            ' when its group now passes.
            J0011MK.Text = ""
            J0012MK.Text = ""
            J0013MK.Text = ""
            J0016MK.Text = ""
            J0021MK.Text = ""
            J0022MK.Text = ""
            J0023MK.Text = ""
            J0026MK.Text = ""
            J0032MK.Text = ""
            J0042MK.Text = ""
            J0051MK.Text = ""
            J0052MK.Text = ""
            J0053MK.Text = ""
            J0056MK.Text = ""
            J0061MK.Text = ""
            J0062MK.Text = ""
            J0063MK.Text = ""
            J0066MK.Text = ""
            J0072MK.Text = ""
            J0082MK.Text = ""
            J0092MK.Text = ""
            J0102MK.Text = ""
            J0111MK.Text = ""
            J0112MK.Text = ""
            J0113MK.Text = ""
            J0114MK.Text = ""
            J0115MK.Text = ""
            J0121MK.Text = ""
            J0122MK.Text = ""
            J0123MK.Text = ""
            J0124MK.Text = ""
            J0125MK.Text = ""
            J0151MK.Text = ""
            J0152MK.Text = ""
            J0153MK.Text = ""
            J0154MK.Text = ""
            J0155MK.Text = ""
            J0161MK.Text = ""
            J0162MK.Text = ""
            J0163MK.Text = ""
            J0164MK.Text = ""
            J0165MK.Text = ""

            ' The ClsCheck calls run in this order before any lookup: the two deletions, then
            ' J0501HCHK(0), then HJERR作(10). The Exist calls below read HJERR, so they depend on
            ' this sequence having finished.
            cl.HJERR削()
            cl.HJERRW削()
            cl.J0501HCHK(0)
            cl.HJERR作(10)

            'ロジック
            '1.　EJ51201 Exist() J0012,J0032，J0072，J0092
            '2.　EJ51202 Exist() J0022,J0042，J0082，J0102
            '3.　EJ51203 Exist() J0011,J0012，J0013，J0016
            '4.　EJ51212 Exist() J0021,J0022，J0023，J0026
            '5.　EJ51213 Exist() J0051,J0052，J0053，J0056
            '6.　EJ51214 Exist() J0061,J0062，J0063，J0066
            '7.　EJ51215 Exist() J0111,J0112，J0113，J0114,J0115
            '8.　EJ51216 Exist() J0121,J0122，J0123，J0124,J0125
            '9.　EJ51217 Exist() J0151,J0152，J0153，J0154,J0155
            '10.　EJ51218 Exist() J0161,J0162，J0163，J0164,J0165
            If cl.Exist(1, "EJ51201", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' Each error code found with 正誤 = '×' marks its whole field group. The groups
                ' overlap: J0012 is in both the EJ51201 and EJ51203 groups, and J0022 is in both
                ' EJ51202 and EJ51212, so these fields show "ERR" if either check fails.
                J0012MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0072MK.Text = "ERR"
                J0092MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ51202", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0102MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ51203", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0011MK.Text = "ERR"
                J0012MK.Text = "ERR"
                J0013MK.Text = "ERR"
                J0016MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ51212", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0023MK.Text = "ERR"
                J0026MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ51213", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0051MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0053MK.Text = "ERR"
                J0056MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ51214", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0061MK.Text = "ERR"
                J0062MK.Text = "ERR"
                J0063MK.Text = "ERR"
                J0066MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ51215", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0111MK.Text = "ERR"
                J0112MK.Text = "ERR"
                J0113MK.Text = "ERR"
                J0114MK.Text = "ERR"
                J0115MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ51216", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0121MK.Text = "ERR"
                J0122MK.Text = "ERR"
                J0123MK.Text = "ERR"
                J0124MK.Text = "ERR"
                J0125MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ51217", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0151MK.Text = "ERR"
                J0152MK.Text = "ERR"
                J0153MK.Text = "ERR"
                J0154MK.Text = "ERR"
                J0155MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ51218", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0161MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0163MK.Text = "ERR"
                J0164MK.Text = "ERR"
                J0165MK.Text = "ERR"
            End If

            ' Param is written back to the session with gikbn1 = 2 before JPRINT.aspx?P=ERR1 is
            ' opened.
            pm.gikbn1 = 2
            Session("Param") = pm
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True

        Catch ex As Exception
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            ' cl.Close is in the Finally, so it also runs after a failed check.
            cl.Close()
        End Try


    End Function

    '************************************************************************************
    '*　機能：選択処理
    '*  引数：なし
    '*   戻値：SQL文
    '************************************************************************************
    Private Function Sql_Select_Set() As String

        ' Builds a single select over JISY061; every column is aliased with a tb1_ prefix, and
        ' UPDCHK comes last.
        Dim strsql As String = ""

        strsql = "select "
        strsql = strsql & " tb1.NENDO as tb1_NENDO"
        strsql = strsql & ",tb1.TCD as tb1_TCD"
        strsql = strsql & ",tb1.HCD as tb1_HCD"
        strsql = strsql & ",tb1.J0012 as tb1_J0012"
        strsql = strsql & ",tb1.J0022 as tb1_J0022"
        strsql = strsql & ",tb1.J0032 as tb1_J0032"
        strsql = strsql & ",tb1.J0042 as tb1_J0042"
        strsql = strsql & ",tb1.J0071 as tb1_J0071"
        strsql = strsql & ",tb1.J0072 as tb1_J0072"
        strsql = strsql & ",tb1.J0081 as tb1_J0081"
        strsql = strsql & ",tb1.J0082 as tb1_J0082"
        strsql = strsql & ",tb1.J0091 as tb1_J0091"
        strsql = strsql & ",tb1.J0092 as tb1_J0092"
        strsql = strsql & ",tb1.J0101 as tb1_J0101"
        strsql = strsql & ",tb1.J0102 as tb1_J0102"
        strsql = strsql & ",tb1.J0076 as tb1_J0076"
        strsql = strsql & ",tb1.J0086 as tb1_J0086"
        strsql = strsql & ",tb1.J0096 as tb1_J0096"
        strsql = strsql & ",tb1.J0106 as tb1_J0106"
        strsql = strsql & ",tb1.J0111 as tb1_J0111"
        strsql = strsql & ",tb1.J0112 as tb1_J0112"
        strsql = strsql & ",tb1.J0113 as tb1_J0113"
        strsql = strsql & ",tb1.J0114 as tb1_J0114"
        strsql = strsql & ",tb1.J0115 as tb1_J0115"
        strsql = strsql & ",tb1.J0121 as tb1_J0121"
        strsql = strsql & ",tb1.J0122 as tb1_J0122"
        strsql = strsql & ",tb1.J0123 as tb1_J0123"
        strsql = strsql & ",tb1.J0124 as tb1_J0124"
        strsql = strsql & ",tb1.J0132 as tb1_J0132"
        strsql = strsql & ",tb1.J0142 as tb1_J0142"
        strsql = strsql & ",tb1.J0171 as tb1_J0171"
        strsql = strsql & ",tb1.J0172 as tb1_J0172"
        strsql = strsql & ",tb1.J0174 as tb1_J0174"
        strsql = strsql & ",tb1.J0181 as tb1_J0181"
        strsql = strsql & ",tb1.J0182 as tb1_J0182"
        strsql = strsql & ",tb1.J0184 as tb1_J0184"
        strsql = strsql & ",tb1.J0191 as tb1_J0191"
        strsql = strsql & ",tb1.J0192 as tb1_J0192"
        strsql = strsql & ",tb1.J0194 as tb1_J0194"
        strsql = strsql & ",tb1.J0201 as tb1_J0201"
        strsql = strsql & ",tb1.J0202 as tb1_J0202"
        strsql = strsql & ",tb1.J0204 as tb1_J0204"
        strsql = strsql & ",tb1.J0125 as tb1_J0125"
        strsql = strsql & ",tb1.J0175 as tb1_J0175"
        strsql = strsql & ",tb1.J0185 as tb1_J0185"
        strsql = strsql & ",tb1.J0195 as tb1_J0195"
        strsql = strsql & ",tb1.J0205 as tb1_J0205"
        strsql = strsql & ",tb1.J0011 as tb1_J0011"
        strsql = strsql & ",tb1.J0013 as tb1_J0013"
        strsql = strsql & ",tb1.J0016 as tb1_J0016"
        strsql = strsql & ",tb1.J0021 as tb1_J0021"
        strsql = strsql & ",tb1.J0023 as tb1_J0023"
        strsql = strsql & ",tb1.J0026 as tb1_J0026"
        strsql = strsql & ",tb1.J0051 as tb1_J0051"
        strsql = strsql & ",tb1.J0052 as tb1_J0052"
        strsql = strsql & ",tb1.J0053 as tb1_J0053"
        strsql = strsql & ",tb1.J0056 as tb1_J0056"
        strsql = strsql & ",tb1.J0061 as tb1_J0061"
        strsql = strsql & ",tb1.J0062 as tb1_J0062"
        strsql = strsql & ",tb1.J0063 as tb1_J0063"
        strsql = strsql & ",tb1.J0066 as tb1_J0066"
        strsql = strsql & ",tb1.J0073 as tb1_J0073"
        strsql = strsql & ",tb1.J0083 as tb1_J0083"
        strsql = strsql & ",tb1.J0093 as tb1_J0093"
        strsql = strsql & ",tb1.J0103 as tb1_J0103"
        strsql = strsql & ",tb1.J0151 as tb1_J0151"
        strsql = strsql & ",tb1.J0152 as tb1_J0152"
        strsql = strsql & ",tb1.J0153 as tb1_J0153"
        strsql = strsql & ",tb1.J0154 as tb1_J0154"
        strsql = strsql & ",tb1.J0155 as tb1_J0155"
        strsql = strsql & ",tb1.J0161 as tb1_J0161"
        strsql = strsql & ",tb1.J0162 as tb1_J0162"
        strsql = strsql & ",tb1.J0163 as tb1_J0163"
        strsql = strsql & ",tb1.J0164 as tb1_J0164"
        strsql = strsql & ",tb1.J0165 as tb1_J0165"
        strsql = strsql & ",tb1.J0173 as tb1_J0173"
        strsql = strsql & ",tb1.J0183 as tb1_J0183"
        strsql = strsql & ",tb1.J0193 as tb1_J0193"
        strsql = strsql & ",tb1.J0203 as tb1_J0203"
        strsql = strsql & ",tb1.UPDCHK as tb1_UPDCHK"
        strsql = strsql & " from JISY061 as tb1"
        ' NENDO is compared as a quoted string made from gﾈﾝﾄﾞ's default text form, while TCD and
        ' HCD are inserted as unquoted numbers. The HCD range limits the result: an HCD of 250 or
        ' 900 returns no row, so Data_Set leaves the screen unfilled but still returns True. DIV
        ' is fixed at 01 here, regardless of gdiv.
        strsql = strsql & "  where tb1.NENDO = " & " '" & Me.gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and " & " tb1.HCD =  " + Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and " & " tb1.HCD between 300 and 887 " & " and " & " tb1.DIV = 01"
        strsql = strsql & ";"

        Return strsql

    End Function

End Class
