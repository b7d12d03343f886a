' Web Forms page that shows one record of a cost breakdown form for the prefecture, insurer, year
' and division held in Session("Param"). Page_Load copies those values into page fields on every
' request. On the first request only, it locks the derived text boxes, sets up the headings and
' labels, and loads the record through Data_Set, which hands the reader's first row to Gamen_Set.
' Data_Update runs two UPDATE statements in order. Each must report a nonzero result, and a shared
' time stamp in gupdchk is written back to Session("UpdChk") after both succeed. Each of Data_Set
' and Data_Update has an overload that uses a connection the caller already opened. That overload
' logs an error and rethrows it instead of showing a message.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class J06002画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included. The session values must be copied into fields
    ''' each time so that later event handlers see them, while the control setup inside the
    ''' IsPostBack branch runs once per page visit.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect with only a URL ends the current response, so the assignments below
        ' are not reached when the session has expired or was never set up.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' The g-prefixed fields mirror the Param structure so the rest of the class can use them
        ' without going back to pm.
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
        ' Builds a fixed-width key of 4+6+2+3+2 = 17 characters: the year of gﾈﾝﾄﾞ, yyyyMM of
        ' gﾈﾝｹﾞﾂ, then zero-padded codes. For example, prefecture 5, insurer 12 and division 1 add
        ' "05", "012" and "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") _
                 & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") _
                 & gdiv.ToString("d2")
        ' When UpdChk is not in the session, gupdchk is left as it was and no error is raised
        ' here.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' The confirm scripts, ReadOnly flags and onfocus attributes are set only here, so they
        ' survive postbacks only through view state.
        If Not IsPostBack Then

            '戻るボタンのクライアント側イベント設定
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            転記.OnClientClick = "return confirm('「様式第６（その１）」より転記を行いますか？');"
            ' With gLock equal to 1 the page becomes view-only. The register, check and
            ' transcription buttons are hidden, and the back button stops asking for confirmation.
            If pm.gLock = 1 Then    'カレントユーザでロックしている
                登録ボタン.Visible = False      '登録ボタン無効
                ﾁｪｯｸボタン.Visible = False   '計算ボタン無効
                転記.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '入力項目ロック 
            J2021.ReadOnly = True
            J2031.ReadOnly = True
            ' In each J204 row only the columns numbered 0, 1, 4 and 5 are locked. The 2, 7 and 8
            ' columns, such as J204201, J204701 and J204801, stay editable, as the onfocus list
            ' below shows.
            J204001.ReadOnly = True
            J204101.ReadOnly = True
            J204401.ReadOnly = True
            J204501.ReadOnly = True
            J204002.ReadOnly = True
            J204102.ReadOnly = True
            J204402.ReadOnly = True
            J204502.ReadOnly = True
            J204003.ReadOnly = True
            J204103.ReadOnly = True
            J204403.ReadOnly = True
            J204503.ReadOnly = True
            J204004.ReadOnly = True
            J204104.ReadOnly = True
            J204404.ReadOnly = True
            J204504.ReadOnly = True
            J204005.ReadOnly = True
            J204105.ReadOnly = True
            J204405.ReadOnly = True
            J204505.ReadOnly = True
            J204006.ReadOnly = True
            J204106.ReadOnly = True
            J204406.ReadOnly = True
            J204506.ReadOnly = True
            J204007.ReadOnly = True
            J204107.ReadOnly = True
            J204407.ReadOnly = True
            J204507.ReadOnly = True
            J204008.ReadOnly = True
            J204108.ReadOnly = True
            J204408.ReadOnly = True
            J204508.ReadOnly = True
            J204009.ReadOnly = True
            J204109.ReadOnly = True
            J204409.ReadOnly = True
            J204509.ReadOnly = True

            ' In the J22 group, J2212, J2217 and J2218 are left editable. The eight boxes listed
            ' here are locked.
            J2201.ReadOnly = True
            J2202.ReadOnly = True
            J2207.ReadOnly = True
            J2208.ReadOnly = True
            J2205.ReadOnly = True
            J2211.ReadOnly = True
            J2215.ReadOnly = True
            J2221.ReadOnly = True

            ' The J3 block repeats the J2 layout control for control, with the same locked and
            ' editable split.
            J3021.ReadOnly = True
            J3031.ReadOnly = True
            J304001.ReadOnly = True
            J304101.ReadOnly = True
            J304401.ReadOnly = True
            J304501.ReadOnly = True
            J304002.ReadOnly = True
            J304102.ReadOnly = True
            J304402.ReadOnly = True
            J304502.ReadOnly = True
            J304003.ReadOnly = True
            J304103.ReadOnly = True
            J304403.ReadOnly = True
            J304503.ReadOnly = True
            J304004.ReadOnly = True
            J304104.ReadOnly = True
            J304404.ReadOnly = True
            J304504.ReadOnly = True
            J304005.ReadOnly = True
            J304105.ReadOnly = True
            J304405.ReadOnly = True
            J304505.ReadOnly = True
            J304006.ReadOnly = True
            J304106.ReadOnly = True
            J304406.ReadOnly = True
            J304506.ReadOnly = True
            J304007.ReadOnly = True
            J304107.ReadOnly = True
            J304407.ReadOnly = True
            J304507.ReadOnly = True
            J304008.ReadOnly = True
            J304108.ReadOnly = True
            J304408.ReadOnly = True
            J304508.ReadOnly = True
            J304009.ReadOnly = True
            J304109.ReadOnly = True
            J304409.ReadOnly = True
            J304509.ReadOnly = True

            J3201.ReadOnly = True
            J3202.ReadOnly = True
            J3207.ReadOnly = True
            J3208.ReadOnly = True
            J3205.ReadOnly = True
            J3211.ReadOnly = True
            J3215.ReadOnly = True
            J3221.ReadOnly = True

            ' Every J52 box handled on this page is locked. J5191 below is also locked, while its
            ' counterparts J2191 and J3191 stay editable.
            J5211.ReadOnly = True
            J5212.ReadOnly = True
            J5217.ReadOnly = True
            J5219.ReadOnly = True
            J5215.ReadOnly = True
            J5213.ReadOnly = True
            J5218.ReadOnly = True
            J5220.ReadOnly = True

            J5191.ReadOnly = True

            ' Selecting the whole text on focus lets typing replace the value. Read-only boxes get
            ' the same attribute, so their contents can still be selected.
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0019.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")

            J1212.Attributes.Add("onfocus", "this.select();")
            J1217.Attributes.Add("onfocus", "this.select();")
            J1218.Attributes.Add("onfocus", "this.select();")

            J2021.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J204201.Attributes.Add("onfocus", "this.select();")
            J204701.Attributes.Add("onfocus", "this.select();")
            J204801.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")
            J204002.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J204202.Attributes.Add("onfocus", "this.select();")
            J204702.Attributes.Add("onfocus", "this.select();")
            J204802.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")
            J204003.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J204203.Attributes.Add("onfocus", "this.select();")
            J204703.Attributes.Add("onfocus", "this.select();")
            J204803.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")
            J204004.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J204204.Attributes.Add("onfocus", "this.select();")
            J204704.Attributes.Add("onfocus", "this.select();")
            J204804.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")
            J204005.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J204205.Attributes.Add("onfocus", "this.select();")
            J204705.Attributes.Add("onfocus", "this.select();")
            J204805.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")
            J204006.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J204206.Attributes.Add("onfocus", "this.select();")
            J204706.Attributes.Add("onfocus", "this.select();")
            J204806.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")
            J204007.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J204207.Attributes.Add("onfocus", "this.select();")
            J204707.Attributes.Add("onfocus", "this.select();")
            J204807.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")
            J204008.Attributes.Add("onfocus", "this.select();")
            J204108.Attributes.Add("onfocus", "this.select();")
            J204208.Attributes.Add("onfocus", "this.select();")
            J204708.Attributes.Add("onfocus", "this.select();")
            J204808.Attributes.Add("onfocus", "this.select();")
            J204408.Attributes.Add("onfocus", "this.select();")
            J204508.Attributes.Add("onfocus", "this.select();")
            J204009.Attributes.Add("onfocus", "this.select();")
            J204109.Attributes.Add("onfocus", "this.select();")
            J204209.Attributes.Add("onfocus", "this.select();")
            J204709.Attributes.Add("onfocus", "this.select();")
            J204809.Attributes.Add("onfocus", "this.select();")
            J204409.Attributes.Add("onfocus", "this.select();")
            J204509.Attributes.Add("onfocus", "this.select();")

            J2201.Attributes.Add("onfocus", "this.select();")
            J2202.Attributes.Add("onfocus", "this.select();")
            J2207.Attributes.Add("onfocus", "this.select();")
            J2208.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")
            J2211.Attributes.Add("onfocus", "this.select();")
            J2212.Attributes.Add("onfocus", "this.select();")
            J2217.Attributes.Add("onfocus", "this.select();")
            J2218.Attributes.Add("onfocus", "this.select();")
            J2215.Attributes.Add("onfocus", "this.select();")
            J2221.Attributes.Add("onfocus", "this.select();")

            J3021.Attributes.Add("onfocus", "this.select();")
            J3031.Attributes.Add("onfocus", "this.select();")
            J304001.Attributes.Add("onfocus", "this.select();")
            J304101.Attributes.Add("onfocus", "this.select();")
            J304201.Attributes.Add("onfocus", "this.select();")
            J304701.Attributes.Add("onfocus", "this.select();")
            J304801.Attributes.Add("onfocus", "this.select();")
            J304401.Attributes.Add("onfocus", "this.select();")
            J304501.Attributes.Add("onfocus", "this.select();")
            J304002.Attributes.Add("onfocus", "this.select();")
            J304102.Attributes.Add("onfocus", "this.select();")
            J304202.Attributes.Add("onfocus", "this.select();")
            J304702.Attributes.Add("onfocus", "this.select();")
            J304802.Attributes.Add("onfocus", "this.select();")
            J304402.Attributes.Add("onfocus", "this.select();")
            J304502.Attributes.Add("onfocus", "this.select();")
            J304003.Attributes.Add("onfocus", "this.select();")
            J304103.Attributes.Add("onfocus", "this.select();")
            J304203.Attributes.Add("onfocus", "this.select();")
            J304703.Attributes.Add("onfocus", "this.select();")
            J304803.Attributes.Add("onfocus", "this.select();")
            J304403.Attributes.Add("onfocus", "this.select();")
            J304503.Attributes.Add("onfocus", "this.select();")
            J304004.Attributes.Add("onfocus", "this.select();")
            J304104.Attributes.Add("onfocus", "this.select();")
            J304204.Attributes.Add("onfocus", "this.select();")
            J304704.Attributes.Add("onfocus", "this.select();")
            J304804.Attributes.Add("onfocus", "this.select();")
            J304404.Attributes.Add("onfocus", "this.select();")
            J304504.Attributes.Add("onfocus", "this.select();")
            J304005.Attributes.Add("onfocus", "this.select();")
            J304105.Attributes.Add("onfocus", "this.select();")
            J304205.Attributes.Add("onfocus", "this.select();")
            J304705.Attributes.Add("onfocus", "this.select();")
            J304805.Attributes.Add("onfocus", "this.select();")
            J304405.Attributes.Add("onfocus", "this.select();")
            J304505.Attributes.Add("onfocus", "this.select();")
            J304006.Attributes.Add("onfocus", "this.select();")
            J304106.Attributes.Add("onfocus", "this.select();")
            J304206.Attributes.Add("onfocus", "this.select();")
            J304706.Attributes.Add("onfocus", "this.select();")
            J304806.Attributes.Add("onfocus", "this.select();")
            J304406.Attributes.Add("onfocus", "this.select();")
            J304506.Attributes.Add("onfocus", "this.select();")
            J304007.Attributes.Add("onfocus", "this.select();")
            J304107.Attributes.Add("onfocus", "this.select();")
            J304207.Attributes.Add("onfocus", "this.select();")
            J304707.Attributes.Add("onfocus", "this.select();")
            J304807.Attributes.Add("onfocus", "this.select();")
            J304407.Attributes.Add("onfocus", "this.select();")
            J304507.Attributes.Add("onfocus", "this.select();")
            J304008.Attributes.Add("onfocus", "this.select();")
            J304108.Attributes.Add("onfocus", "this.select();")
            J304208.Attributes.Add("onfocus", "this.select();")
            J304708.Attributes.Add("onfocus", "this.select();")
            J304808.Attributes.Add("onfocus", "this.select();")
            J304408.Attributes.Add("onfocus", "this.select();")
            J304508.Attributes.Add("onfocus", "this.select();")
            J304009.Attributes.Add("onfocus", "this.select();")
            J304109.Attributes.Add("onfocus", "this.select();")
            J304209.Attributes.Add("onfocus", "this.select();")
            J304709.Attributes.Add("onfocus", "this.select();")
            J304809.Attributes.Add("onfocus", "this.select();")
            J304409.Attributes.Add("onfocus", "this.select();")
            J304509.Attributes.Add("onfocus", "this.select();")

            J3201.Attributes.Add("onfocus", "this.select();")
            J3202.Attributes.Add("onfocus", "this.select();")
            J3207.Attributes.Add("onfocus", "this.select();")
            J3208.Attributes.Add("onfocus", "this.select();")
            J3205.Attributes.Add("onfocus", "this.select();")
            J3211.Attributes.Add("onfocus", "this.select();")
            J3212.Attributes.Add("onfocus", "this.select();")
            J3217.Attributes.Add("onfocus", "this.select();")
            J3218.Attributes.Add("onfocus", "this.select();")
            J3215.Attributes.Add("onfocus", "this.select();")
            J3221.Attributes.Add("onfocus", "this.select();")

            J4212.Attributes.Add("onfocus", "this.select();")
            J4217.Attributes.Add("onfocus", "this.select();")
            J4218.Attributes.Add("onfocus", "this.select();")

            J5211.Attributes.Add("onfocus", "this.select();")
            J5212.Attributes.Add("onfocus", "this.select();")
            J5217.Attributes.Add("onfocus", "this.select();")
            J5219.Attributes.Add("onfocus", "this.select();")
            J5215.Attributes.Add("onfocus", "this.select();")
            J5213.Attributes.Add("onfocus", "this.select();")
            J5218.Attributes.Add("onfocus", "this.select();")
            J5220.Attributes.Add("onfocus", "this.select();")

            J2191.Attributes.Add("onfocus", "this.select();")
            J3191.Attributes.Add("onfocus", "this.select();")
            J5191.Attributes.Add("onfocus", "this.select();")

            ' The label is hidden, so it is not rendered, but its Text is still held for server
            ' code across postbacks.
            Me.NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            Me.NENDO.Visible = False
            ' The heading uses GetWarekiR instead of GetWareki for the era-year text, followed by
            ' the form title.
            Me.見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　" &
                "療養給付費負担金対象費用額内訳表（市町村（全体分））"
            Me.TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The filter is built by joining strings. TCD.Text is already zero-padded to two
            ' digits, so code 5 gives "TCD = 05". The empty string is the last argument passed to
            ' Refer.
            Me.TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & Me.TCD.Text, "")
            Me.HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer lookup needs both codes, because the filter uses HCD and TCD together.
            ' HCD is padded to three digits, so 12 gives "012".
            Me.HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & Me.HCD.Text & " and TCD = " & Me.TCD.Text, "")
            ' Each template carries a {0} year placeholder. The array returned by
            ' CreateItemStringWithPeriod is read by position, so element 0 and element 1 follow
            ' the template order.
            Dim itm As String() = {"{0}年 3月から", "{0}年 2月まで"}
            Dim wkItmmArry() As String = cm.CreateItemStringWithPeriod(itm, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), 1)
            Me.Label2000.Text = wkItmmArry(0)
            Me.Label2001.Text = wkItmmArry(1)
            ' One year string feeds two labels. Label2007 gets the same text with a suffix added.
            Dim itmYear As String = "{0}年 4月 1日"
            Dim wkStr As String = cm.CreateItemStringWithYear(itmYear, gﾈﾝﾄﾞ.ToString("yyyyMMdd"))
            Me.Label2002.Text = wkStr
            Me.Label2007.Text = wkStr & "現在一般被保険者数"
            ' The itm variable is reused with a second pair of templates for the next period
            ' labels, using the same offset argument of 1.
            itm = {"{0}年 4月から", "{0}年 3月まで"}
            wkItmmArry = cm.CreateItemStringWithPeriod(itm, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), 1)
            Me.Label2005.Text = wkItmmArry(0)
            Me.Label2006.Text = wkItmmArry(1)

            ' The Boolean result is ignored. If loading fails, Data_Set shows its own message and
            ' the page still renders with the setup above.
            Data_Set()

            ' Walks only two levels, the page's direct children and their children. It focuses the
            ' first TextBox that is visible and not read-only. Late binding is used here, and
            ' AndAlso ensures Visible and ReadOnly are read only on text boxes.
            For Each ctl1 As Object In Me.Page.Controls
                For Each ctl2 As Object In ctl1.Controls
                    ' The type name must match exactly, so a class derived from TextBox does not
                    ' qualify.
                    If ctl2.GetType().ToString = "System.Web.UI.WebControls.TextBox" AndAlso (ctl2.Visible = True And ctl2.ReadOnly = False) Then
                        ctl2.Focus()
                        ' Exit For leaves only the inner loop. Each top-level container can call
                        ' Focus on its own first match, and the last call made decides where focus
                        ' lands.
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Opens its own connection, reads at most one row into the controls through Gamen_Set, and
    ''' always disconnects. It returns True even when no row exists, and returns False after showing
    ''' the error through JMsgBox.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim rtn As Boolean = False

        ' The SQL is built outside the Try, so an exception thrown while building it leaves this
        ' method without the message box.
        strSQL = Sql_Select_Set()

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            dbReader = db.ExecuteSql2(strSQL, -1)
            ' Only the first row is used. Any further rows are ignored, and with no rows the
            ' controls keep their current values.
            If dbReader.HasRows = True Then
                dbReader.Read()
                Gamen_Set(dbReader)
            End If

            rtn = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before Disconnect runs, so the connection is released whether
            ' the read succeeded or failed.
            If Not dbReader Is Nothing Then dbReader.Dispose()
            db.Disconnect()
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Uses a connection the caller already opened and leaves connecting and disconnecting to the
    ''' caller. A failure is written to the log and thrown again rather than shown to the user.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim rtn As Boolean = False

        ' The method name is taken through reflection, so the log entry names the method that
        ' failed.
        Dim thismethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        strSQL = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(strSQL, -1)
            If dr.HasRows = True Then
                dr.Read()
                Gamen_Set(dr)
            End If
            ' The reader is disposed here on success and in the Catch on failure, so both paths
            ' release it before leaving.
            dr.Dispose()
            rtn = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' Each log entry records the client address, browser name and version, user id, page
            ' name and method name, along with the exception source and message.
            Dim ipaddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipaddress, Browser, guserid, "J06002画", thismethod, ex.Source, ex.Message))
            Throw ex
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' Stamps gupdchk(0) and opens its own connection and transaction. It runs the two updates in
    ''' order and commits only when both report a nonzero result. On any failure it rolls back,
    ''' shows the message and returns False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Dim Conn As Boolean = False
        Dim rtn As Boolean = False
        Dim dtNow As DateTime = DateTime.Now

        ' The new check stamp is 19 characters of "yyyy/MM/dd HH:mm:ss" plus the millisecond with
        ' zero padding to 3 digits. Cutting to 20 keeps its first digit: millisecond 457 ends the
        ' stamp in "4", and 7 ends it in "0". The length is always at least 20, so Substring cannot fail.
        ' gupdchk must already hold at least three elements from Session("UpdChk").
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try

            '接続
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Conn records that the connection was opened, so the Catch only rolls back and
            ' disconnects a connection that exists.
            Conn = True

            '開始
            db.BeginTransaction()

            'Update処理
            strSQL = Sql_Update_Set_01()
            ' A zero result from ExecuteSql5 is treated as another user having changed the data
            ' first. The exception jumps to the rollback below.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Both statements run in the same transaction, so a zero result here also rolls back
            ' the first update.
            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'commit Transaction
            db.CommitTransaction()

            '切断
            db.Disconnect()

            ' The three stamps are aligned to the new value and stored in the session only after
            ' the commit. A failed update never reaches these lines.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            rtn = True
        Catch ex As Exception
            If Conn Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' The tag "Data_Updatet" is passed to JMsgBox exactly as written, and the method then
            ' returns False.
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return rtn
    End Function
    ''' <summary>
    ''' Runs the same two updates on the caller's connection without beginning, committing or
    ''' rolling back a transaction. The caller owns the transaction. The session stamp is replaced
    ''' here, before the caller commits.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Dim rtn As Boolean = False
        Dim thismethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim dtNow As DateTime = DateTime.Now

        ' The stamp is built the same way as in the overload without arguments: 19 characters plus
        ' the first digit of the millisecond padded to 3 digits.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            'Update処理
            strSQL = Sql_Update_Set_01()
            ' As in the overload without arguments, a zero result ends the method with the message
            ' that another user processed the data.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' These lines run only after both statements succeed. They are not tied to the
            ' caller's later commit or rollback.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            rtn = True
        Catch ex As Exception
            ' Logs in the same format as the Data_Set overload, then rethrows so the caller can
            ' roll back its transaction.
            Dim ipaddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipaddress, Browser, guserid, "J06002画", thismethod, ex.Source, ex.Message))
            Throw ex
        End Try

        Return rtn
    End Function

End Class
