' Code-behind for one ASP.NET data-entry page. It reads one record over ODBC, writes it back
' through five update statements in a single transaction, and validates it through ClsCheck,
' marking each failing field with "ERR". Page_Load copies the session's Param_Struct into
' page-level fields (pm, the g… keys, gupdchk), and Data_Set, Data_Update and Data_Check all read
' those fields afterward, so Page_Load has to run first on every request. gupdchk carries the
' update timestamps between requests through Session("UpdChk"), and Data_Check writes pm back to
' Session("Param") after changing gikbn1.
Imports System.Data.Odbc

Partial Public Class JT022画63
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing Param struct sends the user to the login page with mode=timeout. The
        ' one-argument Response.Redirect ends the request, so the pm reads below run only when the
        ' session still holds the struct.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm stays a page-level field because Data_Check later changes pm.gikbn1 and stores
            ' the struct back in the session.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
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
        ' The key is built from fixed-width parts: the year of gﾈﾝﾄﾞ (4 characters), the year and
        ' month of gﾈﾝｹﾞﾂ (6), the prefecture number padded to 2, the insurer number padded to 3
        ' and gdiv padded to 2. That makes 17 characters. For example, prefecture 1, insurer 5 and
        ' div 3 add "01", "005" and "03" after the ten date digits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' gupdchk keeps its previous value when the session has no UpdChk array. Data_Update
        ' writes indexes 0 through 5, so the array it gets here needs at least six elements.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If


        ' The setup below runs only on the first request. On postbacks the read-only flags,
        ' onfocus attributes and header labels are not set again, and Data_Set is not called, so
        ' user edits are not overwritten by the stored record.
        If Not IsPostBack Then
            '更新の場合、再度、作成の場合メニューに戻る
            Me.戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A gLock of 1 means view-only. Hiding the register and check buttons leaves nothing
            ' to save, so the unsaved-data confirm on the back button is cleared as well.
            If pm.gLock = 1 Then '照会モードならロックＯＮ
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If


            ' These read-only fields include every field that Data_Check only counts and marks
            ' without focusing (J251, J2161, J831 and the others). Only editable fields are ever
            ' chosen as its focus target.
            DIV.ReadOnly = True
            DIV.Visible = False
            STUKI.ReadOnly = True
            STUKI.Visible = False
            ETUKI.ReadOnly = True
            ETUKI.Visible = False
            J211.ReadOnly = True
            J212.ReadOnly = True
            J213.ReadOnly = True
            J251.ReadOnly = True
            J252.ReadOnly = True
            J253.ReadOnly = True
            エラー数.ReadOnly = True
            エラー数.Visible = False
            J2121.ReadOnly = True
            J2122.ReadOnly = True
            J2123.ReadOnly = True
            J2161.ReadOnly = True
            J2162.ReadOnly = True
            J2163.ReadOnly = True
            J791.ReadOnly = True
            J792.ReadOnly = True
            J793.ReadOnly = True
            J831.ReadOnly = True
            J832.ReadOnly = True
            J833.ReadOnly = True
            J3121.ReadOnly = True
            J3122.ReadOnly = True
            J3123.ReadOnly = True
            J3161.ReadOnly = True
            J3162.ReadOnly = True
            J3163.ReadOnly = True
            J871.ReadOnly = True
            J872.ReadOnly = True
            J873.ReadOnly = True
            J911.ReadOnly = True
            J912.ReadOnly = True
            J913.ReadOnly = True
            J1121.ReadOnly = True
            J1122.ReadOnly = True
            J1123.ReadOnly = True
            J1161.ReadOnly = True
            J1162.ReadOnly = True
            J1163.ReadOnly = True
            J951.ReadOnly = True
            J952.ReadOnly = True
            J953.ReadOnly = True
            J991.ReadOnly = True
            J992.ReadOnly = True
            J993.ReadOnly = True
            エラー表示.ReadOnly = True
            エラー表示.Visible = False
            エラー表示.Visible = False
            ' Each box selects its whole content on focus, so typing replaces the value instead of
            ' adding to it.
            DIV.Attributes.Add("onfocus", "this.select();")
            STUKI.Attributes.Add("onfocus", "this.select();")
            ETUKI.Attributes.Add("onfocus", "this.select();")
            J181.Attributes.Add("onfocus", "this.select();")
            J182.Attributes.Add("onfocus", "this.select();")
            J183.Attributes.Add("onfocus", "this.select();")
            J191.Attributes.Add("onfocus", "this.select();")
            J192.Attributes.Add("onfocus", "this.select();")
            J193.Attributes.Add("onfocus", "this.select();")
            J201.Attributes.Add("onfocus", "this.select();")
            J202.Attributes.Add("onfocus", "this.select();")
            J203.Attributes.Add("onfocus", "this.select();")
            J211.Attributes.Add("onfocus", "this.select();")
            J212.Attributes.Add("onfocus", "this.select();")
            J213.Attributes.Add("onfocus", "this.select();")
            J221.Attributes.Add("onfocus", "this.select();")
            J222.Attributes.Add("onfocus", "this.select();")
            J223.Attributes.Add("onfocus", "this.select();")
            J231.Attributes.Add("onfocus", "this.select();")
            J232.Attributes.Add("onfocus", "this.select();")
            J233.Attributes.Add("onfocus", "this.select();")
            J241.Attributes.Add("onfocus", "this.select();")
            J242.Attributes.Add("onfocus", "this.select();")
            J243.Attributes.Add("onfocus", "this.select();")
            J251.Attributes.Add("onfocus", "this.select();")
            J252.Attributes.Add("onfocus", "this.select();")
            J253.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")
            J2091.Attributes.Add("onfocus", "this.select();")
            J2092.Attributes.Add("onfocus", "this.select();")
            J2093.Attributes.Add("onfocus", "this.select();")
            J2101.Attributes.Add("onfocus", "this.select();")
            J2102.Attributes.Add("onfocus", "this.select();")
            J2103.Attributes.Add("onfocus", "this.select();")
            J2111.Attributes.Add("onfocus", "this.select();")
            J2112.Attributes.Add("onfocus", "this.select();")
            J2113.Attributes.Add("onfocus", "this.select();")
            J2121.Attributes.Add("onfocus", "this.select();")
            J2122.Attributes.Add("onfocus", "this.select();")
            J2123.Attributes.Add("onfocus", "this.select();")
            J2131.Attributes.Add("onfocus", "this.select();")
            J2132.Attributes.Add("onfocus", "this.select();")
            J2133.Attributes.Add("onfocus", "this.select();")
            J2141.Attributes.Add("onfocus", "this.select();")
            J2142.Attributes.Add("onfocus", "this.select();")
            J2143.Attributes.Add("onfocus", "this.select();")
            J2151.Attributes.Add("onfocus", "this.select();")
            J2152.Attributes.Add("onfocus", "this.select();")
            J2153.Attributes.Add("onfocus", "this.select();")
            J2161.Attributes.Add("onfocus", "this.select();")
            J2162.Attributes.Add("onfocus", "this.select();")
            J2163.Attributes.Add("onfocus", "this.select();")
            J761.Attributes.Add("onfocus", "this.select();")
            J762.Attributes.Add("onfocus", "this.select();")
            J763.Attributes.Add("onfocus", "this.select();")
            J771.Attributes.Add("onfocus", "this.select();")
            J772.Attributes.Add("onfocus", "this.select();")
            J773.Attributes.Add("onfocus", "this.select();")
            J781.Attributes.Add("onfocus", "this.select();")
            J782.Attributes.Add("onfocus", "this.select();")
            J783.Attributes.Add("onfocus", "this.select();")
            J791.Attributes.Add("onfocus", "this.select();")
            J792.Attributes.Add("onfocus", "this.select();")
            J793.Attributes.Add("onfocus", "this.select();")
            J801.Attributes.Add("onfocus", "this.select();")
            J802.Attributes.Add("onfocus", "this.select();")
            J803.Attributes.Add("onfocus", "this.select();")
            J811.Attributes.Add("onfocus", "this.select();")
            J812.Attributes.Add("onfocus", "this.select();")
            J813.Attributes.Add("onfocus", "this.select();")
            J821.Attributes.Add("onfocus", "this.select();")
            J822.Attributes.Add("onfocus", "this.select();")
            J823.Attributes.Add("onfocus", "this.select();")
            J831.Attributes.Add("onfocus", "this.select();")
            J832.Attributes.Add("onfocus", "this.select();")
            J833.Attributes.Add("onfocus", "this.select();")
            J3091.Attributes.Add("onfocus", "this.select();")
            J3092.Attributes.Add("onfocus", "this.select();")
            J3093.Attributes.Add("onfocus", "this.select();")
            J3101.Attributes.Add("onfocus", "this.select();")
            J3102.Attributes.Add("onfocus", "this.select();")
            J3103.Attributes.Add("onfocus", "this.select();")
            J3111.Attributes.Add("onfocus", "this.select();")
            J3112.Attributes.Add("onfocus", "this.select();")
            J3113.Attributes.Add("onfocus", "this.select();")
            J3121.Attributes.Add("onfocus", "this.select();")
            J3122.Attributes.Add("onfocus", "this.select();")
            J3123.Attributes.Add("onfocus", "this.select();")
            J3131.Attributes.Add("onfocus", "this.select();")
            J3132.Attributes.Add("onfocus", "this.select();")
            J3133.Attributes.Add("onfocus", "this.select();")
            J3141.Attributes.Add("onfocus", "this.select();")
            J3142.Attributes.Add("onfocus", "this.select();")
            J3143.Attributes.Add("onfocus", "this.select();")
            J3151.Attributes.Add("onfocus", "this.select();")
            J3152.Attributes.Add("onfocus", "this.select();")
            J3153.Attributes.Add("onfocus", "this.select();")
            J3161.Attributes.Add("onfocus", "this.select();")
            J3162.Attributes.Add("onfocus", "this.select();")
            J3163.Attributes.Add("onfocus", "this.select();")
            J841.Attributes.Add("onfocus", "this.select();")
            J842.Attributes.Add("onfocus", "this.select();")
            J843.Attributes.Add("onfocus", "this.select();")
            J851.Attributes.Add("onfocus", "this.select();")
            J852.Attributes.Add("onfocus", "this.select();")
            J853.Attributes.Add("onfocus", "this.select();")
            J861.Attributes.Add("onfocus", "this.select();")
            J862.Attributes.Add("onfocus", "this.select();")
            J863.Attributes.Add("onfocus", "this.select();")
            J871.Attributes.Add("onfocus", "this.select();")
            J872.Attributes.Add("onfocus", "this.select();")
            J873.Attributes.Add("onfocus", "this.select();")
            J881.Attributes.Add("onfocus", "this.select();")
            J882.Attributes.Add("onfocus", "this.select();")
            J883.Attributes.Add("onfocus", "this.select();")
            J891.Attributes.Add("onfocus", "this.select();")
            J892.Attributes.Add("onfocus", "this.select();")
            J893.Attributes.Add("onfocus", "this.select();")
            J901.Attributes.Add("onfocus", "this.select();")
            J902.Attributes.Add("onfocus", "this.select();")
            J903.Attributes.Add("onfocus", "this.select();")
            J911.Attributes.Add("onfocus", "this.select();")
            J912.Attributes.Add("onfocus", "this.select();")
            J913.Attributes.Add("onfocus", "this.select();")
            J1091.Attributes.Add("onfocus", "this.select();")
            J1092.Attributes.Add("onfocus", "this.select();")
            J1093.Attributes.Add("onfocus", "this.select();")
            J1101.Attributes.Add("onfocus", "this.select();")
            J1102.Attributes.Add("onfocus", "this.select();")
            J1103.Attributes.Add("onfocus", "this.select();")
            J1111.Attributes.Add("onfocus", "this.select();")
            J1112.Attributes.Add("onfocus", "this.select();")
            J1113.Attributes.Add("onfocus", "this.select();")
            J1121.Attributes.Add("onfocus", "this.select();")
            J1122.Attributes.Add("onfocus", "this.select();")
            J1123.Attributes.Add("onfocus", "this.select();")
            J1131.Attributes.Add("onfocus", "this.select();")
            J1132.Attributes.Add("onfocus", "this.select();")
            J1133.Attributes.Add("onfocus", "this.select();")
            J1141.Attributes.Add("onfocus", "this.select();")
            J1142.Attributes.Add("onfocus", "this.select();")
            J1143.Attributes.Add("onfocus", "this.select();")
            J1151.Attributes.Add("onfocus", "this.select();")
            J1152.Attributes.Add("onfocus", "this.select();")
            J1153.Attributes.Add("onfocus", "this.select();")

            J1161.Attributes.Add("onfocus", "this.select();")
            J1162.Attributes.Add("onfocus", "this.select();")
            J1163.Attributes.Add("onfocus", "this.select();")

            J921.Attributes.Add("onfocus", "this.select();")
            J922.Attributes.Add("onfocus", "this.select();")
            J923.Attributes.Add("onfocus", "this.select();")
            J931.Attributes.Add("onfocus", "this.select();")
            J932.Attributes.Add("onfocus", "this.select();")
            J933.Attributes.Add("onfocus", "this.select();")
            J941.Attributes.Add("onfocus", "this.select();")
            J942.Attributes.Add("onfocus", "this.select();")
            J943.Attributes.Add("onfocus", "this.select();")
            J951.Attributes.Add("onfocus", "this.select();")
            J952.Attributes.Add("onfocus", "this.select();")
            J953.Attributes.Add("onfocus", "this.select();")
            J961.Attributes.Add("onfocus", "this.select();")
            J962.Attributes.Add("onfocus", "this.select();")
            J963.Attributes.Add("onfocus", "this.select();")
            J971.Attributes.Add("onfocus", "this.select();")
            J972.Attributes.Add("onfocus", "this.select();")
            J973.Attributes.Add("onfocus", "this.select();")
            J981.Attributes.Add("onfocus", "this.select();")
            J982.Attributes.Add("onfocus", "this.select();")
            J983.Attributes.Add("onfocus", "this.select();")
            J991.Attributes.Add("onfocus", "this.select();")
            J992.Attributes.Add("onfocus", "this.select();")
            J993.Attributes.Add("onfocus", "this.select();")
            Text001.Attributes.Add("onfocus", "this.select();")
            エラー表示.Attributes.Add("onfocus", "this.select();")
            ' TCD.Text has to be set before the prefecture name lookup, and both TCD and HCD
            ' before the insurer lookup, because their conditions are built from those label
            ' texts. For example, prefecture 7 gives "07", and insurer 5 gives "005" with the
            ' condition "HCD = 005 and TCD = 07".
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' The stored record is loaded only after the header labels are filled, and its result
            ' is not checked. If it fails, the user sees the JMsgBox message and the fields stay
            ' as the markup left them.
            Data_Set()

            ' The loop looks only at the direct children of each top-level control and picks the
            ' first visible, editable TextBox among them. Exit For leaves only the inner loop, so
            ' each top-level container can call Focus once. ctl is late-bound, so the ReadOnly
            ' check only runs after the type name test has matched TextBox.
            For Each ctrl In Page.Controls
                For Each ctl In ctrl.Controls
                    If ctl.GetType().ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctl.Visible = True And ctl.ReadOnly = False Then
                            ctl.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

    End Sub
    ''' <summary>
    ''' Fetches the single record described by the Sql_Select_Set query and hands its first row to
    ''' Gamen_Set to fill the screen. It returns True when the read finishes without an exception,
    ''' even if no row was found. In that case the controls keep their markup values.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim dbdouhuken As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim odbc As New OdbcDbIf
        Dim blnConect As Boolean = False
        Data_Set = False


        strsql = Sql_Select_Set()

        Try
            odbc.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            blnConect = True
            dbdouhuken = odbc.ExecuteSql2(strsql, -1)
            ' Only the first row is read, and any further rows are ignored. The reader must be
            ' positioned by Read before Gamen_Set uses it.
            If dbdouhuken.HasRows Then
                dbdouhuken.Read()
                Gamen_Set(dbdouhuken)
            End If
            ' On success the connection is closed before the reader is disposed, and Data_Set
            ' becomes True only after both steps.
            odbc.Disconnect()
            dbdouhuken.Dispose()
            Data_Set = True
        Catch ex As Exception
            ' The cleanup handles each possible failure point: the reader is disposed only if
            ' ExecuteSql2 returned one, and Disconnect runs only if Connect succeeded.
            If dbdouhuken IsNot Nothing Then
                dbdouhuken.Dispose()
            End If
            If blnConect Then
                odbc.Disconnect()
            End If
            ' The exception text is shown in a message box labelled with the method name, and the
            ' function returns False.
            JMsgBox("Data_Set", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Saves the screen through five update statements built by Sql_Update_Set_01 to _05 in one
    ''' transaction. It returns True only after a commit. Any statement that changes no rows aborts
    ''' and rolls back the whole save.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim strsql As String = ""
        Dim odbc As New OdbcDbIf
        Dim strDbname As String = "kokuho"
        Dim strUser As String = "kokuho"
        Dim strPass As String = "DB_PASSWORD_PLACEHOLDER"
        Dim blnConect As Boolean = False
        Data_Update = False

        ' The clock is read once, so the date-time part and the millisecond part of the stamp come
        ' from the same moment.
        Dim dtNow As DateTime = DateTime.Now
        ' The stamp is 20 characters: the 19-character date and time, then only the leading digit
        ' of the millisecond count padded to 3 digits, which is the tenths of a second. At 345 ms the
        ' stamp ends in "3", and at 7 ms it ends in "0".
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try

            odbc.Connect(strDbname, strUser, strPass, -1)
            blnConect = True
            ' All five updates share this transaction, so either every statement is committed or
            ' none of them is.
            odbc.BeginTransaction()   'トランザクション開始 
            strsql = Sql_Update_Set_01()
            ' An update that affects zero rows is reported as another user having processed the
            ' data. The throw goes to the Catch, which rolls back every statement already run in
            ' this call.
            If odbc.ExecuteSql5(strsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            strsql = Sql_Update_Set_02()
            If odbc.ExecuteSql5(strsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            strsql = Sql_Update_Set_03()
            If odbc.ExecuteSql5(strsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            strsql = Sql_Update_Set_04()
            If odbc.ExecuteSql5(strsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            strsql = Sql_Update_Set_05()
            If odbc.ExecuteSql5(strsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The commit comes before Disconnect and before any change to gupdchk(1) to (5). After
            ' a failed save, those five slots keep their earlier values.
            odbc.CommitTransaction()
            odbc.Disconnect()

            ' After the commit, all five slots get the new stamp, and the array is stored in the
            ' session so Page_Load reads it back on the next request.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            gupdchk(3) = gupdchk(0)
            gupdchk(4) = gupdchk(0)
            gupdchk(5) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception

            ' Rollback runs only when Connect succeeded, and it also undoes updates that ran
            ' before the failing statement. The message label "Data_Updatet" is shown together
            ' with the exception text, and the function returns False.
            If blnConect Then
                odbc.RollbackTransaction()
                odbc.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' Runs the ClsCheck checks for the current keys, marks each failing field's MK label with
    ''' "ERR", counts the failures, focuses the first failing editable field and opens the error
    ''' print page. It returns True whenever the checks run without an exception, whatever the error
    ''' count.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False

        Dim CheckErr As New ClsCheck

        ' Open comes before every other CheckErr call, and the Finally block always calls Close,
        ' even when a check throws.
        CheckErr.Open()

        ' The checker receives the same prefecture, insurer, year-month, year and div keys that
        ' Page_Load copied from the session.
        CheckErr.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        CheckErr.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        CheckErr.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        CheckErr.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        CheckErr.gdiv = gdiv

        Dim oErrorObject As System.Web.UI.WebControls.TextBox = Nothing
        Dim errCount As Integer = 0
        Try
            errCount = 0
            ' All markers are cleared first, so a field that passes now loses an "ERR" left from
            ' an earlier check on the same page.
            J231MK.Text = ""
            J233MK.Text = ""
            J251MK.Text = ""
            J253MK.Text = ""
            J811MK.Text = ""
            J813MK.Text = ""
            J831MK.Text = ""
            J833MK.Text = ""
            J891MK.Text = ""
            J893MK.Text = ""
            J911MK.Text = ""
            J913MK.Text = ""
            J971MK.Text = ""
            J973MK.Text = ""
            J991MK.Text = ""
            J993MK.Text = ""
            J1141MK.Text = ""
            J1143MK.Text = ""
            J1161MK.Text = ""
            J1163MK.Text = ""
            J2141MK.Text = ""
            J2143MK.Text = ""
            J2161MK.Text = ""
            J2163MK.Text = ""
            J3141MK.Text = ""
            J3143MK.Text = ""
            J3161MK.Text = ""
            J3163MK.Text = ""
            oErrorObject = Nothing

            ' These three calls run in this order before any lookup. The Exist tests below read
            ' the HJERR table only after HJERR作(28) has run.
            CheckErr.HJERRW削()

            CheckErr.JT22CHK43(0)
            CheckErr.HJERR作(28)


            ' Each Exist call asks whether HJERR has an ERRCD row with this code and 正誤 = '×'. A
            ' match sets the paired marker and adds one to errCount. Codes paired with read-only
            ' fields only mark and count.
            If CheckErr.Exist(1, "EJB2251", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J251MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2252", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J253MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2253", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' oErrorObject takes only the first failing editable field in check order. For
                ' example, if EJB2254 and EJB2257 both fail, focus goes to J233, and J811 only
                ' gets its marker.
                J231MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J231
                End If
            End If
            If CheckErr.Exist(1, "EJB2254", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J233MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J233
                End If
            End If
            ' EJB2271 to EJB2274 are tested between EJB2254 and EJB2255, so the J214x fields come
            ' before J811 and J813 in focus priority, even though their codes sort later.
            If CheckErr.Exist(1, "EJB2271", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2161MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2272", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2163MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2273", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2141MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J2141
                End If
            End If
            If CheckErr.Exist(1, "EJB2274", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2143MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J2143
                End If
            End If
            If CheckErr.Exist(1, "EJB2255", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J831MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2256", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J833MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2257", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J811MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J811
                End If
            End If
            If CheckErr.Exist(1, "EJB2258", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J813MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J813
                End If
            End If
            If CheckErr.Exist(1, "EJB2275", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3161MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2276", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3163MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2277", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3141MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J3141
                End If
            End If
            If CheckErr.Exist(1, "EJB2278", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3143MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J3143
                End If
            End If
            If CheckErr.Exist(1, "EJB2259", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J911MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2260", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J913MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2261", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J891MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J891
                End If
            End If
            If CheckErr.Exist(1, "EJB2262", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J893MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J893
                End If
            End If
            If CheckErr.Exist(1, "EJB2263", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J991MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2264", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J993MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2265", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J971MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J971
                End If
            End If
            If CheckErr.Exist(1, "EJB2266", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J973MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J973
                End If
            End If
            If CheckErr.Exist(1, "EJB2267", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J1161MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2268", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J1163MK.Text = "ERR"
                errCount = errCount + 1
            End If
            If CheckErr.Exist(1, "EJB2269", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J1141MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J1141
                End If
            End If
            If CheckErr.Exist(1, "EJB2270", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J1143MK.Text = "ERR"
                errCount = errCount + 1
                If oErrorObject Is Nothing Then
                    oErrorObject = J1143
                End If
            End If
            エラー表示.Visible = True
            エラー数.Text = errCount
            ' When no editable field failed, focus is left where it was, even if some read-only
            ' fields are marked.
            If oErrorObject IsNot Nothing Then
                oErrorObject.Focus()
            End If
            ' gikbn1 is set to 2 and pm is written back to the session before the print window is
            ' requested, so any page that reads Session("Param") afterward sees the new value.
            pm.gikbn1 = 2
            Session("Param") = pm


            ' Window_Open receives the error print page with P=ERR1 and the title エラー印刷. This runs
            ' on every successful check, including when errCount is zero.
            Window_Open("BPRINT.aspx?P=ERR1", "エラー印刷")

            エラー表示.Text = ("エラー" & ChrW(&H3000) & errCount.ToString("#0") & " 件")
            Data_Check = True
        Catch ex As Exception
            ' Any exception from the checker or a control is shown with the method name, and the
            ' function returns False. Fields marked before the failure keep their "ERR" text.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on success and on failure, so the checker opened at the start is always
            ' closed.
            CheckErr.Close()
        End Try
    End Function
End Class
