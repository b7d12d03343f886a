''' <summary>
''' Shows one JISY101 row for the year, prefecture number and insurer number held in the session's
''' Param structure, as formatted read-only text boxes, and lets the user run error checks, save,
''' open a formula PDF or go back. Saving uses the UPDCHK column as a stamp. Gamen_Set stores the
''' database stamp in gupdchk(1) and in Session("UpdChk"). Sql_Update_Set_01 writes a new stamp
''' gupdchk(0) only where UPDCHK still equals gupdchk(1). The register button runs the update, a
''' recalculation by ClsKousin and a reload in one transaction, and restores the stamps if any step
''' fails. The back button either finalises through ClsJan or, when nothing was saved, may delete
''' the row.
''' </summary>
Public Class J09011画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are filled again from Session("Param") on every request, because page fields do
    ''' not survive between postbacks.
    ''' </summary>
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
    ''' Stamp slots indexed 0 to 8. Slot 0 holds the new stamp being written, slot 1 the stamp the
    ''' row is expected to carry now, and slot 2 is carried through a failed save unchanged. The
    ''' array round-trips through Session("UpdChk").
    ''' </summary>
    Private gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced by the session copy in Page_Load; Data_Check writes it back to the session after
    ''' changing gikbn1.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Response.Redirect(url) ends the response, so the rest of the load does not run with an
        ' empty pm when the session has expired.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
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

        ' Concatenates fixed-width parts. For example, year 2023, month March 2024, prefecture 5,
        ' insurer 312 and division 0 give "2023" & "202403" & "05" & "312" & "00" =
        ' "20232024030531200".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Restores the stamps saved by an earlier request so that a save on this postback compares
        ' against the stamp that was loaded.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' The setup below runs on first display only; control state such as OnClientClick and Text
        ' is then carried by view state.
        If Not Page.IsPostBack Then

            ' Besides asking the user, this script acts as a marker. 戻るボタン_Click treats a
            ' non-empty OnClientClick as "nothing saved yet", and a successful save clears it.
            Me.戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            'ロックが掛かっている場合、ボタンを使えなくする
            If pm.gLock = 1 Then
                Me.登録ボタン.Visible = False
                Me.ﾁｪｯｸボタン.Visible = False
                Me.戻るボタン.OnClientClick = ""

            End If

            NENDO.Visible = False

            ' Every amount box is read-only. Sql_Update_Set_01 therefore writes back the values
            ' that Gamen_Set and the recalculation put in them.
            J0111.ReadOnly = True
            J0121.ReadOnly = True
            J0131.ReadOnly = True
            J0132.ReadOnly = True
            J0133.ReadOnly = True
            J0211.ReadOnly = True
            J0221.ReadOnly = True
            J0231.ReadOnly = True
            J0232.ReadOnly = True
            J0233.ReadOnly = True
            J0311.ReadOnly = True
            J0321.ReadOnly = True
            J0331.ReadOnly = True
            J0332.ReadOnly = True
            J0333.ReadOnly = True
            J0411.ReadOnly = True
            J0421.ReadOnly = True
            J0431.ReadOnly = True
            J0432.ReadOnly = True
            J0433.ReadOnly = True
            J0511.ReadOnly = True
            J0521.ReadOnly = True
            J0531.ReadOnly = True
            J0532.ReadOnly = True
            J0533.ReadOnly = True
            J0051.ReadOnly = True
            J0061.ReadOnly = True
            J0071.ReadOnly = True

            ' Selects the whole content when a box gains focus.
            Text001.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0211.Attributes.Add("onfocus", "this.select();")
            J0221.Attributes.Add("onfocus", "this.select();")
            J0231.Attributes.Add("onfocus", "this.select();")
            J0232.Attributes.Add("onfocus", "this.select();")
            J0233.Attributes.Add("onfocus", "this.select();")
            J0311.Attributes.Add("onfocus", "this.select();")
            J0321.Attributes.Add("onfocus", "this.select();")
            J0331.Attributes.Add("onfocus", "this.select();")
            J0332.Attributes.Add("onfocus", "this.select();")
            J0333.Attributes.Add("onfocus", "this.select();")
            J0411.Attributes.Add("onfocus", "this.select();")
            J0421.Attributes.Add("onfocus", "this.select();")
            J0431.Attributes.Add("onfocus", "this.select();")
            J0432.Attributes.Add("onfocus", "this.select();")
            J0433.Attributes.Add("onfocus", "this.select();")
            J0511.Attributes.Add("onfocus", "this.select();")
            J0521.Attributes.Add("onfocus", "this.select();")
            J0531.Attributes.Add("onfocus", "this.select();")
            J0532.Attributes.Add("onfocus", "this.select();")
            J0533.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            Text002.Attributes.Add("onfocus", "this.select();")

            ' Both headings convert the start date of the year with cm's era-name helpers.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額算出表（従来分）"
            ' Pads the codes for display and lookup: prefecture 5 becomes "05" and insurer 12
            ' becomes "012". Each name is then read from its master table by that code.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Fills the boxes from the database using its own connection; errors are shown as an
            ' alert rather than thrown.
            Data_Set()

            Dim ctl As Object
            Dim FirstCtl As Object
            ' Looks only at the page's top-level controls and their direct children for a visible,
            ' editable TextBox. Exit For leaves only the inner loop, so a later top-level
            ' container can also call Focus on one of its boxes.
            For Each ctl In Page.Controls
                For Each FirstCtl In ctl.Controls
                    If FirstCtl.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If FirstCtl.Visible = True And FirstCtl.ReadOnly = False Then
                            FirstCtl.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Opens its own connection, runs Sql_Select_Set and copies the first row onto the screen. It
    ''' returns True even when no row matches; the boxes then keep their markup values and the
    ''' stamps are not refreshed. On an exception it shows the message and returns False. The reader
    ''' and connection are released in Finally.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim Rd As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Data_Set = False

        strSQL = Sql_Select_Set()

        Try
            db.Connect("kokuho", "kokuho", "<db-password>", -1)
            Rd = db.ExecuteSql2(strSQL, -1)
            If (Rd.HasRows = True) Then
                Rd.Read()
                Call Gamen_Set(Rd)
            End If

            Data_Set = True

        Catch ex As Exception
            '異常
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            If Not Rd Is Nothing Then Rd.Dispose()
            db.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' Same read as above, but on a connection and transaction owned by the caller, so it sees rows
    ''' written earlier in that transaction. It leaves the connection open, logs any failure with
    ''' the method name and rethrows, so the caller can roll back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim Rd As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False
        Dim msg As String = Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()

        Try
            Rd = db.ExecuteSql2(strSQL, -1)
            If (Rd.HasRows = True) Then
                Rd.Read()
                Call Gamen_Set(Rd)
            End If
            Rd.Dispose()

            Data_Set = True

        Catch ex As Exception
            If Rd IsNot Nothing Then Rd.Dispose()
            Dim UserIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIP, UserAgent, guserid, "J09011画", msg, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Writes the screen values in a transaction of its own. It raises an exception when no row
    ''' matches the stamp, and on success it makes the new stamp the expected one for the next save.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim IntRet As Integer
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim connectFlg As Boolean = False
        Data_Update = False

        Dim dtmNOW As DateTime = DateTime.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the millisecond with zero
        ' padding to 3 digits, then cut to 20 characters, so only the tenths digit survives. A time
        ' of 10:15:30 with 123 ms ends in "10:15:301", 7 ms ends in "10:15:300" and 700 ms in
        ' "10:15:307".
        gupdchk(0) = dtmNOW.ToString("yyyy/MM/dd HH:mm:ss") & dtmNOW.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            db.Connect("kokuho", "kokuho", "<db-password>", -1)
            ' The flag marks that a connection exists, so the Catch only rolls back and
            ' disconnects after Connect has succeeded.
            connectFlg = True

            db.BeginTransaction()

            strSQL = Sql_Update_Set_01()
            IntRet = db.ExecuteSql5(strSQL, -1)
            ' Zero affected rows means no row matched the key, the HCD range and the stamp. Either
            ' someone else saved after this page loaded, or the row is absent. The exception
            ' becomes an alert and the method returns False.
            If IntRet = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db.CommitTransaction()

            db.Disconnect()

            ''###当処理がupdateかupdate以外か、処理に合わせて複数指定可能
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            If connectFlg = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            '異常
            Call JMsgBox("Data_Updatet", ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Update step used inside 登録ボタン_Click's transaction. It neither commits nor disconnects. On
    ''' zero rows or any error it logs and rethrows. Because slot 1 is moved to the new stamp before
    ''' the caller commits, the caller must restore it if a later step fails.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim IntRet As Integer
        Dim strSQL As String = ""
        Data_Update = False
        Dim msg As String = Reflection.MethodBase.GetCurrentMethod().Name

        Dim dtmNOW As DateTime = DateTime.Now
        ' Same 20-character stamp as in the other overload: the seconds, followed by the tenths
        ' digit of the millisecond.
        gupdchk(0) = dtmNOW.ToString("yyyy/MM/dd HH:mm:ss") & dtmNOW.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            strSQL = Sql_Update_Set_01()
            IntRet = db.ExecuteSql5(strSQL, -1)
            If IntRet = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ''###当処理がupdateかupdate以外か、処理に合わせて複数指定可能
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            Dim UserIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIP, UserAgent, guserid, "J09011画", msg, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Copies the page keys into a ClsCheck session and runs its clear, check and build calls in
    ''' order. For each of 20 error codes found with 正誤 = '×' in HJERR, it marks the matching
    ''' field's MK label "ERR". It then opens the error print page. ckDB is closed in Finally even
    ''' when a call throws.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim ckDB As New ClsCheck
        Data_Check = False

        ckDB.Open()

        ckDB.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ckDB.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ckDB.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ckDB.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ckDB.gdiv = gdiv

        Try
            ' Clears every marker first, so a field fixed since the last run no longer shows
            ' "ERR".
            J0051MK.Text = ""
            J0061MK.Text = ""
            J0111MK.Text = ""
            J0121MK.Text = ""
            J0132MK.Text = ""
            J0133MK.Text = ""
            J0211MK.Text = ""
            J0221MK.Text = ""
            J0232MK.Text = ""
            J0233MK.Text = ""
            J0311MK.Text = ""
            J0321MK.Text = ""
            J0332MK.Text = ""
            J0333MK.Text = ""
            J0411MK.Text = ""
            J0421MK.Text = ""
            J0432MK.Text = ""
            J0433MK.Text = ""
            J0511MK.Text = ""
            J0521MK.Text = ""

            ' These run before the lookups below, because the Exist calls read the HJERR rows that
            ' this sequence leaves behind.
            ckDB.HJERR削()
            ckDB.HJERRW削()
            ckDB.J09011CHK(0)
            ckDB.HJERR作(22)

            'エラー対象者を検索
            If ckDB.Exist(1, "EJ91102", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0051MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91103", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0061MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91105", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0111MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91106", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0121MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91107", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0132MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91108", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0133MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91109", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0211MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91110", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0221MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91111", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0232MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91112", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0233MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91113", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0311MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91114", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0321MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91115", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0332MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91116", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0333MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91117", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0411MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91118", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0421MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91119", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0432MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91120", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0433MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91121", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0511MK.Text = "ERR"
            End If
            If ckDB.Exist(1, "EJ91122", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0521MK.Text = "ERR"
            End If

            ' Saves pm to the session with gikbn1 set to 2 before the window opens, so the page
            ' requested next reads this Param value.
            pm.gikbn1 = 2
            Session("Param") = pm

            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True
        Catch ex As Exception
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            ckDB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds the SELECT for the single row of this year, prefecture and insurer. The tb1_ aliases
    ''' are the names Gamen_Set reads by.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""

        Sql_Select_Set = "select "
        Sql_Select_Set += " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set += ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set += ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set += ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set += ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set += ",tb1.J0211 as tb1_J0211"
        Sql_Select_Set += ",tb1.J0221 as tb1_J0221"
        Sql_Select_Set += ",tb1.J0231 as tb1_J0231"
        Sql_Select_Set += ",tb1.J0232 as tb1_J0232"
        Sql_Select_Set += ",tb1.J0233 as tb1_J0233"
        Sql_Select_Set += ",tb1.J0311 as tb1_J0311"
        Sql_Select_Set += ",tb1.J0321 as tb1_J0321"
        Sql_Select_Set += ",tb1.J0331 as tb1_J0331"
        Sql_Select_Set += ",tb1.J0332 as tb1_J0332"
        Sql_Select_Set += ",tb1.J0333 as tb1_J0333"
        Sql_Select_Set += ",tb1.J0411 as tb1_J0411"
        Sql_Select_Set += ",tb1.J0421 as tb1_J0421"
        Sql_Select_Set += ",tb1.J0431 as tb1_J0431"
        Sql_Select_Set += ",tb1.J0432 as tb1_J0432"
        Sql_Select_Set += ",tb1.J0433 as tb1_J0433"
        Sql_Select_Set += ",tb1.J0511 as tb1_J0511"
        Sql_Select_Set += ",tb1.J0521 as tb1_J0521"
        Sql_Select_Set += ",tb1.J0531 as tb1_J0531"
        Sql_Select_Set += ",tb1.J0532 as tb1_J0532"
        Sql_Select_Set += ",tb1.J0533 as tb1_J0533"
        Sql_Select_Set += ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set += ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set += ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set += " from JISY101 as tb1"
        ' gﾈﾝﾄﾞ is a Date turned into a string by VB's implicit conversion and quoted. The HCD
        ' range and DIV = 00 also filter rows: an insurer number such as 250 finds no row, and the
        ' screen keeps its markup values.
        Sql_Select_Set += "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & " " _
                        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                        & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                        & " and  tb1.HCD between 300 and 887 " _
                        & " and  tb1.DIV = 00"
        Sql_Select_Set += ";"

    End Function

    ''' <summary>
    ''' Copies each column into its text box. A NULL becomes "0". Amounts get thousands separators,
    ''' so 1234567 shows as "1,234,567". J0132, J0232, J0332, J0432 and J0532 show eight decimals,
    ''' so 0.5 shows as "0.50000000". Sql_Update_Set_01 parses these strings back.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As Odbc.OdbcDataReader) As Boolean


        ' 初期処理
        Gamen_Set = False

        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0131.Text = IIf(Not IsDBNull(Rd("tb1_J0131")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")
        J0132.Text = IIf(Not IsDBNull(Rd("tb1_J0132")), _
                     String.Format("{0:###0.00000000}", Rd("tb1_J0132")), "0")
        J0133.Text = IIf(Not IsDBNull(Rd("tb1_J0133")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")
        J0211.Text = IIf(Not IsDBNull(Rd("tb1_J0211")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0211")), "0")
        J0221.Text = IIf(Not IsDBNull(Rd("tb1_J0221")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0221")), "0")
        J0231.Text = IIf(Not IsDBNull(Rd("tb1_J0231")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0231")), "0")
        J0232.Text = IIf(Not IsDBNull(Rd("tb1_J0232")), _
                     String.Format("{0:###0.00000000}", Rd("tb1_J0232")), "0")
        J0233.Text = IIf(Not IsDBNull(Rd("tb1_J0233")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0233")), "0")
        J0311.Text = IIf(Not IsDBNull(Rd("tb1_J0311")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0311")), "0")
        J0321.Text = IIf(Not IsDBNull(Rd("tb1_J0321")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0321")), "0")
        J0331.Text = IIf(Not IsDBNull(Rd("tb1_J0331")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0331")), "0")
        J0332.Text = IIf(Not IsDBNull(Rd("tb1_J0332")), _
                     String.Format("{0:###0.00000000}", Rd("tb1_J0332")), "0")
        J0333.Text = IIf(Not IsDBNull(Rd("tb1_J0333")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0333")), "0")
        J0411.Text = IIf(Not IsDBNull(Rd("tb1_J0411")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0411")), "0")
        J0421.Text = IIf(Not IsDBNull(Rd("tb1_J0421")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0421")), "0")
        J0431.Text = IIf(Not IsDBNull(Rd("tb1_J0431")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0431")), "0")
        J0432.Text = IIf(Not IsDBNull(Rd("tb1_J0432")), _
                     String.Format("{0:###0.00000000}", Rd("tb1_J0432")), "0")
        J0433.Text = IIf(Not IsDBNull(Rd("tb1_J0433")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0433")), "0")
        J0511.Text = IIf(Not IsDBNull(Rd("tb1_J0511")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0511")), "0")
        J0521.Text = IIf(Not IsDBNull(Rd("tb1_J0521")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0521")), "0")
        J0531.Text = IIf(Not IsDBNull(Rd("tb1_J0531")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0531")), "0")
        J0532.Text = IIf(Not IsDBNull(Rd("tb1_J0532")), _
                     String.Format("{0:###0.00000000}", Rd("tb1_J0532")), "0")
        J0533.Text = IIf(Not IsDBNull(Rd("tb1_J0533")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0533")), "0")
        J0051.Text = IIf(Not IsDBNull(Rd("tb1_J0051")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), _
                     String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")

        年度１.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月～"
        年度２.Text = cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月実績"

        ' The database UPDCHK becomes the expected stamp, and the new-stamp slot is emptied, so
        ' the next update's WHERE matches this row as just read. After a save, this picks up the
        ' stamp that the update wrote.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Gamen_Set = True

    End Function

    Private Function Gamen_Check() As Boolean

        Gamen_Check = False
        Dim W_ERR As Integer
        W_ERR = 0
        Dim fcObj As TextBox = Nothing


        ' Only a nonzero W_ERR takes this branch, which alerts and returns False before any
        ' database work.
        If W_ERR <> 0 Then
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            '最初にエラーになる項目にカーソルセット
            fcObj.Focus()
            Gamen_Check = False
            Exit Function
        End If

        Gamen_Check = True

    End Function

    ''' <summary>
    ''' Turns each box back into a number with decimal.Parse. Under the default number style it
    ''' accepts the thousands separators added by Gamen_Set, so "1,234,567" becomes 1234567 and
    ''' "0.50000000" becomes 0.50000000. Text that does not parse throws a FormatException, which
    ''' reaches the caller's Catch.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Sql_Update_Set_01 = "UPDATE JISY101 SET "
        Sql_Update_Set_01 += " J0111 =  " & decimal.Parse(J0111.Text).ToString()
        Sql_Update_Set_01 += ",J0121 =  " & decimal.Parse(J0121.Text).ToString()
        Sql_Update_Set_01 += ",J0131 =  " & decimal.Parse(J0131.Text).ToString()
        Sql_Update_Set_01 += ",J0132 =  " & decimal.Parse(J0132.Text).ToString()
        Sql_Update_Set_01 += ",J0133 =  " & decimal.Parse(J0133.Text).ToString()
        Sql_Update_Set_01 += ",J0211 =  " & decimal.Parse(J0211.Text).ToString()
        Sql_Update_Set_01 += ",J0221 =  " & decimal.Parse(J0221.Text).ToString()
        Sql_Update_Set_01 += ",J0231 =  " & decimal.Parse(J0231.Text).ToString()
        Sql_Update_Set_01 += ",J0232 =  " & decimal.Parse(J0232.Text).ToString()
        Sql_Update_Set_01 += ",J0233 =  " & decimal.Parse(J0233.Text).ToString()
        Sql_Update_Set_01 += ",J0311 =  " & decimal.Parse(J0311.Text).ToString()
        Sql_Update_Set_01 += ",J0321 =  " & decimal.Parse(J0321.Text).ToString()
        Sql_Update_Set_01 += ",J0331 =  " & decimal.Parse(J0331.Text).ToString()
        Sql_Update_Set_01 += ",J0332 =  " & decimal.Parse(J0332.Text).ToString()
        Sql_Update_Set_01 += ",J0333 =  " & decimal.Parse(J0333.Text).ToString()
        Sql_Update_Set_01 += ",J0411 =  " & decimal.Parse(J0411.Text).ToString()
        Sql_Update_Set_01 += ",J0421 =  " & decimal.Parse(J0421.Text).ToString()
        Sql_Update_Set_01 += ",J0431 =  " & decimal.Parse(J0431.Text).ToString()
        Sql_Update_Set_01 += ",J0432 =  " & decimal.Parse(J0432.Text).ToString()
        Sql_Update_Set_01 += ",J0433 =  " & decimal.Parse(J0433.Text).ToString()
        Sql_Update_Set_01 += ",J0511 =  " & decimal.Parse(J0511.Text).ToString()
        Sql_Update_Set_01 += ",J0521 =  " & decimal.Parse(J0521.Text).ToString()
        Sql_Update_Set_01 += ",J0531 =  " & decimal.Parse(J0531.Text).ToString()
        Sql_Update_Set_01 += ",J0532 =  " & decimal.Parse(J0532.Text).ToString()
        Sql_Update_Set_01 += ",J0533 =  " & decimal.Parse(J0533.Text).ToString()
        Sql_Update_Set_01 += ",J0051 =  " & decimal.Parse(J0051.Text).ToString()
        Sql_Update_Set_01 += ",J0061 =  " & decimal.Parse(J0061.Text).ToString()
        Sql_Update_Set_01 += ",J0071 =  " & decimal.Parse(J0071.Text).ToString()
        ' The new stamp is written together with the values, so the next save must present this
        ' value.
        Sql_Update_Set_01 += ",UPDCHK = '" & gupdchk(0) & "'"
        Sql_Update_Set_01 += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & " " _
                           & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                           & " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                           & " and  HCD between 300 and 887 " _
                           & " and  DIV = 00"
        ' The old stamp in the WHERE clause makes the UPDATE touch nothing once another save has
        ' changed UPDCHK. The callers turn that zero count into an exception.
        Sql_Update_Set_01 += " AND UPDCHK = '" & gupdchk(1) & "';"

    End Function

    '***** チェックボタン押した時に実行
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Runs the checks without saving; the results appear as markers and in the print window.
        Data_Check()

    End Sub

    ''' <summary>
    ''' Saves the displayed values, runs ClsKousin's recalculation and reloads the screen, all on
    ''' one connection inside one transaction. Either all three steps commit or none does.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        Dim db As New OdbcDbIf
        ' Copies of the stamps taken before the save, used to put the page back in step with the
        ' rolled-back database.
        Dim prevUpdChk(2) As String  'チェック前状態保持
        prevUpdChk(0) = String.Empty
        prevUpdChk(1) = String.Empty
        prevUpdChk(2) = String.Empty
        Dim msg As String = Reflection.MethodBase.GetCurrentMethod().Name

        If Gamen_Check() = False Then Exit Sub

        prevUpdChk(0) = gupdchk(0)
        prevUpdChk(1) = gupdchk(1)
        prevUpdChk(2) = gupdchk(2)
        Try
            db.Connect("kokuho", "kokuho", "<db-password>", -1)
            ' One transaction covers the update, the recalculation that reads and writes through
            ' the same db, and the reload. The reload therefore sees the recalculated values and
            ' the new stamp before the commit.
            db.BeginTransaction()

            'update
            Call Data_Update(db)


            '自動補正処理（数値補正更新と再表示）
            Dim cls As New ClsKousin(db)
            cls.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            cls.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            cls.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            cls.J09011更(0)

            '画面再表示
            Data_Set(db)

            ' After the commit, clearing OnClientClick records in view state that this page has
            ' saved, which the back handler checks.
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""

            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' The rollback leaves the old stamp in the table, so slot 1 goes back to it. For
            ' example, the page loads stamp A, the update writes B and sets slot 1 to B, then the
            ' recalculation throws. The table still holds A, and restoring slot 1 to A lets the
            ' user retry the save.
            gupdchk(0) = String.Empty
            gupdchk(1) = prevUpdChk(1)
            gupdchk(2) = prevUpdChk(2)
            Session("UpdChk") = gupdchk
            db.RollbackTransaction()
            Dim UserIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIP, UserAgent, guserid, "J09011画", msg, ex.Source, ex.Message))
            Call JMsgBox(msg, ex.Message)

        Finally
            ' Disconnect runs whether the save committed or rolled back.
            db.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click

        ' The PDF path is chosen by the year of gﾈﾝﾄﾞ; year 2023 opens "PDF/J090101_2023.pdf".
        Call Window_Open("PDF/J090101_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click

        'ロックが掛かっている場合、メニューに移動
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a save succeeded in this page's lifetime. ClsJan.JS画 then
        ' receives the same 300 and 887 bounds used in the queries, and the run is logged.
        If 戻るボタン.OnClientClick = "" Then
            Dim cls As New ClsJan()
            cls.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９－１（１）", "")
        Else
            'ボタンを押したのに、データがない＝キャンセル
            Dim db As New OdbcDbIf
            ' The cancel path deletes the row for this year, division, prefecture and insurer. It
            ' does this only when FLG29 in 実績有無表 is 0 for that year, prefecture and insurer;
            ' otherwise the row is kept and only the log entry is written.
            Dim strDel As String = "Delete From JISY101 Where NENDO =" & "'" & gﾈﾝﾄﾞ & "'" _
                                 & " And DIV = 00 " _
                                 & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                                 & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            Dim decFLG29 As Decimal = cm.Refer2("実績有無表", "FLG29", "NENDO =" & "'" & gﾈﾝﾄﾞ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            If decFLG29 = 0 Then
                db.Connect("kokuho", "kokuho", "<db-password>", -1)
                Try
                    db.ExecuteSql5(strDel, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９－１（１）（キャンセル）", "")
        End If


        ' An empty gmenu falls back to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Opens a browser window through a startup script. The random key, from 0 to 99998 padded to
    ''' five digits, lets more than one window script be registered in the same response.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim n As Integer
        Dim myRandom As New Random
        n = myRandom.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & n.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows an alert with the title and message on two lines. The key is fixed at "Mess1", and a
    ''' second block with the same type and key is not registered, so only the first message in a
    ''' response appears.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        'メッセージ内の改行と引用符を消す
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "")
        ' Removes line breaks and quotes from the message so it cannot end the JavaScript string
        ' literal that wraps it. The "\n" in the script is sent literally and becomes the line
        ' break inside alert.
        pMsg2 = pMsg2.Replace("'", "").Replace(Chr(34), "")
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
