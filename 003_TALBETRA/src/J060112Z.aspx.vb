' An ASP.NET page that shows one JISY07011 row as a read-only grid of text boxes and writes it
' back on request. The row is keyed by fiscal year, prefecture and insurer code with DIV 7. On
' first load, Page_Load copies the keys from the session's Param struct, builds the SELECT in
' Sql_Select_Set and fills the controls in Gamen_Set, which also keeps the row's UPDCHK stamp in
' the gupdchk array and in Session("UpdChk"). Registering runs Data_Update, ClsKousin and a
' re-read through Data_Set(db) inside one transaction, and the UPDATE only matches if UPDCHK still
' equals the stamp read earlier. Leaving through the back button either finishes through ClsJan
' or, when nothing was registered, may delete the rows that were prepared for this screen.
Imports System.Data
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Reflection

Public Class J060112Z画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' User ID copied from the session Param; it goes into every error log line and every Log_Put
    ''' activity entry.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer         '道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer           '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date           '年月
    ''' <summary>
    ''' Fiscal-year date. Its default VB text form keys every SELECT, UPDATE and DELETE. Its year
    ''' picks the spec PDF name, and its yyyyMMdd text feeds the era-year conversions for the
    ''' heading and the NENDO label.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date           '年度
    Dim gdiv As Integer
    ''' <summary>
    ''' Return URL for the back button; an empty string sends the user to JMENU1.aspx instead.
    ''' </summary>
    Dim gmenu As String             'メインメニュー
    Dim gikbn1 As Integer           '委託先抽出区分１
    Dim gikbn2 As Integer           '委託先抽出区分２
    Dim gikbn3 As Integer           '委託先抽出区分３
    Dim gskbn1 As String            '処理区分１
    Dim gskbn2 As String            '処理区分２
    Dim gskbn3 As String            '処理区分３
    Dim gchkkey As String
    ''' <summary>
    ''' Nine concurrency slots shared with Session("UpdChk"). Slot 0 holds the stamp about to be
    ''' written, or empty when none is pending. Slot 1 holds the UPDCHK value last read from or
    ''' written to the row, which the UPDATE must still find. Only slots 0 and 1 are touched in this
    ''' class, but all nine are copied on save and restore.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    ''' <summary>
    ''' Shared helper used for master lookups, era-year text, SQL quoting of text values and both
    ''' kinds of logging.
    ''' </summary>
    Dim cm As New ClsCommon             '共通クラス 
    ''' <summary>
    ''' Local copy of the session Param struct; besides supplying the keys, its gLock value is
    ''' checked again when the back button is clicked.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct        'pm 退避用
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'ログインページへ
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so the field copies below
            ' never run against an empty struct.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        ' These copies run on every request, postbacks included, because page instance fields do
        ' not survive between requests.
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
        ' Key text: year of the fiscal date (4 chars), year and month of gﾈﾝｹﾞﾂ (6), prefecture
        ' (2), insurer (3) and division (2). For fiscal 2023, month 2024-03, prefecture 13,
        ' insurer 305 and division 7, this gives "20232024031330507".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' On postbacks the stamps come back from the session. Without this step gupdchk would be
        ' nine empty strings, and the UPDATE would compare UPDCHK with an empty string instead of
        ' the value read at load.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' One-time setup; on later postbacks the text, attributes and OnClientClick come back from
        ' view state.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' In locked mode the save button is hidden and the confirm prompt is dropped, so the
            ' back button leaves at once through the gLock branch of its handler.
            If pm.gLock = 1 Then   '更新不可モード
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' Every data box is read-only here. The J2001xx code boxes are also hidden; their text
            ' only feeds the 割合区分 labels and the UPDATE.
            NENDO.Visible = False
            J204001.ReadOnly = True
            J204401.ReadOnly = True
            J204101.ReadOnly = True
            J204501.ReadOnly = True
            J234101.ReadOnly = True
            J234501.ReadOnly = True
            J200101.ReadOnly = True
            J200101.Visible = False
            J264101.ReadOnly = True
            J264501.ReadOnly = True
            J204002.ReadOnly = True
            J204402.ReadOnly = True
            J204102.ReadOnly = True
            J204502.ReadOnly = True
            J234102.ReadOnly = True
            J234502.ReadOnly = True
            J200102.ReadOnly = True
            J200102.Visible = False
            J264102.ReadOnly = True
            J264502.ReadOnly = True
            J204003.ReadOnly = True
            J204403.ReadOnly = True
            J204103.ReadOnly = True
            J204503.ReadOnly = True
            J234103.ReadOnly = True
            J234503.ReadOnly = True
            J200103.ReadOnly = True
            J200103.Visible = False
            J264103.ReadOnly = True
            J264503.ReadOnly = True
            J204004.ReadOnly = True
            J204404.ReadOnly = True
            J204104.ReadOnly = True
            J204504.ReadOnly = True
            J234104.ReadOnly = True
            J234504.ReadOnly = True
            J200104.ReadOnly = True
            J200104.Visible = False
            J264104.ReadOnly = True
            J264504.ReadOnly = True
            J204005.ReadOnly = True
            J204405.ReadOnly = True
            J204105.ReadOnly = True
            J204505.ReadOnly = True
            J234105.ReadOnly = True
            J234505.ReadOnly = True
            J200105.ReadOnly = True
            J200105.Visible = False
            J264105.ReadOnly = True
            J264505.ReadOnly = True
            J204006.ReadOnly = True
            J204406.ReadOnly = True
            J204106.ReadOnly = True
            J204506.ReadOnly = True
            J234106.ReadOnly = True
            J234506.ReadOnly = True
            J200106.ReadOnly = True
            J200106.Visible = False
            J264106.ReadOnly = True
            J264506.ReadOnly = True
            J204007.ReadOnly = True
            J204407.ReadOnly = True
            J204107.ReadOnly = True
            J204507.ReadOnly = True
            J234107.ReadOnly = True
            J234507.ReadOnly = True
            J200107.ReadOnly = True
            J200107.Visible = False
            J264107.ReadOnly = True
            J264507.ReadOnly = True
            J204008.ReadOnly = True
            J204408.ReadOnly = True
            J204108.ReadOnly = True
            J204508.ReadOnly = True
            J234108.ReadOnly = True
            J234508.ReadOnly = True
            J200108.ReadOnly = True
            J200108.Visible = False
            J264108.ReadOnly = True
            J264508.ReadOnly = True
            J204009.ReadOnly = True
            J204409.ReadOnly = True
            J204109.ReadOnly = True
            J204509.ReadOnly = True
            J234109.ReadOnly = True
            J234509.ReadOnly = True
            J200109.ReadOnly = True
            J200109.Visible = False
            J264109.ReadOnly = True
            J264509.ReadOnly = True
            J2201.ReadOnly = True
            J2205.ReadOnly = True
            J2501.ReadOnly = True
            J2505.ReadOnly = True
            J2801.ReadOnly = True
            J2805.ReadOnly = True


            ' Selecting the whole content on focus lets a typed value replace the formatted text
            ' instead of being appended to it.
            Text001.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")
            J234101.Attributes.Add("onfocus", "this.select();")
            J234501.Attributes.Add("onfocus", "this.select();")
            J200101.Attributes.Add("onfocus", "this.select();")
            J264101.Attributes.Add("onfocus", "this.select();")
            J264501.Attributes.Add("onfocus", "this.select();")
            J204002.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")
            J234102.Attributes.Add("onfocus", "this.select();")
            J234502.Attributes.Add("onfocus", "this.select();")
            J200102.Attributes.Add("onfocus", "this.select();")
            J264102.Attributes.Add("onfocus", "this.select();")
            J264502.Attributes.Add("onfocus", "this.select();")
            J204003.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")
            J234103.Attributes.Add("onfocus", "this.select();")
            J234503.Attributes.Add("onfocus", "this.select();")
            J200103.Attributes.Add("onfocus", "this.select();")
            J264103.Attributes.Add("onfocus", "this.select();")
            J264503.Attributes.Add("onfocus", "this.select();")
            J204004.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")
            J234104.Attributes.Add("onfocus", "this.select();")
            J234504.Attributes.Add("onfocus", "this.select();")
            J200104.Attributes.Add("onfocus", "this.select();")
            J264104.Attributes.Add("onfocus", "this.select();")
            J264504.Attributes.Add("onfocus", "this.select();")
            J204005.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")
            J234105.Attributes.Add("onfocus", "this.select();")
            J234505.Attributes.Add("onfocus", "this.select();")
            J200105.Attributes.Add("onfocus", "this.select();")
            J264105.Attributes.Add("onfocus", "this.select();")
            J264505.Attributes.Add("onfocus", "this.select();")
            J204006.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")
            J234106.Attributes.Add("onfocus", "this.select();")
            J234506.Attributes.Add("onfocus", "this.select();")
            J200106.Attributes.Add("onfocus", "this.select();")
            J264106.Attributes.Add("onfocus", "this.select();")
            J264506.Attributes.Add("onfocus", "this.select();")
            J204007.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")
            J234107.Attributes.Add("onfocus", "this.select();")
            J234507.Attributes.Add("onfocus", "this.select();")
            J200107.Attributes.Add("onfocus", "this.select();")
            J264107.Attributes.Add("onfocus", "this.select();")
            J264507.Attributes.Add("onfocus", "this.select();")
            J204008.Attributes.Add("onfocus", "this.select();")
            J204408.Attributes.Add("onfocus", "this.select();")
            J204108.Attributes.Add("onfocus", "this.select();")
            J204508.Attributes.Add("onfocus", "this.select();")
            J234108.Attributes.Add("onfocus", "this.select();")
            J234508.Attributes.Add("onfocus", "this.select();")
            J200108.Attributes.Add("onfocus", "this.select();")
            J264108.Attributes.Add("onfocus", "this.select();")
            J264508.Attributes.Add("onfocus", "this.select();")
            J204009.Attributes.Add("onfocus", "this.select();")
            J204409.Attributes.Add("onfocus", "this.select();")
            J204109.Attributes.Add("onfocus", "this.select();")
            J204509.Attributes.Add("onfocus", "this.select();")
            J234109.Attributes.Add("onfocus", "this.select();")
            J234509.Attributes.Add("onfocus", "this.select();")
            J200109.Attributes.Add("onfocus", "this.select();")
            J264109.Attributes.Add("onfocus", "this.select();")
            J264509.Attributes.Add("onfocus", "this.select();")
            J2201.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")
            J2501.Attributes.Add("onfocus", "this.select();")
            J2505.Attributes.Add("onfocus", "this.select();")
            J2801.Attributes.Add("onfocus", "this.select();")
            J2805.Attributes.Add("onfocus", "this.select();")
            Text002.Attributes.Add("onfocus", "this.select();")

            ' The era-year label is filled but kept hidden; the visible heading below uses
            ' GetWarekiR instead.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False

            '年度
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（従来分）"

            ' Padded to two digits, so prefecture 1 becomes "01". The lookup condition uses this
            ' text unquoted ("TCD = 01"), which makes it a numeric comparison.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            ' Padded to three digits, so insurer 7 becomes "007". The master lookup matches on
            ' both insurer and prefecture.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'データセット
            Data_Set()

            ' Focus goes to a visible, editable TextBox found among the page's top-level controls
            ' and their direct children. Exit For leaves only the inner loop, so each container
            ' can call Focus in turn, and the last call made decides. With all J boxes read-only,
            ' only boxes such as Text001 or Text002 can qualify.
            Dim cTxt As Object
            For Each cTxt In Me.Page.Controls
                For Each textBox1 As Object In cTxt.Controls
                    If textBox1.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (textBox1.Visible = True And textBox1.ReadOnly = False) Then
                        textBox1.Focus()
                        Exit For
                    End If
                Next
            Next

        End If

    End Sub
    ' *********************************************************************************
    '　処理概要     :データセット処理
    '　引数         :なし
    '　返り値       :なし
    '　備考         :
    ' *********************************************************************************
    Private Function Data_Set() As Boolean
        ' Load path for the first request. It opens its own connection, runs the SELECT and fills
        ' the screen from the first row. It returns True only when the query and fill finish. Any
        ' exception becomes an alert through JMsgBox and a False result, and the connection is
        ' always closed in Finally.
        Dim Rs As OdbcDataReader = Nothing
        Dim SqlSTR As String = ""
        Dim db_riyou As New OdbcDbIf
        Dim Ret As Boolean = False

        SqlSTR = Sql_Select_Set()
        Try
            '接続
            db_riyou.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            ' With no matching row, Read and Gamen_Set are skipped. The boxes keep their markup
            ' defaults and the stamps in gupdchk are not refreshed from the table.
            Rs = db_riyou.ExecuteSql2(SqlSTR, -1)

            If Rs.HasRows Then
                'データ取得
                Rs.Read()

                'データセット処理
                Gamen_Set(Rs)

            End If

            Ret = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)

        Finally
            ' The reader is disposed before the connection is closed.
            If Not Rs Is Nothing Then Rs.Dispose()
            '切断
            db_riyou.Disconnect()
        End Try

        Return Ret

    End Function

    ''' <summary>
    ''' Re-read used after saving. It runs on the caller's connection and transaction, so it sees
    ''' the update that has not been committed yet, and it neither connects nor disconnects.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim Rs As OdbcDataReader = Nothing
        Dim SqlSTR As String = ""
        Dim Ret As Boolean = False
        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'SQL文取得
        SqlSTR = Sql_Select_Set()
        Try
            'SQL実行
            Rs = db.ExecuteSql2(SqlSTR, -1)

            If Rs.HasRows Then
                'データ取得
                Rs.Read()

                'データセット処理
                Gamen_Set(Rs)

            End If

            ' Disposed here on success; the Catch block disposes the reader on the failure path.
            Rs.Dispose()

            Ret = True
        Catch ex As Exception
            If Rs IsNot Nothing Then Rs.Dispose()
            Dim host As String = HttpContext.Current.Request.UserHostAddress
            Dim brw As String = Request.Browser.Browser + Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host, brw, Me.guserid, "J060112Z画", msg, ex.Source, ex.Message))
            ' Rethrowing, after logging host, browser, user and method name, lets 登録ボタン_Click roll
            ' back the whole transaction.
            Throw ex

        End Try

        Return Ret

    End Function

    ''' <summary>
    ''' Writes the screen back to JISY07011 with an optimistic check. It fills slot 0 with a fresh
    ''' stamp, and the UPDATE built by Sql_Update_Set_01 sets UPDCHK to that stamp only where UPDCHK
    ''' still equals slot 1.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim SqlSTR As String = ""
        Dim Ret As Boolean = False
        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim UpdChkDateTime As Date

        UpdChkDateTime = DateTime.Now()

        ' The lock stamp is the time to the second followed by the millisecond padded to 3 digits, then cut
        ' to 20 characters, so only the first millisecond digit is kept. At 09:05:07.450 the text
        ' "...09:05:07450" becomes "...09:05:074"; at 7 ms it becomes "...09:05:070".
        gupdchk(0) = UpdChkDateTime.ToString("yyyy/MM/dd HH:mm:ss") & UpdChkDateTime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'JISY07011更新SQL文取得
            SqlSTR = Sql_Update_Set_01()

            '登録SQL実行
            If db.ExecuteSql5(SqlSTR, -1) = 0 Then
                ' A zero result from ExecuteSql5 is treated as the row having changed since it was
                ' read, either a different UPDCHK or a deleted row. The exception reaches the
                ' caller, which rolls back.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' After a successful write, the new stamp becomes the expected one, so a second save
            ' in the same session matches the row just written.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Ret = True
        Catch ex As Exception
            Dim host As String = HttpContext.Current.Request.UserHostAddress
            Dim brw As String = Request.Browser.Browser + Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host, brw, Me.guserid, "J060112Z画", msg, ex.Source, ex.Message))
            Throw ex

        End Try

        Return Ret

    End Function
    ' *********************************************************************************
    '　処理概要     :Select文設定処理
    '　引数         :なし
    '　返り値       :SELECT文
    '　備考         :
    ' *********************************************************************************
    Private Function Sql_Select_Set() As String
        ' The SELECT aliases every column with a tb1_ prefix; Gamen_Set reads the reader only by
        ' these alias names, so a column added here needs the same alias there.
        Dim SqlSTR As String = ""

        'SELECT分・・・１行で記述
        SqlSTR = "select "

        SqlSTR += " tb1.NENDO as tb1_NENDO"             '年度
        SqlSTR += ",tb1.TCD as tb1_TCD"                 '都道府県コード
        SqlSTR += ",tb1.HCD as tb1_HCD"                 '保険者コード
        SqlSTR += ",tb1.J204001 as tb1_J204001"
        SqlSTR += ",tb1.J204002 as tb1_J204002"
        SqlSTR += ",tb1.J204003 as tb1_J204003"
        SqlSTR += ",tb1.J204004 as tb1_J204004"
        SqlSTR += ",tb1.J204005 as tb1_J204005"
        SqlSTR += ",tb1.J204006 as tb1_J204006"
        SqlSTR += ",tb1.J204007 as tb1_J204007"
        SqlSTR += ",tb1.J204008 as tb1_J204008"
        SqlSTR += ",tb1.J204009 as tb1_J204009"
        SqlSTR += ",tb1.J204101 as tb1_J204101"
        SqlSTR += ",tb1.J204102 as tb1_J204102"
        SqlSTR += ",tb1.J204103 as tb1_J204103"
        SqlSTR += ",tb1.J204104 as tb1_J204104"
        SqlSTR += ",tb1.J204105 as tb1_J204105"
        SqlSTR += ",tb1.J204106 as tb1_J204106"
        SqlSTR += ",tb1.J204107 as tb1_J204107"
        SqlSTR += ",tb1.J204108 as tb1_J204108"
        SqlSTR += ",tb1.J204109 as tb1_J204109"
        SqlSTR += ",tb1.J204401 as tb1_J204401"
        SqlSTR += ",tb1.J204402 as tb1_J204402"
        SqlSTR += ",tb1.J204403 as tb1_J204403"
        SqlSTR += ",tb1.J204404 as tb1_J204404"
        SqlSTR += ",tb1.J204405 as tb1_J204405"
        SqlSTR += ",tb1.J204406 as tb1_J204406"
        SqlSTR += ",tb1.J204407 as tb1_J204407"
        SqlSTR += ",tb1.J204408 as tb1_J204408"
        SqlSTR += ",tb1.J204409 as tb1_J204409"
        SqlSTR += ",tb1.J204501 as tb1_J204501"
        SqlSTR += ",tb1.J204502 as tb1_J204502"
        SqlSTR += ",tb1.J204503 as tb1_J204503"
        SqlSTR += ",tb1.J204504 as tb1_J204504"
        SqlSTR += ",tb1.J204505 as tb1_J204505"
        SqlSTR += ",tb1.J204506 as tb1_J204506"
        SqlSTR += ",tb1.J204507 as tb1_J204507"
        SqlSTR += ",tb1.J204508 as tb1_J204508"
        SqlSTR += ",tb1.J204509 as tb1_J204509"
        SqlSTR += ",tb1.J200101 as tb1_J200101"
        SqlSTR += ",tb1.J200102 as tb1_J200102"
        SqlSTR += ",tb1.J200103 as tb1_J200103"
        SqlSTR += ",tb1.J200104 as tb1_J200104"
        SqlSTR += ",tb1.J200105 as tb1_J200105"
        SqlSTR += ",tb1.J200106 as tb1_J200106"
        SqlSTR += ",tb1.J200107 as tb1_J200107"
        SqlSTR += ",tb1.J200108 as tb1_J200108"
        SqlSTR += ",tb1.J200109 as tb1_J200109"
        SqlSTR += ",tb1.J234101 as tb1_J234101"
        SqlSTR += ",tb1.J234102 as tb1_J234102"
        SqlSTR += ",tb1.J234103 as tb1_J234103"
        SqlSTR += ",tb1.J234104 as tb1_J234104"
        SqlSTR += ",tb1.J234105 as tb1_J234105"
        SqlSTR += ",tb1.J234106 as tb1_J234106"
        SqlSTR += ",tb1.J234107 as tb1_J234107"
        SqlSTR += ",tb1.J234108 as tb1_J234108"
        SqlSTR += ",tb1.J234109 as tb1_J234109"
        SqlSTR += ",tb1.J234501 as tb1_J234501"
        SqlSTR += ",tb1.J234502 as tb1_J234502"
        SqlSTR += ",tb1.J234503 as tb1_J234503"
        SqlSTR += ",tb1.J234504 as tb1_J234504"
        SqlSTR += ",tb1.J234505 as tb1_J234505"
        SqlSTR += ",tb1.J234506 as tb1_J234506"
        SqlSTR += ",tb1.J234507 as tb1_J234507"
        SqlSTR += ",tb1.J234508 as tb1_J234508"
        SqlSTR += ",tb1.J234509 as tb1_J234509"
        SqlSTR += ",tb1.J264101 as tb1_J264101"
        SqlSTR += ",tb1.J264102 as tb1_J264102"
        SqlSTR += ",tb1.J264103 as tb1_J264103"
        SqlSTR += ",tb1.J264104 as tb1_J264104"
        SqlSTR += ",tb1.J264105 as tb1_J264105"
        SqlSTR += ",tb1.J264106 as tb1_J264106"
        SqlSTR += ",tb1.J264107 as tb1_J264107"
        SqlSTR += ",tb1.J264108 as tb1_J264108"
        SqlSTR += ",tb1.J264109 as tb1_J264109"
        SqlSTR += ",tb1.J264501 as tb1_J264501"
        SqlSTR += ",tb1.J264502 as tb1_J264502"
        SqlSTR += ",tb1.J264503 as tb1_J264503"
        SqlSTR += ",tb1.J264504 as tb1_J264504"
        SqlSTR += ",tb1.J264505 as tb1_J264505"
        SqlSTR += ",tb1.J264506 as tb1_J264506"
        SqlSTR += ",tb1.J264507 as tb1_J264507"
        SqlSTR += ",tb1.J264508 as tb1_J264508"
        SqlSTR += ",tb1.J264509 as tb1_J264509"
        SqlSTR += ",tb1.J2201 as tb1_J2201"
        SqlSTR += ",tb1.J2205 as tb1_J2205"
        SqlSTR += ",tb1.J2501 as tb1_J2501"
        SqlSTR += ",tb1.J2505 as tb1_J2505"
        SqlSTR += ",tb1.J2801 as tb1_J2801"
        SqlSTR += ",tb1.J2805 as tb1_J2805"
        SqlSTR += ",tb1.UPDCHK as tb1_UPDCHK"           'チェック用更新時間

        SqlSTR += " from JISY07011 as tb1"
        '       必要条件
        SqlSTR += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD between 300 and 887  and  tb1.DIV = 07"

        SqlSTR += ";"
        Return SqlSTR

    End Function
    ' *********************************************************************************
    '　処理概要     :画面セット処理
    '　引数         :Reader
    '　返り値       :True:正常/False:異常
    '　備考         :
    ' *********************************************************************************
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' Each J2040xx value is copied as raw text, and a NULL becomes an empty box. IIf evaluates
        ' both branches, but formatting a DBNull yields an empty string, so the unused format call
        ' does not throw.
        J204001.Text = IIf(IsDBNull(Rd("tb1_J204001")) = False, Rd("tb1_J204001"), "")
        ' J2044xx values use at least one integer digit and exactly four decimals; 1.5 shows as
        ' "1.5000" and NULL shows as "0".
        J204401.Text = IIf(IsDBNull(Rd("tb1_J204401")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        ' Amount columns get thousands separators with at least one digit; 1234567 shows as
        ' "1,234,567", 0 as "0", and NULL also as "0". The zero fallback matters because the
        ' UPDATE parses every numeric box.
        J204101.Text = IIf(IsDBNull(Rd("tb1_J204101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        J204501.Text = IIf(IsDBNull(Rd("tb1_J204501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")
        J234101.Text = IIf(IsDBNull(Rd("tb1_J234101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234101")), "0")
        J234501.Text = IIf(IsDBNull(Rd("tb1_J234501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234501")), "0")
        J200101.Text = IIf(IsDBNull(Rd("tb1_J200101")) = False, Rd("tb1_J200101"), "")
        J264101.Text = IIf(IsDBNull(Rd("tb1_J264101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264101")), "0")
        J264501.Text = IIf(IsDBNull(Rd("tb1_J264501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264501")), "0")
        J204002.Text = IIf(IsDBNull(Rd("tb1_J204002")) = False, Rd("tb1_J204002"), "")
        J204402.Text = IIf(IsDBNull(Rd("tb1_J204402")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204102.Text = IIf(IsDBNull(Rd("tb1_J204102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J204502.Text = IIf(IsDBNull(Rd("tb1_J204502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")
        J234102.Text = IIf(IsDBNull(Rd("tb1_J234102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234102")), "0")
        J234502.Text = IIf(IsDBNull(Rd("tb1_J234502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234502")), "0")
        J200102.Text = IIf(IsDBNull(Rd("tb1_J200102")) = False, Rd("tb1_J200102"), "")
        J264102.Text = IIf(IsDBNull(Rd("tb1_J264102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264102")), "0")
        J264502.Text = IIf(IsDBNull(Rd("tb1_J264502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264502")), "0")
        J204003.Text = IIf(IsDBNull(Rd("tb1_J204003")) = False, Rd("tb1_J204003"), "")
        J204403.Text = IIf(IsDBNull(Rd("tb1_J204403")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204103.Text = IIf(IsDBNull(Rd("tb1_J204103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J204503.Text = IIf(IsDBNull(Rd("tb1_J204503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")
        J234103.Text = IIf(IsDBNull(Rd("tb1_J234103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234103")), "0")
        J234503.Text = IIf(IsDBNull(Rd("tb1_J234503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234503")), "0")
        J200103.Text = IIf(IsDBNull(Rd("tb1_J200103")) = False, Rd("tb1_J200103"), "")
        J264103.Text = IIf(IsDBNull(Rd("tb1_J264103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264103")), "0")
        J264503.Text = IIf(IsDBNull(Rd("tb1_J264503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264503")), "0")
        J204004.Text = IIf(IsDBNull(Rd("tb1_J204004")) = False, Rd("tb1_J204004"), "")
        J204404.Text = IIf(IsDBNull(Rd("tb1_J204404")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204104.Text = IIf(IsDBNull(Rd("tb1_J204104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J204504.Text = IIf(IsDBNull(Rd("tb1_J204504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")
        J234104.Text = IIf(IsDBNull(Rd("tb1_J234104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234104")), "0")
        J234504.Text = IIf(IsDBNull(Rd("tb1_J234504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234504")), "0")
        J200104.Text = IIf(IsDBNull(Rd("tb1_J200104")) = False, Rd("tb1_J200104"), "")
        J264104.Text = IIf(IsDBNull(Rd("tb1_J264104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264104")), "0")
        J264504.Text = IIf(IsDBNull(Rd("tb1_J264504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264504")), "0")
        J204005.Text = IIf(IsDBNull(Rd("tb1_J204005")) = False, Rd("tb1_J204005"), "")
        J204405.Text = IIf(IsDBNull(Rd("tb1_J204405")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204105.Text = IIf(IsDBNull(Rd("tb1_J204105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J204505.Text = IIf(IsDBNull(Rd("tb1_J204505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")
        J234105.Text = IIf(IsDBNull(Rd("tb1_J234105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234105")), "0")
        J234505.Text = IIf(IsDBNull(Rd("tb1_J234505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234505")), "0")
        J200105.Text = IIf(IsDBNull(Rd("tb1_J200105")) = False, Rd("tb1_J200105"), "")
        J264105.Text = IIf(IsDBNull(Rd("tb1_J264105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264105")), "0")
        J264505.Text = IIf(IsDBNull(Rd("tb1_J264505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264505")), "0")
        J204006.Text = IIf(IsDBNull(Rd("tb1_J204006")) = False, Rd("tb1_J204006"), "")
        J204406.Text = IIf(IsDBNull(Rd("tb1_J204406")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204106.Text = IIf(IsDBNull(Rd("tb1_J204106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J204506.Text = IIf(IsDBNull(Rd("tb1_J204506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")
        J234106.Text = IIf(IsDBNull(Rd("tb1_J234106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234106")), "0")
        J234506.Text = IIf(IsDBNull(Rd("tb1_J234506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234506")), "0")
        J200106.Text = IIf(IsDBNull(Rd("tb1_J200106")) = False, Rd("tb1_J200106"), "")
        J264106.Text = IIf(IsDBNull(Rd("tb1_J264106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264106")), "0")
        J264506.Text = IIf(IsDBNull(Rd("tb1_J264506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264506")), "0")
        J204007.Text = IIf(IsDBNull(Rd("tb1_J204007")) = False, Rd("tb1_J204007"), "")
        J204407.Text = IIf(IsDBNull(Rd("tb1_J204407")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204107.Text = IIf(IsDBNull(Rd("tb1_J204107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J204507.Text = IIf(IsDBNull(Rd("tb1_J204507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")
        J234107.Text = IIf(IsDBNull(Rd("tb1_J234107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234107")), "0")
        J234507.Text = IIf(IsDBNull(Rd("tb1_J234507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234507")), "0")
        J200107.Text = IIf(IsDBNull(Rd("tb1_J200107")) = False, Rd("tb1_J200107"), "")
        J264107.Text = IIf(IsDBNull(Rd("tb1_J264107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264107")), "0")
        J264507.Text = IIf(IsDBNull(Rd("tb1_J264507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264507")), "0")
        J204008.Text = IIf(IsDBNull(Rd("tb1_J204008")) = False, Rd("tb1_J204008"), "")
        J204408.Text = IIf(IsDBNull(Rd("tb1_J204408")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0")
        J204108.Text = IIf(IsDBNull(Rd("tb1_J204108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0")
        J204508.Text = IIf(IsDBNull(Rd("tb1_J204508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0")
        J234108.Text = IIf(IsDBNull(Rd("tb1_J234108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234108")), "0")
        J234508.Text = IIf(IsDBNull(Rd("tb1_J234508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234508")), "0")
        J200108.Text = IIf(IsDBNull(Rd("tb1_J200108")) = False, Rd("tb1_J200108"), "")
        J264108.Text = IIf(IsDBNull(Rd("tb1_J264108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264108")), "0")
        J264508.Text = IIf(IsDBNull(Rd("tb1_J264508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264508")), "0")
        J204009.Text = IIf(IsDBNull(Rd("tb1_J204009")) = False, Rd("tb1_J204009"), "")
        J204409.Text = IIf(IsDBNull(Rd("tb1_J204409")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0")
        J204109.Text = IIf(IsDBNull(Rd("tb1_J204109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0")
        J204509.Text = IIf(IsDBNull(Rd("tb1_J204509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0")
        J234109.Text = IIf(IsDBNull(Rd("tb1_J234109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234109")), "0")
        J234509.Text = IIf(IsDBNull(Rd("tb1_J234509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J234509")), "0")
        J200109.Text = IIf(IsDBNull(Rd("tb1_J200109")) = False, Rd("tb1_J200109"), "")
        J264109.Text = IIf(IsDBNull(Rd("tb1_J264109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264109")), "0")
        J264509.Text = IIf(IsDBNull(Rd("tb1_J264509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J264509")), "0")
        ' These six columns are single values, not per-line items, but they follow the same amount
        ' format and zero fallback.
        J2201.Text = IIf(IsDBNull(Rd("tb1_J2201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        J2205.Text = IIf(IsDBNull(Rd("tb1_J2205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        J2501.Text = IIf(IsDBNull(Rd("tb1_J2501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2501")), "0")
        J2505.Text = IIf(IsDBNull(Rd("tb1_J2505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2505")), "0")
        J2801.Text = IIf(IsDBNull(Rd("tb1_J2801")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2801")), "0")
        J2805.Text = IIf(IsDBNull(Rd("tb1_J2805")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2805")), "0")

        割合区分01.Text = cm.割合区分表示(J200101.Text)
        割合区分02.Text = cm.割合区分表示(J200102.Text)
        割合区分03.Text = cm.割合区分表示(J200103.Text)
        割合区分04.Text = cm.割合区分表示(J200104.Text)
        割合区分05.Text = cm.割合区分表示(J200105.Text)
        割合区分06.Text = cm.割合区分表示(J200106.Text)
        割合区分07.Text = cm.割合区分表示(J200107.Text)
        割合区分08.Text = cm.割合区分表示(J200108.Text)
        割合区分09.Text = cm.割合区分表示(J200109.Text)

        '排他制御用に最終更新時間を保持
        gupdchk(0) = ""
        ' Slot 0 is cleared because no write is pending, and slot 1 receives the row's stamp,
        ' which the next UPDATE must match. It is stored in the session so the click postback can
        ' read it back.
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Gamen_Set = True

    End Function
    ' *********************************************************************************
    '　処理概要     :入力チェック処理
    '　引数         :なし
    '　返り値       :True:エラー無し/False:エラー有り
    '　備考         :
    ' *********************************************************************************
    Private Function Gamen_Check() As Boolean
        '入力チェック
        Dim Errsw As Integer = 0
        ' Errsw starts at 0 and nothing in this method changes it, so as written the error branch
        ' is not taken and the method returns True.
        Dim txtObj As TextBox = Nothing

        '入力チェック処理
        If Errsw <> 0 Then
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            txtObj.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If

    End Function
    ' *********************************************************************************
    '　処理概要     :更新処理
    '　引数         :なし
    '　返り値       :UPDATE文
    '　備考         :
    ' *********************************************************************************
    Private Function Sql_Update_Set_01() As String
        'UPDATE文設定
        Dim SqlSTR As String = "UPDATE JISY07011 SET "

        ' Text columns are quoted after passing through cm.SanitizeSQL; numeric columns are parsed
        ' back from the displayed text and written unquoted.
        SqlSTR += " J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        ' Decimal.Parse uses the current culture and by default accepts thousands separators, so
        ' "1,234,567" is written as 1234567 and "0.2500" as 0.2500. Empty or non-numeric text
        ' throws FormatException, which Data_Update logs and rethrows.
        SqlSTR += ",J204401 =  " & Decimal.Parse(J204401.Text).ToString()
        SqlSTR += ",J204101 =  " & Decimal.Parse(J204101.Text).ToString()
        SqlSTR += ",J204501 =  " & Decimal.Parse(J204501.Text).ToString()
        SqlSTR += ",J234101 =  " & Decimal.Parse(J234101.Text).ToString()
        SqlSTR += ",J234501 =  " & Decimal.Parse(J234501.Text).ToString()
        SqlSTR += ",J200101 = '" & cm.SanitizeSQL(J200101.Text) & "'"
        SqlSTR += ",J264101 =  " & Decimal.Parse(J264101.Text).ToString()
        SqlSTR += ",J264501 =  " & Decimal.Parse(J264501.Text).ToString()
        SqlSTR += ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        SqlSTR += ",J204402 =  " & Decimal.Parse(J204402.Text).ToString()
        SqlSTR += ",J204102 =  " & Decimal.Parse(J204102.Text).ToString()
        SqlSTR += ",J204502 =  " & Decimal.Parse(J204502.Text).ToString()
        SqlSTR += ",J234102 =  " & Decimal.Parse(J234102.Text).ToString()
        SqlSTR += ",J234502 =  " & Decimal.Parse(J234502.Text).ToString()
        SqlSTR += ",J200102 = '" & cm.SanitizeSQL(J200102.Text) & "'"
        SqlSTR += ",J264102 =  " & Decimal.Parse(J264102.Text).ToString()
        SqlSTR += ",J264502 =  " & Decimal.Parse(J264502.Text).ToString()
        SqlSTR += ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        SqlSTR += ",J204403 =  " & Decimal.Parse(J204403.Text).ToString()
        SqlSTR += ",J204103 =  " & Decimal.Parse(J204103.Text).ToString()
        SqlSTR += ",J204503 =  " & Decimal.Parse(J204503.Text).ToString()
        SqlSTR += ",J234103 =  " & Decimal.Parse(J234103.Text).ToString()
        SqlSTR += ",J234503 =  " & Decimal.Parse(J234503.Text).ToString()
        SqlSTR += ",J200103 = '" & cm.SanitizeSQL(J200103.Text) & "'"
        SqlSTR += ",J264103 =  " & Decimal.Parse(J264103.Text).ToString()
        SqlSTR += ",J264503 =  " & Decimal.Parse(J264503.Text).ToString()
        SqlSTR += ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        SqlSTR += ",J204404 =  " & Decimal.Parse(J204404.Text).ToString()
        SqlSTR += ",J204104 =  " & Decimal.Parse(J204104.Text).ToString()
        SqlSTR += ",J204504 =  " & Decimal.Parse(J204504.Text).ToString()
        SqlSTR += ",J234104 =  " & Decimal.Parse(J234104.Text).ToString()
        SqlSTR += ",J234504 =  " & Decimal.Parse(J234504.Text).ToString()
        SqlSTR += ",J200104 = '" & cm.SanitizeSQL(J200104.Text) & "'"
        SqlSTR += ",J264104 =  " & Decimal.Parse(J264104.Text).ToString()
        SqlSTR += ",J264504 =  " & Decimal.Parse(J264504.Text).ToString()
        SqlSTR += ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        SqlSTR += ",J204405 =  " & Decimal.Parse(J204405.Text).ToString()
        SqlSTR += ",J204105 =  " & Decimal.Parse(J204105.Text).ToString()
        SqlSTR += ",J204505 =  " & Decimal.Parse(J204505.Text).ToString()
        SqlSTR += ",J234105 =  " & Decimal.Parse(J234105.Text).ToString()
        SqlSTR += ",J234505 =  " & Decimal.Parse(J234505.Text).ToString()
        SqlSTR += ",J200105 = '" & cm.SanitizeSQL(J200105.Text) & "'"
        SqlSTR += ",J264105 =  " & Decimal.Parse(J264105.Text).ToString()
        SqlSTR += ",J264505 =  " & Decimal.Parse(J264505.Text).ToString()
        SqlSTR += ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        SqlSTR += ",J204406 =  " & Decimal.Parse(J204406.Text).ToString()
        SqlSTR += ",J204106 =  " & Decimal.Parse(J204106.Text).ToString()
        SqlSTR += ",J204506 =  " & Decimal.Parse(J204506.Text).ToString()
        SqlSTR += ",J234106 =  " & Decimal.Parse(J234106.Text).ToString()
        SqlSTR += ",J234506 =  " & Decimal.Parse(J234506.Text).ToString()
        SqlSTR += ",J200106 = '" & cm.SanitizeSQL(J200106.Text) & "'"
        SqlSTR += ",J264106 =  " & Decimal.Parse(J264106.Text).ToString()
        SqlSTR += ",J264506 =  " & Decimal.Parse(J264506.Text).ToString()
        SqlSTR += ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        SqlSTR += ",J204407 =  " & Decimal.Parse(J204407.Text).ToString()
        SqlSTR += ",J204107 =  " & Decimal.Parse(J204107.Text).ToString()
        SqlSTR += ",J204507 =  " & Decimal.Parse(J204507.Text).ToString()
        SqlSTR += ",J234107 =  " & Decimal.Parse(J234107.Text).ToString()
        SqlSTR += ",J234507 =  " & Decimal.Parse(J234507.Text).ToString()
        SqlSTR += ",J200107 = '" & cm.SanitizeSQL(J200107.Text) & "'"
        SqlSTR += ",J264107 =  " & Decimal.Parse(J264107.Text).ToString()
        SqlSTR += ",J264507 =  " & Decimal.Parse(J264507.Text).ToString()
        SqlSTR += ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        SqlSTR += ",J204408 =  " & Decimal.Parse(J204408.Text).ToString()
        SqlSTR += ",J204108 =  " & Decimal.Parse(J204108.Text).ToString()
        SqlSTR += ",J204508 =  " & Decimal.Parse(J204508.Text).ToString()
        SqlSTR += ",J234108 =  " & Decimal.Parse(J234108.Text).ToString()
        SqlSTR += ",J234508 =  " & Decimal.Parse(J234508.Text).ToString()
        SqlSTR += ",J200108 = '" & cm.SanitizeSQL(J200108.Text) & "'"
        SqlSTR += ",J264108 =  " & Decimal.Parse(J264108.Text).ToString()
        SqlSTR += ",J264508 =  " & Decimal.Parse(J264508.Text).ToString()
        SqlSTR += ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        SqlSTR += ",J204409 =  " & Decimal.Parse(J204409.Text).ToString()
        SqlSTR += ",J204109 =  " & Decimal.Parse(J204109.Text).ToString()
        SqlSTR += ",J204509 =  " & Decimal.Parse(J204509.Text).ToString()
        SqlSTR += ",J234109 =  " & Decimal.Parse(J234109.Text).ToString()
        SqlSTR += ",J234509 =  " & Decimal.Parse(J234509.Text).ToString()
        SqlSTR += ",J200109 = '" & cm.SanitizeSQL(J200109.Text) & "'"
        SqlSTR += ",J264109 =  " & Decimal.Parse(J264109.Text).ToString()
        SqlSTR += ",J264509 =  " & Decimal.Parse(J264509.Text).ToString()
        SqlSTR += ",J2201 =  " & Decimal.Parse(J2201.Text).ToString()
        SqlSTR += ",J2205 =  " & Decimal.Parse(J2205.Text).ToString()
        SqlSTR += ",J2501 =  " & Decimal.Parse(J2501.Text).ToString()
        SqlSTR += ",J2505 =  " & Decimal.Parse(J2505.Text).ToString()
        SqlSTR += ",J2801 =  " & Decimal.Parse(J2801.Text).ToString()
        SqlSTR += ",J2805 =  " & Decimal.Parse(J2805.Text).ToString()
        ' The new stamp built in Data_Update, cut to 20 characters.
        SqlSTR += ",UPDCHK = '" & gupdchk(0) & "'"

        ' Same key and range conditions as the SELECT, so the UPDATE targets the row that was
        ' displayed.
        SqlSTR += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and  HCD between 300 and 887  and  DIV = 07"

        ' The optimistic check: if another save has replaced UPDCHK since this page read it, no
        ' row matches and Data_Update raises its message.
        SqlSTR += " AND UPDCHK = '" & gupdchk(1) & "';"

        Return SqlSTR

    End Function

    ''' <summary>
    ''' Save flow: check input, update the row, run the ClsKousin step and re-read the row in one
    ''' transaction, then commit. Any failure rolls everything back and restores the stamps to their
    ''' values from before the click.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim db_exec As New OdbcDbIf
        Dim tmp_UpdChk(8) As String
        'エラーログ用
        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim host As String
        Dim brw As String

        '入力チェック
        If Gamen_Check() = False Then Exit Sub

        ' The stamps are copied before anything runs, because Data_Update changes gupdchk and the
        ' session before later steps that might still fail.
        Array.Copy(gupdchk, tmp_UpdChk, 9)

        Try
            '接続
            db_exec.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            'トランザクション開始
            db_exec.BeginTransaction()


            '更新処理
            Call Data_Update(db_exec)

            ' The ClsKousin step shares db_exec, so its work commits or rolls back together with
            ' the UPDATE; it receives the same year, prefecture and insurer keys.
            Dim db As New ClsKousin(db_exec)
            db.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
            db.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            db.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            db.J060112Z更51(0)

            'データセット
            Call Data_Set(db_exec)

            'トランザクション終了
            db_exec.CommitTransaction()
            戻るボタン.OnClientClick = ""

            Call JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()


        Catch ex As Exception

            ' Restoring the pre-click stamps with slot 0 blanked keeps the session in step with
            ' the rolled-back row, so a retry expects the stamp the table still holds.
            System.Array.Copy(tmp_UpdChk, gupdchk, 9)
            gupdchk(0) = String.Empty
            Session("UpdChk") = gupdchk

            'ロールバック
            db_exec.RollbackTransaction()

            'エラーログ
            host = HttpContext.Current.Request.UserHostAddress
            brw = Request.Browser.Browser + Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host, brw, Me.guserid, "J060112Z画", msg, ex.Source, ex.Message))
            JMsgBox(msg, ex.Message)
        Finally
            '切断
            db_exec.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the calculation spec for the fiscal year in a new window; fiscal 2023 gives
        ' "PDF/J0601012Z_2023.pdf".
        Window_Open("PDF/J0601012Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' In locked mode the user leaves at once. Response.Redirect ends the response, so neither
        ' the completion step nor the cancel deletes below run.
        If pm.gLock = 1 Then    '更新不可モード
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty confirm script means a save succeeded on this page. The ClsJan step then runs
        ' with the keys and the 300 to 887 range, and the visit is logged as an input.
        If 戻るボタン.OnClientClick = "" Then
            Dim Jan As New ClsJan

            Jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（その１－２）（続紙）", "")
        Else
            Dim db_exec As New OdbcDbIf
            Dim sql As String
            'JISY07011キャンセル分
            sql = "Delete From JISY07011 Where NENDO =" & "'" & gﾈﾝﾄﾞ & "'" & " And DIV = 07 " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            'JISY07012キャンセル分
            sql &= "Delete From JISY07012 Where NENDO =" & "'" & gﾈﾝﾄﾞ & "'" & " And DIV = 07 " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The rows are deleted only when the FLG264 lookup in 実績有無表 for this year, prefecture
            ' and insurer returns 0. In every case the cancellation is logged before leaving.
            If cm.Refer2("実績有無表", "FLG264", "NENDO =" & "'" & gﾈﾝﾄﾞ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then

                ' The connection is opened only when the deletes will run. Finally closes and
                ' disposes it even if the batch fails.
                db_exec.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                Try
                    db_exec.ExecuteSql5(sql, -1)
                Finally
                    db_exec.Disconnect()
                    db_exec.Dispose()
                End Try

            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（その１－２）（続紙）（キャンセル）", "")
        End If

        ' Both the finishing path and the cancel path end here, going back to the stored menu URL
        ' or to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' A random suffix from 0 to 99998, padded to five digits, gives each popup its own
        ' startup-script key. ClientScript ignores a second registration under an existing key, so
        ' a colliding key would drop that popup.
        Dim rnd As New System.Random
        Dim code As Integer = rnd.Next(99999)
        ' The path and title are placed inside single-quoted JavaScript strings in a window.open
        ' call that opens a 900 by 750 window.
        Dim strScript As String = "<script type='text/javascript'>" & "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & "</script>"

        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & code.ToString("00000"), strScript)

    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert when the response loads.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim vbName As String
        Dim vbScriptName As String

        ' Line breaks and both quote characters are removed from the second message so that
        ' exception text cannot end the JavaScript string literal early.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        vbName = "Mess1"
        vbScriptName = "<script type='text/javascript'>" & _
                        "alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>"
        ' The block key is always "Mess1", so ClientScript keeps only the first alert registered
        ' in a response and drops any later one.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), vbName, vbScriptName)

    End Sub


End Class
