' Shows one JISKT02 row for editing. The row is keyed by year, prefecture code and insurer code,
' all taken from the Param structure in the session. On first load the row is read, its numbers
' are formatted into text boxes and its UPDCHK stamp is kept in Session("UpdChk"). The register
' button narrows and validates the inputs, recomputes five totals and writes everything back with
' an UPDATE that matches only while the stored stamp still equals the kept one. The check button
' runs ClsCheck and marks sections with errors. The back button either logs a saved entry or, when
' nothing was saved and pm.gB2 is 0, deletes the row before redirecting to the menu.
Imports System.Web.Security.AntiXss
''' <summary>
''' Page fields do not survive between requests, so Page_Load refills the g-prefixed members from
''' the session on every request, postbacks included. Every handler reads the keys from these
''' members, not from the header text boxes.
''' </summary>
Public Class JT02画7
    Inherits System.Web.UI.Page

    Private guserid As String
    ''' <summary>
    ''' Shown as two digits in Page_Load, so 5 displays as "05". The SQL builders use the plain
    ''' number, so the WHERE clause carries "TCD = 5".
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer       '2021/3/4 道府県⇒都道府県
    ''' <summary>
    ''' Shown as three digits in Page_Load, so 12 displays as "012". The SQL builders use the plain
    ''' number "12".
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Put into every WHERE clause through VB's default Date-to-String conversion, in quotes. The
    ''' SELECT, the UPDATE and the DELETE all build it the same way, so the three statements address
    ''' the same row.
    ''' </summary>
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
    ''' Index 0 holds the stamp about to be written by Data_Update, and index 1 holds the stamp last
    ''' read from or written to the row. Page_Load replaces this array with the session copy when
    ''' one exists.
    ''' </summary>
    Private gupdchk(8) As String
    Private cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the structure stored in Session("Param"). Data_Check changes gikbn1
    ''' on it and stores it back.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct


    ''' <summary>
    ''' Without Session("Param") the user is sent to the login page with mode=timeout. Otherwise the
    ''' keys are loaded, and first-request setup runs only when the request is not a postback.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'セッションタイムアウトの場合
        If Session("Param") Is Nothing Then
            '2023/01/19 CH 被保険者証情報 START
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
            '2023/01/19 CH 被保険者証情報 E N D
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' These copies are made before the IsPostBack test, so button handlers on postbacks see
        ' the same keys as the first load.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ         '2021/3/4 道府県⇒都道府県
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
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & _
                  gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & _
                  gdiv.ToString("d2")
        ' Restores the stamps left by Gamen_Set or Data_Update in an earlier request. Without it
        ' gupdchk(1) would be Nothing, and the UPDATE would compare UPDCHK with an empty string.
        If Not Session("UpdChk") Is Nothing Then gupdchk = CType(Session("UpdChk"), String())
        ' Properties set in this block are kept in view state, so postbacks keep the read-only,
        ' hidden and onfocus settings without running this again.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A lock value of 1 makes the page view-only: the register and check buttons are
            ' hidden, and leaving needs no confirmation.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            'コードは、キー項目のため使用不可
            DIV.ReadOnly = True
            ' DIV, 月S, STUKI, ETUKI and エラー数 stay on the page for their values but are not shown.
            DIV.Visible = False
            月S.Visible = False
            STUKI.ReadOnly = True
            STUKI.Visible = False
            ETUKI.ReadOnly = True
            ETUKI.Visible = False
            ' J065, J075, J085, J145 and J095 are totals that Gamen_Check recomputes from four
            ' inputs each, so the user cannot type into them.
            J065.ReadOnly = True
            エラー数.ReadOnly = True
            エラー数.Visible = False
            J075.ReadOnly = True
            J085.ReadOnly = True
            J145.ReadOnly = True
            J095.ReadOnly = True
            エラー表示.ReadOnly = True
            エラー表示.Visible = False
            エラー表示.Visible = False

            ' Selecting the whole text on focus lets a typed value replace the old one instead of
            ' being added to it.
            DIV.Attributes.Add("onfocus", "this.select();")
            月S.Attributes.Add("onfocus", "this.select();")
            STUKI.Attributes.Add("onfocus", "this.select();")
            ETUKI.Attributes.Add("onfocus", "this.select();")
            J004.Attributes.Add("onfocus", "this.select();")
            J014.Attributes.Add("onfocus", "this.select();")
            J101.Attributes.Add("onfocus", "this.select();")
            J105.Attributes.Add("onfocus", "this.select();")
            J102.Attributes.Add("onfocus", "this.select();")
            J103.Attributes.Add("onfocus", "this.select();")
            J294.Attributes.Add("onfocus", "this.select();")
            J005.Attributes.Add("onfocus", "this.select();")
            J015.Attributes.Add("onfocus", "this.select();")
            J121.Attributes.Add("onfocus", "this.select();")
            J122.Attributes.Add("onfocus", "this.select();")
            J123.Attributes.Add("onfocus", "this.select();")
            J124.Attributes.Add("onfocus", "this.select();")
            J295.Attributes.Add("onfocus", "this.select();")
            J061.Attributes.Add("onfocus", "this.select();")
            J062.Attributes.Add("onfocus", "this.select();")
            J063.Attributes.Add("onfocus", "this.select();")
            J064.Attributes.Add("onfocus", "this.select();")
            J065.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")
            J071.Attributes.Add("onfocus", "this.select();")
            J072.Attributes.Add("onfocus", "this.select();")
            J073.Attributes.Add("onfocus", "this.select();")
            J074.Attributes.Add("onfocus", "this.select();")
            J075.Attributes.Add("onfocus", "this.select();")

            J081.Attributes.Add("onfocus", "this.select();")
            J082.Attributes.Add("onfocus", "this.select();")
            J083.Attributes.Add("onfocus", "this.select();")
            J084.Attributes.Add("onfocus", "this.select();")
            J085.Attributes.Add("onfocus", "this.select();")

            J141.Attributes.Add("onfocus", "this.select();")
            J142.Attributes.Add("onfocus", "this.select();")
            J143.Attributes.Add("onfocus", "this.select();")
            J144.Attributes.Add("onfocus", "this.select();")
            J145.Attributes.Add("onfocus", "this.select();")

            J091.Attributes.Add("onfocus", "this.select();")
            J092.Attributes.Add("onfocus", "this.select();")
            J093.Attributes.Add("onfocus", "this.select();")
            J094.Attributes.Add("onfocus", "this.select();")
            J095.Attributes.Add("onfocus", "this.select();")

            Text001.Attributes.Add("onfocus", "this.select();")
            エラー表示.Attributes.Add("onfocus", "this.select();")
            'ヘッダー表示
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            ' The header codes are formatted here and then reused as text in the lookup conditions
            ' below.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")     '2021/3/4 道府県⇒都道府県
            ' The condition string carries the formatted code unquoted, e.g. "TCD = 05".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")          '2021/3/4 道府県⇒都道府県
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' Both names are looked up again in Gamen_Set when a row is loaded, and those later
            ' results are the ones displayed.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")

            ' The Boolean result is ignored. On failure the error alert is already registered, and
            ' the page still renders with the markup's default values.
            Call Data_Set()

            'フォーカス設定
            For Each ctrl In Me.Page.Controls
                ' Only the direct children of each top-level page control are searched, so a text
                ' box nested deeper is never chosen. Exit For leaves only the inner loop, and the
                ' outer loop goes on to the next container.
                For Each child In ctrl.Controls
                    ' The type is compared by its full name as a string, so a control of a class
                    ' derived from TextBox does not match.
                    If child.GetType.ToString() = "System.Web.UI.WebControls.TextBox" Then
                        ' child is an Object here, so Visible, ReadOnly and Focus are resolved by
                        ' late binding at run time.
                        If child.Visible = True And child.ReadOnly = False Then
                            child.Focus()
                            Exit For
                        End If
                    End If
                Next child
            Next ctrl
        End If

    End Sub

    '   ================================================================================================
    '   =  Data_Set   from Load
    '   =
    '   =  Case  初期表示に呼ばれる（今回は新規データなし）
    '   =        再表示
    '   =
    '   ================================================================================================
    Private Function Data_Set() As Boolean
        ' Reads the row for the current keys and hands it to Gamen_Set. Returns True when no
        ' exception occurred, whether or not a row was found.
        Dim Rd As Odbc.OdbcDataReader = Nothing
        Dim Sql As String = ""
        Dim db As New OdbcDbIf
        Dim rtn As Boolean = False
        ' ConF records that Connect succeeded, so the catch disconnects only a connection that was
        ' actually opened.
        Dim ConF As Boolean = False

        ' The query text is built before the Try, so only the connection and the read are guarded.
        Sql = Sql_Select_Set()
        Try
            '読取データがあったとき画面設定
            db.Connect("kokuho", "kokuho", "kokuho", -1)            'ＤＢオープン
            ConF = True
            Rd = db.ExecuteSql2(Sql, -1)
            ' Only the first row is used. With no row Gamen_Set is skipped, the text boxes keep
            ' their markup values, and Session("UpdChk") keeps whatever it held before.
            If Rd.HasRows Then
                Rd.Read()
                ' Gamen_Set reads the columns while the reader is still open, which is why it runs
                ' before Disconnect.
                Call Gamen_Set(Rd)                              'コントロールへデータ設定
            End If
            db.Disconnect()
            ConF = False
            Rd.Dispose()
            rtn = True
        Catch ex As Exception
            ' Each resource is released only if it was reached, so an exception in Connect leaves
            ' nothing to close.
            If Not Rd Is Nothing Then Rd.Dispose()
            If ConF Then db.Disconnect()
            ' The exception text goes to an alert and the function returns False. The caller in
            ' Page_Load does not act on that result.
            Call JMsgBox("Data_Set", ex.Message)
        End Try
        Data_Set = rtn
    End Function    'データ設定

    '   ================================================================================================
    '   =  Data_Update        from 登録ボタン
    '   =
    '   =  Case
    '   =
    '   =
    '   ================================================================================================
    Private Function Data_Update() As Boolean

        ' Writes the screen values in one transaction, guarded by the UPDCHK stamp. Returns True
        ' only after commit. Any failure is rolled back and shown as an alert.
        Dim Sql As String = ""
        Dim db As New OdbcDbIf
        Dim rtn As Boolean = False
        ' BegF is set before BeginTransaction, so a failure inside BeginTransaction still takes
        ' the rollback-and-disconnect path.
        Dim BegF As Boolean = False

        '排他処理(1)
        Dim dt As DateTime = System.DateTime.Now
        ' The new stamp is the local time to the second (19 characters) followed by the
        ' millisecond count padded to 3 digits, cut to 20 characters. Only the tenths digit stays, so 357
        ' ms keeps "3". Millisecond always prints at least one digit, so the cut never runs short.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)            'ＤＢオープン
            BegF = True
            db.BeginTransaction()

            ' The statement sets UPDCHK to the new stamp in gupdchk(0). It matches only when the
            ' stored UPDCHK equals gupdchk(1), the stamp from the last read or save.
            Sql = Sql_Update_Set_01()
            ' When another session has written a different stamp, the WHERE clause no longer
            ' matches. A zero result is then turned into an exception, so the catch rolls back and
            ' the user sees the message.
            If db.ExecuteSql5(Sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")       '排他処理(2)
            End If

            '==== COMMIT ====
            db.CommitTransaction()
            ' The connection is closed before the stamps are swapped. An exception from here on
            ' still reaches the catch with BegF set.
            db.Disconnect()

            '排他処理(3)
            gupdchk(1) = gupdchk(0)
            ' Until this line the session still holds the old pair. Any failure above leaves the
            ' session unchanged, and a retry compares against the last stamp read.
            Session("UpdChk") = gupdchk

            rtn = True
        Catch ex As Exception
            If BegF Then
                ' gupdchk(0) already holds the new stamp here, but gupdchk(1) and the session are
                ' untouched, so the failed attempt leaves no trace in the check.
                db.RollbackTransaction()
                db.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try
        Data_Update = rtn
    End Function

    '   ================================================================================================
    '   =  ﾁｪｯｸボタン_Click
    '   =
    '   =
    '   =
    '   =  Case
    '   =
    '   ================================================================================================
    Private Function Data_Check() As Boolean
        ' Runs the ClsCheck routines for the current keys, marks each section that has errors, and
        ' shows the error count. It then opens the error-list print window. It does not read or
        ' save the text boxes' values.
        Dim rtn As Boolean = False
        Dim uChk As New ClsCheck

        ' Only the key fields are handed to the checker after Open; no screen value is passed to
        ' it.
        uChk.Open()
        uChk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        uChk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        uChk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        uChk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        uChk.gdiv = gdiv
        ' Tx ends up as the input field of the first flagged section, or stays Nothing when
        ' nothing is flagged.
        Dim Tx As TextBox = Nothing
        Dim cnt As Integer = 0

        Try
            'チェックデータ読込
            cnt = 0
            ' Marks from an earlier check are cleared first, so only sections failing this run
            ' show "ERR".
            J14MK.Text = ""
            J24MK.Text = ""
            J54MK.Text = ""
            J61MK.Text = ""
            J71MK.Text = ""
            J91MK.Text = ""
            Tx = Nothing
            'データチェック
            uChk.HJERRW削()
            uChk.JT02CHK3(0)
            uChk.HJERR作(6)

            ' Each line tests one error code with the condition 正誤 = '×'. A hit marks that section
            ' and adds one to cnt, and the first hit in this order picks the field to focus. For
            ' example, hits for EJB2005 and EJB2001 give cnt 2 and focus J014.
            If uChk.Exist(1, "EJB2004", "HJERR", "ERRCD", "正誤 = '×' ") Then J14MK.Text = "ERR" : cnt += 1 : If Tx Is Nothing Then Tx = Me.J004    '   1
            If uChk.Exist(1, "EJB2005", "HJERR", "ERRCD", "正誤 = '×' ") Then J24MK.Text = "ERR" : cnt += 1 : If Tx Is Nothing Then Tx = Me.J014    '   2
            If uChk.Exist(1, "EJB2008", "HJERR", "ERRCD", "正誤 = '×' ") Then J54MK.Text = "ERR" : cnt += 1 : If Tx Is Nothing Then Tx = Me.J294    '   4
            If uChk.Exist(1, "EJB2001", "HJERR", "ERRCD", "正誤 = '×' ") Then J61MK.Text = "ERR" : cnt += 1 : If Tx Is Nothing Then Tx = Me.J061    '   5
            If uChk.Exist(1, "EJB2002", "HJERR", "ERRCD", "正誤 = '×' ") Then J71MK.Text = "ERR" : cnt += 1 : If Tx Is Nothing Then Tx = Me.J071    '   9
            ' The order of these six tests sets the focus priority, from J004 down to J091. It is
            ' not the order of the EJB code numbers.
            If uChk.Exist(1, "EJB2003", "HJERR", "ERRCD", "正誤 = '×' ") Then J91MK.Text = "ERR" : cnt += 1 : If Tx Is Nothing Then Tx = Me.J091    '   7

            エラー表示.Visible = True
            エラー数.Text = cnt

            ' With no hit Tx is Nothing, and the focus is left as it was.
            If Not Tx Is Nothing Then Tx.Focus()

            'エラーリストを表示する
            pm.gikbn1 = 2
            ' pm is stored back before the popup script is registered. The changed gikbn1 is in
            ' the session by the time the new window's request arrives.
            Session("Param") = pm
            ' The window is opened even when cnt is 0.
            Call Window_Open("BPRINT.aspx?P=ERR1", "エラー印刷")

            エラー表示.Text = "エラー　" + cnt.ToString("#0") + " 件"

            ' Stays False when an exception is caught. The Finally closes the checker on both
            ' paths.
            Data_Check = True

        Catch ex As Exception
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs after any exception too, so an Open checker is never left behind by this
            ' method.
            uChk.Close()
        End Try

    End Function
    '   ================================================================================================
    '   =  Sql_Select_Set 選択データ取得
    '   =
    '   =
    '   =
    '   =  Case
    '   =
    '   ================================================================================================
    Private Function Sql_Select_Set() As String
        ' Builds the SELECT for the one JISKT02 row matching year, prefecture and insurer.
        Dim Sql As String = ""

        Sql = "select "
        ' Every column gets a tb1_ alias, and Gamen_Set reads the reader by these alias names.
        ' Removing a column here makes the matching Rd(...) lookup throw.
        Sql = Sql + " tb1.DIV as tb1_DIV"
        Sql = Sql + ",tb1.STUKI as tb1_STUKI"
        Sql = Sql + ",tb1.NENDO as tb1_NENDO"
        Sql = Sql + ",tb1.ETUKI as tb1_ETUKI"
        Sql = Sql + ",tb1.TCD as tb1_TCD"
        Sql = Sql + ",tb1.HCD as tb1_HCD"
        Sql = Sql + ",tb1.J0004 as tb1_J0004"
        Sql = Sql + ",tb1.J0014 as tb1_J0014"
        Sql = Sql + ",tb1.J0294 as tb1_J0294"
        Sql = Sql + ",tb1.J0061 as tb1_J0061"
        Sql = Sql + ",tb1.J0062 as tb1_J0062"
        Sql = Sql + ",tb1.J0063 as tb1_J0063"
        Sql = Sql + ",tb1.J0071 as tb1_J0071"
        Sql = Sql + ",tb1.J0072 as tb1_J0072"
        Sql = Sql + ",tb1.J0073 as tb1_J0073"
        Sql = Sql + ",tb1.J0081 as tb1_J0081"
        Sql = Sql + ",tb1.J0082 as tb1_J0082"
        Sql = Sql + ",tb1.J0083 as tb1_J0083"
        Sql = Sql + ",tb1.J0091 as tb1_J0091"
        Sql = Sql + ",tb1.J0092 as tb1_J0092"
        Sql = Sql + ",tb1.J0093 as tb1_J0093"
        Sql = Sql + ",tb1.J0064 as tb1_J0064"
        Sql = Sql + ",tb1.J0074 as tb1_J0074"
        Sql = Sql + ",tb1.J0084 as tb1_J0084"
        Sql = Sql + ",tb1.J0094 as tb1_J0094"
        Sql = Sql + ",tb1.J0101 as tb1_J0101"
        Sql = Sql + ",tb1.J0102 as tb1_J0102"
        Sql = Sql + ",tb1.J0103 as tb1_J0103"
        Sql = Sql + ",tb1.J0005 as tb1_J0005"
        Sql = Sql + ",tb1.J0015 as tb1_J0015"
        Sql = Sql + ",tb1.J0295 as tb1_J0295"
        Sql = Sql + ",tb1.J0105 as tb1_J0105"
        Sql = Sql + ",tb1.J0121 as tb1_J0121"
        Sql = Sql + ",tb1.J0122 as tb1_J0122"
        Sql = Sql + ",tb1.J0123 as tb1_J0123"
        Sql = Sql + ",tb1.J0124 as tb1_J0124"
        Sql = Sql + ",tb1.J0141 as tb1_J0141"
        Sql = Sql + ",tb1.J0142 as tb1_J0142"
        Sql = Sql + ",tb1.J0143 as tb1_J0143"
        Sql = Sql + ",tb1.J0144 as tb1_J0144"
        Sql = Sql + ",tb1.J0065 as tb1_J0065"
        Sql = Sql + ",tb1.J0075 as tb1_J0075"
        Sql = Sql + ",tb1.J0085 as tb1_J0085"
        Sql = Sql + ",tb1.J0145 as tb1_J0145"
        Sql = Sql + ",tb1.J0095 as tb1_J0095"
        ' UPDCHK is the stamp Gamen_Set keeps in gupdchk(1) for the later guarded UPDATE.
        Sql = Sql + ",tb1.UPDCHK as tb1_UPDCHK"
        Sql = Sql + " from JISKT02 as tb1"
        ' NENDO is compared with the Date converted to text by VB's & operator, in quotes, while
        ' TCD and HCD are compared as bare numbers. Sql_Update_Set_01 and the DELETE in
        ' 戻るボタン_Click build the same three conditions.
        Sql = Sql + "  where " + "tb1.NENDO = " + " '" & gﾈﾝﾄﾞ & "' " + " and " + " tb1.TCD = " + " " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + " " + " and " + " tb1.HCD = " + " " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()          '2021/3/4 道府県⇒都道府県
        Sql = Sql + ";"

        Return Sql
    End Function

    '   ================================================================================================
    '   =  Gamen_Set
    '   =
    '   =  Case  初期表示
    '   =        再表示
    '   =
    '   ================================================================================================
    Private Function Gamen_Set(ByVal Rd As Odbc.OdbcDataReader) As Boolean

        ' IIf is an ordinary function, so String.Format is evaluated even for a null column, and
        ' its result is then discarded. The format rounds to a whole number with separators:
        ' 1234567 shows as "1,234,567", 12.5 as "13", 0 as "0", and a null as "0".
        J004.Text = IIf(Not IsDBNull(Rd("tb1_J0004")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0004")), "0")         '7Byte_半角

        ' Every numeric field follows the same pattern. A null becomes "0", so Gamen_Check and the
        ' UPDATE later write 0 for it.
        J014.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")         '7Byte_半角

        J101.Text = IIf(Not IsDBNull(Rd("tb1_J0101")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")         '7Byte_半角

        J105.Text = IIf(Not IsDBNull(Rd("tb1_J0105")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0105")), "0")         '7Byte_半角

        J102.Text = IIf(Not IsDBNull(Rd("tb1_J0102")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")         '7Byte_半角

        J103.Text = IIf(Not IsDBNull(Rd("tb1_J0103")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")         '7Byte_半角

        J294.Text = IIf(Not IsDBNull(Rd("tb1_J0294")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0294")), "0")         '7Byte_半角

        J005.Text = IIf(Not IsDBNull(Rd("tb1_J0005")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0005")), "0")         '7Byte_半角

        J015.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")         '7Byte_半角

        J121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")         '7Byte_半角

        J122.Text = IIf(Not IsDBNull(Rd("tb1_J0122")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")         '7Byte_半角

        J123.Text = IIf(Not IsDBNull(Rd("tb1_J0123")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0")         '7Byte_半角

        J124.Text = IIf(Not IsDBNull(Rd("tb1_J0124")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0124")), "0")         '7Byte_半角

        J295.Text = IIf(Not IsDBNull(Rd("tb1_J0295")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0295")), "0")         '7Byte_半角

        ' J061 to J064 feed the J065 total. J065 itself is shown as stored here and only
        ' recomputed when Gamen_Check runs.
        J061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")         '7Byte_半角

        J062.Text = IIf(Not IsDBNull(Rd("tb1_J0062")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")         '7Byte_半角

        J063.Text = IIf(Not IsDBNull(Rd("tb1_J0063")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")         '7Byte_半角

        J064.Text = IIf(Not IsDBNull(Rd("tb1_J0064")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0064")), "0")         '7Byte_半角

        ' Totals are loaded from their own columns, not recomputed, so a stored total that does
        ' not match its inputs shows unchanged until the next register.
        J065.Text = IIf(Not IsDBNull(Rd("tb1_J0065")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0065")), "0")         '7Byte_半角

        J071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")         '7Byte_半角

        J072.Text = IIf(Not IsDBNull(Rd("tb1_J0072")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")         '7Byte_半角

        J073.Text = IIf(Not IsDBNull(Rd("tb1_J0073")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")         '7Byte_半角

        J074.Text = IIf(Not IsDBNull(Rd("tb1_J0074")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0074")), "0")         '7Byte_半角

        J075.Text = IIf(Not IsDBNull(Rd("tb1_J0075")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")         '7Byte_半角

        J081.Text = IIf(Not IsDBNull(Rd("tb1_J0081")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")         '7Byte_半角

        J082.Text = IIf(Not IsDBNull(Rd("tb1_J0082")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")         '7Byte_半角

        J083.Text = IIf(Not IsDBNull(Rd("tb1_J0083")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")         '7Byte_半角

        J084.Text = IIf(Not IsDBNull(Rd("tb1_J0084")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0084")), "0")         '7Byte_半角

        J085.Text = IIf(Not IsDBNull(Rd("tb1_J0085")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")         '7Byte_半角

        ' J141 to J144 feed the J145 total in Gamen_Check, the same as the 06, 07, 08 and 09
        ' groups.
        J141.Text = IIf(Not IsDBNull(Rd("tb1_J0141")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")         '7Byte_半角

        J142.Text = IIf(Not IsDBNull(Rd("tb1_J0142")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")         '7Byte_半角

        J143.Text = IIf(Not IsDBNull(Rd("tb1_J0143")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0143")), "0")         '7Byte_半角

        J144.Text = IIf(Not IsDBNull(Rd("tb1_J0144")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0144")), "0")         '7Byte_半角

        J145.Text = IIf(Not IsDBNull(Rd("tb1_J0145")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0145")), "0")         '7Byte_半角

        J091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")         '7Byte_半角

        J092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")         '7Byte_半角

        J093.Text = IIf(Not IsDBNull(Rd("tb1_J0093")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")         '7Byte_半角

        J094.Text = IIf(Not IsDBNull(Rd("tb1_J0094")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0094")), "0")         '7Byte_半角

        J095.Text = IIf(Not IsDBNull(Rd("tb1_J0095")), _
                  String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")         '7Byte_半角

        ' A null STUKI or ETUKI leaves an empty text, and the range label below is then left
        ' empty.
        STUKI.Text = IIf(Not IsDBNull(Rd("tb1_STUKI")), _
                     String.Format("{0:yyyy/MM/dd}", Rd("tb1_STUKI")), "")

        ' Both dates are formatted as yyyy/MM/dd because the label code below reads them back with
        ' Date.Parse.
        ETUKI.Text = IIf(Not IsDBNull(Rd("tb1_ETUKI")), _
                     String.Format("{0:yyyy/MM/dd}", Rd("tb1_ETUKI")), "")

        '年度取得
        NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
        NENDO.Visible = False
        '年月範囲取得
        If Me.STUKI.Text <> "" And Me.ETUKI.Text <> "" Then
            年月範囲1.Text = "（" + cm.GetWareki(Date.Parse(Me.STUKI.Text).ToString("yyyyMMdd")) + Date.Parse(Me.STUKI.Text).ToString("年MM月分") + "　～　" + cm.GetWareki(Date.Parse(Me.ETUKI.Text).ToString("yyyyMMdd")) + Date.Parse(Me.ETUKI.Text).ToString("年MM月分") + "）"
        End If

        '2021/3/4 道府県⇒都道府県
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD=" + TCD.Text, "")
        ' This lookup also matches on TCD. Once a row is loaded, the insurer name shown replaces
        ' the one looked up in Page_Load.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" + TCD.Text + " And HCD=" + HCD.Text, "")
        ' Clearing index 0 means no new stamp is pending; Data_Update fills it just before
        ' writing.
        gupdchk(0) = ""                             '排他処理(1)
        ' CStr throws on a DBNull UPDCHK, and Data_Set's catch turns that into an alert.
        gupdchk(1) = CStr(Rd("tb1_UPDCHK"))
        ' The session copy is what Page_Load restores on the register postback, so the UPDATE
        ' compares against the stamp read here.
        Session("UpdChk") = gupdchk
        Return True

    End Function

    '   ================================================================================================
    '   =  Gamen_Check
    '   =                    
    '   =  Case  
    '   =       
    '   ================================================================================================
    Private Function Gamen_Check() As Boolean


        ' Errflg and Errfld keep only the first failing field in the order checked, so focus goes
        ' to the earliest bad input. The input fields are checked in a fixed order, and each one
        ' is narrowed, parsed and reformatted in place.
        Dim Errflg As Boolean = False
        Dim Errfld As TextBox = Nothing

        ' Narrowing turns full-width digits and signs into half-width ones, so "１２３" passes
        ' Decimal.TryParse as "123".
        J004.Text = StrConv(J004.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        ' With the default style Decimal.TryParse accepts surrounding spaces, a sign, a decimal
        ' point and thousands separators, so both "1,234" and " -5 " pass.
        If Not Decimal.TryParse(J004.Text, Nothing) Then
            ' A failed field is overwritten with 0, which becomes the text "0", so the totals
            ' below can always parse it. An empty box fails TryParse and is treated the same way,
            ' and the user sees 0 in place of what was typed.
            J004.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J004
            End If
        Else
            ' Re-formats with thousands separators and no decimals, so 1234567.4 shows as
            ' "1,234,567". Decimal.TryParse and Decimal.Parse both accept this grouped text on the next
            ' check.
            J004.Text = String.Format("{0:###,###,###,##0}", CDec(J004.Text))
        End If


        J014.Text = StrConv(J014.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J014.Text, Nothing) Then
            J014.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J014
            End If
        Else
            ' Same as for J004: the shown value is rounded to a whole number, so 12.5 becomes
            ' "13", and that rounded text is what the UPDATE later writes.
            J014.Text = String.Format("{0:###,###,###,##0}", CDec(J014.Text))
        End If


        J101.Text = StrConv(J101.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J101.Text, Nothing) Then
            J101.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J101
            End If
        Else
            J101.Text = String.Format("{0:###,###,###,##0}", CDec(J101.Text))
        End If


        J105.Text = StrConv(J105.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J105.Text, Nothing) Then
            J105.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J105
            End If
        Else
            J105.Text = String.Format("{0:###,###,###,##0}", CDec(J105.Text))
        End If


        J102.Text = StrConv(J102.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J102.Text, Nothing) Then
            J102.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J102
            End If
        Else
            J102.Text = String.Format("{0:###,###,###,##0}", CDec(J102.Text))
        End If


        J103.Text = StrConv(J103.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J103.Text, Nothing) Then
            J103.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J103
            End If
        Else
            J103.Text = String.Format("{0:###,###,###,##0}", CDec(J103.Text))
        End If


        J294.Text = StrConv(J294.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J294.Text, Nothing) Then
            J294.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J294
            End If
        Else
            J294.Text = String.Format("{0:###,###,###,##0}", CDec(J294.Text))
        End If


        J005.Text = StrConv(J005.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J005.Text, Nothing) Then
            J005.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J005
            End If
        Else
            J005.Text = String.Format("{0:###,###,###,##0}", CDec(J005.Text))
        End If


        J015.Text = StrConv(J015.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J015.Text, Nothing) Then
            J015.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J015
            End If
        Else
            J015.Text = String.Format("{0:###,###,###,##0}", CDec(J015.Text))
        End If


        J121.Text = StrConv(J121.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J121.Text, Nothing) Then
            J121.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J121
            End If
        Else
            J121.Text = String.Format("{0:###,###,###,##0}", CDec(J121.Text))
        End If


        J122.Text = StrConv(J122.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J122.Text, Nothing) Then
            J122.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J122
            End If
        Else
            J122.Text = String.Format("{0:###,###,###,##0}", CDec(J122.Text))
        End If


        J123.Text = StrConv(J123.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J123.Text, Nothing) Then
            J123.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J123
            End If
        Else
            J123.Text = String.Format("{0:###,###,###,##0}", CDec(J123.Text))
        End If


        J124.Text = StrConv(J124.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J124.Text, Nothing) Then
            J124.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J124
            End If
        Else
            J124.Text = String.Format("{0:###,###,###,##0}", CDec(J124.Text))
        End If


        J295.Text = StrConv(J295.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J295.Text, Nothing) Then
            J295.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J295
            End If
        Else
            J295.Text = String.Format("{0:###,###,###,##0}", CDec(J295.Text))
        End If


        ' J061, J062, J063 and J064 are checked before the J065 total is computed from them
        ' further down. The same holds for the 07, 08, 14 and 09 groups.
        J061.Text = StrConv(J061.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J061.Text, Nothing) Then
            J061.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J061
            End If
        Else
            J061.Text = String.Format("{0:###,###,###,##0}", CDec(J061.Text))
        End If


        J062.Text = StrConv(J062.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J062.Text, Nothing) Then
            J062.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J062
            End If
        Else
            J062.Text = String.Format("{0:###,###,###,##0}", CDec(J062.Text))
        End If


        J063.Text = StrConv(J063.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J063.Text, Nothing) Then
            J063.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J063
            End If
        Else
            J063.Text = String.Format("{0:###,###,###,##0}", CDec(J063.Text))
        End If


        J064.Text = StrConv(J064.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J064.Text, Nothing) Then
            J064.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J064
            End If
        Else
            J064.Text = String.Format("{0:###,###,###,##0}", CDec(J064.Text))
        End If


        J071.Text = StrConv(J071.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J071.Text, Nothing) Then
            J071.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J071
            End If
        Else
            J071.Text = String.Format("{0:###,###,###,##0}", CDec(J071.Text))
        End If


        J072.Text = StrConv(J072.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J072.Text, Nothing) Then
            J072.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J072
            End If
        Else
            J072.Text = String.Format("{0:###,###,###,##0}", CDec(J072.Text))
        End If


        J073.Text = StrConv(J073.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J073.Text, Nothing) Then
            J073.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J073
            End If
        Else
            J073.Text = String.Format("{0:###,###,###,##0}", CDec(J073.Text))
        End If


        J074.Text = StrConv(J074.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J074.Text, Nothing) Then
            J074.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J074
            End If
        Else
            J074.Text = String.Format("{0:###,###,###,##0}", CDec(J074.Text))
        End If


        J081.Text = StrConv(J081.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J081.Text, Nothing) Then
            J081.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J081
            End If
        Else
            J081.Text = String.Format("{0:###,###,###,##0}", CDec(J081.Text))
        End If


        J082.Text = StrConv(J082.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J082.Text, Nothing) Then
            J082.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J082
            End If
        Else
            J082.Text = String.Format("{0:###,###,###,##0}", CDec(J082.Text))
        End If


        J083.Text = StrConv(J083.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J083.Text, Nothing) Then
            J083.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J083
            End If
        Else
            J083.Text = String.Format("{0:###,###,###,##0}", CDec(J083.Text))
        End If


        J084.Text = StrConv(J084.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J084.Text, Nothing) Then
            J084.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J084
            End If
        Else
            J084.Text = String.Format("{0:###,###,###,##0}", CDec(J084.Text))
        End If


        J141.Text = StrConv(J141.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J141.Text, Nothing) Then
            J141.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J141
            End If
        Else
            J141.Text = String.Format("{0:###,###,###,##0}", CDec(J141.Text))
        End If


        J142.Text = StrConv(J142.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J142.Text, Nothing) Then
            J142.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J142
            End If
        Else
            J142.Text = String.Format("{0:###,###,###,##0}", CDec(J142.Text))
        End If


        J143.Text = StrConv(J143.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J143.Text, Nothing) Then
            J143.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J143
            End If
        Else
            J143.Text = String.Format("{0:###,###,###,##0}", CDec(J143.Text))
        End If


        J144.Text = StrConv(J144.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J144.Text, Nothing) Then
            J144.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J144
            End If
        Else
            J144.Text = String.Format("{0:###,###,###,##0}", CDec(J144.Text))
        End If


        J091.Text = StrConv(J091.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J091.Text, Nothing) Then
            J091.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J091
            End If
        Else
            J091.Text = String.Format("{0:###,###,###,##0}", CDec(J091.Text))
        End If


        J092.Text = StrConv(J092.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J092.Text, Nothing) Then
            J092.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J092
            End If
        Else
            J092.Text = String.Format("{0:###,###,###,##0}", CDec(J092.Text))
        End If


        J093.Text = StrConv(J093.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J093.Text, Nothing) Then
            J093.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J093
            End If
        Else
            J093.Text = String.Format("{0:###,###,###,##0}", CDec(J093.Text))
        End If


        J094.Text = StrConv(J094.Text, VbStrConv.Narrow, 0)      '7Byte_Lenは、"、"も１byteとして数える。
        If Not Decimal.TryParse(J094.Text, Nothing) Then
            J094.Text = 0
            If Errflg = False Then
                Errflg = True
                Errfld = J094
            End If
        Else
            ' Every input parsed by the totals below has now been narrowed and either reformatted
            ' or reset to "0".
            J094.Text = String.Format("{0:###,###,###,##0}", CDec(J094.Text))
        End If

        ' J065 = J061 − J062 + J063 + J064, using the rounded text just written. For example,
        ' 1,000 − 300 + 50 + 7 gives "757". The totals are computed even when Errflg is set, with
        ' failed inputs counted as 0.
        J065.Text = String.Format("{0:###,###,###,##0}",
                 Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(J061.Text), Decimal.Parse(J062.Text)), Decimal.Parse(J063.Text)), Decimal.Parse(J064.Text)))

        ' J075, J085, J145 and J095 follow the same pattern: the first input minus the second plus
        ' the third and fourth.
        J075.Text = String.Format("{0:###,###,###,##0}",
                 Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(J071.Text), Decimal.Parse(J072.Text)), Decimal.Parse(J073.Text)), Decimal.Parse(J074.Text)))

        J085.Text = String.Format("{0:###,###,###,##0}",
                 Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(J081.Text), Decimal.Parse(J082.Text)), Decimal.Parse(J083.Text)), Decimal.Parse(J084.Text)))

        J145.Text = String.Format("{0:###,###,###,##0}",
                 Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(J141.Text), Decimal.Parse(J142.Text)), Decimal.Parse(J143.Text)), Decimal.Parse(J144.Text)))

        J095.Text = String.Format("{0:###,###,###,##0}",
                 Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(J091.Text), Decimal.Parse(J092.Text)), Decimal.Parse(J093.Text)), Decimal.Parse(J094.Text)))


        ' Returning False stops 登録ボタン_Click before anything is written. The totals and the inputs
        ' reset to 0 remain on screen for the user to correct.
        If Errflg = True Then
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            Errfld.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If


    End Function

    '   ================================================================================================
    '   =  Sql_Update_Set  登録処理
    '   =
    '   =
    '   =
    '   =  Case
    '   =
    '   ================================================================================================
    Private Function Sql_Update_Set_01() As String
        ' Decimal.Parse strips the separators Gamen_Check added, so "1,234,567" is written as
        ' 1234567. This needs Gamen_Check to have run first, since text that does not parse would
        ' throw here.
        Dim Sql As String
        Sql = "UPDATE JISKT02 SET "

        Sql = Sql + " J0004 = " + Decimal.Parse(J004.Text).ToString()
        Sql = Sql + ",J0014 = " + Decimal.Parse(J014.Text).ToString()
        Sql = Sql + ",J0101 = " + Decimal.Parse(J101.Text).ToString()
        Sql = Sql + ",J0105 = " + Decimal.Parse(J105.Text).ToString()
        Sql = Sql + ",J0102 = " + Decimal.Parse(J102.Text).ToString()
        Sql = Sql + ",J0103 = " + Decimal.Parse(J103.Text).ToString()
        Sql = Sql + ",J0294 = " + Decimal.Parse(J294.Text).ToString()
        Sql = Sql + ",J0005 = " + Decimal.Parse(J005.Text).ToString()
        Sql = Sql + ",J0015 = " + Decimal.Parse(J015.Text).ToString()
        Sql = Sql + ",J0121 = " + Decimal.Parse(J121.Text).ToString()
        Sql = Sql + ",J0122 = " + Decimal.Parse(J122.Text).ToString()
        Sql = Sql + ",J0123 = " + Decimal.Parse(J123.Text).ToString()
        Sql = Sql + ",J0124 = " + Decimal.Parse(J124.Text).ToString()
        Sql = Sql + ",J0295 = " + Decimal.Parse(J295.Text).ToString()
        Sql = Sql + ",J0061 = " + Decimal.Parse(J061.Text).ToString()
        Sql = Sql + ",J0062 = " + Decimal.Parse(J062.Text).ToString()
        Sql = Sql + ",J0063 = " + Decimal.Parse(J063.Text).ToString()
        Sql = Sql + ",J0064 = " + Decimal.Parse(J064.Text).ToString()
        ' The totals are written from their text boxes, so they carry the values Gamen_Check
        ' computed in this request.
        Sql = Sql + ",J0065 = " + Decimal.Parse(J065.Text).ToString()
        Sql = Sql + ",J0071 = " + Decimal.Parse(J071.Text).ToString()
        Sql = Sql + ",J0072 = " + Decimal.Parse(J072.Text).ToString()
        Sql = Sql + ",J0073 = " + Decimal.Parse(J073.Text).ToString()
        Sql = Sql + ",J0074 = " + Decimal.Parse(J074.Text).ToString()
        Sql = Sql + ",J0075 = " + Decimal.Parse(J075.Text).ToString()
        Sql = Sql + ",J0081 = " + Decimal.Parse(J081.Text).ToString()
        Sql = Sql + ",J0082 = " + Decimal.Parse(J082.Text).ToString()
        Sql = Sql + ",J0083 = " + Decimal.Parse(J083.Text).ToString()
        Sql = Sql + ",J0084 = " + Decimal.Parse(J084.Text).ToString()
        Sql = Sql + ",J0085 = " + Decimal.Parse(J085.Text).ToString()
        Sql = Sql + ",J0141 = " + Decimal.Parse(J141.Text).ToString()
        Sql = Sql + ",J0142 = " + Decimal.Parse(J142.Text).ToString()
        Sql = Sql + ",J0143 = " + Decimal.Parse(J143.Text).ToString()
        Sql = Sql + ",J0144 = " + Decimal.Parse(J144.Text).ToString()
        Sql = Sql + ",J0145 = " + Decimal.Parse(J145.Text).ToString()
        Sql = Sql + ",J0091 = " + Decimal.Parse(J091.Text).ToString()
        Sql = Sql + ",J0092 = " + Decimal.Parse(J092.Text).ToString()
        Sql = Sql + ",J0093 = " + Decimal.Parse(J093.Text).ToString()
        Sql = Sql + ",J0094 = " + Decimal.Parse(J094.Text).ToString()
        Sql = Sql + ",J0095 = " + Decimal.Parse(J095.Text).ToString()
        ' gupdchk(0) is the new stamp set by Data_Update just before this method is called.
        Sql = Sql + ",UPDCHK = '" + gupdchk(0) + "'"
        Sql = Sql + "  where " + "NENDO = " + " '" & gﾈﾝﾄﾞ & "' " + " and " + " TCD = " + " " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + " " + " and " + " HCD = " + " " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()            '2021/3/4 道府県⇒都道府県
        ' The extra UPDCHK condition is what makes the update match zero rows once another session
        ' has saved a newer stamp.
        Sql = Sql + " AND UPDCHK = '" + gupdchk(1) + "';"

        Return Sql
    End Function

    '   ================================================================================================
    '   =  ﾁｪｯｸボタン_Click
    '   =
    '   =  Case
    '   =
    '   ================================================================================================
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        ' エラーチェックON
        Call Data_Check()

    End Sub

    '   ================================================================================================
    '   =  登録ボタン_Click
    '   =
    '   =  Case
    '   =
    '   ================================================================================================
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        ' 登録ボタン
        If Gamen_Check() Then
            ' Clearing OnClientClick records that the data was saved. The back button then skips
            ' its confirm, and 戻るボタン_Click keeps the row.
            If Data_Update() Then 戻るボタン.OnClientClick = ""
            ' JMsgBox always registers under the key "Mess1", and ClientScriptManager ignores a
            ' second block with the same type and key. If Data_Update has already registered its
            ' error alert, this success message is not added.
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If
    End Sub

    '   ================================================================================================
    '   =  仕様ボタン_Click
    '   =
    '   =  Case
    '   =
    '   ================================================================================================
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        ' Opens the PDF in a window named 計算式表示, using the same startup-script path as the print
        ' window.
        Call Window_Open("PDF/JT02画6.pdf", "計算式表示")
    End Sub

    '   ================================================================================================
    '   =  戻るボタン_Click
    '   =                    
    '   =  Case  
    '   =       
    '   ================================================================================================
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        ' Response.Redirect without a second argument ends the response, so in lock mode neither
        ' the logging nor the delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("B2MENU61.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        '未更新("ok"押下)なら登録キャンセル
        If 戻るボタン.OnClientClick = "" Then
            'ログ出力
            Dim bclass As New ClsBan
            ' An empty OnClientClick means 登録ボタン_Click saved in an earlier postback. The button
            ' keeps this property in view state, so the cleared value reaches this click. In that
            ' case the row is kept and only logged.
            bclass.JT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２（実績報告）", "")

        Else
            ' Reached only after the user accepted the confirm and while no save has cleared it in
            ' this page's view state.
            Dim db As New OdbcDbIf
            Dim Sql As String

            ' Uses the same key conditions as the SELECT and UPDATE but no UPDCHK test, so the row
            ' is removed whatever stamp it holds.
            Sql = "Delete From JISKT02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' When gB2 is not 0 nothing is deleted, and only the cancel log below is written.
            If pm.gB2 = 0 Then
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' The affected-row count is not checked, so deleting a row that is no longer
                    ' there passes silently.
                    db.ExecuteSql5(Sql, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２（実績報告）（キャンセル）", "")
        End If

        ' gmenu from the session Param names the return page, and an empty value falls back to
        ' B2MENU61.aspx.
        If gmenu = "" Then
            Response.Redirect("B2MENU61.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    '   ================================================================================================
    '   =  Window_Open 印刷起動
    '   =                    
    '   =  Case  
    '   =       
    '   ================================================================================================
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        ' The random suffix gives each call its own script key, because a repeated key would be
        ' dropped. rnd.Next(99999) yields 0 to 99998, padded to five digits such as "Key00042".
        Dim rnd As New Random()
        Dim rndno As Integer = rnd.Next(99999)
        ' pTitle is passed to window.open as the window name, so opening again with the same title
        ' reuses that window. A startup script runs after the page's controls have rendered.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rndno.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    '   ================================================================================================
    '   =  JMsgBox メッセージボックス
    '   =                    
    '   =  Case  
    '   =       
    '   ================================================================================================
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Line breaks and both kinds of quote are removed so an exception text cannot close the
        ' alert's single-quoted string early; "can't connect" shows as "cant connect". The \n in
        ' the script is a JavaScript escape that puts pMsg1 and pMsg2 on separate lines.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' RegisterClientScriptBlock emits the script near the top of the form, and only the first
        ' block per request under "Mess1" is kept.
        ClientScript.RegisterClientScriptBlock(Me.GetType(),
            "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    Protected Sub J004_TextChanged(sender As Object, e As EventArgs) Handles J004.TextChanged

    End Sub

    Protected Sub J005_TextChanged(sender As Object, e As EventArgs) Handles J005.TextChanged

    End Sub

    Protected Sub J015_TextChanged(sender As Object, e As EventArgs) Handles J015.TextChanged

    End Sub

    Protected Sub J071_TextChanged(sender As Object, e As EventArgs) Handles J071.TextChanged

    End Sub

    Protected Sub J072_TextChanged(sender As Object, e As EventArgs) Handles J072.TextChanged

    End Sub
End Class
