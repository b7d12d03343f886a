' Displays and saves one row of table JISY07021, picked by the fiscal year, prefecture code and
' insurer code that Page_Load copies from the session parameter struct on every request. On first
' load, Data_Set and Gamen_Set fill read-only textboxes from that row, formatting amounts with
' thousands separators and rates with four decimals. 登録ボタン_Click writes the values back inside one
' transaction, through Data_Update, ClsKousin and a re-read. 戻るボタン_Click may delete the row before
' redirecting. The gupdchk array, mirrored in Session "UpdChk", carries the UPDCHK value between
' requests, so an UPDATE matches the row only while its UPDCHK still equals the value last read.
Imports System.Data.Odbc

Public Class J06021Z画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are copies of the session parameter struct's members. Page_Load refills them on
    ''' every request, because a page instance and its fields do not outlive one request.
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
    ''' Nine-slot key array (indexes 0 to 8), shared with Session "UpdChk". Index 1 holds the UPDCHK
    ''' value the row had when this page last read or wrote it. Index 0 holds the new value an
    ''' update writes. 登録ボタン_Click saves index 2 and restores it after a failure.
    ''' </summary>
    Private gupdchk(8) As String

    Dim cm As New ClsCommon
    Private pm As ClsCommon.Param_Struct
    ''' <summary>
    ''' Runs before any button handler on every request, so the fields are current by the time
    ''' 登録ボタン_Click or 戻るボタン_Click read them. The control setup, headings and data load inside the
    ''' IsPostBack check happen only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without the struct there is no year or code to select by, so the user is sent to login
        ' with mode=timeout. A one-argument Response.Redirect ends the request, so the copies
        ' below are not reached.
        If Session.Item("Param") Is Nothing Then

            Response.Redirect("../KLKYO/login.aspx?mode=timeout")

        Else
            ' Every per-request field below is taken from this struct, so a change to the session
            ' struct shows on the next request.
            pm = Session.Item("Param")
        End If

        Dim dctl As Object

        'セッション変数を取得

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

        ' Concatenates four parts: the four-digit year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ (six
        ' digits), the prefecture code padded to two digits, the insurer code padded to three and
        ' gdiv padded to two. For example, prefecture 7, insurer 45 and gdiv 2 give the tail
        ' "0704502", and the whole key is 17 characters while each code fits its width.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' Restores the key array saved by the previous request. On a first visit nothing is saved,
        ' and the array declared above stays in use until Gamen_Set fills it.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session.Item("UpdChk")
        End If

        If Not IsPostBack Then
            ' The confirm text also serves as a flag. 戻るボタン_Click checks whether OnClientClick is
            ' empty to choose between a plain exit and a cancel that may delete the row. A
            ' successful registration clears the text, and the property keeps its value across
            ' postbacks in view state.
            Me.戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When gLock is 1 the page is view-only: the register button is hidden, there is no
            ' confirm prompt, and 戻るボタン_Click redirects straight away.
            If pm.gLock = 1 Then
                Me.登録ボタン.Visible = False
                Me.戻るボタン.OnClientClick = ""
            End If
            Me.NENDO.Visible = False
            ' Every data textbox is made read-only, and the J2001nn ones are also hidden. Their
            ' text is still read later, by the 割合区分 labels in Gamen_Set and by Sql_Update_Set_01.
            J204001.ReadOnly = True
            J204101.ReadOnly = True
            J200101.ReadOnly = True
            J200101.Visible = False
            J204401.ReadOnly = True
            J204501.ReadOnly = True
            J204002.ReadOnly = True
            J204102.ReadOnly = True
            J200102.ReadOnly = True
            J200102.Visible = False
            J204402.ReadOnly = True
            J204502.ReadOnly = True
            J204003.ReadOnly = True
            J204103.ReadOnly = True
            J200103.ReadOnly = True
            J200103.Visible = False
            J204403.ReadOnly = True
            J204503.ReadOnly = True
            J204004.ReadOnly = True
            J204104.ReadOnly = True
            J200104.ReadOnly = True
            J200104.Visible = False
            J204404.ReadOnly = True
            J204504.ReadOnly = True
            J204005.ReadOnly = True
            J204105.ReadOnly = True
            J200105.ReadOnly = True
            J200105.Visible = False
            J204405.ReadOnly = True
            J204505.ReadOnly = True
            J204006.ReadOnly = True
            J204106.ReadOnly = True
            J200106.ReadOnly = True
            J200106.Visible = False
            J204406.ReadOnly = True
            J204506.ReadOnly = True
            J204007.ReadOnly = True
            J204107.ReadOnly = True
            J200107.ReadOnly = True
            J200107.Visible = False
            J204407.ReadOnly = True
            J204507.ReadOnly = True
            J204008.ReadOnly = True
            J204108.ReadOnly = True
            J200108.ReadOnly = True
            J200108.Visible = False
            J204408.ReadOnly = True
            J204508.ReadOnly = True
            J204009.ReadOnly = True
            J204109.ReadOnly = True
            J200109.ReadOnly = True
            J200109.Visible = False
            J204409.ReadOnly = True
            J204509.ReadOnly = True
            J2201.ReadOnly = True
            J2205.ReadOnly = True

            ' Every textbox, read-only ones included, selects its whole text when it gets focus.
            Me.Text005.Attributes.Add("onfocus", "this.select();")
            Me.J204001.Attributes.Add("onfocus", "this.select();")
            Me.J204101.Attributes.Add("onfocus", "this.select();")
            Me.J200101.Attributes.Add("onfocus", "this.select();")
            Me.J204401.Attributes.Add("onfocus", "this.select();")
            Me.J204501.Attributes.Add("onfocus", "this.select();")
            Me.J204002.Attributes.Add("onfocus", "this.select();")
            Me.J204102.Attributes.Add("onfocus", "this.select();")
            Me.J200102.Attributes.Add("onfocus", "this.select();")
            Me.J204402.Attributes.Add("onfocus", "this.select();")
            Me.J204502.Attributes.Add("onfocus", "this.select();")
            Me.J204003.Attributes.Add("onfocus", "this.select();")
            Me.J204103.Attributes.Add("onfocus", "this.select();")
            Me.J200103.Attributes.Add("onfocus", "this.select();")
            Me.J204403.Attributes.Add("onfocus", "this.select();")
            Me.J204503.Attributes.Add("onfocus", "this.select();")
            Me.J204004.Attributes.Add("onfocus", "this.select();")
            Me.J204104.Attributes.Add("onfocus", "this.select();")
            Me.J200104.Attributes.Add("onfocus", "this.select();")
            Me.J204404.Attributes.Add("onfocus", "this.select();")
            Me.J204504.Attributes.Add("onfocus", "this.select();")
            Me.J204005.Attributes.Add("onfocus", "this.select();")
            Me.J204105.Attributes.Add("onfocus", "this.select();")
            Me.J200105.Attributes.Add("onfocus", "this.select();")
            Me.J204405.Attributes.Add("onfocus", "this.select();")
            Me.J204505.Attributes.Add("onfocus", "this.select();")
            Me.J204006.Attributes.Add("onfocus", "this.select();")
            Me.J204106.Attributes.Add("onfocus", "this.select();")
            Me.J200106.Attributes.Add("onfocus", "this.select();")
            Me.J204406.Attributes.Add("onfocus", "this.select();")
            Me.J204506.Attributes.Add("onfocus", "this.select();")
            Me.J204007.Attributes.Add("onfocus", "this.select();")
            Me.J204107.Attributes.Add("onfocus", "this.select();")
            Me.J200107.Attributes.Add("onfocus", "this.select();")
            Me.J204407.Attributes.Add("onfocus", "this.select();")
            Me.J204507.Attributes.Add("onfocus", "this.select();")
            Me.J204008.Attributes.Add("onfocus", "this.select();")
            Me.J204108.Attributes.Add("onfocus", "this.select();")
            Me.J200108.Attributes.Add("onfocus", "this.select();")
            Me.J204408.Attributes.Add("onfocus", "this.select();")
            Me.J204508.Attributes.Add("onfocus", "this.select();")
            Me.J204009.Attributes.Add("onfocus", "this.select();")
            Me.J204109.Attributes.Add("onfocus", "this.select();")
            Me.J200109.Attributes.Add("onfocus", "this.select();")
            Me.J204409.Attributes.Add("onfocus", "this.select();")
            Me.J204509.Attributes.Add("onfocus", "this.select();")
            Me.J2201.Attributes.Add("onfocus", "this.select();")
            Me.J2205.Attributes.Add("onfocus", "this.select();")
            Me.Text006.Attributes.Add("onfocus", "this.select();")

            Me.NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            Me.NENDO.Visible = False
            Me.見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（新規分）"
            ' TCD and HCD are zero-padded, so 7 shows as "07" and 45 as "045". The same text is
            ' spliced unquoted into the master lookups, where it compares as a number.
            Me.TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            Me.TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            Me.HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            Me.HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & Me.HCD.Text & " and TCD = " & TCD.Text, "")

            ' Loads the row using a connection of its own. When no row matches, the textboxes keep
            ' their markup defaults and gupdchk is not refreshed from the database.
            Call Data_Set()

            ' Gives focus to a visible, editable TextBox found two levels down in the page's
            ' control tree. Exit For ends only the inner loop over one container's children; the
            ' outer loop then moves on to the next top-level control.
            For Each dctl In Me.Page.Controls
                For Each item As Object In dctl.Controls
                    ' Comparing the full type name matches TextBox itself and no class derived
                    ' from it.
                    If item.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If item.Visible = True And item.ReadOnly = False Then
                            item.Focus()
                            Exit For
                        End If
                    End If
                Next item
            Next dctl

        End If
    End Sub

    ''' <summary>
    ''' データセット処理　gridview処理があるため(コネクションを閉じない)<br/>
    ''' 引数：なし<br/>
    ''' 戻値：Boolean　True:データあり　False;データなし　※保留 
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean

        '読込データセット
        Dim RdJS06 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' This overload owns its connection from Connect to Disconnect, so it reads outside any
        ' transaction. Page_Load uses it on first load.
        Dim cn As New OdbcDbIf
        Dim bln As Boolean = False

        '編集モード表示
        strSQL = Sql_Select_Set()

        Try
            cn.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            RdJS06 = cn.ExecuteSql2(strSQL, -1)
            ' Only the first row is read and shown, even if the WHERE clause in Sql_Select_Set
            ' matches more than one.
            If RdJS06.HasRows Then
                RdJS06.Read()
                Call Gamen_Set(RdJS06)
            End If
            cn.Disconnect()

            RdJS06.Dispose()

            ' bln becomes True whether or not a row existed. It stays False only when an exception
            ' was caught.
            bln = True

        Catch ex As Exception
            ' RdJS06 is still Nothing if Connect or ExecuteSql2 throws, which is why it is checked
            ' before Dispose.
            If Not RdJS06 Is Nothing Then
                RdJS06.Dispose()
            End If
            ' The error is shown as a browser alert through JMsgBox and does not propagate, so
            ' Page_Load carries on to the focus loop.
            cn.Disconnect()
            '呼び出し元ptn４
            Call JMsgBox("Data_Set", ex.Message)
        End Try

        Return bln

    End Function

    ''' <summary>
    ''' データセット処理　db指定<br/>
    ''' 引数：なし<br/>
    ''' 戻値：Boolean　True:データあり　False;データなし　※保留 
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        '読込データセット
        Dim RdJS06 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim bln As Boolean = False

        ' The method name fills the location field of the error log line written in the Catch.
        Dim strStackTrace As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '編集モード表示
        strSQL = Sql_Select_Set()

        Try
            ' Runs on the caller's OdbcDbIf. Inside 登録ボタン_Click this read happens within the open
            ' transaction, so it sees the UPDCHK that Data_Update has just written.
            RdJS06 = db.ExecuteSql2(strSQL, -1)
            ' When no row matches, the screen and gupdchk are left as they were.
            If RdJS06.HasRows Then

                RdJS06.Read()
                Call Gamen_Set(RdJS06)

            End If

            RdJS06.Dispose()

            bln = True

        Catch ex As Exception
            ' Logs the error and rethrows it, so 登録ボタン_Click rolls back the whole transaction.
            ' Throw ex restarts the exception's stack trace at this line.
            If RdJS06 IsNot Nothing Then RdJS06.Dispose()
            Dim sUserHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim sBrowser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                                                         sUserHostAddress,
                                                         sBrowser,
                                                         guserid,
                                                         "J06021Z画",
                                                         strStackTrace,
                                                         ex.Source,
                                                         ex.Message))
            Throw ex

        End Try

        Return bln

    End Function

    ''' <summary>
    ''' データの更新を行う<br/>
    ''' 引数：なし<br/>
    ''' 戻値：Boolean   True:データ更新 False:データ不正(排他含む) 
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Update() As Boolean

        ' This variant opens its own connection and transaction, commits them itself, and
        ' otherwise follows the same key steps as the overload that takes an OdbcDbIf.
        Dim strSQL01 As String = ""
        Dim dbIf As New OdbcDbIf
        Dim RtCd As Integer
        Dim conStart As Boolean = False
        Dim bln As Boolean = False

        '更新キーのセット（エラーコード）
        Dim dtwrk As Date = Date.Now
        ' The key is "yyyy/MM/dd HH:mm:ss" (19 characters) plus the millisecond count padded to 3 digits. At
        ' 345 ms it reads "...:15345", and at 7 ms it reads "...:15007".
        gupdchk(0) = dtwrk.ToString("yyyy/MM/dd HH:mm:ss") & dtwrk.Millisecond.ToString("000")

        '更新キーのセット（SQL文）
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' If Connect fails, conStart is still False, so the Catch neither rolls back nor
        ' disconnects.
        Try
            dbIf.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)

            ''トランザクション開始
            conStart = True
            dbIf.BeginTransaction()

            strSQL01 = Sql_Update_Set_01()

            RtCd = dbIf.ExecuteSql5(strSQL01, -1)

            ' A result of 0 is taken to mean no row matched the WHERE clause. The UPDCHK still
            ' stored no longer equals gupdchk(1), so someone else changed the row after this page
            ' read it.
            If RtCd = 0 Then

                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            End If

            ''コミット処理
            dbIf.CommitTransaction()

            ''切断
            dbIf.Disconnect()

            ' The new key becomes the expected one only after the commit, so the next save from
            ' this session looks for the UPDCHK just written.
            gupdchk(1) = gupdchk(0)
            Session.Item("UpdChk") = gupdchk

            bln = True

        Catch ex As Exception
            ' Roll back and disconnect only when Connect succeeded; a failed Connect has nothing
            ' to undo.
            If conStart Then
                dbIf.RollbackTransaction()
                dbIf.Disconnect()
            End If

            Call JMsgBox("Data_Updatet", ex.Message)

        End Try

        Return bln

    End Function

    ''' <summary>
    ''' 　データの更新を行う<br/>
    ''' 引数：db コネクション<br/>
    ''' 戻値：なし 
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim strSQL01 As String = ""
        Dim RtCd As Integer

        Dim bln As Boolean = False

        ' The method name fills the location field of the error log line written in the Catch.
        Dim strStackTrace As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新キーのセット（エラーコード）
        Dim dtwrk As Date = Date.Now
        ' The next step keeps the first 20 characters: the 19-character timestamp plus the first
        ' millisecond digit. So 345 ms is stored ending ":153" and 7 ms ending ":150".
        gupdchk(0) = dtwrk.ToString("yyyy/MM/dd HH:mm:ss") & dtwrk.Millisecond.ToString("000")

        '更新キーのセット（SQL文）
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' Uses the caller's OdbcDbIf and transaction. Committing or rolling back is left to
        ' 登録ボタン_Click.
        Try
            strSQL01 = Sql_Update_Set_01()

            RtCd = db.ExecuteSql5(strSQL01, -1)

            ' Zero affected rows means the UPDCHK in the WHERE clause no longer matched. Throwing
            ' makes the caller roll back everything done in the transaction.
            If RtCd = 0 Then

                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            End If

            ' Session is updated before the caller commits. If the caller later rolls back,
            ' 登録ボタン_Click writes the saved keys back into Session.
            gupdchk(1) = gupdchk(0)
            Session.Item("UpdChk") = gupdchk

            bln = True

        Catch ex As Exception
            ' Logs the failure with client address, browser, user and method name, then rethrows
            ' so the caller's Catch runs.
            Dim sUserHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim sBrowser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                                                         sUserHostAddress,
                                                         sBrowser,
                                                         guserid,
                                                         "J06021Z画",
                                                         strStackTrace,
                                                         ex.Source,
                                                         ex.Message))
            Throw ex

        End Try

        Return bln

    End Function

    ''' <summary>
    ''' データの読み込み<br/>
    ''' 引数：なし<br/>
    ''' 戻り値：なし 
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""

        ' Every column comes back aliased with a tb1_ prefix. Those aliases are the exact names
        ' Gamen_Set reads, so the two must change together.
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J204001 as tb1_J204001"
        strSQL += ",tb1.J204002 as tb1_J204002"
        strSQL += ",tb1.J204003 as tb1_J204003"
        strSQL += ",tb1.J204004 as tb1_J204004"
        strSQL += ",tb1.J204005 as tb1_J204005"
        strSQL += ",tb1.J204006 as tb1_J204006"
        strSQL += ",tb1.J204007 as tb1_J204007"
        strSQL += ",tb1.J204008 as tb1_J204008"
        strSQL += ",tb1.J204009 as tb1_J204009"
        strSQL += ",tb1.J204101 as tb1_J204101"
        strSQL += ",tb1.J204102 as tb1_J204102"
        strSQL += ",tb1.J204103 as tb1_J204103"
        strSQL += ",tb1.J204104 as tb1_J204104"
        strSQL += ",tb1.J204105 as tb1_J204105"
        strSQL += ",tb1.J204106 as tb1_J204106"
        strSQL += ",tb1.J204107 as tb1_J204107"
        strSQL += ",tb1.J204108 as tb1_J204108"
        strSQL += ",tb1.J204109 as tb1_J204109"
        strSQL += ",tb1.J204401 as tb1_J204401"
        strSQL += ",tb1.J204402 as tb1_J204402"
        strSQL += ",tb1.J204403 as tb1_J204403"
        strSQL += ",tb1.J204404 as tb1_J204404"
        strSQL += ",tb1.J204405 as tb1_J204405"
        strSQL += ",tb1.J204406 as tb1_J204406"
        strSQL += ",tb1.J204407 as tb1_J204407"
        strSQL += ",tb1.J204408 as tb1_J204408"
        strSQL += ",tb1.J204409 as tb1_J204409"
        strSQL += ",tb1.J204501 as tb1_J204501"
        strSQL += ",tb1.J204502 as tb1_J204502"
        strSQL += ",tb1.J204503 as tb1_J204503"
        strSQL += ",tb1.J204504 as tb1_J204504"
        strSQL += ",tb1.J204505 as tb1_J204505"
        strSQL += ",tb1.J204506 as tb1_J204506"
        strSQL += ",tb1.J204507 as tb1_J204507"
        strSQL += ",tb1.J204508 as tb1_J204508"
        strSQL += ",tb1.J204509 as tb1_J204509"
        strSQL += ",tb1.J200101 as tb1_J200101"
        strSQL += ",tb1.J200102 as tb1_J200102"
        strSQL += ",tb1.J200103 as tb1_J200103"
        strSQL += ",tb1.J200104 as tb1_J200104"
        strSQL += ",tb1.J200105 as tb1_J200105"
        strSQL += ",tb1.J200106 as tb1_J200106"
        strSQL += ",tb1.J200107 as tb1_J200107"
        strSQL += ",tb1.J200108 as tb1_J200108"
        strSQL += ",tb1.J200109 as tb1_J200109"
        strSQL += ",tb1.J2201 as tb1_J2201"
        strSQL += ",tb1.J2205 as tb1_J2205"
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL += " from JISY07021 as tb1"
        ' NENDO is compared with gﾈﾝﾄﾞ turned to text by VB's implicit Date-to-String conversion.
        ' Sql_Update_Set_01 and 戻るボタン_Click build it the same way, so all three statements address
        ' the same row. TCD and HCD are compared as unpadded numbers, and the row must also have
        ' HCD between 300 and 887 and DIV 02.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & " and " & " tb1.HCD between 300 and 887 " & " and " & " tb1.DIV = 02"
        strSQL += ";"

        Return strSQL

    End Function

    ''' <summary>
    ''' 読取データを元に画面をセットする<br/>
    ''' 引数：Rd 読込データセット<br/>
    ''' 戻値：なし 
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        'テキストボックス
        J204001.Text = IIf(Not IsDBNull(Rd("tb1_J204001")), Rd("tb1_J204001"), "")
        ' Amounts get thousands separators, so 1234567 shows as "1,234,567". A NULL amount shows
        ' as "0", while the J2040nn and J2001nn text columns show empty for NULL.
        J204101.Text = IIf(Not IsDBNull(Rd("tb1_J204101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        ' The hidden J2001nn value is kept as plain text, because the 割合区分 labels below are
        ' derived from it.
        J200101.Text = IIf(Not IsDBNull(Rd("tb1_J200101")), Rd("tb1_J200101"), "")
        ' Rates keep four decimals, so 0.5 shows as "0.5000" and 12.34567 as "12.3457".
        J204401.Text = IIf(Not IsDBNull(Rd("tb1_J204401")), String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        ' These formatted strings, commas included, are what Sql_Update_Set_01 later passes to
        ' Decimal.Parse. Its default number style accepts the separators, so "1,234,567" goes back
        ' as 1234567.
        J204501.Text = IIf(Not IsDBNull(Rd("tb1_J204501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")
        J204002.Text = IIf(Not IsDBNull(Rd("tb1_J204002")), Rd("tb1_J204002"), "")
        J204102.Text = IIf(Not IsDBNull(Rd("tb1_J204102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J200102.Text = IIf(Not IsDBNull(Rd("tb1_J200102")), Rd("tb1_J200102"), "")
        J204402.Text = IIf(Not IsDBNull(Rd("tb1_J204402")), String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204502.Text = IIf(Not IsDBNull(Rd("tb1_J204502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")
        J204003.Text = IIf(Not IsDBNull(Rd("tb1_J204003")), Rd("tb1_J204003"), "")
        J204103.Text = IIf(Not IsDBNull(Rd("tb1_J204103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J200103.Text = IIf(Not IsDBNull(Rd("tb1_J200103")), Rd("tb1_J200103"), "")
        J204403.Text = IIf(Not IsDBNull(Rd("tb1_J204403")), String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204503.Text = IIf(Not IsDBNull(Rd("tb1_J204503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")
        J204004.Text = IIf(Not IsDBNull(Rd("tb1_J204004")), Rd("tb1_J204004"), "")
        J204104.Text = IIf(Not IsDBNull(Rd("tb1_J204104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J200104.Text = IIf(Not IsDBNull(Rd("tb1_J200104")), Rd("tb1_J200104"), "")
        J204404.Text = IIf(Not IsDBNull(Rd("tb1_J204404")), String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204504.Text = IIf(Not IsDBNull(Rd("tb1_J204504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")
        J204005.Text = IIf(Not IsDBNull(Rd("tb1_J204005")), Rd("tb1_J204005"), "")
        J204105.Text = IIf(Not IsDBNull(Rd("tb1_J204105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J200105.Text = IIf(Not IsDBNull(Rd("tb1_J200105")), Rd("tb1_J200105"), "")
        J204405.Text = IIf(Not IsDBNull(Rd("tb1_J204405")), String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204505.Text = IIf(Not IsDBNull(Rd("tb1_J204505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")
        J204006.Text = IIf(Not IsDBNull(Rd("tb1_J204006")), Rd("tb1_J204006"), "")
        J204106.Text = IIf(Not IsDBNull(Rd("tb1_J204106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J200106.Text = IIf(Not IsDBNull(Rd("tb1_J200106")), Rd("tb1_J200106"), "")
        J204406.Text = IIf(Not IsDBNull(Rd("tb1_J204406")), String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204506.Text = IIf(Not IsDBNull(Rd("tb1_J204506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")
        J204007.Text = IIf(Not IsDBNull(Rd("tb1_J204007")), Rd("tb1_J204007"), "")
        J204107.Text = IIf(Not IsDBNull(Rd("tb1_J204107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J200107.Text = IIf(Not IsDBNull(Rd("tb1_J200107")), Rd("tb1_J200107"), "")
        J204407.Text = IIf(Not IsDBNull(Rd("tb1_J204407")), String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204507.Text = IIf(Not IsDBNull(Rd("tb1_J204507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")
        J204008.Text = IIf(Not IsDBNull(Rd("tb1_J204008")), Rd("tb1_J204008"), "")
        J204108.Text = IIf(Not IsDBNull(Rd("tb1_J204108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0")
        J200108.Text = IIf(Not IsDBNull(Rd("tb1_J200108")), Rd("tb1_J200108"), "")
        J204408.Text = IIf(Not IsDBNull(Rd("tb1_J204408")), String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0")
        J204508.Text = IIf(Not IsDBNull(Rd("tb1_J204508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0")
        J204009.Text = IIf(Not IsDBNull(Rd("tb1_J204009")), Rd("tb1_J204009"), "")
        J204109.Text = IIf(Not IsDBNull(Rd("tb1_J204109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0")
        J200109.Text = IIf(Not IsDBNull(Rd("tb1_J200109")), Rd("tb1_J200109"), "")
        J204409.Text = IIf(Not IsDBNull(Rd("tb1_J204409")), String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0")
        J204509.Text = IIf(Not IsDBNull(Rd("tb1_J204509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0")
        J2201.Text = IIf(Not IsDBNull(Rd("tb1_J2201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        J2205.Text = IIf(Not IsDBNull(Rd("tb1_J2205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        ' Text001 and Text003 frame a period from March of gﾈﾝﾄﾞ's year to February of the
        ' following year. DateAdd adds the one year before the date is formatted as yyyyMMdd.
        Text001.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        Text002.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 4月 1日"
        Text003.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"

        Text002.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 4月 1日"
        Text004.Text = "年  月  日"

        ' Each 割合区分 label is derived from the hidden J2001nn text with the same number. It must
        ' therefore be set after those textboxes are filled.
        Me.割合区分01.Text = cm.割合区分表示(J200101.Text)
        Me.割合区分02.Text = cm.割合区分表示(J200102.Text)
        Me.割合区分03.Text = cm.割合区分表示(J200103.Text)
        Me.割合区分04.Text = cm.割合区分表示(J200104.Text)
        Me.割合区分05.Text = cm.割合区分表示(J200105.Text)
        Me.割合区分06.Text = cm.割合区分表示(J200106.Text)
        Me.割合区分07.Text = cm.割合区分表示(J200107.Text)
        Me.割合区分08.Text = cm.割合区分表示(J200108.Text)
        Me.割合区分09.Text = cm.割合区分表示(J200109.Text)

        '更新キーのセット
        gupdchk(0) = ""
        ' gupdchk(1) takes the row's current UPDCHK, the value the next UPDATE's WHERE clause must
        ' still find. Index 0 stays empty until an update makes a new key. A NULL UPDCHK cannot
        ' become a String here, and the resulting exception ends up in Data_Set's Catch.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Saving the array to Session lets the key survive until the postback from 登録ボタン.
        Session.Item("UpdChk") = gupdchk

        Return True

    End Function

    ''' <summary>
    ''' 入力チェック<br/>
    ''' 引数：なし<br/>
    ''' 戻値：Boolean　True:正常　False:エラー
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean

        Dim rtn As Boolean
        Dim ErrCnt As Integer

        ErrCnt = 0

        Dim cltl As System.Web.UI.WebControls.TextBox
        cltl = Nothing

        ' A nonzero ErrCnt shows an alert and returns False, which stops 登録ボタン_Click before any
        ' database work.
        If ErrCnt <> 0 Then
            '呼び出し元ptn５
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            cltl.Focus()

            rtn = False
        Else
            rtn = True
        End If

        Return rtn

    End Function

    ''' <summary>
    ''' 更新用Sql文作成<br/>
    ''' 引数：なし<br/>
    ''' 戻値：更新用Sql
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_01() As String

        Dim strSQL As String = ""

        ' Writes back every non-key column that Sql_Select_Set reads. Text columns are quoted
        ' after cm.SanitizeSQL, and numeric ones go through Decimal.Parse.
        strSQL = "UPDATE JISY07021 SET "
        strSQL += " J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        ' Decimal.Parse throws on an empty or non-numeric box. Gamen_Set writes "0" for NULL
        ' amounts and rates, so any value it loaded parses.
        strSQL += ",J204101 =  " & Decimal.Parse(J204101.Text).ToString
        strSQL += ",J200101 = '" & cm.SanitizeSQL(J200101.Text) & "'"
        strSQL += ",J204401 =  " & Decimal.Parse(J204401.Text).ToString
        strSQL += ",J204501 =  " & Decimal.Parse(J204501.Text).ToString
        strSQL += ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        strSQL += ",J204102 =  " & Decimal.Parse(J204102.Text).ToString
        strSQL += ",J200102 = '" & cm.SanitizeSQL(J200102.Text) & "'"
        strSQL += ",J204402 =  " & Decimal.Parse(J204402.Text).ToString
        strSQL += ",J204502 =  " & Decimal.Parse(J204502.Text).ToString
        strSQL += ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        strSQL += ",J204103 =  " & Decimal.Parse(J204103.Text).ToString
        strSQL += ",J200103 = '" & cm.SanitizeSQL(J200103.Text) & "'"
        strSQL += ",J204403 =  " & Decimal.Parse(J204403.Text).ToString
        strSQL += ",J204503 =  " & Decimal.Parse(J204503.Text).ToString
        strSQL += ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        strSQL += ",J204104 =  " & Decimal.Parse(J204104.Text).ToString
        strSQL += ",J200104 = '" & cm.SanitizeSQL(J200104.Text) & "'"
        strSQL += ",J204404 =  " & Decimal.Parse(J204404.Text).ToString
        strSQL += ",J204504 =  " & Decimal.Parse(J204504.Text).ToString
        strSQL += ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        strSQL += ",J204105 =  " & Decimal.Parse(J204105.Text).ToString
        strSQL += ",J200105 = '" & cm.SanitizeSQL(J200105.Text) & "'"
        strSQL += ",J204405 =  " & Decimal.Parse(J204405.Text).ToString
        strSQL += ",J204505 =  " & Decimal.Parse(J204505.Text).ToString
        strSQL += ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        strSQL += ",J204106 =  " & Decimal.Parse(J204106.Text).ToString
        strSQL += ",J200106 = '" & cm.SanitizeSQL(J200106.Text) & "'"
        strSQL += ",J204406 =  " & Decimal.Parse(J204406.Text).ToString
        strSQL += ",J204506 =  " & Decimal.Parse(J204506.Text).ToString
        strSQL += ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        strSQL += ",J204107 =  " & Decimal.Parse(J204107.Text).ToString
        strSQL += ",J200107 = '" & cm.SanitizeSQL(J200107.Text) & "'"
        strSQL += ",J204407 =  " & Decimal.Parse(J204407.Text).ToString
        strSQL += ",J204507 =  " & Decimal.Parse(J204507.Text).ToString
        strSQL += ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        strSQL += ",J204108 =  " & Decimal.Parse(J204108.Text).ToString
        strSQL += ",J200108 = '" & cm.SanitizeSQL(J200108.Text) & "'"
        strSQL += ",J204408 =  " & Decimal.Parse(J204408.Text).ToString
        strSQL += ",J204508 =  " & Decimal.Parse(J204508.Text).ToString
        strSQL += ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        strSQL += ",J204109 =  " & Decimal.Parse(J204109.Text).ToString
        strSQL += ",J200109 = '" & cm.SanitizeSQL(J200109.Text) & "'"
        strSQL += ",J204409 =  " & Decimal.Parse(J204409.Text).ToString
        strSQL += ",J204509 =  " & Decimal.Parse(J204509.Text).ToString
        strSQL += ",J2201 =  " & Decimal.Parse(J2201.Text).ToString
        strSQL += ",J2205 =  " & Decimal.Parse(J2205.Text).ToString
        ' The new key gupdchk(0) is written while the WHERE clause requires the old key
        ' gupdchk(1), so a single statement both checks the key and replaces it.
        strSQL += ",UPDCHK = '" & gupdchk(0) & "'"

        ' Same row filter as Sql_Select_Set, built the same way, so the UPDATE targets the row
        ' that was displayed.
        strSQL += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & " and " & " HCD between 300 and 887 " & " and " & " DIV = 02"
        strSQL += " AND UPDCHK = '" & gupdchk(1) & "';"

        Return strSQL

    End Function


    ''' <summary>
    ''' 登録ボタン押下処理<br/>
    ''' 引数：なし<br/>
    ''' 戻値：なし 
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        ' The update, ClsKousin's J06021Z更51 and the re-read all run on this one OdbcDbIf between
        ' BeginTransaction and CommitTransaction. Any exception rolls all of them back.
        Dim cn As New OdbcDbIf
        ' upk keeps the first three key slots as they were before the attempt, so a failure can
        ' put them back.
        Dim upk(2) As String
        upk(0) = String.Empty
        upk(1) = String.Empty
        upk(2) = String.Empty

        Dim strStackTrace As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Input is checked before a connection is opened, so a rejected form causes no database
        ' work.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        '更新する際の更新キーを取得
        upk(0) = gupdchk(0)
        upk(1) = gupdchk(1)
        upk(2) = gupdchk(2)
        Try
            cn.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            cn.BeginTransaction()

            ' Data_Update generates a new UPDCHK, runs the UPDATE and stores the new key in
            ' Session, all before the commit.
            Call Data_Update(cn)

            '更新キーのセット処理
            Dim ClsJk001 As New ClsKousin(cn)
            ' ClsKousin is built on the same open OdbcDbIf and given the year and codes before
            ' J06021Z更51 is called with 0.
            ClsJk001.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ClsJk001.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ClsJk001.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ClsJk001.J06021Z更51(0)

            ' Re-reading inside the transaction refreshes the textboxes and sets gupdchk(1) to the
            ' key just written, ready for another save.
            Call Data_Set(cn)

            cn.CommitTransaction()
            ' Clearing the prompt marks the data as registered. 戻るボタン_Click then takes the branch
            ' that does not delete the row.
            Me.戻るボタン.OnClientClick = ""

            Call JMsgBox("データ登録", "入力したデータを登録しました。")

            Me.戻るボタン.Focus()


        Catch ex As Exception

            ' Undoes any key changes that Data_Update or Gamen_Set made in Session: index 0 is
            ' cleared, and indexes 1 and 2 go back to their values before the attempt.
            gupdchk(0) = String.Empty
            gupdchk(1) = upk(1)
            gupdchk(2) = upk(2)
            Session.Item("UpdChk") = gupdchk

            ' Rolls back everything since BeginTransaction, including the UPDATE and any rows
            ' already changed by ClsKousin.
            cn.RollbackTransaction()

            Dim sUserHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim sBrowser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                                                         sUserHostAddress,
                                                         sBrowser,
                                                         guserid,
                                                         "J06021Z画",
                                                         strStackTrace,
                                                         ex.Source,
                                                         ex.Message))
            Call JMsgBox(strStackTrace, ex.Message)
            Exit Sub

        Finally
            ' Finally disconnects on both paths, including after the Exit Sub in the Catch.
            cn.Disconnect()

        End Try

    End Sub

    ''' <summary>
    ''' 仕様ボタン押下処理<br/>
    ''' 引数：なし<br/>
    ''' 戻値：なし 
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click

        ' Opens a PDF named from J060201Z_ and the four digits of gﾈﾝﾄﾞ's year, in a window titled
        ' 計算式表示.
        Call Window_Open("PDF/J060201Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' The outcome depends on gLock and on whether OnClientClick still holds the confirm text set
    ''' on first load.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click

        '確認メッセージは　ptn３　呼び出し元で行う

        Dim ﾒﾆｭｰnm As String

        ﾒﾆｭｰnm = "実績報告"

        ' In view-only mode the redirect ends the request here, so neither branch below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        'キャンセル　或いは　登録されていない場合
        If Me.戻るボタン.OnClientClick = "" Then

            Dim ClsJan As New ClsJan
            ClsJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, ﾒﾆｭｰnm, "入力処理　様式６－２（１）続紙", "")

        Else
            ' Otherwise the user leaves without registering. The row for this year and these codes
            ' with DIV 02 is deleted, but only when FLG217 in 実績有無表 is 0.
            Dim strSQL02 As String
            Dim cnJS06 As New OdbcDbIf


            strSQL02 = "Delete From JISY07021"
            strSQL02 += " Where NENDO =" & "'" & gﾈﾝﾄﾞ & "'"
            strSQL02 += " And DIV = 02 " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            If (cm.Refer2("実績有無表", "FLG217", "NENDO ='" & gﾈﾝﾄﾞ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")) = 0 Then
                cnJS06.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
                Try
                    cnJS06.ExecuteSql5(strSQL02, -1)
                Finally
                    cnJS06.Disconnect()
                    cnJS06.Dispose()
                End Try
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, ﾒﾆｭｰnm, "入力処理　様式６－２（１）続紙（キャンセル）", "")

        End If

        ' Redirects to gmenu when it is set, otherwise to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    Private Sub Window_Open(ByVal pName As String _
                            , Optional ByVal pTitle As String = "印刷画面")

        Dim Rnd As Integer
        Dim Rtncd As String
        ' Random.Next(99999) gives 0 to 99998, padded to five digits. RegisterStartupScript
        ' ignores a repeated type-and-key pair, so each open call gets its own key.
        Rnd = (New System.Random).Next(99999)
        Rtncd = "<script type='text/javascript'>" &
                "window.open('" & pName & "','" & pTitle & "'," &
                                 "'scrollbars=yes," &
                                  "left=0," &
                                  "top=0," &
                                  "resizable=yes," &
                                  "width=900," &
                                  "height=750')" &
                "</script>"
        ' A startup script runs after the page loads, so the window opens once the response
        ' reaches the browser.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & Rnd.ToString("00000"), Rtncd)
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String _
                        , ByVal pMsg2 As String)
        Dim Rtncd As String

        ' Removes CR, LF, single quotes and double quotes from pMsg2 before it is placed inside
        ' the single-quoted alert argument.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        Rtncd = "<script type='text/javascript'>" &
                "alert('" & pMsg1 & "\n" & pMsg2 & "'); " &
                "</script>" '２行にする場合は"\nと入れる

        ' The key is always Mess1, and RegisterClientScriptBlock ignores a repeated type-and-key
        ' pair. So within one response only the first JMsgBox call produces an alert.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", Rtncd)

    End Sub


End Class
