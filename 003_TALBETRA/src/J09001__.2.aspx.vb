' Shows one row of table JISY10公 as formatted text boxes and saves it back; the row is picked by
' year, prefecture number, HCD 999 and DIV 00, and J0081 is the only J-field not made read-only
' here. On the first request Page_Load reads the shared parameters from Session, prepares the
' boxes and calls Data_Set, which builds its query with Sql_Select_Set and fills the screen
' through Gamen_Set. 登録ボタン_Click saves in one transaction: Gamen_Check validates J0081,
' Data_Update writes the row through Sql_Update_Set_01, ClsKousin recalculates, and Data_Set(db)
' reloads the screen before the commit. Concurrency rests on the UPDCHK stamp: Gamen_Set keeps the
' stamp it read in slot 1 of gupdchk, the update only matches a row that still holds it, and the
' array lives in Session between requests. 戻るボタン_Click writes a log entry that depends on whether
' a save took place, then returns to the calling menu.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Public Class J09001公画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Login ID copied from the session parameters; it goes into every error log line and into the
    ''' Log_Put entries written when leaving the page.
    ''' </summary>
    Dim guserid As String                                           'UserID
    ''' <summary>
    ''' Prefecture number; it filters both the select and the update through TCD, is passed to
    ''' ClsKousin and ClsJan, and is shown two-digit in TCD.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Insurer number; it is shown three-digit in the hidden HCD box, passed to ClsKousin and
    ''' mapped to the log label in 戻るボタン_Click, while both queries use HCD = 999 whatever its value.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                                     '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                                              'システム処理年月
    ''' <summary>
    ''' Year date; it selects the NENDO of the row read and written, and feeds the headings, the 年度
    ''' labels and the specification PDF name.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date                                               '年度
    Dim gdiv As Integer
    ''' <summary>
    ''' URL to return to when leaving; an empty string sends the user to JMENU3.aspx instead.
    ''' </summary>
    Dim gmenu As String                                             '呼び出し元メニュー
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String                                           'データ排他チェック用
    ''' <summary>
    ''' Save stamps kept in Session between requests: slot 0 holds the stamp being written by the
    ''' current save and slot 1 the stamp expected in the row's UPDCHK column; only these two slots
    ''' are used in this page.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}  '更新チェック用エリア

    ''' <summary>
    ''' Shared helper used for the GetWareki and GetWarekiR texts, the Refer lookup and the log
    ''' writes.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the structure stored under Session("Param"); the New instance only
    ''' serves until then.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs on every request: it restores the parameters and the stamps, and only on the first
    ''' request prepares the boxes, loads the row and sets the focus; on postbacks the boxes keep
    ''' their values through ViewState and posted data.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Sessionから情報を取得
        If Session("Param") Is Nothing Then
            ' Without Session("Param") the user is sent to the login page; Response.Redirect ends
            ' the response here, so the copying below never runs with an empty structure.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        'パラメータ処理      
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
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'データ排他チェック用エリア取得
        If Session("UpdChk") IsNot Nothing Then
            ' A save in an earlier request left its stamps here; without this restore slot 1 would
            ' not carry the stamp that the next update must match.
            gupdchk = Session("UpdChk")
        End If

        ' Set-up that must happen once: on postbacks the boxes must keep the user's input and the
        ' button states stored in ViewState, and reloading here would overwrite J0081 before the
        ' click handler reads it.
        If Not (IsPostBack) Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' With gLock = 1 the page is view only: the save button is hidden and leaving asks no
            ' confirmation.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            NENDO.Visible = False

            ' J0081 is the one J-field missing from this list, and it is also the only one
            ' Gamen_Check validates. Since ASP.NET ignores posted text for ReadOnly TextBoxes,
            ' these boxes keep what Gamen_Set put in them.
            J0111.ReadOnly = True               '生保・医療（医療分）〔市町村数〕
            J0121.ReadOnly = True               '生保・医療（医療分）〔1件当り医療費〕
            J0131.ReadOnly = True               '生保・医療（医療分）〔一般分医療費の額（療養の給付）〕
            J0132.ReadOnly = True               '生保・医療（医療分）〔一般分医結核分・精神分入院を除く〕
            J0133.ReadOnly = True               '生保・医療（医療分）〔一般分医、結核分・精神分入院を除く〕
            J0161.ReadOnly = True               '生保・医療（医療分）〔一般分医療費の額、（公費負担医療等）入院時食事療養費（療養の給付した額）〕
            J0162.ReadOnly = True               '生保・医療（医療分）〔一般分医歯科〕
            J0211.ReadOnly = True               '生保・医療（医療分）〔老人分医療費の額（加算算出分費用額及び本人負担額を除く）〕
            J0221.ReadOnly = True               '生保・医療（医療分）〔老人分医、入院時食事療養費を除く）〕
            J0231.ReadOnly = True               '生保・医療（医療分）〔高額医療費（70歳以上）【一般】（療養　給付費等）〕
            J0232.ReadOnly = True               '生保・医療（医療分）〔　高額医療費（70歳以上）【一般】　（療養　給付費等）？〕
            J0233.ReadOnly = True               '生保・医療（医療分）〔高額医療費（70歳以上）【一般】（療養　給付費等）？〕
            J0261.ReadOnly = True               '生保・医療（医療分）〔退職分（法第３６条）（療養の　給付　を含む。）（その２）〕
            J0262.ReadOnly = True               '生保・医療（医療分）〔第３項規定によるもの　（その２）〕
            J0311.ReadOnly = True               '生保・医療（医療分）〔退職分（その３）（医療費の額）〕
            J0321.ReadOnly = True               '生保・医療（医療分）〔第３項規定によるもの（その３）（医療費の額）〕
            J0331.ReadOnly = True               '生保・医療（医療分）〔高額医療費（70歳以上）【現役】（療養給付費等）〕
            J0332.ReadOnly = True               '生保・医療（医療分）〔高額医療費（70歳以上）【現役】（療養給付費等）〕
            J0333.ReadOnly = True               '生保・医療（医療分）〔高額医療費（70歳未満）（療養給付費等）〕
            J0361.ReadOnly = True               '生保・医療（医療分）〔附加給付（一部負担金払戻金a）（一般分（譲り受け分を除く））〕
            J0362.ReadOnly = True               '生保・医療（医療分）〔（国保事業分(被保険者分））（一般分（譲り受け分を除く）（その２））〕
            J0411.ReadOnly = True               '生保・食療（食療分を除く医療・入院時食事療養）〔件数〕
            J0421.ReadOnly = True               '生保・食療（食療分を除く医療・入院時食事療養）〔療養の給付額〕
            J0431.ReadOnly = True               '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ⅰ）費の療養給付費の額等（特別療養費を含む）（一般分・老人分）〕
            J0432.ReadOnly = True               '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ⅰ）費の療養給付費の額等（特別療養費を含む）（一般分・老人分）〕
            J0433.ReadOnly = True               '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ⅰ）費の療養給付費の額等（特別療養費を含む）（一般分・老人分）〕
            J0461.ReadOnly = True               '生保・食療（食療分を除く医療・入院時食事療養）〔療養給付費等〕
            J0462.ReadOnly = True               '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ｉ）の控除額等〕
            J0511.ReadOnly = True               '生保・食療（食療分の訪問看護療養費（老人））〔件数〕
            J0521.ReadOnly = True               '生保・食療（食療分の訪問看護療養費（老人））〔療養給付費〕
            J0531.ReadOnly = True               '生保・食療（食療分の訪問看護療養費（一般））〔件数〕
            J0532.ReadOnly = True               '生保・食療（食療分の訪問看護療養費（一般））〔療養給付費〕
            J0533.ReadOnly = True               '生保・食療（食療分の訪問看護療養費（一般））〔療養給付費〕
            J0561.ReadOnly = True               '生保・食療（食療分の訪問看護療養費（高額）（一般分））〔件数〕
            J0562.ReadOnly = True               '生保・食療（食療分の訪問看護療養費（高額）（一般分））〔療養給付費〕
            J0051.ReadOnly = True               '生保・食療（食療分の訪問看護療養費（老人））〔療養給付費（食事療養　）
            J0061.ReadOnly = True               '生保・食療（食療分の訪問看護療養費（一般））〔療養給付費（食事療養　）
            J0071.ReadOnly = True               '生保・食療（食療分の訪問看護療養費（高額（一般分））〔療養給付費（食事療養　）
            J0082.ReadOnly = True               '生保・施設（ウ）〔見込額）〔Ⅰ入院時生活療養費（Ⅰ）〕
            HCD.Visible = False

            ' Selecting the whole content on focus lets a typed number replace the formatted value
            ' at once instead of being appended to it.
            Text001.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔市町村数〕
            J0121.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔1件当り医療費〕
            J0131.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔一般分医療費の額（療養の給付）〕
            J0132.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔一般分医結核分・精神分入院を除く〕
            J0133.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔一般分医、結核分・精神分入院を除く〕
            J0161.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔一般分医療費の額、（公費負担医療等）入院時食事療養費（療養の給付した額）〕
            J0162.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔一般分医歯科〕
            J0211.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔老人分医療費の額（加算算出分費用額及び本人負担額を除く）〕
            J0221.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔老人分医、入院時食事療養費を除く）〕
            J0231.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔高額医療費（70歳以上）【一般】（療養　給付費等）〕
            J0232.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔　高額医療費（70歳以上）【一般】　（療養　給付費等）？〕
            J0233.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔高額医療費（70歳以上）【一般】（療養　給付費等）？〕
            J0261.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔退職分（法第３６条）（療養の　給付　を含む。）（その２）〕
            J0262.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔第３項規定によるもの　（その２）〕
            J0311.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔退職分（その３）（医療費の額）〕
            J0321.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔第３項規定によるもの（その３）（医療費の額）〕
            J0331.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔高額医療費（70歳以上）【現役】（療養給付費等）〕
            J0332.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔高額医療費（70歳以上）【現役】（療養給付費等）〕
            J0333.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔高額医療費（70歳未満）（療養給付費等）〕
            J0361.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔附加給付（一部負担金払戻金a）（一般分（譲り受け分を除く））〕
            J0362.Attributes.Add("onfocus", "this.select();")               '生保・医療（医療分）〔（国保事業分(被保険者分））（一般分（譲り受け分を除く）（その２））〕
            J0411.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分を除く医療・入院時食事療養）〔件数〕
            J0421.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分を除く医療・入院時食事療養）〔療養の給付額〕
            J0431.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ⅰ）費の療養給付費の額等（特別療養費を含む）（一般分・老人分）〕
            J0432.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ⅰ）費の療養給付費の額等（特別療養費を含む）（一般分・老人分）〕
            J0433.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ⅰ）費の療養給付費の額等（特別療養費を含む）（一般分・老人分）〕
            J0461.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分を除く医療・入院時食事療養）〔療養給付費等〕
            J0462.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ｉ）の控除額等〕
            J0511.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分の訪問看護療養費（老人））〔件数〕
            J0521.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分の訪問看護療養費（老人））〔療養給付費〕
            J0531.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分の訪問看護療養費（一般））〔件数〕
            J0532.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分の訪問看護療養費（一般））〔療養給付費〕
            J0533.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分の訪問看護療養費（一般））〔療養給付費〕
            J0561.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分の訪問看護療養費（高額）（一般分））〔件数〕
            J0562.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分の訪問看護療養費（高額）（一般分））〔療養給付費〕
            J0051.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分の訪問看護療養費（老人））〔療養給付費（食事療養　）
            J0061.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分の訪問看護療養費（一般））〔療養給付費（食事療養　）
            J0071.Attributes.Add("onfocus", "this.select();")               '生保・食療（食療分の訪問看護療養費（高額（一般分））〔療養給付費（食事療養　）
            J0081.Attributes.Add("onfocus", "this.select();")               '生保・施設（ウ）〔見込額）〔Ⅰ入院時生活療養費（Ⅰ）〕
            J0082.Attributes.Add("onfocus", "this.select();")               '生保・施設（ウ）〔見込額）〔Ⅰ入院時生活療養費（Ⅰ）〕
            Text002.Attributes.Add("onfocus", "this.select();")

            ' NENDO gets its text but stays hidden; the visible year appears in 見出し and in the 年度
            ' labels set by Gamen_Set.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象費用額算出表（都道府県（全体分））"
            ' Two-digit code, e.g. prefecture number 5 gives "05"; the same text is then the key
            ' for the master lookup below.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' Fetches TNM from 都道府県ﾏｽﾀ for the row whose TCD equals the code shown.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' Three digits, e.g. 999 stays "999" and 12 becomes "012"; the box was hidden above.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

            'Dataset処理
            Data_Set()

            ' Gives the focus to the first visible, editable TextBox found among the direct
            ' children of the page's top-level controls; boxes nested deeper are not searched. The
            ' loops are late bound on Object, so ReadOnly and Focus are resolved at run time.
            Dim p As Object
            For Each p In Me.Page.Controls
                Dim o As Object
                For Each o In p.Controls
                    If o.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (
                    o.Visible = True And o.ReadOnly = False) Then
                        o.Focus()
                        ' Exit For leaves only the inner loop; the outer loop goes on to the next
                        ' top-level control.
                        Exit For
                    End If
                Next
            Next

        End If
    End Sub
    ''' <summary>
    ''' Loads the screen with its own connection, used on the first request. It returns True when
    ''' the query ran, whether or not a row came back, and False after showing the error in an alert
    ''' instead of passing it to Page_Load.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim OdbcDR As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Data_Set = False

        strSQL = Sql_Select_Set()

        Try
            db.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            OdbcDR = db.ExecuteSql2(strSQL, -1)

            ' With no matching row the boxes keep their markup values and gupdchk is left as
            ' Session gave it.
            If OdbcDR.HasRows Then
                OdbcDR.Read()
                Gamen_Set(OdbcDR)
            End If

            Data_Set = True
        Catch ex As Exception

            JMsgBox("Data_Set", ex.Message)
        Finally
            ' Runs on success and failure alike, so the reader and the connection are released
            ' even after an error.
            If Not OdbcDR Is Nothing Then OdbcDR.Dispose()
            db.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' Reloads the screen inside the caller's connection and transaction, so it reads the values
    ''' the caller has written but not committed. Errors are logged and rethrown, letting
    ''' 登録ボタン_Click roll back; the connection is left to the caller.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim OdbcDR As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        Data_Set = False

        Dim StrModule As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        strSQL = Sql_Select_Set()

        Try
            OdbcDR = db.ExecuteSql2(strSQL, -1)

            If OdbcDR.HasRows Then
                OdbcDR.Read()
                Gamen_Set(OdbcDR)
            End If

            OdbcDR.Dispose()
            Data_Set = True

        Catch ex As Exception
            If OdbcDR IsNot Nothing Then OdbcDR.Dispose()
            Dim StrUserIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim StrUserEnv As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, StrUserIP, StrUserEnv, guserid, "J09001公画", StrModule, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Writes the screen values back as one UPDATE guarded by the stored stamp. The new stamp is
    ''' built before the SQL because Sql_Update_Set_01 reads gupdchk(0) to fill UPDCHK. It returns
    ''' True on success and otherwise logs and rethrows, so the caller's transaction is rolled back.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Data_Update = False

        Dim StrModule As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ''更新時間
        Dim datNow As DateTime = DateTime.Now
        ' The stamp is the time to the second (19 characters) followed by the millisecond count
        ' padded to 3 digits. Cutting to 20 characters keeps only the first digit of that count.
        ' Example: "yyyy/MM/dd 12:34:56" with 789 ms gives "yyyy/MM/dd 12:34:567", while 5 ms and
        ' 500 ms give different stamps ("...:560" and "...:565").
        gupdchk(0) = datNow.ToString("yyyy/MM/dd HH:mm:ss") & datNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try

            strSQL = Sql_Update_Set_01()
            ' A zero return from ExecuteSql5 is treated as the row no longer holding the stamp in
            ' slot 1, so the save stops with a message telling the user to go back to the menu.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            Else
                ''更新成功
                gupdchk(1) = gupdchk(0)
                ' After the slot 1 copy the new stamp becomes the expected one; storing the array
                ' now keeps it even if a later step fails, though the click handler's error path
                ' then restores the older snapshot.
                Session("UpdChk") = gupdchk
            End If
            Data_Update = True
        Catch ex As Exception
            Dim StrUserIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim StrUserEnv As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, StrUserIP, StrUserEnv, guserid, "J09001公画", StrModule, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Builds the select for the one row this page edits; the tb1_ aliases are the names Gamen_Set
    ''' reads, so a column added here must use the same alias there, and column order does not
    ''' matter because the reader is indexed by name.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""
        'select

        strSQL = "select "
        strSQL = strSQL + " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL + ",tb1.TCD as tb1_TCD"
        strSQL = strSQL + ",tb1.HCD as tb1_HCD"
        strSQL = strSQL + ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL + ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL + ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL + ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL + ",tb1.J0211 as tb1_J0211"
        strSQL = strSQL + ",tb1.J0221 as tb1_J0221"
        strSQL = strSQL + ",tb1.J0311 as tb1_J0311"
        strSQL = strSQL + ",tb1.J0321 as tb1_J0321"
        strSQL = strSQL + ",tb1.J0411 as tb1_J0411"
        strSQL = strSQL + ",tb1.J0421 as tb1_J0421"
        strSQL = strSQL + ",tb1.J0511 as tb1_J0511"
        strSQL = strSQL + ",tb1.J0521 as tb1_J0521"
        strSQL = strSQL + ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL + ",tb1.J0261 as tb1_J0261"
        strSQL = strSQL + ",tb1.J0361 as tb1_J0361"
        strSQL = strSQL + ",tb1.J0461 as tb1_J0461"
        strSQL = strSQL + ",tb1.J0131 as tb1_J0131"
        strSQL = strSQL + ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL + ",tb1.J0133 as tb1_J0133"
        strSQL = strSQL + ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL + ",tb1.J0231 as tb1_J0231"
        strSQL = strSQL + ",tb1.J0232 as tb1_J0232"
        strSQL = strSQL + ",tb1.J0233 as tb1_J0233"
        strSQL = strSQL + ",tb1.J0262 as tb1_J0262"
        strSQL = strSQL + ",tb1.J0331 as tb1_J0331"
        strSQL = strSQL + ",tb1.J0332 as tb1_J0332"
        strSQL = strSQL + ",tb1.J0333 as tb1_J0333"
        strSQL = strSQL + ",tb1.J0362 as tb1_J0362"
        strSQL = strSQL + ",tb1.J0431 as tb1_J0431"
        strSQL = strSQL + ",tb1.J0432 as tb1_J0432"
        strSQL = strSQL + ",tb1.J0433 as tb1_J0433"
        strSQL = strSQL + ",tb1.J0462 as tb1_J0462"
        strSQL = strSQL + ",tb1.J0531 as tb1_J0531"
        strSQL = strSQL + ",tb1.J0532 as tb1_J0532"
        strSQL = strSQL + ",tb1.J0533 as tb1_J0533"
        strSQL = strSQL + ",tb1.J0561 as tb1_J0561"
        strSQL = strSQL + ",tb1.J0562 as tb1_J0562"
        strSQL = strSQL + ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL + ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL + ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL + ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL = strSQL + " from JISY10公 as tb1"

        'where
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' The row is keyed by NENDO, TCD, HCD and DIV. NENDO is compared as a quoted string made
        ' from the Date field by Visual Basic's default conversion, so it must match the stored
        ' form.
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' HCD is fixed at 999 and DIV at 0 (00 is the numeric literal 0), the same pair
        ' Sql_Update_Set_01 uses.
        strSQL = strSQL & " and  tb1.HCD = 999 "

        strSQL = strSQL & " and  tb1.DIV = 00"
        strSQL = strSQL & ";"

        Return strSQL

    End Function

    ''' <summary>
    ''' Copies the first row into the boxes and records its UPDCHK stamp. A NULL column shows as
    ''' "0", which later parses as zero, so a save writes 0 back into a column that was NULL.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' Whole-number format with group separators: 1234567 shows as "1,234,567", 1234.6 as
        ' "1,235", and 0 as "0" thanks to the final 0 placeholder.
        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0111")), "0")          '生保・医療（医療分）〔市町村数〕
        J0121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0121")), "0")          '生保・医療（医療分）〔1件当り医療費〕
        J0131.Text = IIf(Not IsDBNull(Rd("tb1_J0131")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0131")), "0")          '生保・医療（医療分）〔一般分医療費の額（療養の給付）〕
        ' The five columns J0132, J0232, J0332, J0432 and J0532 use this format instead: no group
        ' separators and exactly eight decimals, so 0.5 shows as "0.50000000".
        J0132.Text = IIf(Not IsDBNull(Rd("tb1_J0132")), String.Format("{0:###0.00000000}", Rd("tb1_J0132")), "0")                '生保・医療（医療分）〔一般分医結核分・精神分入院を除く〕
        J0133.Text = IIf(Not IsDBNull(Rd("tb1_J0133")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0133")), "0")          '生保・医療（医療分）〔一般分医、結核分・精神分入院を除く〕
        J0161.Text = IIf(Not IsDBNull(Rd("tb1_J0161")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0161")), "0")          '生保・医療（医療分）〔一般分医療費の額、（公費負担医療等）入院時食事療養費（療養の給付した額）〕
        J0162.Text = IIf(Not IsDBNull(Rd("tb1_J0162")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0162")), "0")          '生保・医療（医療分）〔一般分医歯科〕
        J0211.Text = IIf(Not IsDBNull(Rd("tb1_J0211")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0211")), "0")          '生保・医療（医療分）〔老人分医療費の額（加算算出分費用額及び本人負担額を除く）〕
        J0221.Text = IIf(Not IsDBNull(Rd("tb1_J0221")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0221")), "0")          '生保・医療（医療分）〔老人分医、入院時食事療養費を除く）〕
        J0231.Text = IIf(Not IsDBNull(Rd("tb1_J0231")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0231")), "0")          '生保・医療（医療分）〔高額医療費（70歳以上）【一般】（療養　給付費等）〕
        J0232.Text = IIf(Not IsDBNull(Rd("tb1_J0232")), String.Format("{0:###0.00000000}", Rd("tb1_J0232")), "0")                '生保・医療（医療分）〔　高額医療費（70歳以上）【一般】　（療養　給付費等）？〕
        J0233.Text = IIf(Not IsDBNull(Rd("tb1_J0233")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0233")), "0")          '生保・医療（医療分）〔高額医療費（70歳以上）【一般】（療養　給付費等）？〕
        J0261.Text = IIf(Not IsDBNull(Rd("tb1_J0261")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0261")), "0")          '生保・医療（医療分）〔退職分（法第３６条）（療養の　給付　を含む。）（その２）〕
        J0262.Text = IIf(Not IsDBNull(Rd("tb1_J0262")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0262")), "0")          '生保・医療（医療分）〔第３項規定によるもの　（その２）〕
        J0311.Text = IIf(Not IsDBNull(Rd("tb1_J0311")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0311")), "0")          '生保・医療（医療分）〔退職分（その３）（医療費の額）〕
        J0321.Text = IIf(Not IsDBNull(Rd("tb1_J0321")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0321")), "0")          '生保・医療（医療分）〔第３項規定によるもの（その３）（医療費の額）〕
        J0331.Text = IIf(Not IsDBNull(Rd("tb1_J0331")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0331")), "0")          '生保・医療（医療分）〔高額医療費（70歳以上）【現役】（療養給付費等）〕
        J0332.Text = IIf(Not IsDBNull(Rd("tb1_J0332")), String.Format("{0:###0.00000000}", Rd("tb1_J0332")), "0")                '生保・医療（医療分）〔高額医療費（70歳以上）【現役】（療養給付費等）〕
        J0333.Text = IIf(Not IsDBNull(Rd("tb1_J0333")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0333")), "0")          '生保・医療（医療分）〔高額医療費（70歳未満）（療養給付費等）〕
        J0361.Text = IIf(Not IsDBNull(Rd("tb1_J0361")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0361")), "0")          '生保・医療（医療分）〔附加給付（一部負担金払戻金a）（一般分（譲り受け分を除く））〕
        J0362.Text = IIf(Not IsDBNull(Rd("tb1_J0362")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0362")), "0")          '生保・医療（医療分）〔（国保事業分(被保険者分））（一般分（譲り受け分を除く）（その２））〕
        J0411.Text = IIf(Not IsDBNull(Rd("tb1_J0411")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0411")), "0")          '生保・食療（食療分を除く医療・入院時食事療養）〔件数〕
        J0421.Text = IIf(Not IsDBNull(Rd("tb1_J0421")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0421")), "0")          '生保・食療（食療分を除く医療・入院時食事療養）〔療養の給付額〕
        J0431.Text = IIf(Not IsDBNull(Rd("tb1_J0431")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0431")), "0")          '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ⅰ）費の療養給付費の額等（特別療養費を含む）（一般分・老人分）〕
        J0432.Text = IIf(Not IsDBNull(Rd("tb1_J0432")), String.Format("{0:###0.00000000}", Rd("tb1_J0432")), "0")                '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ⅰ）費の療養給付費の額等（特別療養費を含む）（一般分・老人分）〕
        J0433.Text = IIf(Not IsDBNull(Rd("tb1_J0433")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0433")), "0")          '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ⅰ）費の療養給付費の額等（特別療養費を含む）（一般分・老人分）〕
        J0461.Text = IIf(Not IsDBNull(Rd("tb1_J0461")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0461")), "0")          '生保・食療（食療分を除く医療・入院時食事療養）〔療養給付費等〕
        J0462.Text = IIf(Not IsDBNull(Rd("tb1_J0462")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0462")), "0")          '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ｉ）の控除額等〕
        J0511.Text = IIf(Not IsDBNull(Rd("tb1_J0511")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0511")), "0")          '生保・食療（食療分の訪問看護療養費（老人））〔件数〕
        J0521.Text = IIf(Not IsDBNull(Rd("tb1_J0521")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0521")), "0")          '生保・食療（食療分の訪問看護療養費（老人））〔療養給付費〕
        J0531.Text = IIf(Not IsDBNull(Rd("tb1_J0531")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0531")), "0")          '生保・食療（食療分の訪問看護療養費（一般））〔件数〕
        J0532.Text = IIf(Not IsDBNull(Rd("tb1_J0532")), String.Format("{0:###0.00000000}", Rd("tb1_J0532")), "0")                '生保・食療（食療分の訪問看護療養費（一般））〔療養給付費〕
        J0533.Text = IIf(Not IsDBNull(Rd("tb1_J0533")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0533")), "0")          '生保・食療（食療分の訪問看護療養費（一般））〔療養給付費〕
        J0561.Text = IIf(Not IsDBNull(Rd("tb1_J0561")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0561")), "0")          '生保・食療（食療分の訪問看護療養費（高額）（一般分））〔件数〕
        J0562.Text = IIf(Not IsDBNull(Rd("tb1_J0562")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0562")), "0")          '生保・食療（食療分の訪問看護療養費（高額）（一般分））〔療養給付費〕
        J0051.Text = IIf(Not IsDBNull(Rd("tb1_J0051")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0051")), "0")          '生保・食療（食療分の訪問看護療養費（老人））〔療養給付費（食事療養　）
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0061")), "0")          '生保・食療（食療分の訪問看護療養費（一般））〔療養給付費（食事療養　）
        J0071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0071")), "0")          '生保・食療（食療分の訪問看護療養費（高額（一般分））〔療養給付費（食事療養　）
        J0081.Text = IIf(Not IsDBNull(Rd("tb1_J0081")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0081")), "0")          '生保・施設（ウ）〔見込額）〔Ⅰ入院時生活療養費（Ⅰ）〕
        J0082.Text = IIf(Not IsDBNull(Rd("tb1_J0082")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_J0082")), "0")          '生保・施設（ウ）〔見込額）〔Ⅰ入院時生活療養費（Ⅰ）〕

        年度１.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月( 4月)～" '年度
        年度２.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月( 3月)実績" '年度
        ' Slot 0 is cleared because no save is pending; slot 1 takes the stamp just read, which
        ' the next UPDATE must find in the row.
        gupdchk(0) = ""
        gupdchk(1) = CStr(Rd("tb1_UPDCHK"))
        ' Stored so the next postback, a new page instance, still knows the stamp.
        Session("UpdChk") = gupdchk
        Return True
    End Function
    '画面チェック
    Private Function Gamen_Check() As Boolean

        Dim ret As Boolean

        Dim errFlg As Boolean = False                                       'Error時点灯フラグ
        Dim errObj As TextBox = Nothing                                     '処理例外エラーオブジェクト
        Dim wsValidation As Boolean = False                                 'バリデーションフラグ

        ' Only J0081 is checked, as the one J-field left editable. StrConv with Narrow turns
        ' full-width characters into half-width, so digits typed full-width still parse.
        J0081.Text = StrConv(J0081.Text, VbStrConv.Narrow)                  '半角変換
        ' Decimal.TryParse accepts group separators, so the formatted "1,234" from Gamen_Set
        ' passes; anything else, empty text included, fails.
        If Not Decimal.TryParse(J0081.Text, Nothing) Then
            ' The bad input is replaced by 0 on screen, and the first failing box is remembered
            ' for the focus.
            J0081.Text = 0
            If Not errFlg Then
                errFlg = True
                errObj = J0081
            End If
        Else
            ' Valid input is reformatted like the other boxes, e.g. "1234567" becomes "1,234,567".
            J0081.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0081.Text))
        End If

        ' On failure a message is shown, focus moves to the box and False stops 登録ボタン_Click before
        ' any database work.
        If errFlg Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            errObj.Focus()
            ret = False
            Exit Function
        End If

        Return True
    End Function


    ''' <summary>
    ''' Builds the UPDATE for every field on the screen plus UPDCHK. Each value is parsed from the
    ''' box text, so every box must hold a number here; Decimal.Parse accepts the group separators,
    ''' turning "1,234,567" into 1234567 and "0.50000000" into 0.50000000.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim strSQL As String = "UPDATE JISY10公" & " SET "
        '項目設定
        strSQL = strSQL & " J0111 =  " & Decimal.Parse(J0111.Text).ToString()           '生保・医療（医療分）〔市町村数〕
        strSQL = strSQL & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString()           '生保・医療（医療分）〔1件当り医療費〕
        strSQL = strSQL & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString()           '生保・医療（医療分）〔一般分医療費の額（療養の給付）〕
        strSQL = strSQL & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString()           '生保・医療（医療分）〔一般分医結核分・精神分入院を除く〕
        strSQL = strSQL & ",J0133 =  " & Decimal.Parse(J0133.Text).ToString()           '生保・医療（医療分）〔一般分医、結核分・精神分入院を除く〕
        strSQL = strSQL & ",J0161 =  " & Decimal.Parse(J0161.Text).ToString()           '生保・医療（医療分）〔一般分医療費の額、（公費負担医療等）入院時食事療養費（療養の給付した額）〕
        strSQL = strSQL & ",J0162 =  " & Decimal.Parse(J0162.Text).ToString()           '生保・医療（医療分）〔一般分医歯科〕
        strSQL = strSQL & ",J0211 =  " & Decimal.Parse(J0211.Text).ToString()           '生保・医療（医療分）〔老人分医療費の額（加算算出分費用額及び本人負担額を除く）〕
        strSQL = strSQL & ",J0221 =  " & Decimal.Parse(J0221.Text).ToString()           '生保・医療（医療分）〔老人分医、入院時食事療養費を除く）〕
        strSQL = strSQL & ",J0231 =  " & Decimal.Parse(J0231.Text).ToString()           '生保・医療（医療分）〔高額医療費（70歳以上）【一般】（療養　給付費等）〕
        strSQL = strSQL & ",J0232 =  " & Decimal.Parse(J0232.Text).ToString()           '生保・医療（医療分）〔　高額医療費（70歳以上）【一般】　（療養　給付費等）？〕
        strSQL = strSQL & ",J0233 =  " & Decimal.Parse(J0233.Text).ToString()           '生保・医療（医療分）〔高額医療費（70歳以上）【一般】（療養　給付費等）？〕
        strSQL = strSQL & ",J0261 =  " & Decimal.Parse(J0261.Text).ToString()           '生保・医療（医療分）〔退職分（法第３６条）（療養の　給付　を含む。）（その２）〕
        strSQL = strSQL & ",J0262 =  " & Decimal.Parse(J0262.Text).ToString()           '生保・医療（医療分）〔第３項規定によるもの　（その２）〕
        strSQL = strSQL & ",J0311 =  " & Decimal.Parse(J0311.Text).ToString()           '生保・医療（医療分）〔退職分（その３）（医療費の額）〕
        strSQL = strSQL & ",J0321 =  " & Decimal.Parse(J0321.Text).ToString()           '生保・医療（医療分）〔第３項規定によるもの（その３）（医療費の額）〕
        strSQL = strSQL & ",J0331 =  " & Decimal.Parse(J0331.Text).ToString()           '生保・医療（医療分）〔高額医療費（70歳以上）【現役】（療養給付費等）〕
        strSQL = strSQL & ",J0332 =  " & Decimal.Parse(J0332.Text).ToString()           '生保・医療（医療分）〔高額医療費（70歳以上）【現役】（療養給付費等）〕
        strSQL = strSQL & ",J0333 =  " & Decimal.Parse(J0333.Text).ToString()           '生保・医療（医療分）〔高額医療費（70歳未満）（療養給付費等）〕
        strSQL = strSQL & ",J0361 =  " & Decimal.Parse(J0361.Text).ToString()           '生保・医療（医療分）〔附加給付（一部負担金払戻金a）（一般分（譲り受け分を除く））〕
        strSQL = strSQL & ",J0362 =  " & Decimal.Parse(J0362.Text).ToString()           '生保・医療（医療分）〔（国保事業分(被保険者分））（一般分（譲り受け分を除く）（その２））〕
        strSQL = strSQL & ",J0411 =  " & Decimal.Parse(J0411.Text).ToString()           '生保・食療（食療分を除く医療・入院時食事療養）〔件数〕
        strSQL = strSQL & ",J0421 =  " & Decimal.Parse(J0421.Text).ToString()           '生保・食療（食療分を除く医療・入院時食事療養）〔療養の給付額〕
        strSQL = strSQL & ",J0431 =  " & Decimal.Parse(J0431.Text).ToString()           '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ⅰ）費の療養給付費の額等（特別療養費を含む）（一般分・老人分）〕
        strSQL = strSQL & ",J0432 =  " & Decimal.Parse(J0432.Text).ToString()           '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ⅰ）費の療養給付費の額等（特別療養費を含む）（一般分・老人分）〕
        strSQL = strSQL & ",J0433 =  " & Decimal.Parse(J0433.Text).ToString()           '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ⅰ）費の療養給付費の額等（特別療養費を含む）（一般分・老人分）〕
        strSQL = strSQL & ",J0461 =  " & Decimal.Parse(J0461.Text).ToString()           '生保・食療（食療分を除く医療・入院時食事療養）〔療養給付費等〕
        strSQL = strSQL & ",J0462 =  " & Decimal.Parse(J0462.Text).ToString()           '生保・食療（食療分を除く医療・入院時食事療養）〔入院時食事療養（Ｉ）の控除額等〕
        strSQL = strSQL & ",J0511 =  " & Decimal.Parse(J0511.Text).ToString()           '生保・食療（食療分の訪問看護療養費（老人））〔件数〕
        strSQL = strSQL & ",J0521 =  " & Decimal.Parse(J0521.Text).ToString()           '生保・食療（食療分の訪問看護療養費（老人））〔療養給付費〕
        strSQL = strSQL & ",J0531 =  " & Decimal.Parse(J0531.Text).ToString()           '生保・食療（食療分の訪問看護療養費（一般））〔件数〕
        strSQL = strSQL & ",J0532 =  " & Decimal.Parse(J0532.Text).ToString()           '生保・食療（食療分の訪問看護療養費（一般））〔療養給付費〕
        strSQL = strSQL & ",J0533 =  " & Decimal.Parse(J0533.Text).ToString()           '生保・食療（食療分の訪問看護療養費（一般））〔療養給付費〕
        strSQL = strSQL & ",J0561 =  " & Decimal.Parse(J0561.Text).ToString()           '生保・食療（食療分の訪問看護療養費（高額）（一般分））〔件数〕
        strSQL = strSQL & ",J0562 =  " & Decimal.Parse(J0562.Text).ToString()           '生保・食療（食療分の訪問看護療養費（高額）（一般分））〔療養給付費〕
        strSQL = strSQL & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString()           '生保・食療（食療分の訪問看護療養費（老人））〔療養給付費（食事療養　）
        strSQL = strSQL & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString()           '生保・食療（食療分の訪問看護療養費（一般））〔療養給付費（食事療養　）
        strSQL = strSQL & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString()           '生保・食療（食療分の訪問看護療養費（高額（一般分））〔療養給付費（食事療養　）
        strSQL = strSQL & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString()           '生保・施設（ウ）〔見込額）〔Ⅰ入院時生活療養費（Ⅰ）〕
        strSQL = strSQL & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString()           '生保・施設（ウ）〔見込額）〔Ⅰ入院時生活療養費（Ⅰ）〕
        ' The new stamp from slot 0 replaces the stored one, so any other screen still holding the
        ' old stamp will match no row.
        strSQL = strSQL & ",UPDCHK = '" & gupdchk(0) & "'"
        'Where
        strSQL = strSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        strSQL = strSQL & " and  HCD = 999 "
        strSQL = strSQL & " and  DIV = 00"
        ' The extra UPDCHK condition makes the write conditional: it matches only if the row still
        ' has the stamp this page read or last wrote (slot 1).
        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return strSQL
    End Function

    ''' <summary>
    ''' Saves the screen: validation first, then the update, the recalculations and the reload in
    ''' one transaction, committed only if all succeed. Any failure rolls everything back and puts
    ''' the stamps back as they were before the click.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim db As New OdbcDbIf
        Dim UpdChkOld(8) As String

        Dim StrModule As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim retResult As Boolean = Gamen_Check()                                                                                                        '画面チェック
        If retResult = False Then
            Exit Sub
        End If

        ' The snapshot of all nine slots is taken before Data_Update changes the stamps, so a
        ' failed save can restore them.
        Array.Copy(gupdchk, UpdChkOld, 9)

        Try

            db.Connect("kokuho", "kokuho", "DB_PASSWORD_PLACEHOLDER", -1)
            ' Everything up to the commit runs in this transaction, including the reload, which
            ' therefore sees the uncommitted values.
            db.BeginTransaction()

            Data_Update(db)

            '各テーブル項目再セット
            Dim ClsKousin As New ClsKousin(db) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}

            ' Five recalculation steps on ClsKousin, run in this order with the year, prefecture
            ' and insurer numbers set above, after the row has been updated.
            ClsKousin.J09001公集2()
            ClsKousin.J10公集2()
            ClsKousin.J01公集2()
            ClsKousin.JK41公集2()
            ClsKousin.JK41B公集2()

            'Dataset処理
            Data_Set(db)

            ' Commit comes after Data_Set(db), so the screen already shows the reloaded row and
            ' slot 1 holds the stamp read back from it.
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()

        Catch ex As Exception

            ' Restores the stamps from before the click, then empties slot 0, and stores them so
            ' the next attempt compares against the stamp of the last successful read.
            Array.Copy(UpdChkOld, gupdchk, 9)
            gupdchk(0) = String.Empty
            Session("UpdChk") = gupdchk

            db.RollbackTransaction()   'ロールバック

            Dim StrUserIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim StrUserEnv As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, StrUserIP, StrUserEnv, guserid, "J09001公画", StrModule, ex.Source, ex.Message))
            ' The exception text is shown in the alert; JMsgBox strips quotes and line breaks from
            ' it.
            JMsgBox(StrModule, ex.Message)

        Finally
            db.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the specification PDF for the year, e.g. a year date in yyyy gives
        ' "PDF/J090001T_yyyy.pdf", in a window named 計算式表示.
        Window_Open(("PDF/J090001T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf"), "計算式表示")
        Exit Sub
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' With gLock = 1 the save button was hidden, so the page is left at once without a log
        ' entry; Response.Redirect ends the response.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        '広域・国保・組合区分
        Dim strKIKI As String = ""
        ' Log label from the insurer number: 0, 999 and 888 each have a label, and any other
        ' number leaves it empty.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then             '0:都道府県計
            strKIKI = "都道府県計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then          '999:市町村計
            strKIKI = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then          '888:組合計
            strKIKI = "組合計"
        End If

        ' OnClientClick is kept in ViewState and cleared in 登録ボタン_Click after the commit. Empty
        ' here means a save ran during this page's life: then ClsJan.JSK画 runs and the visit is
        ' logged as done. Otherwise it is logged as cancelled.
        If 戻るボタン.OnClientClick = "" Then           '戻るボタンクリックON=データ登録漏れ無し
            Dim cls_jan As New ClsJan
            cls_jan.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, strKIKI, "実績報告", "入力処理　様式９（その１）", "")
        Else                                                '戻るボタンクリックOFF=データ登録漏れ有り
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, strKIKI, "実績報告", "入力処理　様式９（その１）（キャンセル）", "")
        End If

        'データ引渡し
        If gmenu = "" Then
            ' Back to the calling menu, or JMENU3.aspx when none was given.
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Opens pName in a new browser window through a startup script; pTitle becomes the window
    ''' name.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        Dim r1 As New Random
        Dim n As Integer
        ' Random key from 0 to 99998, formatted five-digit, e.g. 42 gives "Key00042"; ASP.NET
        ' drops a second startup script registered under the same type and key, so distinct keys
        ' let several windows be requested in one response.
        n = r1.Next(99999)

        ' Javascriptへの登録.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & n.ToString("00000"), "<script type='text/javascript'>" & "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & "</script>")

    End Sub

    ''' <summary>
    ''' Shows an alert with pMsg1 as the first line and pMsg2 as the second, by registering a script
    ''' block for the response.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Javascriptへの登録.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "")
        ' Line breaks and both quote kinds are removed from pMsg2 because it is placed inside a
        ' single-quoted JavaScript string, where they would end the literal or the statement.
        pMsg2 = pMsg2.Replace("'", "")                                      'シングルクォーテーション
        pMsg2 = pMsg2.Replace(Chr(34), "")                                  'ダブルクォーテーション

        ' The key is fixed, so only the first message registered during a request is emitted;
        ' ASP.NET ignores later blocks with the same type and key. The \n inside the literal is
        ' JavaScript's line break.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
