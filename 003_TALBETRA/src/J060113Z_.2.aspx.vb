' Shows one 続紙 row of JISY07011 for the year, prefecture code and insurer code held in the session
' parameter, and writes it back under an optimistic check on its UPDCHK column. Page_Load copies
' the session parameter into page fields on every request. On first load, Data_Set builds the
' SELECT with Sql_Select_Set and hands the row to Gamen_Set, which fills the text boxes and stores
' the row's UPDCHK in the session array UpdChk. 登録ボタン_Click runs Data_Update, 続紙更新 and a reload on
' one connection between BeginTransaction and CommitTransaction, and the UPDATE matches only while
' UPDCHK is unchanged. 戻るボタン_Click either releases the lock or, when nothing was saved, may delete
' the rows before returning to the menu.
Imports System.Data.Odbc
Imports TALBETRA.ClsCommon
Imports TALBETRA.ClsJan
Imports TALBETRA.ClsKousin
Imports System.Web.HttpContext
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Reflection

Partial Public Class J060113Z画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each field below is refilled from the session Param_Struct in Page_Load on every request,
    ''' because a new page object is built for each request and these plain fields do not survive
    ''' postbacks.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' The codes are integers, so the leading zeros shown in TCD and HCD come from formatting,
    ''' while the SQL conditions use the bare numbers.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As DateTime
    ''' <summary>
    ''' gﾈﾝﾄﾞ is used in three text forms: "yyyy" for the PDF name and gchkkey, "yyyyMMdd" for the
    ''' heading, and Visual Basic's default date-to-string conversion inside the SQL literals.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As DateTime
    Dim gdiv As Integer
    Dim gmenu As String

    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    ''' <summary>
    ''' The key is built in Page_Load from gﾈﾝﾄﾞ's year, gﾈﾝｹﾞﾂ as yyyyMM, a two-digit prefecture, a
    ''' three-digit insurer and a two-digit gdiv. For example, 2023, 2023-05, 7, 301 and 3 give
    ''' "20232023050730103".
    ''' </summary>
    Dim gchkkey As String
    '更新チェック
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    Private cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct

    ' 続紙の区分（JISY07011 / JISY07012 の DIV）、計算式の PDF、未登録で戻るとき行を消すかを決める実績有無表の FLG、
    ' ログの様式名。様式６－１（その１－４）の続紙 J060114Z画 はこのクラスを継ぎ、これらと登録時の更新処理だけを替える
    Protected g続紙DIV As Integer = 10
    Protected g計算式 As String = "J0601013Z"
    Protected g有無FLG As String = "FLG355"
    Protected g様式名 As String = "様式６－１（その１－３）（続紙）"

    ''' <summary>
    ''' Runs after Data_Update and before the reload and commit, on a ClsKousin built over the same
    ''' OdbcDbIf. An exception thrown here reaches the Catch in 登録ボタン_Click, which rolls back the
    ''' JISY07011 update as well.
    ''' </summary>
    Protected Overridable Sub 続紙更新(ByVal clsKous As ClsKousin)
        clsKous.J060113Z更51(0)
    End Sub

    ''' <summary>
    ''' Order matters here: the session parameter must be read before any field is used. UpdChk is
    ''' then taken from the session before the first-load branch, so Gamen_Set and the button
    ''' handlers all work on the token pair kept across postbacks.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' With no Param in the session the user is sent to the login page. Response.Redirect with
        ' its default argument ends the response, so the lines that read pm are not reached.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), Param_Struct)
        End If

        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        ' gmenu is the return address used by 戻るボタン_Click. An empty value falls back to
        ' JMENU1.aspx.
        gmenu = pm.gmenu

        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' ToString("d2") and ("d3") pad with zeros. Prefecture 7 becomes "07", and insurer 301
        ' stays "301".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' gupdchk has nine slots. Index 0 is the token written by a save in progress, and index 1
        ' is the UPDCHK last read or written. The array from the previous request replaces the
        ' field initializer here, which is how the token read at first load reaches the UPDATE on
        ' a later postback.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' Set-up below runs only on the first request. On postbacks the control states come back
        ' from ViewState, including the back button's OnClientClick, which 戻るボタン_Click inspects.
        If Not IsPostBack Then


            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When pm.gLock is 1 the page is view-only. Saving is hidden and the confirm prompt is
            ' removed, and 戻るボタン_Click redirects straight to the menu without releasing anything
            ' or deleting rows.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' Every amount box is read-only, and the J2001xx boxes are also hidden. Gamen_Set
            ' still fills the hidden J2001xx boxes and turns their text into the visible 割合区分
            ' labels.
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

            ' Selecting the content on focus lets a typed value replace the shown one. The
            ' read-only boxes get the same handler, so focusing them highlights their whole value.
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

            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False

            '見出し設定
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（従来分）"

            ' The padded text is placed unquoted in the lookup condition. Prefecture 7 becomes
            ' "07" and the condition "TCD = 07", a numeric literal.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' HNM also feeds both log lines written by 戻るボタン_Click. It is set only on first load
            ' and kept on postbacks through the label's ViewState.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'DataSet
            Call Data_Set()

            'フォーカスの設定
            For Each ctl2 In Me.Page.Controls
                'contentplaceholder
                For Each ctlA In ctl2.Controls
                    ' Only two levels are searched, the page's own controls and their children.
                    ' The type name must equal TextBox exactly, so derived boxes and boxes nested
                    ' deeper are skipped. ctlA is late bound, and the type check keeps the
                    ' run-time ReadOnly lookup off controls that lack it.
                    If ctlA.GetType().ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctlA.Visible = True And ctlA.ReadOnly = False Then
                            ctlA.Focus()
                            ' Exit For leaves only the inner loop. The outer loop continues, so a
                            ' later top-level container can call Focus again.
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' 表示処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean
        ' This overload opens its own connection and is called only from Page_Load, outside any
        ' transaction. The overload taking db is the one used while saving.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db1 As OdbcDbIf = New OdbcDbIf
        Data_Set = False

        'SQL文の設定
        strSQL = Sql_Select_Set()

        Try
            ' The connection opened here is closed in Finally even when Connect or the SELECT
            ' throws. In that case dr is still Nothing and is not disposed.
            db1.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            'SELECT実行
            dr = db1.ExecuteSql2(strSQL, -1)

            ' Only the first row is read. With no row, Gamen_Set is skipped, the boxes keep their
            ' markup defaults and the UpdChk pair in the session stays as it was, yet the method
            ' still returns True.
            If dr.HasRows Then
                'データ有り
                dr.Read()
                '画面に表示
                Call Gamen_Set(dr)
            End If
            Data_Set = True
        Catch ex As Exception
            ' Errors are shown as a browser alert rather than rethrown, so the page still renders
            ' and the method returns False. Page_Load ignores the return value.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            If Not dr Is Nothing Then dr.Dispose()
            db1.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' データセット処理
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Works on the caller's open connection and transaction, which is why it neither connects
        ' nor disconnects. 登録ボタン_Click calls it after the update, so the boxes and gupdchk(1) show
        ' what this transaction has just written.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False

        '関数名の取得
        Dim strFunctionName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'SQL文の設定
        strSQL = Sql_Select_Set()

        Try
            '実行
            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows Then
                'データ有り
                dr.Read()
                '画面に表示
                Call Gamen_Set(dr)
            End If
            'ここではDisconnectしない
            dr.Dispose()

            Data_Set = True
        Catch ex As Exception
            ' The reader is disposed here as well because this Try has no Finally. The exception
            ' is logged and rethrown so that 登録ボタン_Click rolls back.
            If dr IsNot Nothing Then dr.Dispose()
            'エラーログ書込み
            Dim HostAddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowserAgent As String = Request.Browser.Browser & Request.Browser.Version
            ' The log line fills cm.ErrorLogMessageFormat with, in order, the client address, the
            ' browser name joined to its version, the user, the page name, this method's name and
            ' the exception's source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, HostAddress, strBrowserAgent, guserid, "J060113Z画", strFunctionName, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' データの更新
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' The caller must already have begun a transaction on db. On failure the method logs and
        ' rethrows with gupdchk(1) still unchanged, and the caller then restores the pair it
        ' copied.
        Dim strSQL As String = ""
        Data_Update = False

        '関数名の取得
        Dim strFunctionName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '日付の取得と更新日時の設定
        Dim sysDate As DateTime = System.DateTime.Now
        ' The token comes from the server clock. Two saves within the same tenth of a second
        ' produce the same token once the next line keeps only the first millisecond digit.
        gupdchk(0) = sysDate.ToString("yyyy/MM/dd HH:mm:ss") & sysDate.Millisecond.ToString("000")

        ' The timestamp above is 19 characters, and the milliseconds are padded to 3 digits,
        ' so the string is always 22 characters long and Substring(0, 20) never fails. Only
        ' the first digit of the milliseconds is kept: 12:34:56 with 345 ms becomes "2024/05/01
        ' 12:34:563", and 7 ms gives "...12:34:560". This 20-character value is the new UPDCHK
        ' token.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'SQL文の設定
            strSQL = Sql_Update_Set_01()

            ' A result of 0 is treated as no row updated. No row matched the key together with the
            ' old UPDCHK in gupdchk(1), either because another save changed UPDCHK after this page
            ' read it or because the row is absent. The exception makes the caller roll back.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新日時の設定
            gupdchk(1) = gupdchk(0)
            ' Storing the array carries the new token to the next postback, so a second save from
            ' the same page matches the row it has just written.
            Session("UpdChk") = DirectCast(gupdchk, String())

            Data_Update = True
        Catch ex As Exception
            'エラーログ書込み
            Dim HostAddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim strBrowserAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, HostAddress, strBrowserAgent, guserid, "J060113Z画", strFunctionName, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Select文の設定
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String
        ' Every column is aliased with a tb1_ prefix, which is the name Gamen_Set reads. Renaming
        ' a column here means changing the matching Rd(...) key there.
        Dim strSQL As String = ""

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
        strSQL += ",tb1.J234101 as tb1_J234101"
        strSQL += ",tb1.J234102 as tb1_J234102"
        strSQL += ",tb1.J234103 as tb1_J234103"
        strSQL += ",tb1.J234104 as tb1_J234104"
        strSQL += ",tb1.J234105 as tb1_J234105"
        strSQL += ",tb1.J234106 as tb1_J234106"
        strSQL += ",tb1.J234107 as tb1_J234107"
        strSQL += ",tb1.J234108 as tb1_J234108"
        strSQL += ",tb1.J234109 as tb1_J234109"
        strSQL += ",tb1.J234501 as tb1_J234501"
        strSQL += ",tb1.J234502 as tb1_J234502"
        strSQL += ",tb1.J234503 as tb1_J234503"
        strSQL += ",tb1.J234504 as tb1_J234504"
        strSQL += ",tb1.J234505 as tb1_J234505"
        strSQL += ",tb1.J234506 as tb1_J234506"
        strSQL += ",tb1.J234507 as tb1_J234507"
        strSQL += ",tb1.J234508 as tb1_J234508"
        strSQL += ",tb1.J234509 as tb1_J234509"
        strSQL += ",tb1.J264101 as tb1_J264101"
        strSQL += ",tb1.J264102 as tb1_J264102"
        strSQL += ",tb1.J264103 as tb1_J264103"
        strSQL += ",tb1.J264104 as tb1_J264104"
        strSQL += ",tb1.J264105 as tb1_J264105"
        strSQL += ",tb1.J264106 as tb1_J264106"
        strSQL += ",tb1.J264107 as tb1_J264107"
        strSQL += ",tb1.J264108 as tb1_J264108"
        strSQL += ",tb1.J264109 as tb1_J264109"
        strSQL += ",tb1.J264501 as tb1_J264501"
        strSQL += ",tb1.J264502 as tb1_J264502"
        strSQL += ",tb1.J264503 as tb1_J264503"
        strSQL += ",tb1.J264504 as tb1_J264504"
        strSQL += ",tb1.J264505 as tb1_J264505"
        strSQL += ",tb1.J264506 as tb1_J264506"
        strSQL += ",tb1.J264507 as tb1_J264507"
        strSQL += ",tb1.J264508 as tb1_J264508"
        strSQL += ",tb1.J264509 as tb1_J264509"
        strSQL += ",tb1.J2201 as tb1_J2201"
        strSQL += ",tb1.J2205 as tb1_J2205"
        strSQL += ",tb1.J2501 as tb1_J2501"
        strSQL += ",tb1.J2505 as tb1_J2505"
        strSQL += ",tb1.J2801 as tb1_J2801"
        strSQL += ",tb1.J2805 as tb1_J2805"
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL += " from JISY07011 as tb1"
        ' gﾈﾝﾄﾞ is a DateTime turned into text by Visual Basic's default conversion, not a fixed
        ' format, so that text must match how NENDO is stored. The UPDATE and both DELETE
        ' statements rely on the same conversion.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL += "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Rows are limited to insurer codes 300 to 887, the same range passed to objJan.JS画 in
        ' 戻るボタン_Click. An insurer outside it gets no row, and the boxes keep their defaults.
        strSQL += " and  tb1.HCD between 300 and 887"
        ' DIV is 10 on this page. A subclass that changes g続紙DIV reads and writes a different row
        ' of the same table.
        strSQL += "  and  tb1.DIV = " & g続紙DIV
        strSQL += ";"


        Return strSQL
    End Function
    ''' <summary>
    ''' 画面に表示する
    ''' </summary>
    ''' <param name="Rd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        '金額設定
        J204001.Text = IIf(IsDBNull(Rd("tb1_J204001")) = False, Rd("tb1_J204001"), "")
        ' Three display forms are used. J2040xx and J2001xx are shown as stored, with "" for null.
        ' J2044xx get four decimals, so 0.5 becomes "0.5000". The other numbers get group
        ' separators, so 1234567 becomes "1,234,567" and 0 stays "0". Numeric nulls show "0", so
        ' every numeric box filled here holds text Decimal.Parse reads back. IIf evaluates both
        ' branches, so each column is read twice.
        J204401.Text = IIf(IsDBNull(Rd("tb1_J204401")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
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
        J2201.Text = IIf(IsDBNull(Rd("tb1_J2201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        J2205.Text = IIf(IsDBNull(Rd("tb1_J2205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        J2501.Text = IIf(IsDBNull(Rd("tb1_J2501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2501")), "0")
        J2505.Text = IIf(IsDBNull(Rd("tb1_J2505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2505")), "0")
        J2801.Text = IIf(IsDBNull(Rd("tb1_J2801")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2801")), "0")
        J2805.Text = IIf(IsDBNull(Rd("tb1_J2805")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2805")), "0")

        '割合の処理
        割合区分01.Text = cm.割合区分表示(J200101.Text)
        割合区分02.Text = cm.割合区分表示(J200102.Text)
        割合区分03.Text = cm.割合区分表示(J200103.Text)
        割合区分04.Text = cm.割合区分表示(J200104.Text)
        割合区分05.Text = cm.割合区分表示(J200105.Text)
        割合区分06.Text = cm.割合区分表示(J200106.Text)
        割合区分07.Text = cm.割合区分表示(J200107.Text)
        割合区分08.Text = cm.割合区分表示(J200108.Text)
        割合区分09.Text = cm.割合区分表示(J200109.Text)

        '更新日時の設定
        gupdchk(0) = ""
        ' UPDCHK is converted to String, so a null UPDCHK raises an exception inside the caller's
        ' Try. Slot 0 is cleared because no save is in progress after a read.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' This session copy is what the next postback's Page_Load restores, so a later UPDATE
        ' compares against the token read now.
        Session("UpdChk") = DirectCast(gupdchk, String())

        Return True
    End Function
    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean
        ' 登録ボタン_Click saves only when this returns True. On False it shows an alert, and no data
        ' is written.
        Dim intERC As Integer = 0
        Dim ErrorControl As TextBox = Nothing

        If intERC <> 0 Then
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ErrorControl.Focus()
            Gamen_Check = False
            Exit Function
        End If
        Gamen_Check = True
    End Function
    ''' <summary>
    ''' データの更新（JISY07011）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_01() As String
        ' Builds the UPDATE from the box texts. Text columns go through cm.SanitizeSQL inside
        ' quotes, and numeric ones through Decimal.Parse, whose default style accepts group
        ' separators, so "1,234,567" is written as 1234567. An empty or malformed box raises
        ' FormatException, which Data_Update logs and 登録ボタン_Click rolls back.
        Dim strSQL As String = ""

        strSQL = "UPDATE JISY07011 SET "
        strSQL += " J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        strSQL += ",J204401 =  " & Decimal.Parse(J204401.Text).ToString
        strSQL += ",J204101 =  " & Decimal.Parse(J204101.Text).ToString
        strSQL += ",J204501 =  " & Decimal.Parse(J204501.Text).ToString
        strSQL += ",J234101 =  " & Decimal.Parse(J234101.Text).ToString
        strSQL += ",J234501 =  " & Decimal.Parse(J234501.Text).ToString
        strSQL += ",J200101 = '" & cm.SanitizeSQL(J200101.Text) & "'"
        strSQL += ",J264101 =  " & Decimal.Parse(J264101.Text).ToString
        strSQL += ",J264501 =  " & Decimal.Parse(J264501.Text).ToString
        strSQL += ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        strSQL += ",J204402 =  " & Decimal.Parse(J204402.Text).ToString
        strSQL += ",J204102 =  " & Decimal.Parse(J204102.Text).ToString
        strSQL += ",J204502 =  " & Decimal.Parse(J204502.Text).ToString
        strSQL += ",J234102 =  " & Decimal.Parse(J234102.Text).ToString
        strSQL += ",J234502 =  " & Decimal.Parse(J234502.Text).ToString
        strSQL += ",J200102 = '" & cm.SanitizeSQL(J200102.Text) & "'"
        strSQL += ",J264102 =  " & Decimal.Parse(J264102.Text).ToString
        strSQL += ",J264502 =  " & Decimal.Parse(J264502.Text).ToString
        strSQL += ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        strSQL += ",J204403 =  " & Decimal.Parse(J204403.Text).ToString
        strSQL += ",J204103 =  " & Decimal.Parse(J204103.Text).ToString
        strSQL += ",J204503 =  " & Decimal.Parse(J204503.Text).ToString
        strSQL += ",J234103 =  " & Decimal.Parse(J234103.Text).ToString
        strSQL += ",J234503 =  " & Decimal.Parse(J234503.Text).ToString
        strSQL += ",J200103 = '" & cm.SanitizeSQL(J200103.Text) & "'"
        strSQL += ",J264103 =  " & Decimal.Parse(J264103.Text).ToString
        strSQL += ",J264503 =  " & Decimal.Parse(J264503.Text).ToString
        strSQL += ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        strSQL += ",J204404 =  " & Decimal.Parse(J204404.Text).ToString
        strSQL += ",J204104 =  " & Decimal.Parse(J204104.Text).ToString
        strSQL += ",J204504 =  " & Decimal.Parse(J204504.Text).ToString
        strSQL += ",J234104 =  " & Decimal.Parse(J234104.Text).ToString
        strSQL += ",J234504 =  " & Decimal.Parse(J234504.Text).ToString
        strSQL += ",J200104 = '" & cm.SanitizeSQL(J200104.Text) & "'"
        strSQL += ",J264104 =  " & Decimal.Parse(J264104.Text).ToString
        strSQL += ",J264504 =  " & Decimal.Parse(J264504.Text).ToString
        strSQL += ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        strSQL += ",J204405 =  " & Decimal.Parse(J204405.Text).ToString
        strSQL += ",J204105 =  " & Decimal.Parse(J204105.Text).ToString
        strSQL += ",J204505 =  " & Decimal.Parse(J204505.Text).ToString
        strSQL += ",J234105 =  " & Decimal.Parse(J234105.Text).ToString
        strSQL += ",J234505 =  " & Decimal.Parse(J234505.Text).ToString
        strSQL += ",J200105 = '" & cm.SanitizeSQL(J200105.Text) & "'"
        strSQL += ",J264105 =  " & Decimal.Parse(J264105.Text).ToString
        strSQL += ",J264505 =  " & Decimal.Parse(J264505.Text).ToString
        strSQL += ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        strSQL += ",J204406 =  " & Decimal.Parse(J204406.Text).ToString
        strSQL += ",J204106 =  " & Decimal.Parse(J204106.Text).ToString
        strSQL += ",J204506 =  " & Decimal.Parse(J204506.Text).ToString
        strSQL += ",J234106 =  " & Decimal.Parse(J234106.Text).ToString
        strSQL += ",J234506 =  " & Decimal.Parse(J234506.Text).ToString
        strSQL += ",J200106 = '" & cm.SanitizeSQL(J200106.Text) & "'"
        strSQL += ",J264106 =  " & Decimal.Parse(J264106.Text).ToString
        strSQL += ",J264506 =  " & Decimal.Parse(J264506.Text).ToString
        strSQL += ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        strSQL += ",J204407 =  " & Decimal.Parse(J204407.Text).ToString
        strSQL += ",J204107 =  " & Decimal.Parse(J204107.Text).ToString
        strSQL += ",J204507 =  " & Decimal.Parse(J204507.Text).ToString
        strSQL += ",J234107 =  " & Decimal.Parse(J234107.Text).ToString
        strSQL += ",J234507 =  " & Decimal.Parse(J234507.Text).ToString
        strSQL += ",J200107 = '" & cm.SanitizeSQL(J200107.Text) & "'"
        strSQL += ",J264107 =  " & Decimal.Parse(J264107.Text).ToString
        strSQL += ",J264507 =  " & Decimal.Parse(J264507.Text).ToString
        strSQL += ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        strSQL += ",J204408 =  " & Decimal.Parse(J204408.Text).ToString
        strSQL += ",J204108 =  " & Decimal.Parse(J204108.Text).ToString
        strSQL += ",J204508 =  " & Decimal.Parse(J204508.Text).ToString
        strSQL += ",J234108 =  " & Decimal.Parse(J234108.Text).ToString
        strSQL += ",J234508 =  " & Decimal.Parse(J234508.Text).ToString
        strSQL += ",J200108 = '" & cm.SanitizeSQL(J200108.Text) & "'"
        strSQL += ",J264108 =  " & Decimal.Parse(J264108.Text).ToString
        strSQL += ",J264508 =  " & Decimal.Parse(J264508.Text).ToString
        strSQL += ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        strSQL += ",J204409 =  " & Decimal.Parse(J204409.Text).ToString
        strSQL += ",J204109 =  " & Decimal.Parse(J204109.Text).ToString
        strSQL += ",J204509 =  " & Decimal.Parse(J204509.Text).ToString
        strSQL += ",J234109 =  " & Decimal.Parse(J234109.Text).ToString
        strSQL += ",J234509 =  " & Decimal.Parse(J234509.Text).ToString
        strSQL += ",J200109 = '" & cm.SanitizeSQL(J200109.Text) & "'"
        strSQL += ",J264109 =  " & Decimal.Parse(J264109.Text).ToString
        strSQL += ",J264509 =  " & Decimal.Parse(J264509.Text).ToString
        strSQL += ",J2201 =  " & Decimal.Parse(J2201.Text).ToString
        strSQL += ",J2205 =  " & Decimal.Parse(J2205.Text).ToString
        strSQL += ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        strSQL += ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        strSQL += ",J2801 =  " & Decimal.Parse(J2801.Text).ToString
        strSQL += ",J2805 =  " & Decimal.Parse(J2805.Text).ToString
        ' SET writes the new token from gupdchk(0) while the WHERE still demands the old one in
        ' gupdchk(1). The row changes only if UPDCHK is what this page last saw.
        strSQL += ",UPDCHK = '" & gupdchk(0) & "'"
        strSQL += "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL += "  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL += "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL += " and  HCD between 300 and 887"
        strSQL += "  and  DIV = " & g続紙DIV
        strSQL += " AND UPDCHK = '" & gupdchk(1) & "';"

        Return strSQL
    End Function
    ''' <summary>
    ''' 登録ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        '処理開始 ----------------------------------------------------------------------------------''
        Dim db As OdbcDbIf = New OdbcDbIf
        ' chkarray has upper bound 8, so it holds nine slots, the same as gupdchk. The whole token
        ' array can then be put back if the save fails.
        Dim chkarray(8) As String

        '関数名の取得
        Dim strFunctionName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'データ保存
        If Gamen_Check() = True Then

            '更新チェック
            Array.Copy(gupdchk, chkarray, 9)

            ' Order inside the transaction: update the row, run 続紙更新, reload the boxes and token
            ' on the same connection, then commit. An exception at any step jumps to the Catch,
            ' before the commit.
            Try

                db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
                db.BeginTransaction()

                'データUpdate
                Call Data_Update(db)

                ' The back button's OnClientClick is emptied only after the commit below. That
                ' setting persists in ViewState, and 戻るボタン_Click relies on it: an empty value
                ' means the data was saved, so the lock is released instead of the rows being deleted.
                Dim clsKous As New ClsKousin(db)
                clsKous.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                clsKous.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                clsKous.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                Call 続紙更新(clsKous)


                'データ再表示
                Call Data_Set(db)

                db.CommitTransaction()
                戻るボタン.OnClientClick = ""

                ' The alert is registered now, and the browser shows it after this postback's page
                ' is rendered.
                Call JMsgBox("データ登録", "入力したデータを登録しました。")

                戻るボタン.Focus()

                ' Exit Sub inside the Try still runs Finally, so the connection is closed on the
                ' success path as well as the failure path.
                Exit Sub
            Catch ex As Exception
                '更新用変数に値を戻す
                Array.Copy(chkarray, gupdchk, 9)
                '更新用変数クリア
                gupdchk(0) = String.Empty
                ' If Data_Update succeeded but a later step failed, the session already holds the
                ' new token while the rollback leaves the old UPDCHK in the row. Copying chkarray
                ' back and saving it returns slot 1 to the value the row still has, so a retry
                ' matches.
                Session("UpdChk") = DirectCast(gupdchk, String())


                db.RollbackTransaction()

                'エラーログ書込み
                Dim HostAddress As String = Web.HttpContext.Current.Request.UserHostAddress
                Dim strBrowserAgent As String = Request.Browser.Browser & Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, HostAddress, strBrowserAgent, guserid, "J060113Z画", strFunctionName, ex.Source, ex.Message))
                ' JMsgBox strips line breaks and quotes from ex.Message before it goes into the
                ' alert.
                Call JMsgBox(strFunctionName, ex.Message)
                Exit Sub
            Finally
                db.Disconnect()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' 仕様ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' gﾈﾝﾄﾞ.ToString("yyyy") gives the four-digit year. With this page's g計算式 and year 2023
        ' the path is "PDF/J0601013Z_2023.pdf", relative to this page's folder.
        Call Window_Open("PDF/" & g計算式 & "_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub
    ''' <summary>
    ''' 戻るボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click

        ' The lock check must come first. A locked page also has an empty OnClientClick, which the
        ' test below would read as a completed save and release. Response.Redirect ends the
        ' response, so nothing after it runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        '戻るボタン処理

        If 戻るボタン.OnClientClick = "" Then
            '排他制御解除
            Dim objJan As New ClsJan
            ' The arguments are this page's year, prefecture and insurer, two zeros, and the
            ' insurer range 300 to 887 also used in the SQL filters.
            objJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　" & g様式名, "")
        Else

            'キャンセル処理(g有無FLG)=0
            Dim db As New OdbcDbIf
            ' Two DELETE statements go out as one batch. They remove this DIV's rows from
            ' JISY07011 and JISY07012 for the same year, prefecture and insurer, and unlike the
            ' SELECT and UPDATE they carry no HCD range condition.
            Dim Strsql As String = "Delete From JISY07011 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = " & g続紙DIV & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            Strsql += "Delete From JISY07012 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = " & g続紙DIV & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The cancel path deletes the rows only when g有無FLG in 実績有無表 is 0 for this year,
            ' prefecture and insurer. Otherwise nothing is deleted, and only the cancel log line
            ' is written.
            If cm.Refer2("実績有無表", g有無FLG, "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The connection opens only when the delete is needed. Finally closes and disposes
                ' it even if the DELETE fails, and that failure then leaves the handler without
                ' the log line or the redirect.
                db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
                Try
                    db.ExecuteSql5(Strsql, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　" & g様式名 & "（キャンセル）", "")
        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
    ''' <summary>
    ''' Registers a startup script that opens pName in a new window named pTitle, 900 by 750 pixels.
    ''' Random.Next(99999) yields 0 to 99998, padded to five digits (42 becomes "Key00042"), so a
    ''' second call in the same request usually gets its own key instead of being dropped as a
    ''' duplicate.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim objRnd As New System.Random
        Dim intRndValue As Integer = objRnd.Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + intRndValue.ToString("00000"), _
                                           "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert. Line breaks and both quote characters
    ''' are removed from pMsg2 so its text stays inside the single-quoted alert argument, while
    ''' pMsg1 is inserted as given. Because the key "Mess1" is fixed, only the first message
    ''' registered in a request is shown.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
