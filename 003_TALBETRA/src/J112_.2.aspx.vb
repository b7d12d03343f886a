' Shows and saves one JISY12 row, selected by the session's fiscal year, prefecture number and
' insurer number. Most amounts are read-only, and four entry boxes (J0114, J0144, J0184, J0524)
' can be edited. Page_Load copies the session parameters into fields and, on the first request,
' fills the boxes through Data_Set, which runs Sql_Select_Set and hands the row to Gamen_Set. The
' register button validates with Gamen_Check, then runs Data_Update, the ClsKousin step and a
' reload through Data_Set(db) in one transaction; an UPDCHK token kept in gupdchk and
' Session("UpdChk") makes the update fail when the row changed after it was read. The check button
' rebuilds error rows with ClsCheck and marks the matching labels, and the back button logs or
' deletes before redirecting.
Option Explicit On

Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data
Imports System.Data.Odbc
Imports Microsoft.VisualBasic


''' <summary>
''' Fields are rebuilt from Session on every request; only Session values, control view state and
''' the update token array carry across postbacks.
''' </summary>
Public Class J112画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields copy the session parameter block and are refreshed in Page_Load on every
    ''' request; the SQL filters, logs and headings read them rather than pm.
    ''' </summary>
    Dim guserid As String      'ログインユーザーID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer 'グローバル
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer 'グローバル
    Dim gﾈﾝｹﾞﾂ As Date  'グローバル
    Dim gﾈﾝﾄﾞ As Date  'グローバル
    Dim gdiv As Integer 'グローバル

    Dim gmenu As String
    Dim gikbn1 As Integer 'グローバル
    Dim gikbn2 As Integer 'グローバル
    Dim gikbn3 As Integer 'グローバル
    Dim gskbn1 As String  'グローバル
    Dim gskbn2 As String  'グローバル
    Dim gskbn3 As String  'グローバル

    Dim gchkkey As String
    ''' <summary>
    ''' Update token slots shared with Session("UpdChk"): slot 0 is the token this page writes on
    ''' save, and slot 1 is the token last read from or written to the row. All nine slots are
    ''' copied as a unit when saving and restoring.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    ''' <summary>
    ''' Helper object used for master lookups, era-date text and logging.
    ''' </summary>
    Dim cm As New ClsCommon                'ClsCommonクラスをcmとする
    ''' <summary>
    ''' Session parameter block; Data_Check writes it back to Session after changing gikbn1.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct       'ClsCommonのパラメータ構造体をpmとする

    ''' <summary>
    ''' Runs on every request and restores the session values first, because the click handlers rely
    ''' on these fields; control setup and data loading happen only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'セッションの取得
        If Session("Param") Is Nothing Then
            ' Without a session parameter block nothing on the page can be keyed, so the user is
            ' sent back to the login page.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Page fields do not survive between requests, so each load refills them from pm before
        ' any click handler runs.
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
        ' On a postback this brings back the token read when the row was shown, which
        ' Sql_Update_Set_01 compares against UPDCHK.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' Read-only flags, focus scripts and loaded values persist through view state, so they are
        ' set only once; reloading on a postback would overwrite what the user typed. When
        ' pm.gLock is 1 the page becomes view-only: the save and check buttons are hidden and the
        ' back button loses its confirmation.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            '事前チェック①
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' Every displayed amount is made read-only except J0114, J0144, J0184 and J0524, which
            ' are the only boxes Gamen_Check validates.
            NENDO.Visible = False
            J0091.ReadOnly = True
            J0092.ReadOnly = True
            J0101.ReadOnly = True
            J0102.ReadOnly = True
            J0111.ReadOnly = True
            J0112.ReadOnly = True
            J0115.ReadOnly = True
            J0161.ReadOnly = True
            J0162.ReadOnly = True
            J0221.ReadOnly = True
            J0222.ReadOnly = True
            J0181.ReadOnly = True
            J0182.ReadOnly = True
            J0185.ReadOnly = True
            J0121.ReadOnly = True
            J0122.ReadOnly = True
            J0301.ReadOnly = True
            J0302.ReadOnly = True
            J0141.ReadOnly = True
            J0142.ReadOnly = True
            J0145.ReadOnly = True
            J0501.ReadOnly = True
            J0502.ReadOnly = True
            J0511.ReadOnly = True
            J0512.ReadOnly = True
            J0521.ReadOnly = True
            J0522.ReadOnly = True
            J0525.ReadOnly = True

            ' Selecting the whole value on focus lets a typed number replace it rather than be
            ' appended to it.
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0114.Attributes.Add("onfocus", "this.select();")
            J0115.Attributes.Add("onfocus", "this.select();")
            J0161.Attributes.Add("onfocus", "this.select();")
            J0162.Attributes.Add("onfocus", "this.select();")
            J0221.Attributes.Add("onfocus", "this.select();")
            J0222.Attributes.Add("onfocus", "this.select();")
            J0181.Attributes.Add("onfocus", "this.select();")
            J0182.Attributes.Add("onfocus", "this.select();")
            J0184.Attributes.Add("onfocus", "this.select();")
            J0185.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0301.Attributes.Add("onfocus", "this.select();")
            J0302.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0144.Attributes.Add("onfocus", "this.select();")
            J0145.Attributes.Add("onfocus", "this.select();")
            J0501.Attributes.Add("onfocus", "this.select();")
            J0502.Attributes.Add("onfocus", "this.select();")
            J0511.Attributes.Add("onfocus", "this.select();")
            J0512.Attributes.Add("onfocus", "this.select();")
            J0521.Attributes.Add("onfocus", "this.select();")
            J0522.Attributes.Add("onfocus", "this.select();")
            J0524.Attributes.Add("onfocus", "this.select();")
            J0525.Attributes.Add("onfocus", "this.select();")

            ' NENDO is filled but stays hidden; the visible heading uses GetWarekiR instead.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            '                              和暦年月日に変換
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & "　国民健康保険組合療養給付費補助金算出表"
            ' Padded to two digits, so prefecture 5 shows as "05"; the master lookup filter uses
            ' this text as a numeric literal.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")                  '都道府県番号
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' Padded to three digits; the insurer name lookup filters on both HCD and TCD.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")                    '保険者番号-1保険者名-1
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' When no row matches, Data_Set leaves the boxes as the page markup defines them and
            ' leaves the token slots unchanged.
            Data_Set()
            ' Searches only the page's top-level controls and their direct children for a visible,
            ' editable TextBox; Exit For leaves only the inner loop.
            For Each ctl In Me.Page.Controls
                For Each ctlr In ctl.Controls
                    If ctlr.GetType().ToString = "System.Web.UI.WebControls.TextBox" AndAlso (ctlr.Visible = True And ctlr.ReadOnly = False) Then
                        ctlr.Focus()
                        Exit For
                    End If
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Loads on a connection of its own and reports failures with an alert instead of throwing,
    ''' returning False; the reader and connection are released in Finally on both paths.
    ''' </summary>
    Private Function Data_Set() As Boolean
        '------------------------------------------------------------------------------------------------------------------
        ' 処理
        '------------------------------------------------------------------------------------------------------------------
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db_appl As New OdbcDbIf
        Dim ret As Boolean = False

        strSQL = Sql_Select_Set()                                                       ' SELECT文編集 --- (*1)
        Try
            db_appl.Connect("kokuho", "kokuho", "<password>", -1)
            dr = db_appl.ExecuteSql2(strSQL, -1)
            ' Only the first row is shown; the key filter is expected to match at most one row.
            If dr.HasRows = True Then
                dr.Read()
                Gamen_Set(dr)                                                           '画面設定
            End If
            ret = True
        Catch myException As Exception
            JMsgBox("Data_Set", myException.Message)
        Finally
            If Not dr Is Nothing Then dr.Dispose()
            db_appl.Disconnect()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Does the same load as Data_Set() but on the caller's open connection, so it runs inside the
    ''' register transaction and sees the row just updated. Failures are logged and rethrown so the
    ''' caller rolls back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        '------------------------------------------------------------------------------------------------------------------
        ' 処理
        ' @param   db - db
        '------------------------------------------------------------------------------------------------------------------
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim ret As Boolean = False
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()                                                       ' SELECT文編集 --- (*1)
        Try

            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows = True Then
                dr.Read()
                Gamen_Set(dr)                                                           '画面設定
            End If
            ' The reader is closed here on success and in the Catch on failure, since there is no
            ' Finally.
            dr.Dispose()
            ret = True
        Catch myException As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The log line records client address, browser, user, page name, method, and the
            ' exception's source and message.
            Dim IpAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IpAddress, strBrowser, guserid, "J112画", _
                methodName, myException.Source, myException.Message))
            Throw myException
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Writes the row under an optimistic check: the UPDATE matches only when UPDCHK still equals
    ''' slot 1, the token this page last read. On success the new token moves into slot 1 and into
    ''' Session, so a second save in the same session still matches. Failures are logged and
    ''' rethrown so 登録ボタン_Click rolls back.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        '------------------------------------------------------------------------------------------------------------------
        ' 処理
        ' @param   db - db
        '------------------------------------------------------------------------------------------------------------------
        Dim strSQL As String = ""
        Dim ret As Boolean = False
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新チェック用日付
        Dim upd As Date = Date.Now
        ' The token is the save time as "yyyy/MM/dd HH:mm:ss" (19 characters) plus the millisecond
        ' count, padded to 3 digits. Cutting it to 20 characters keeps the tenths digit, so 457 ms
        ' gives "...:ss4", 7 ms gives "...:ss0" and 700 ms gives "...:ss7".
        gupdchk(0) = upd.ToString("yyyy/MM/dd HH:mm:ss") & upd.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            '実績統計テーブル[JISY12]の更新
            strSQL = Sql_Update_Set_01()
            ' A zero result means no row had both the keys and the token read earlier, because
            ' another save happened after this page loaded or the row is gone; throwing aborts the
            ' transaction.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            gupdchk(1) = gupdchk(0)
            ' Stored before commit; if a later step fails, 登録ボタン_Click restores the previous
            ' slots.
            Session("UpdChk") = gupdchk

            ret = True
        Catch myException As Exception
            Dim IpAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IpAddress, strBrowser, guserid, "J112画", _
             methodName, myException.Source, myException.Message))
            Throw myException
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Runs the check routines for the current keys and marks error labels. ClsCheck is opened,
    ''' given the keys and closed in Finally on both paths. Failures are shown as an alert and
    ''' return False; on success the error print page opens in a new window.
    ''' </summary>
    Private Function Data_Check() As Boolean

        Dim ret As Boolean = False
        Dim cn As New ClsCheck

        Call cn.Open()
        cn.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cn.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cn.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cn.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cn.gdiv = gdiv

        Dim txtbox As TextBox = Nothing

        Try
            ' Labels are cleared first so marks from a previous check do not remain when an item
            ' now passes.
            J0091MK.Text = ""
            J0101MK.Text = ""
            J0121MK.Text = ""
            J0161MK.Text = ""
            J0221MK.Text = ""
            J0301MK.Text = ""
            J0501MK.Text = ""
            J0511MK.Text = ""


            txtbox = Nothing
            ' Order matters: both error tables are emptied, J112CHK runs, and HJERR作 builds the
            ' results, so the Exist lookups below read only this run's rows.
            cn.HJERR削()
            cn.HJERRW削()
            cn.J112CHK(0)
            cn.HJERR作(25)

            ' Each lookup asks whether HJERR holds the given error code with 正誤 '×'. The codes map
            ' to labels as EJ11005→J0091MK, EJ11006→J0101MK, EJ11007→J0121MK, EJ11010→J0161MK,
            ' EJ11011→J0221MK, EJ11013→J0301MK, EJ11024→J0501MK and EJ11025→J0511MK.
            If cn.Exist(1, "EJ11005", "HJERR", "ERRCD", "正誤='×' ") Then
                J0091MK.Text = "ERR"
            End If

            If cn.Exist(1, "EJ11006", "HJERR", "ERRCD", "正誤='×' ") Then
                J0101MK.Text = "ERR"
            End If

            If cn.Exist(1, "EJ11007", "HJERR", "ERRCD", "正誤='×' ") Then
                J0121MK.Text = "ERR"
            End If

            If cn.Exist(1, "EJ11010", "HJERR", "ERRCD", "正誤='×' ") Then
                J0161MK.Text = "ERR"
            End If

            If cn.Exist(1, "EJ11011", "HJERR", "ERRCD", "正誤='×' ") Then
                J0221MK.Text = "ERR"
            End If

            If cn.Exist(1, "EJ11013", "HJERR", "ERRCD", "正誤='×' ") Then
                J0301MK.Text = "ERR"
            End If

            If cn.Exist(1, "EJ11024", "HJERR", "ERRCD", "正誤='×' ") Then
                J0501MK.Text = "ERR"
            End If

            If cn.Exist(1, "EJ11025", "HJERR", "ERRCD", "正誤='×' ") Then
                J0511MK.Text = "ERR"
            End If

            If Not txtbox Is Nothing Then
                txtbox.Focus()
            End If

            ' gikbn1 is set to 1 and pm is written back to Session, so the value is there for the
            ' next request of this session.
            pm.gikbn1 = 1
            Session("Param") = pm

            ' Opens the error print page through a startup script, so the window appears after
            ' this response loads.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ret = True
            Exit Try

        Catch myException As Exception
            JMsgBox("Data_Check", myException.Message)
        Finally
            cn.Close()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Builds the SELECT for one JISY12 row: every amount column, aliased with a tb1_ prefix for
    ''' Gamen_Set, plus UPDCHK for the concurrency check.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        '------------------------------------------------------------------------------------------------------------------
        ' SQL文生成 - SELECT文の作成
        ' @returns  - SELECT文
        '------------------------------------------------------------------------------------------------------------------
        Dim strSQL = ""

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0114 as tb1_J0114"
        strSQL = strSQL & ",tb1.J0144 as tb1_J0144"
        strSQL = strSQL & ",tb1.J0184 as tb1_J0184"
        strSQL = strSQL & ",tb1.J0524 as tb1_J0524"
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115"
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL & ",tb1.J0221 as tb1_J0221"
        strSQL = strSQL & ",tb1.J0222 as tb1_J0222"
        strSQL = strSQL & ",tb1.J0181 as tb1_J0181"
        strSQL = strSQL & ",tb1.J0182 as tb1_J0182"
        strSQL = strSQL & ",tb1.J0185 as tb1_J0185"
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL & ",tb1.J0301 as tb1_J0301"
        strSQL = strSQL & ",tb1.J0302 as tb1_J0302"
        strSQL = strSQL & ",tb1.J0141 as tb1_J0141"
        strSQL = strSQL & ",tb1.J0142 as tb1_J0142"
        strSQL = strSQL & ",tb1.J0145 as tb1_J0145"
        strSQL = strSQL & ",tb1.J0501 as tb1_J0501"
        strSQL = strSQL & ",tb1.J0502 as tb1_J0502"
        strSQL = strSQL & ",tb1.J0511 as tb1_J0511"
        strSQL = strSQL & ",tb1.J0512 as tb1_J0512"
        strSQL = strSQL & ",tb1.J0521 as tb1_J0521"
        strSQL = strSQL & ",tb1.J0522 as tb1_J0522"
        strSQL = strSQL & ",tb1.J0525 as tb1_J0525"
        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL = strSQL & " from JISY12 as tb1"
        ' The row must match year, prefecture, insurer and DIV 1, and HCD must lie between 300 and
        ' 887, so an insurer number of 250 finds no row. gﾈﾝﾄﾞ is concatenated with its default
        ' string conversion, so the quoted literal follows the server's date format;
        ' Sql_Update_Set_01 and the delete in 戻るボタン_Click use the same filter form.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD between 300 and 887 " & " and  tb1.DIV = 01"
        strSQL &= ";"

        Sql_Select_Set = strSQL
    End Function

    ''' <summary>
    ''' Copies the row into the boxes with thousands separators and records the row's UPDCHK as the
    ''' token to compare on save. A NULL amount shows "0", and 1234567 shows "1,234,567"; the final
    ''' 0 in the pattern makes a zero amount show "0" rather than an empty string.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        J0091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0101.Text = IIf(Not IsDBNull(Rd("tb1_J0101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        J0102.Text = IIf(Not IsDBNull(Rd("tb1_J0102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")
        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0112.Text = IIf(Not IsDBNull(Rd("tb1_J0112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        J0114.Text = IIf(Not IsDBNull(Rd("tb1_J0114")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0114")), "0")
        J0115.Text = IIf(Not IsDBNull(Rd("tb1_J0115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")
        J0161.Text = IIf(Not IsDBNull(Rd("tb1_J0161")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")
        J0162.Text = IIf(Not IsDBNull(Rd("tb1_J0162")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")
        J0221.Text = IIf(Not IsDBNull(Rd("tb1_J0221")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0221")), "0")
        J0222.Text = IIf(Not IsDBNull(Rd("tb1_J0222")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0222")), "0")
        J0181.Text = IIf(Not IsDBNull(Rd("tb1_J0181")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0181")), "0")
        J0182.Text = IIf(Not IsDBNull(Rd("tb1_J0182")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0182")), "0")
        J0184.Text = IIf(Not IsDBNull(Rd("tb1_J0184")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0184")), "0")
        J0185.Text = IIf(Not IsDBNull(Rd("tb1_J0185")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0185")), "0")
        J0121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0122.Text = IIf(Not IsDBNull(Rd("tb1_J0122")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        J0301.Text = IIf(Not IsDBNull(Rd("tb1_J0301")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0301")), "0")
        J0302.Text = IIf(Not IsDBNull(Rd("tb1_J0302")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0302")), "0")
        J0141.Text = IIf(Not IsDBNull(Rd("tb1_J0141")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")
        J0142.Text = IIf(Not IsDBNull(Rd("tb1_J0142")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")
        J0144.Text = IIf(Not IsDBNull(Rd("tb1_J0144")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0144")), "0")
        J0145.Text = IIf(Not IsDBNull(Rd("tb1_J0145")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0145")), "0")
        J0501.Text = IIf(Not IsDBNull(Rd("tb1_J0501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0501")), "0")
        J0502.Text = IIf(Not IsDBNull(Rd("tb1_J0502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0502")), "0")
        J0511.Text = IIf(Not IsDBNull(Rd("tb1_J0511")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0511")), "0")
        J0512.Text = IIf(Not IsDBNull(Rd("tb1_J0512")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0512")), "0")
        J0521.Text = IIf(Not IsDBNull(Rd("tb1_J0521")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0521")), "0")
        J0522.Text = IIf(Not IsDBNull(Rd("tb1_J0522")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0522")), "0")
        J0524.Text = IIf(Not IsDBNull(Rd("tb1_J0524")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0524")), "0")
        J0525.Text = IIf(Not IsDBNull(Rd("tb1_J0525")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0525")), "0")

        ' All four captions get the same era year text.
        Text001.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度交付済額）"
        Text002.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度交付済額）"
        Text003.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度交付済額）"
        Text004.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度交付済額）"
        ' Slot 0 stays empty until Data_Update creates a new token; slot 1 is the token the next
        ' UPDATE must find.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk
        Return True

    End Function

    ''' <summary>
    ''' Validates the four editable boxes in the order J0114, J0184, J0144, J0524. Each is narrowed
    ''' to half-width and parsed. A bad value is replaced by 0, and the first bad box gets focus
    ''' after one alert; a good value is reformatted with separators. Returns False if any box
    ''' failed, so nothing is saved; for example "abc" becomes "0" and raises the alert.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        Dim fError As Boolean = False

        Dim box As TextBox = Nothing

        ' Full-width input is narrowed first, so "１，２３４" becomes "1,234", passes Decimal.TryParse and is
        ' shown again as "1,234".
        J0114.Text = StrConv(J0114.Text, VbStrConv.Narrow, 0)
        ' Decimal.TryParse accepts grouped text and a leading sign, so "-500" passes and is shown
        ' again as "-500".
        If Not Decimal.TryParse(J0114.Text, Nothing) Then
            J0114.Text = 0
            If fError = False Then
                fError = True
                box = J0114
            End If
        Else
            ' The pattern has no decimal places, so fractional input is rounded to a whole number
            ' in the box and therefore in the saved value.
            J0114.Text = String.Format("{0:###,###,###,##0}", CDec(J0114.Text))
        End If
        J0184.Text = StrConv(J0184.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0184.Text, Nothing) Then
            J0184.Text = 0
            If fError = False Then
                fError = True
                box = J0184
            End If
        Else
            J0184.Text = String.Format("{0:###,###,###,##0}", CDec(J0184.Text))
        End If
        J0144.Text = StrConv(J0144.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0144.Text, Nothing) Then
            J0144.Text = 0
            If fError = False Then
                fError = True
                box = J0144
            End If
        Else
            J0144.Text = String.Format("{0:###,###,###,##0}", CDec(J0144.Text))
        End If
        J0524.Text = StrConv(J0524.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0524.Text, Nothing) Then
            J0524.Text = 0
            If fError = False Then
                fError = True
                box = J0524
            End If
        Else
            J0524.Text = String.Format("{0:###,###,###,##0}", CDec(J0524.Text))
        End If

        ' box is set whenever fError becomes True, so it holds the first failing box here.
        If fError = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            box.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If

    End Function

    ''' <summary>
    ''' Builds the UPDATE for all 32 amount columns, read-only ones included, parsing each box's
    ''' grouped text back to a plain number, so "1,234,567" becomes 1234567. Decimal.Parse throws on
    ''' text it cannot read, and that exception passes through Data_Update to the rollback in
    ''' 登録ボタン_Click. UPDCHK is set to the new token.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim strSQL As String = "UPDATE JISY12 SET "

        strSQL &= " J0091 =  " & Decimal.Parse(J0091.Text).ToString()
        strSQL &= ",J0092 =  " & Decimal.Parse(J0092.Text).ToString()
        strSQL &= ",J0101 =  " & Decimal.Parse(J0101.Text).ToString()
        strSQL &= ",J0102 =  " & Decimal.Parse(J0102.Text).ToString()
        strSQL &= ",J0111 =  " & Decimal.Parse(J0111.Text).ToString()
        strSQL &= ",J0112 =  " & Decimal.Parse(J0112.Text).ToString()
        strSQL &= ",J0114 =  " & Decimal.Parse(J0114.Text).ToString()
        strSQL &= ",J0115 =  " & Decimal.Parse(J0115.Text).ToString()
        strSQL &= ",J0161 =  " & Decimal.Parse(J0161.Text).ToString()
        strSQL &= ",J0162 =  " & Decimal.Parse(J0162.Text).ToString()
        strSQL &= ",J0221 =  " & Decimal.Parse(J0221.Text).ToString()
        strSQL &= ",J0222 =  " & Decimal.Parse(J0222.Text).ToString()
        strSQL &= ",J0181 =  " & Decimal.Parse(J0181.Text).ToString()
        strSQL &= ",J0182 =  " & Decimal.Parse(J0182.Text).ToString()
        strSQL &= ",J0184 =  " & Decimal.Parse(J0184.Text).ToString()
        strSQL &= ",J0185 =  " & Decimal.Parse(J0185.Text).ToString()
        strSQL &= ",J0121 =  " & Decimal.Parse(J0121.Text).ToString()
        strSQL &= ",J0122 =  " & Decimal.Parse(J0122.Text).ToString()
        strSQL &= ",J0301 =  " & Decimal.Parse(J0301.Text).ToString()
        strSQL &= ",J0302 =  " & Decimal.Parse(J0302.Text).ToString()
        strSQL &= ",J0141 =  " & Decimal.Parse(J0141.Text).ToString()
        strSQL &= ",J0142 =  " & Decimal.Parse(J0142.Text).ToString()
        strSQL &= ",J0144 =  " & Decimal.Parse(J0144.Text).ToString()
        strSQL &= ",J0145 =  " & Decimal.Parse(J0145.Text).ToString()
        strSQL &= ",J0501 =  " & Decimal.Parse(J0501.Text).ToString()
        strSQL &= ",J0502 =  " & Decimal.Parse(J0502.Text).ToString()
        strSQL &= ",J0511 =  " & Decimal.Parse(J0511.Text).ToString()
        strSQL &= ",J0512 =  " & Decimal.Parse(J0512.Text).ToString()
        strSQL &= ",J0521 =  " & Decimal.Parse(J0521.Text).ToString()
        strSQL &= ",J0522 =  " & Decimal.Parse(J0522.Text).ToString()
        strSQL &= ",J0524 =  " & Decimal.Parse(J0524.Text).ToString()
        strSQL &= ",J0525 =  " & Decimal.Parse(J0525.Text).ToString()
        ' The new token is written in the same statement that checks the old one, so after this
        ' save any page still holding the old token finds no row.
        strSQL &= ",UPDCHK = " & "'" & gupdchk(0) & "'"
        strSQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and  HCD between 300 and 887 " & " and  DIV = 01"
        ' Without this term the update would overwrite a row saved by another user after this page
        ' read it.
        strSQL &= " AND UPDCHK = " & "'" & gupdchk(1) & "';"

        Sql_Update_Set_01 = strSQL
    End Function

    '-----------------------------------------------------------------------
    '　チェックボタン
    '-----------------------------------------------------------------------
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        ' The result is not used; Data_Check shows its own alerts and marks.
        Data_Check()
    End Sub
    ''' <summary>
    ''' Saves the page. Gamen_Check must pass first; then the update, the ClsKousin step and the
    ''' reload run in one transaction on one connection, so a failure in any step rolls all of them
    ''' back. The reload resets slot 1 to the token now stored in the row. On failure the token
    ''' slots are restored from a copy taken before the attempt, slot 0 is cleared, and the error is
    ''' logged and shown.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        '------------------------------------------------------------------------------------
        ' 登録ボタン - クリック処理
        '------------------------------------------------------------------------------------
        Dim db_appl As New OdbcDbIf
        Dim backup(8) As String

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' The copy lets a failed save put slot 1 back to the token that still matches the row,
        ' since Data_Update may have advanced it before a later step failed.
        Array.Copy(gupdchk, backup, 9)
        Try
            db_appl.Connect("kokuho", "kokuho", "<password>", -1)

            '=== TRANSACTION START =============================================
            db_appl.BeginTransaction()

            'データ更新
            Data_Update(db_appl)

            ' ClsKousin gets the same connection, so its J112更 work commits or rolls back together
            ' with the update.
            With New ClsKousin(db_appl)
                .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                .J112更(0)
            End With

            'データ再表示
            Data_Set(db_appl)

            'トランザクション終了
            db_appl.CommitTransaction()
            '操作性変更
            戻るボタン.OnClientClick = ""

            ' Reached only after commit; the cleared OnClientClick above tells 戻るボタン_Click that
            ' the row was saved, so leaving the page logs instead of deleting.
            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()
        Catch myException As Exception
            ' Restoring the slots and clearing slot 0 keeps Session in step with the rolled-back
            ' row.
            Array.Copy(backup, gupdchk, 9)
            gupdchk(0) = String.Empty
            Session("UpdChk") = gupdchk
            db_appl.RollbackTransaction()
            Dim IpAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IpAddress, strBrowser, guserid, "J112画", _
                methodName, myException.Source, myException.Message))
            JMsgBox(methodName, myException.Message)
        Finally
            ' The connection is closed on both paths.
            db_appl.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the formula PDF for the fiscal year, named from the four-digit year of gﾈﾝﾄﾞ.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click

        Call Window_Open("PDF/J112000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
    ''' <summary>
    ''' Leaves the page, and in lock mode it redirects at once. Otherwise an empty OnClientClick,
    ''' set after a save, means the data was saved, so ClsJan.JS画 runs and a log entry is written. A
    ''' non-empty one means the user confirmed leaving unsaved, so the JISY12 row is deleted when
    ''' FLG359 in 実績有無表 is 0, and a cancel log is written. OnClientClick survives postbacks in the
    ''' button's view state.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click

        'メニューから呼ばれた場合
        If pm.gLock = 1 Then
            ' Response.Redirect ends the request here, so the code below runs only when gLock is
            ' not 1.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        If 戻るボタン.OnClientClick = "" Then

            'ログ書込み
            Dim cx As New ClsJan

            ' Passes the keys plus the fixed values 0, 0, 300 and 887 unchanged.
            cx.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式１１（２）", "")

        Else
            Dim db_appl As New OdbcDbIf
            Dim strSQL As String
            strSQL = "Delete From JISY12 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01 ;"

            ' The delete runs only when Refer2 returns 0 for this year, prefecture and insurer;
            ' otherwise the row is kept and only the cancel log is written.
            If cm.Refer2("実績有無表", "FLG359", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The connection is opened only when a delete is needed, and it is closed and
                ' disposed in Finally even if the delete fails.
                db_appl.Connect("kokuho", "kokuho", "<password>", -1)
                Try
                    db_appl.ExecuteSql5(strSQL, -1)
                Finally
                    db_appl.Disconnect()
                    db_appl.Dispose()
                End Try

            End If
            'ログ書込み
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式１１（２）（キャンセル）", "")
        End If

        'メニューに戻る
        If gmenu = "" Then
            ' Returns to gmenu when the session named a menu page, otherwise to JMENU1.aspx.
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub
    '-----------------------------------------------------------------------
    '　ＪavaScript呼出し関数
    '-----------------------------------------------------------------------
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ''---------------------------------------------------------------------
        ''   機能：JavaScript での window-openメソッドを実行する
        ''   引数：ByVal pName As String         : 遷移先ページ
        ''   引数：ByVal pTitle As String = "印刷画面"   : 遷移先ページタイトル
        ''   戻値：なし
        ''---------------------------------------------------------------------
        Dim postScript As String        ' 発行するJavaScript文
        ' A random key lets several startup scripts be registered in one response, since
        ' registration ignores a second script under the same type and key. Next(99999) gives 0 to
        ' 99998, so 42 becomes the key "Key00042".
        Dim rnd As New System.Random()
        Dim strKey As Integer = rnd.Next(99999)

        '書式設定
        postScript = "<script type='text/javascript'>window.open('" + pName + "','" _
                                          + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"

        ' Startup scripts run after the page body loads, so the window opens once the response is
        ' shown.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + strKey.ToString("00000"), postScript)

    End Sub

    ''' <summary>
    ''' Shows an alert by emitting a script block. CR, LF and both quote characters are removed from
    ''' the message so it cannot end the JavaScript string early, while the title is inserted as is.
    ''' The "\n" in the literal reaches the browser as a JavaScript newline escape between title and
    ''' message.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        '------------------------------------------------------------------------------------------------------------------
        '　機能：MSG-BOX表示
        '　引数：pMsg1         : MSGタイトル
        '      ：pMsg2         : MSG内容
        '　戻値：なし
        '------------------------------------------------------------------------------------------------------------------
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' The fixed key "Mess1" means only the first alert registered in a request is emitted;
        ' later calls in the same request are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", _
                                               "<script type='text/javascript'>" & _
                                               "alert('" & pMsg1 & "\n" & pMsg2 & "'); " & _
                                               "</script>")

    End Sub

End Class
