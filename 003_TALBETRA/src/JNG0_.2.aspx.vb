' Shows one JISNG row, chosen by prefecture code, insurer code and gﾈﾝﾄﾞ, as formatted numbers in
' text boxes, stores the user's edits and runs a cross-check that opens an error print window. On
' the first request Page_Load marks derived boxes read-only and fills the boxes through Data_Set,
' Sql_Select_Set and Gamen_Set. Registering runs Gamen_Check, then one transaction of Data_Update,
' ClsKousin.JNG0更 and a reread. An optimistic lock keeps the UPDCHK value read with the row in the
' gupdchk session array, and the UPDATE must still find it before writing a new stamp. The back
' button may delete an unregistered row.
Option Explicit On

Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI

''' <summary>
''' A new page object serves each request, so every handler depends on Page_Load having rebuilt
''' these fields from session state first.
''' </summary>
Public Class JNG0画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Goes into every error log line and into the Log_Put records written when the user leaves the
    ''' page.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Prefecture code; it keys every select, update and delete on JISNG and the master lookups,
    ''' and is shown as two digits in TCD.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Insurer code, shown as three digits in HCD; the select and the update only match rows whose
    ''' HCD lies from 1 to 299.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Copied from the session struct; in this page it feeds gchkkey and the ClsCheck parameters.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Supplies the NENDO value in every statement on JISNG, and its year also picks the heading
    ''' text and the specification PDF.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Appended to gchkkey and handed to ClsCheck.
    ''' </summary>
    Dim gdiv As Integer
    ''' <summary>
    ''' Page to return to when leaving; an empty value sends the user to JMENU1.aspx instead.
    ''' </summary>
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    ''' <summary>
    ''' Optimistic-lock slots kept in Session("UpdChk"): slot 0 holds the stamp about to be written,
    ''' slot 1 the UPDCHK value the next UPDATE must still find, and slot 2 is saved and restored by
    ''' the register handler. The array has nine elements, of which only the first three are touched
    ''' here.
    ''' </summary>
    Dim gupdchk(8) As String              ' 排他制御用項目初期化 (初期化は開始時のみ指定可)

    ''' <summary>
    ''' Helper for master lookups, wareki text, logging and the error log format used by every Catch
    ''' below.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced by the session copy in Page_Load; Data_Check changes gikbn1 on it and writes it
    ''' back to the session.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' ページ初期処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Without the session struct nothing can be keyed, so the user goes back to the login
        ' page; a single-argument Response.Redirect ends the request, so the copying below never
        ' runs on an empty struct.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' DirectCast needs the session object to be exactly this type; anything else throws
            ' here.
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If

        '現在のパラメータを取得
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
        ' Fixed-width key: four digits of the gﾈﾝﾄﾞ year, six of gﾈﾝｹﾞﾂ as year and month, the
        ' prefecture code as two digits, the insurer code as three and gdiv as two. Codes 5, 12
        ' and 1 add "05", "012" and "01", so the key is 4 + 6 + 2 + 3 + 2 = 17 characters while
        ' each code fits its width.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        '排他制御項目に値がセットされているかチェック
        If Not Session("UpdChk") Is Nothing Then
            ' Runs on every request, postbacks included, so the lock slots saved by Gamen_Set or a
            ' register attempt reach later clicks; the field's own empty array is used only while
            ' the session holds none.
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' Screen set-up runs once; on postbacks the boxes keep their posted or view-state text and
        ' are not reread from the database.
        If Not IsPostBack Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' The confirm prompt set just above doubles as a flag: 戻るボタン_Click treats an empty
            ' OnClientClick as registered and anything else as leaving without registering. In
            ' lock mode the editing buttons are hidden and the prompt removed, and the back
            ' handler redirects before reaching either branch.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' These boxes cannot be typed into and Gamen_Check skips them; they keep the values
            ' Gamen_Set loaded, yet Sql_Update_Set_01 still writes them back, so their text has to
            ' stay parseable as a decimal.
            J0015.ReadOnly = True
            J0025.ReadOnly = True
            J0035.ReadOnly = True
            J0045.ReadOnly = True
            J0055.ReadOnly = True
            J0065.ReadOnly = True
            J0073.ReadOnly = True
            J0133.ReadOnly = True
            J0083.ReadOnly = True
            J0093.ReadOnly = True
            J0123.ReadOnly = True
            J0103.ReadOnly = True
            J0111.ReadOnly = True
            J0112.ReadOnly = True
            J0113.ReadOnly = True
            J0115.ReadOnly = True

            'GotFocus
            J0011.Attributes.Add("onfocus", "this.select();")
            ' Selecting the whole content on focus lets a typed number replace the old one; the
            ' read-only boxes get the same handler.
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0014.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0024.Attributes.Add("onfocus", "this.select();")
            J0025.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0033.Attributes.Add("onfocus", "this.select();")
            J0034.Attributes.Add("onfocus", "this.select();")
            J0035.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0043.Attributes.Add("onfocus", "this.select();")
            J0044.Attributes.Add("onfocus", "this.select();")
            J0045.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0054.Attributes.Add("onfocus", "this.select();")
            J0055.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0063.Attributes.Add("onfocus", "this.select();")
            J0064.Attributes.Add("onfocus", "this.select();")
            J0065.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0075.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0135.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0085.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0095.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0123.Attributes.Add("onfocus", "this.select();")
            J0125.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0103.Attributes.Add("onfocus", "this.select();")
            J0105.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0113.Attributes.Add("onfocus", "this.select();")
            J0115.Attributes.Add("onfocus", "this.select();")


            '年度設定
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' The era-year text is kept in NENDO but hidden; the visible heading is built by
            ' GetWarekiR from the same yyyyMMdd text.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　国民健康保険退職者医療事業状況報告書（退職者医療事業年報）Ｇ表"
            ' The zero-padded display text for TCD and HCD is also what goes into the master
            ' lookup filters below.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name lookup filters on both HCD and TCD.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'データ取得
            Data_Set()

            'フォーカス初期化
            For Each Ctr As Object In Page.Controls
                ' Looks one level below each top-level page control for the first visible,
                ' editable TextBox; Exit For leaves only the inner loop, so each top-level
                ' container holding such a box makes one Focus call.
                For Each Ctl As Object In Ctr.Controls
                    ' AndAlso makes Visible and ReadOnly be read through late binding only on
                    ' objects already known to be TextBoxes; a control lacking a ReadOnly member
                    ' would fail here otherwise.
                    If Ctl.GetType().ToString = "System.Web.UI.WebControls.TextBox" AndAlso _
                        (Ctl.Visible = True And Ctl.ReadOnly = False) Then
                        Ctl.Focus()
                        Exit For
                    End If
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' データ取得・画面表示
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean

        ' Opens its own connection, runs the select and copies the first row, if any, into the
        ' screen. When no row matched, the boxes keep their markup text and the lock slots stay as
        ' the session had them.
        Dim dr As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim Db As New OdbcDbIf
        ' False is the default result, so leaving through the Catch reports failure.
        Data_Set = False

        '取得用SQL
        strsql = Sql_Select_Set()

        Try
            Db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            dr = Db.ExecuteSql2(strsql, -1)

            ' Only the first row is read even if the WHERE clause matched more than one.
            If dr.HasRows Then
                'データをセット
                dr.Read()
                Gamen_Set(dr)
            End If

            ' Reached with or without a row, so True means only that the query ran.
            Data_Set = True
        Catch ex As Exception
            ' JMsgBox strips carriage returns, line feeds and both quote characters from the
            ' message and registers an alert script under the fixed key Mess1; a second
            ' registration with that key in the same request is ignored, so only the first message
            ' per request appears.
            JMsgBox("Data_Set", ex.Message)
            Exit Function
        Finally
            ' Finally also runs after the Exit Function in the Catch, so the reader is closed and
            ' the connection released on every path.
            If Not dr Is Nothing Then dr.Dispose()
            Db.Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' データ取得・画面表示（トランザクション使用時）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        ' Variant for the register transaction: it uses the caller's open connection and leaves
        ' connecting, committing and rolling back to the caller, so it reads the row as written
        ' earlier in that same transaction.
        Dim dr As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim ret As Boolean = False
        Dim ssMethodName As String
        ssMethodName = System.Reflection.MethodInfo.GetCurrentMethod.Name

        '取得用SQL
        strsql = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(strsql, -1)

            If dr.HasRows Then
                'データをセット
                dr.Read()
                Gamen_Set(dr)
            End If
            ' The reader is disposed here on success and in the Catch on failure, so it is never
            ' left open when control returns to the caller.
            dr.Dispose()

            Data_Set = True
        Catch ex As Exception
            ' Closes the reader before logging, since the exception is rethrown and the caller
            ' goes on to roll back on the same connection.
            If dr IsNot Nothing Then dr.Dispose()
            'エラーログ出力>>>>>>>>

            Dim usraddress As String
            Dim usragent As String

            usraddress = HttpContext.Current.Request.UserHostAddress
            usragent = Request.Browser.Browser + Request.Browser.Version

            ' One log line holds client address, browser name and version, user, page name,
            ' method, and the exception source and message; the exception is then rethrown so
            ' 登録ボタン_Click rolls back and shows it.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, usraddress, usragent, guserid, "JNG0画", ssMethodName, ex.Source, ex.Message))
            '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<

            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' データ更新
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Update() As Boolean
        ' Stand-alone variant of the update: opens its own connection and transaction, writes the
        ' row under the lock condition and commits, then moves the new stamp into slot 1 so a
        ' second save from the same screen matches the row it just wrote.
        Dim strsql As String = ""
        Dim db As New OdbcDbIf
        Dim trans As Boolean = False
        Dim ret As Boolean = False

        ' 更新用排他制御ロック番号 退避(20桁)
        Dim wk As DateTime = DateTime.Now                                       ' 現在の日付時刻を取得
        ' The stamp is the time to the second (19 characters) plus milliseconds padded to 3 digits, cut to
        ' 20 characters. For example, 457 ms keeps only "4".
        gupdchk(0) = wk.ToString("yyyy/MM/dd HH:mm:ss") & wk.Millisecond.ToString("000")        ' 現在日時をセット（ミリ秒まで）
        gupdchk(0) = gupdchk(0).Substring(0, 20)                                ' 20文字に切り取る

        Try
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' trans records that a connection exists, so the Catch rolls back and disconnects only
            ' when Connect succeeded.
            trans = True                    '接続ＯＫでトランザクション開始

            db.BeginTransaction()

            strsql = Sql_Update_Set_01()

            ' A zero result is treated as a lost race: the UPDATE only matches while UPDCHK still
            ' equals slot 1, so a save by another session since this screen was read leaves
            ' nothing to update, and the message tells the user to return to the menu.
            If db.ExecuteSql5(strsql, -1) = 0 Then ' 0はエラー
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db.CommitTransaction()
            ' The connection is closed here on success; on failure the Catch closes it when trans
            ' is set.
            db.Disconnect()

            ' 更新用排他制御ロック番号 セッションへ退避
            gupdchk(1) = gupdchk(0)
            ' Slot 1 changes only after the commit; on failure it keeps the old value, which still
            ' matches the unchanged row.
            Session("UpdChk") = gupdchk

            ret = True
        Catch ex As Exception
            If trans Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
            ' Exit Function returns the default False, so the caller can tell the update did not
            ' happen.
            Exit Function
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' データ更新（トランザクション使用時）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Variant used by 登録ボタン_Click: same stamp and guarded UPDATE, but it neither commits nor
        ' rolls back, and a lost race is logged and rethrown so the caller undoes the whole
        ' transaction.
        Dim strsql As String = ""
        Dim ret As Boolean = False
        Dim ssMethodName As String
        ssMethodName = System.Reflection.MethodInfo.GetCurrentMethod.Name

        ' 更新用排他制御ロック番号 退避(20桁)
        Dim wk As DateTime = DateTime.Now                                       ' 現在の日付時刻を取得
        ' The stamp is the time to the second (19 characters) plus the milliseconds with zero
        ' padding to 3 digits, cut to 20 characters. Only the tenths digit survives: 457 ms ends in
        ' "4" and 7 ms ends in "0". The string is never shorter than 20 characters, so Substring
        ' cannot fail.
        gupdchk(0) = wk.ToString("yyyy/MM/dd HH:mm:ss") & wk.Millisecond.ToString("000")        ' 現在日時をセット（ミリ秒まで）
        gupdchk(0) = gupdchk(0).Substring(0, 20)                                ' 20文字に切り取る

        Try
            ' Builds the same UPDATE as the stand-alone variant, carrying the stamp just placed in
            ' slot 0.
            strsql = Sql_Update_Set_01()

            If db.ExecuteSql5(strsql, -1) = 0 Then ' 0はエラー
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' 更新用排他制御ロック番号 セッションへ退避
            gupdchk(1) = gupdchk(0)
            ' Slot 1 and the session hold the new stamp before the transaction commits;
            ' 登録ボタン_Click puts back the previous value from its own copy when a later step fails.
            Session("UpdChk") = gupdchk

            ret = True
        Catch ex As Exception
            'エラーログ出力>>>>>>>>

            Dim usraddress As String
            Dim usragent As String

            usraddress = HttpContext.Current.Request.UserHostAddress
            usragent = Request.Browser.Browser + Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, usraddress, usragent, guserid, "JNG0画", ssMethodName, ex.Source, ex.Message))
            '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<

            Throw ex
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' データチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Check() As Boolean

        ' Runs the cross-check through ClsCheck and, when no step throws, opens the error print
        ' window whether or not errors were found. It neither validates nor saves the text boxes
        ' first; it only hands ClsCheck the key fields.
        Dim ret As Boolean = False
        Dim klass As New ClsCheck
        ' klass is opened before its parameters are set and closed in the Finally, so it is
        ' released even when a step throws.
        klass.Open()

        'パラメータ
        klass.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        klass.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        klass.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        klass.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        klass.gdiv = gdiv

        '相互チェック
        Try

            ' Cleared first so a marker from an earlier check does not survive when this run finds
            ' no error.
            J0113MK.Text = ""

            ' Both error tables are emptied before the check, so the table built next holds only
            ' this run's results.
            klass.HJERR削()         'エラーテーブル削除
            klass.HJERRW削()        'エラーテーブル削除_警告テーブル
            ' JNG0CHK(0) runs the check, after which HJERR作(1) builds the error table that Exist
            ' then queries.
            klass.JNG0CHK(0)        'チェック3
            '***************************************
            ' エラーテーブル作成
            '***************************************
            ' エラーテーブル作成処理実行
            klass.HJERR作(1)        'エラーテーブル作成

            ' エラーの有無により返却するフラグをセット
            If klass.Exist(1, "EJ0G001", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' Set when Exist reports a matching HJERR row for the arguments given; the print
                ' window below opens in either case.
                J0113MK.Text = "ERR"
            End If

            '===印刷
            pm.gikbn1 = 2
            ' gikbn1 = 2 is written onto pm and pm is stored back in the session, so the session
            ' struct carries that value when JPRINT.aspx is requested.
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Reached only when every step above succeeded; the Catch leaves the default False.
            Data_Check = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
            Exit Function
        Finally
            klass.Close()
        End Try
    End Function

    ''' <summary>
    ''' データ取得用SQL
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String

        ' Builds the select for the screen's record. Each column is aliased with a tb1_ prefix,
        ' and Gamen_Set reads the row only through these aliases, so a column added here needs the
        ' same alias there.
        Dim strsql As String = ""

        strsql = "select "
        strsql += " tb1.TCD as tb1_TCD"
        strsql += ",tb1.HCD as tb1_HCD"
        strsql += ",tb1.NENDO as tb1_NENDO"
        strsql += ",tb1.J0075 as tb1_J0075"
        strsql += ",tb1.J0072 as tb1_J0072"
        strsql += ",tb1.J0071 as tb1_J0071"
        strsql += ",tb1.J0082 as tb1_J0082"
        strsql += ",tb1.J0085 as tb1_J0085"
        strsql += ",tb1.J0091 as tb1_J0091"
        strsql += ",tb1.J0092 as tb1_J0092"
        strsql += ",tb1.J0095 as tb1_J0095"
        strsql += ",tb1.J0101 as tb1_J0101"
        strsql += ",tb1.J0102 as tb1_J0102"
        strsql += ",tb1.J0105 as tb1_J0105"
        strsql += ",tb1.J0012 as tb1_J0012"
        strsql += ",tb1.J0013 as tb1_J0013"
        strsql += ",tb1.J0014 as tb1_J0014"
        strsql += ",tb1.J0011 as tb1_J0011"
        strsql += ",tb1.J0021 as tb1_J0021"
        strsql += ",tb1.J0022 as tb1_J0022"
        strsql += ",tb1.J0023 as tb1_J0023"
        strsql += ",tb1.J0024 as tb1_J0024"
        strsql += ",tb1.J0031 as tb1_J0031"
        strsql += ",tb1.J0032 as tb1_J0032"
        strsql += ",tb1.J0033 as tb1_J0033"
        strsql += ",tb1.J0034 as tb1_J0034"
        strsql += ",tb1.J0041 as tb1_J0041"
        strsql += ",tb1.J0042 as tb1_J0042"
        strsql += ",tb1.J0043 as tb1_J0043"
        strsql += ",tb1.J0044 as tb1_J0044"
        strsql += ",tb1.J0051 as tb1_J0051"
        strsql += ",tb1.J0052 as tb1_J0052"
        strsql += ",tb1.J0053 as tb1_J0053"
        strsql += ",tb1.J0054 as tb1_J0054"
        strsql += ",tb1.J0061 as tb1_J0061"
        strsql += ",tb1.J0062 as tb1_J0062"
        strsql += ",tb1.J0063 as tb1_J0063"
        strsql += ",tb1.J0064 as tb1_J0064"
        strsql += ",tb1.J0121 as tb1_J0121"
        strsql += ",tb1.J0122 as tb1_J0122"
        strsql += ",tb1.J0125 as tb1_J0125"
        strsql += ",tb1.J0131 as tb1_J0131"
        strsql += ",tb1.J0132 as tb1_J0132"
        strsql += ",tb1.J0135 as tb1_J0135"
        strsql += ",tb1.J0015 as tb1_J0015"
        strsql += ",tb1.J0025 as tb1_J0025"
        strsql += ",tb1.J0035 as tb1_J0035"
        strsql += ",tb1.J0045 as tb1_J0045"
        strsql += ",tb1.J0055 as tb1_J0055"
        strsql += ",tb1.J0065 as tb1_J0065"
        strsql += ",tb1.J0073 as tb1_J0073"
        strsql += ",tb1.J0133 as tb1_J0133"
        strsql += ",tb1.J0083 as tb1_J0083"
        strsql += ",tb1.J0093 as tb1_J0093"
        strsql += ",tb1.J0123 as tb1_J0123"
        strsql += ",tb1.J0103 as tb1_J0103"
        strsql += ",tb1.J0111 as tb1_J0111"
        strsql += ",tb1.J0112 as tb1_J0112"
        strsql += ",tb1.J0113 as tb1_J0113"
        strsql += ",tb1.J0115 as tb1_J0115"
        ' UPDCHK is read with the data so Gamen_Set can put it into lock slot 1.
        strsql += ",tb1.UPDCHK as tb1_UPDCHK"


        strsql += " from JISNG as tb1"

        ' Integer codes go in as plain numbers, and gﾈﾝﾄﾞ becomes a quoted literal through VB's
        ' Date-to-String conversion; the update and delete build NENDO the same way. The range 001
        ' to 299 is read as the numbers 1 to 299, so for insurer code 350 no row returns and the
        ' boxes keep their markup text.
        strsql += "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
          & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
          & "  and  tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
          & " and  tb1.HCD between 001 and 299"
        strsql += ";"

        Sql_Select_Set = strsql

    End Function

    ''' <summary>
    ''' 画面設定
    ''' </summary>
    ''' <param name="Rd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' Copies each J column of the current row into its box with thousands separators, for
        ' example 1234567 becomes "1,234,567" and 0 stays "0"; a NULL column shows "0". Decimal
        ' parsing later accepts these separators, so the text can go back to the database as is.
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        J0013.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
        J0014.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
        J0015.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
        J0021.Text = IIf(Not IsDBNull(Rd("tb1_J0021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")
        J0022.Text = IIf(Not IsDBNull(Rd("tb1_J0022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")
        J0023.Text = IIf(Not IsDBNull(Rd("tb1_J0023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")
        J0024.Text = IIf(Not IsDBNull(Rd("tb1_J0024")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0024")), "0")
        J0025.Text = IIf(Not IsDBNull(Rd("tb1_J0025")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0025")), "0")
        J0031.Text = IIf(Not IsDBNull(Rd("tb1_J0031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")
        J0032.Text = IIf(Not IsDBNull(Rd("tb1_J0032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")
        J0033.Text = IIf(Not IsDBNull(Rd("tb1_J0033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0")
        J0034.Text = IIf(Not IsDBNull(Rd("tb1_J0034")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0034")), "0")
        J0035.Text = IIf(Not IsDBNull(Rd("tb1_J0035")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0035")), "0")
        J0041.Text = IIf(Not IsDBNull(Rd("tb1_J0041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")
        J0042.Text = IIf(Not IsDBNull(Rd("tb1_J0042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")
        J0043.Text = IIf(Not IsDBNull(Rd("tb1_J0043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")
        J0044.Text = IIf(Not IsDBNull(Rd("tb1_J0044")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0044")), "0")
        J0045.Text = IIf(Not IsDBNull(Rd("tb1_J0045")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0045")), "0")
        J0051.Text = IIf(Not IsDBNull(Rd("tb1_J0051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0052.Text = IIf(Not IsDBNull(Rd("tb1_J0052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J0053.Text = IIf(Not IsDBNull(Rd("tb1_J0053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")
        J0054.Text = IIf(Not IsDBNull(Rd("tb1_J0054")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0054")), "0")
        J0055.Text = IIf(Not IsDBNull(Rd("tb1_J0055")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0055")), "0")
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(Not IsDBNull(Rd("tb1_J0062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        J0063.Text = IIf(Not IsDBNull(Rd("tb1_J0063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")
        J0064.Text = IIf(Not IsDBNull(Rd("tb1_J0064")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0064")), "0")
        J0065.Text = IIf(Not IsDBNull(Rd("tb1_J0065")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0065")), "0")
        J0071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        J0072.Text = IIf(Not IsDBNull(Rd("tb1_J0072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J0073.Text = IIf(Not IsDBNull(Rd("tb1_J0073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")
        J0075.Text = IIf(Not IsDBNull(Rd("tb1_J0075")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")
        J0131.Text = IIf(Not IsDBNull(Rd("tb1_J0131")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")
        J0132.Text = IIf(Not IsDBNull(Rd("tb1_J0132")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")
        J0133.Text = IIf(Not IsDBNull(Rd("tb1_J0133")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")
        J0135.Text = IIf(Not IsDBNull(Rd("tb1_J0135")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0135")), "0")
        J0082.Text = IIf(Not IsDBNull(Rd("tb1_J0082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        J0083.Text = IIf(Not IsDBNull(Rd("tb1_J0083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")
        J0085.Text = IIf(Not IsDBNull(Rd("tb1_J0085")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")
        J0091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0093.Text = IIf(Not IsDBNull(Rd("tb1_J0093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")
        J0095.Text = IIf(Not IsDBNull(Rd("tb1_J0095")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")
        J0121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0122.Text = IIf(Not IsDBNull(Rd("tb1_J0122")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        J0123.Text = IIf(Not IsDBNull(Rd("tb1_J0123")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0")
        J0125.Text = IIf(Not IsDBNull(Rd("tb1_J0125")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0125")), "0")
        J0101.Text = IIf(Not IsDBNull(Rd("tb1_J0101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        J0102.Text = IIf(Not IsDBNull(Rd("tb1_J0102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")
        J0103.Text = IIf(Not IsDBNull(Rd("tb1_J0103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")
        J0105.Text = IIf(Not IsDBNull(Rd("tb1_J0105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0105")), "0")
        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0112.Text = IIf(Not IsDBNull(Rd("tb1_J0112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        J0113.Text = IIf(Not IsDBNull(Rd("tb1_J0113")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")
        J0115.Text = IIf(Not IsDBNull(Rd("tb1_J0115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")

        ' 排他制御項目の編集・画面への埋め込み
        gupdchk(0) = ""                         ' 今回排他制御用項目(更新クリック時にセット)クリア
        ' Slot 1 takes the UPDCHK stored with the row, so the next UPDATE succeeds only if nobody
        ' changed the row since this read; slot 0 stays empty until a save fills it with a new
        ' stamp.
        gupdchk(1) = Rd("tb1_UPDCHK")           ' 前回排他制御用項目（画面表示時の内容をセット）
        ' Stored at once so the slots survive to the postback that performs the save.
        Session("UpdChk") = gupdchk

        ' Returns True whenever it finishes; problems surface as exceptions caught by the Data_Set
        ' that called it.
        Return True

    End Function

    ''' <summary>
    ''' 画面データチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean

        ' Normalises and validates each editable box in a fixed order; the read-only boxes are not
        ' checked. Each value is converted from full-width to half-width with StrConv, then parsed
        ' as a Decimal; on success it is rewritten with thousands separators, so full-width
        ' "１２３４５" becomes "12,345". A box that fails, including an empty one, is set to "0", and
        ' the first failing box in this order receives focus.
        Dim er As Boolean = False
        ' obj is assigned only together with er, and it is used only when er is True.
        Dim obj As TextBox = Nothing

        J0011.Text = StrConv(J0011.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' The bad text is replaced before the message is shown, so clicking register again
            ' without editing stores 0 for this box.
            J0011.Text = CStr(0)
            ' Only the first failure is recorded, so focus goes to the earliest bad box even when
            ' several fail.
            If er = False Then
                er = True
                obj = J0011
            End If
        Else
            ' The format shows no decimal places, so a fractional input is rounded in the text,
            ' and it is that text Sql_Update_Set_01 parses later.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        J0012.Text = StrConv(J0012.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        J0013.Text = StrConv(J0013.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0013.Text, Nothing) Then
            J0013.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0013
            End If
        Else
            J0013.Text = String.Format("{0:###,###,###,##0}", CDec(J0013.Text))
        End If
        J0014.Text = StrConv(J0014.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0014.Text, Nothing) Then
            J0014.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0014
            End If
        Else
            J0014.Text = String.Format("{0:###,###,###,##0}", CDec(J0014.Text))
        End If
        J0021.Text = StrConv(J0021.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0021.Text, Nothing) Then
            J0021.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0021
            End If
        Else
            J0021.Text = String.Format("{0:###,###,###,##0}", CDec(J0021.Text))
        End If
        J0022.Text = StrConv(J0022.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0022.Text, Nothing) Then
            J0022.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0022
            End If
        Else
            J0022.Text = String.Format("{0:###,###,###,##0}", CDec(J0022.Text))
        End If
        J0023.Text = StrConv(J0023.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0023.Text, Nothing) Then
            J0023.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0023
            End If
        Else
            J0023.Text = String.Format("{0:###,###,###,##0}", CDec(J0023.Text))
        End If
        J0024.Text = StrConv(J0024.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0024.Text, Nothing) Then
            J0024.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0024
            End If
        Else
            J0024.Text = String.Format("{0:###,###,###,##0}", CDec(J0024.Text))
        End If
        J0031.Text = StrConv(J0031.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        J0032.Text = StrConv(J0032.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        J0033.Text = StrConv(J0033.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0033.Text, Nothing) Then
            J0033.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0033
            End If
        Else
            J0033.Text = String.Format("{0:###,###,###,##0}", CDec(J0033.Text))
        End If
        J0034.Text = StrConv(J0034.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0034.Text, Nothing) Then
            J0034.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0034
            End If
        Else
            J0034.Text = String.Format("{0:###,###,###,##0}", CDec(J0034.Text))
        End If
        J0041.Text = StrConv(J0041.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0041.Text, Nothing) Then
            J0041.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0041
            End If
        Else
            J0041.Text = String.Format("{0:###,###,###,##0}", CDec(J0041.Text))
        End If
        J0042.Text = StrConv(J0042.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0042.Text, Nothing) Then
            J0042.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0042
            End If
        Else
            J0042.Text = String.Format("{0:###,###,###,##0}", CDec(J0042.Text))
        End If
        J0043.Text = StrConv(J0043.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0043.Text, Nothing) Then
            J0043.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0043
            End If
        Else
            J0043.Text = String.Format("{0:###,###,###,##0}", CDec(J0043.Text))
        End If
        J0044.Text = StrConv(J0044.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0044.Text, Nothing) Then
            J0044.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0044
            End If
        Else
            J0044.Text = String.Format("{0:###,###,###,##0}", CDec(J0044.Text))
        End If
        J0051.Text = StrConv(J0051.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        J0052.Text = StrConv(J0052.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        J0053.Text = StrConv(J0053.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0053.Text, Nothing) Then
            J0053.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0053
            End If
        Else
            J0053.Text = String.Format("{0:###,###,###,##0}", CDec(J0053.Text))
        End If
        J0054.Text = StrConv(J0054.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0054.Text, Nothing) Then
            J0054.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0054
            End If
        Else
            J0054.Text = String.Format("{0:###,###,###,##0}", CDec(J0054.Text))
        End If
        J0061.Text = StrConv(J0061.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0061.Text, Nothing) Then
            J0061.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0061
            End If
        Else
            J0061.Text = String.Format("{0:###,###,###,##0}", CDec(J0061.Text))
        End If
        J0062.Text = StrConv(J0062.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0062.Text, Nothing) Then
            J0062.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0062
            End If
        Else
            J0062.Text = String.Format("{0:###,###,###,##0}", CDec(J0062.Text))
        End If
        J0063.Text = StrConv(J0063.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0063.Text, Nothing) Then
            J0063.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0063
            End If
        Else
            J0063.Text = String.Format("{0:###,###,###,##0}", CDec(J0063.Text))
        End If
        J0064.Text = StrConv(J0064.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0064.Text, Nothing) Then
            J0064.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0064
            End If
        Else
            J0064.Text = String.Format("{0:###,###,###,##0}", CDec(J0064.Text))
        End If
        J0071.Text = StrConv(J0071.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        J0075.Text = StrConv(J0075.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        J0131.Text = StrConv(J0131.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        J0132.Text = StrConv(J0132.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        J0135.Text = StrConv(J0135.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        J0082.Text = StrConv(J0082.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0082.Text, Nothing) Then
            J0082.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0082
            End If
        Else
            J0082.Text = String.Format("{0:###,###,###,##0}", CDec(J0082.Text))
        End If
        J0085.Text = StrConv(J0085.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0085.Text, Nothing) Then
            J0085.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0085
            End If
        Else
            J0085.Text = String.Format("{0:###,###,###,##0}", CDec(J0085.Text))
        End If
        J0091.Text = StrConv(J0091.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        J0095.Text = StrConv(J0095.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        J0121.Text = StrConv(J0121.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0121.Text, Nothing) Then
            J0121.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0121
            End If
        Else
            J0121.Text = String.Format("{0:###,###,###,##0}", CDec(J0121.Text))
        End If
        J0122.Text = StrConv(J0122.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0122.Text, Nothing) Then
            J0122.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0122
            End If
        Else
            J0122.Text = String.Format("{0:###,###,###,##0}", CDec(J0122.Text))
        End If
        J0125.Text = StrConv(J0125.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0125.Text, Nothing) Then
            J0125.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0125
            End If
        Else
            J0125.Text = String.Format("{0:###,###,###,##0}", CDec(J0125.Text))
        End If
        J0101.Text = StrConv(J0101.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0101.Text, Nothing) Then
            J0101.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0101
            End If
        Else
            J0101.Text = String.Format("{0:###,###,###,##0}", CDec(J0101.Text))
        End If
        J0102.Text = StrConv(J0102.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0102.Text, Nothing) Then
            J0102.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0102
            End If
        Else
            J0102.Text = String.Format("{0:###,###,###,##0}", CDec(J0102.Text))
        End If
        J0105.Text = StrConv(J0105.Text, vbNarrow, 0)
        If Not Decimal.TryParse(J0105.Text, Nothing) Then
            J0105.Text = CStr(0)
            If er = False Then
                er = True
                obj = J0105
            End If
        Else
            J0105.Text = String.Format("{0:###,###,###,##0}", CDec(J0105.Text))
        End If

        ' Every box is processed before this verdict, so all valid boxes are reformatted and all
        ' invalid ones reset even when the result is False.
        If er Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            obj.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If

    End Function

    ''' <summary>
    ''' データ更新用SQL
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_01() As String

        ' Builds the guarded UPDATE from the current box texts. Decimal.Parse accepts the
        ' separators added by Gamen_Set and Gamen_Check, and ToString writes plain digits, so
        ' "1,234,567" is stored as 1234567. The read-only boxes are written back too, with
        ' whatever text they hold.
        Dim strsql As String

        strsql = "UPDATE JISNG SET "

        strsql += " J0011 =  " & Decimal.Parse(J0011.Text).ToString
        strsql += ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        strsql += ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        strsql += ",J0014 =  " & Decimal.Parse(J0014.Text).ToString
        strsql += ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        strsql += ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        strsql += ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        strsql += ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        strsql += ",J0024 =  " & Decimal.Parse(J0024.Text).ToString
        strsql += ",J0025 =  " & Decimal.Parse(J0025.Text).ToString
        strsql += ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        strsql += ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        strsql += ",J0033 =  " & Decimal.Parse(J0033.Text).ToString
        strsql += ",J0034 =  " & Decimal.Parse(J0034.Text).ToString
        strsql += ",J0035 =  " & Decimal.Parse(J0035.Text).ToString
        strsql += ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        strsql += ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        strsql += ",J0043 =  " & Decimal.Parse(J0043.Text).ToString
        strsql += ",J0044 =  " & Decimal.Parse(J0044.Text).ToString
        strsql += ",J0045 =  " & Decimal.Parse(J0045.Text).ToString
        strsql += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        strsql += ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        strsql += ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        strsql += ",J0054 =  " & Decimal.Parse(J0054.Text).ToString
        strsql += ",J0055 =  " & Decimal.Parse(J0055.Text).ToString
        strsql += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        strsql += ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        strsql += ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        strsql += ",J0064 =  " & Decimal.Parse(J0064.Text).ToString
        strsql += ",J0065 =  " & Decimal.Parse(J0065.Text).ToString
        strsql += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        strsql += ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        strsql += ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        strsql += ",J0075 =  " & Decimal.Parse(J0075.Text).ToString
        strsql += ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        strsql += ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        strsql += ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        strsql += ",J0135 =  " & Decimal.Parse(J0135.Text).ToString
        strsql += ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        strsql += ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        strsql += ",J0085 =  " & Decimal.Parse(J0085.Text).ToString
        strsql += ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        strsql += ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        strsql += ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        strsql += ",J0095 =  " & Decimal.Parse(J0095.Text).ToString
        strsql += ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        strsql += ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        strsql += ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        strsql += ",J0125 =  " & Decimal.Parse(J0125.Text).ToString
        strsql += ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        strsql += ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        strsql += ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        strsql += ",J0105 =  " & Decimal.Parse(J0105.Text).ToString
        strsql += ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        strsql += ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        strsql += ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        strsql += ",J0115 =  " & Decimal.Parse(J0115.Text).ToString

        ' The stamp from slot 0 replaces UPDCHK, so once committed, any screen still holding the
        ' old value in slot 1 matches no row.
        strsql += ",UPDCHK = '" & gupdchk(0) & "'"

        ' Same key and HCD range as Sql_Select_Set, so the update targets the record that was
        ' displayed.
        strsql += "  where TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
          & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
          & "  and  NENDO =  '" & gﾈﾝﾄﾞ & "'" _
          & " and  HCD between 001 and 299"
        ' The lock condition: the row changes only if UPDCHK is still the value read into slot 1.
        ' Two users load the same row with stamp A; the first save writes stamp B, the second
        ' still asks for A, updates nothing and fails.
        strsql += " AND UPDCHK = '" & gupdchk(1) & "'"
        strsql += ";"


        Sql_Update_Set_01 = strsql

    End Function

    ''' <summary>
    ''' チェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' JAN.aspx 2-13
        Data_Check()
    End Sub

    ''' <summary>
    ''' 登録
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        ' Saves the screen in one transaction: validation, the guarded update, ClsKousin.JNG0更 on
        ' the same connection, and a reread so the boxes and lock slots show what was stored.
        ' Success clears the back button's prompt, which the back handler reads as registered.
        Dim db As New OdbcDbIf
        Dim bbk() As String = {String.Empty, String.Empty, String.Empty}   ' 排他制御用退避項目
        Dim ssMethodName As String
        ssMethodName = System.Reflection.MethodInfo.GetCurrentMethod.Name

        ' Invalid input stops here before any connection opens; Gamen_Check has already shown the
        ' message and set focus.
        If Not Gamen_Check() Then Exit Sub

        ' 排他制御項目の退避
        bbk(0) = gupdchk(0)
        ' The lock slots are copied before the update because Data_Update(db) changes slot 1 and
        ' the session before commit; the copy lets the Catch put back the value that still matches
        ' the row after a rollback.
        bbk(1) = gupdchk(1)
        bbk(2) = gupdchk(2)

        Try

            Dim kousin As ClsKousin

            ' The transaction opened here is shared by Data_Update(db), ClsKousin and
            ' Data_Set(db).
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            db.BeginTransaction()

            ' Its return value is not used; failure arrives as an exception, including the case
            ' where another user saved first, and jumps straight to the Catch.
            Data_Update(db)

            '更新
            kousin = New ClsKousin(db)
            kousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' JNG0更 works on the shared connection, so its writes commit or roll back together
            ' with the row update.
            kousin.JNG0更(0)

            ' Rereading inside the transaction loads the just-written stamp into slot 1 and clears
            ' slot 0 through Gamen_Set, so a further save from this screen matches the row.
            Data_Set(db)

            ' Commit follows the reread; the prompt is cleared afterwards, so later back clicks
            ' take the registered branch and skip the delete.
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""
            'JAN.aspx 2-13
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception

            ' 排他制御項目の復元
            gupdchk(0) = String.Empty
            ' Slot 0 is emptied and slots 1 and 2 restored, so after the rollback the next attempt
            ' again expects the UPDCHK value the row still holds.
            gupdchk(1) = bbk(1)
            gupdchk(2) = bbk(2)
            Session("UpdChk") = gupdchk

            ' Undoes the row update and anything JNG0更 wrote.
            db.RollbackTransaction()

            'エラーログ出力
            Dim usraddress As String
            Dim usragent As String
            usraddress = HttpContext.Current.Request.UserHostAddress
            usragent = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, usraddress, usragent, guserid, "JNG0画", ssMethodName, ex.Source, ex.Message))
            ' The user sees the exception text, for example the concurrency message raised by
            ' Data_Update(db).
            JMsgBox(ssMethodName, ex.Message)
        Finally
            ' Disconnect runs on every path, after commit or after rollback.
            db.Disconnect()
        End Try


    End Sub

    ''' <summary>
    ''' 見本設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens a PDF whose name ends with the four-digit year of gﾈﾝﾄﾞ, such as
        ' PDF/J0G0000_YYYY.pdf, in a window named by the title.
        Window_Open("PDF/J0G0000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' 戻る
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' In lock mode the user goes straight back to gmenu or JMENU1.aspx; Response.Redirect ends
        ' the request, so neither branch below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' OnClientClick is kept across postbacks, so an empty value means the register handler
        ' cleared it after a successful save on this page. Otherwise the user accepted the prompt
        ' and is leaving without registering.
        If 戻るボタン.OnClientClick = "" Then
            ''JAN.aspx 2-13
            Dim naibu As New ClsJan()
            ' 業務処理選択画面故呼出
            naibu.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            ' After a registration the ClsJan call is made with the keys and fixed arguments, and
            ' the exit is logged as a normal input.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　実績年報Ｇ", "")

        Else
            ''JAN.aspx 2-13
            Dim sql As String
            Dim Db As New OdbcDbIf
            ' The cancel branch targets the JISNG row for this NENDO, TCD and HCD; unlike the
            ' select and update, it has no HCD range condition.
            sql = "Delete From JISNG Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The row is deleted only when cm.Refer2 returns 0 for FLG06 of 実績有無表 under the same
            ' key; any other value keeps it.
            If cm.Refer2("実績有無表", "FLG06", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                Db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                Try
                    ' The delete runs as a single statement on its own connection; Finally
                    ' disconnects and disposes it even if the statement throws.
                    Db.ExecuteSql5(sql, -1)
                Finally
                    Db.Disconnect()
                    Db.Dispose()
                End Try
            End If
            ' The cancel is logged whether or not the row was deleted.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　実績年報Ｇ（キャンセル）", "")

        End If

        ' The default target here is JMENU1.aspx, as in the lock branch above.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' 印刷画面を表示する[別ディレクトリで実施する場合、pName変数のパスを修正してやれば大丈夫]
    ''' </summary>
    ''' <param name="pName"></param>
    ''' <remarks></remarks>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' Registers a startup script that opens pName in a window named pTitle, 900 by 750 pixels;
        ' the browser reuses an open window of the same name.
        Dim rdm As System.Random = New System.Random()
        ' Next(99999) gives 0 to 99998, padded to five digits, so 42 becomes the key "Key00042";
        ' varying the key lets more than one window script be registered in one request, since a
        ' repeated key is ignored.
        Dim intKey As Integer = rdm.Next(99999)
        Dim stJavaScript As String = "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"
        ' A startup script runs when the browser loads the response, so the window opens after the
        ' postback has completed.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + intKey.ToString("00000"), stJavaScript)

    End Sub

    ''' <summary>
    ''' メッセージボックス
    ''' </summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        '改行、'、"をメッセージ上では置換
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(&H22), "")
        '文字列をメッセージボックス表示する関数をコール
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub

End Class
